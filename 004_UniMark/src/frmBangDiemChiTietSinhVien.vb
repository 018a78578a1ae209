' Lets a user pick a group of students, list them in a grid, view one student's grade sheet and
' print sheets for the checked students. A selection in either selector control fills mdtSv and
' binds the grid to its DefaultView. Clicking a row, or changing the semester, year or display
' combo, reloads the detail control for the current row. The print handlers walk the same view and
' build each student's grade table through Load_BangDiemHocPhan or Load_BangDiemTotNghiep. They
' narrow the table with DataView row filters and pick a report template from cmbBangdiem and
' cmbMau before opening frmReportView. The Loader flag is set only at the end of form load, so
' handlers stay idle while controls are filled.
Imports System.Windows.Forms
Imports System.Drawing
Imports GarviLin.BLL
Imports GarviLin.UniLibrary
Imports GarviLin.BLL.Business
Imports GarviLin.Entity
Imports GarviLin.Client.Business
Imports GarviLin.BLL.Service
Imports GarviLin.MarkCore.Business
Public Class frmBangDiemChiTietSinhVien
    ''' <summary>
    ''' Stays False until the Load handler finishes. The selection, click and combo handlers test
    ''' it, so events raised while the form fills its combos and selectors do nothing.
    ''' </summary>
    Private Loader As Boolean = False
    Private ID_dt As Integer, ID_sv As Integer
    ''' <summary>
    ''' Copied from whichever selector fired last. The Nganh2 handler also uses them to build its
    ''' row filter on the loaded list.
    ''' </summary>
    Private mID_he As Integer, mID_khoa As Integer, mKHoa_hoc As Integer, mID_chuyen_nganh As Integer
    ''' <summary>
    ''' Class id list from the main selector, passed as is to the student list queries.
    ''' </summary>
    Private dsID_lop As String
    Private dsID_dt As String
    ''' <summary>
    ''' Replaced on each main-selector selection. chkThoiHoc decides which constructor and which
    ''' list query are used.
    ''' </summary>
    Private cls As New DanhSachSinhVien_BLL
    ''' <summary>
    ''' Student list behind the grid; the grid binds to its DefaultView. Load_BangDiemTotNghiep
    ''' passes the whole table, not one row, to the DiemRenLuyen summary.
    ''' </summary>
    Private mdtSv As DataTable
    ''' <summary>
    ''' Both strings are read in Doc_tham_so_he_thong. The split flag takes effect only when it
    ''' equals "1" and a full-course sheet (cmbBangdiem index 2) is printed.
    ''' </summary>
    Private Don_vi_su_dung As String = ""
    Private In_bang_diem_ca_nhan_tach_2sub As String = ""
    ''' <summary>
    ''' Rebuilt for each student in the two load functions. The print code reads its Don_vi_su_dung
    ''' and calls TachBangDiem afterwards, so it always reflects the most recently loaded student.
    ''' </summary>
    Private clsDiemCore As New DiemSinhVien
#Region "Customization"
    ''' <summary>
    ''' Renames the English print button only when the global unit code matches one value; all other
    ''' units keep the designer text.
    ''' </summary>
    Private Sub TuyBienTheoDonViSuDung()
        If gDon_vi_su_dung = "BELVITIX" Then
            cmdPrintEn.Text = "Bảng điểm tiếng Nhật"
        End If
    End Sub
#End Region
#Region "Chức năng khác"
    ''' <summary>
    ''' Fills the semester and year combos. A failure is shown as a message rather than stopping the
    ''' form load.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Call Add_Hocky(cmbHoc_ky)
            Call Add_Namhoc(cmbNam_hoc)
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Unlike most methods here, this one rethrows. A failure reading either parameter therefore
    ''' propagates out of the form's Load handler, and Loader is never set to True.
    ''' </summary>
    Public Sub Doc_tham_so_he_thong()
        Try
            Dim obj As New ThamSoHeThong_BLL()
            Don_vi_su_dung = obj.Doc_tham_so("Don_vi_su_dung")
            In_bang_diem_ca_nhan_tach_2sub = obj.Doc_tham_so("In_bang_diem_ca_nhan_tach_2sub")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Builds one student's grade table for the period chosen in cmbBangdiem: 0 is one semester
    ''' (the cmbHoc_ky value plus the cmbNam_hoc text), 1 is one school year, and any other index is
    ''' the full course. On an exception it shows a message and returns Nothing.
    ''' </summary>
    Public Function Load_BangDiemHocPhan(ByVal drSV As DataRow) As DataTable
        Try
            Dim Co_tin_chi As Integer = 0
            Dim lan_thi As String = ""
            Dim ID_dt_hien_thi As Integer = 0
            ' The Nganh2 radio chooses which program id the grades are computed against, so the
            ' same student row can yield two different sheets.
            If radNganh2.Checked Then
                ID_dt_hien_thi = CInt(drSV("ID_dt2"))
            Else
                ID_dt_hien_thi = CInt(drSV("ID_dt"))
            End If
            ' The print handlers rely on this field being replaced here. The DiemTongKet values
            ' copied below also come from this instance.
            clsDiemCore = New DiemSinhVien(CInt(drSV("Id_he")), CInt(drSV("ID_sv")), ID_dt_hien_thi)
            Dim dt As DataTable
            If cmbBangdiem.SelectedIndex = 0 Then
                dt = clsDiemCore.Load_BangDiemHocKy(CInt(cmbHoc_ky.SelectedValue), cmbNam_hoc.Text).Table
            ElseIf cmbBangdiem.SelectedIndex = 1 Then
                dt = clsDiemCore.Load_BangDiemNamHoc(cmbNam_hoc.Text).Table
            Else ' Toàn khóa
                dt = clsDiemCore.Load_BangDiemToanKhoa.Table
            End If
            ' The column checks sit inside the loop, so only the first row actually adds columns.
            ' An empty table gets none of these columns.
            For Each dr As DataRow In dt.Rows
                If Not dt.Columns.Contains("TBCHT4") Then
                    dt.Columns.Add("TBCHT4")
                End If
                If Not dt.Columns.Contains("TBCHT10") Then
                    dt.Columns.Add("TBCHT10")
                End If
                If Not dt.Columns.Contains("TBCHT4_tich_luy") Then
                    dt.Columns.Add("TBCHT4_tich_luy")
                End If
                If Not dt.Columns.Contains("Xep_loai10") Then
                    dt.Columns.Add("Xep_loai10")
                End If
                If Not dt.Columns.Contains("Xep_loai4") Then
                    dt.Columns.Add("Xep_loai4")
                End If
                If Not dt.Columns.Contains("Xep_loai_hoc_luc") Then
                    dt.Columns.Add("Xep_loai_hoc_luc")
                End If
                If Not dt.Columns.Contains("Tong_so_tin_chi_tich_luy") Then
                    dt.Columns.Add("Tong_so_tin_chi_tich_luy")
                End If
                ' The totals describe the whole student, so the same values are written onto every
                ' subject row. A report can then read them from any row.
                dr("TBCHT4") = clsDiemCore.DiemTongKet.TBCHT4
                dr("TBCHT10") = clsDiemCore.DiemTongKet.TBCHT10
                dr("TBCHT4_tich_luy") = clsDiemCore.DiemTongKet.TBCHT4_tich_luy
                dr("Xep_loai10") = clsDiemCore.DiemTongKet.Xep_loai10
                dr("Xep_loai4") = clsDiemCore.DiemTongKet.Xep_loai4
                dr("Xep_loai_hoc_luc") = clsDiemCore.DiemTongKet.Xep_hang
                dr("Tong_so_tin_chi_tich_luy") = clsDiemCore.DiemTongKet.Tong_so_hoc_trinh_tich_luy
                ' For an Nganh2 sheet the header fields are overwritten with Ten_nganh2,
                ' Chuyen_nganh2 and Khoa_hoc2 from the student row.
                If radNganh2.Checked Then
                    dr("Ten_nganh") = drSV("Ten_nganh2").ToString
                    dr("Chuyen_nganh") = drSV("Chuyen_nganh2").ToString
                    dr("Khoa_hoc") = drSV("Khoa_hoc2").ToString
                End If
            Next
            Return dt
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
    ''' <summary>
    ''' Performs the same full-course load as Load_BangDiemHocPhan, plus the DiemRenLuyen result,
    ''' the graduation classification and average, and the GDTC and GDQP certificate status. Each of
    ''' these is matched to the subject rows by ID_sv.
    ''' </summary>
    Public Function Load_BangDiemTotNghiep(ByVal drSV As DataRow) As DataTable
        Try
            Dim Co_tin_chi As Integer = 0
            Dim lan_thi As String = ""
            Dim clsDiemRenLuyen As DiemRenLuyen_BLL
            Dim dtDRL As New DataTable
            Dim ID_dt As Integer = 0
            If radNganh2.Checked Then
                ID_dt = CInt(drSV("ID_dt2"))
            Else
                ID_dt = CInt(drSV("ID_dt"))
            End If
            clsDiemCore = New DiemSinhVien(CInt(drSV("Id_he")), CInt(drSV("ID_sv")), ID_dt)
            Dim dt As DataTable
            dt = clsDiemCore.Load_BangDiemToanKhoa.Table
            Dim dtDRL_khoa As DataTable = Nothing
            ' The DiemRenLuyen summary is computed over every student in mdtSv, using the main
            ' selector's class list. It is narrowed to the current student per row below.
            clsDiemRenLuyen = New DiemRenLuyen_BLL(HeKhoaKhoaLop1.ID_lop_list_new, 0, "", True)
            dtDRL = clsDiemRenLuyen.TongHop_DiemRenLuyenKhoa(mdtSv, dtDRL_khoa)
            Dim clsTotNghiep As New DanhSachTotNghiep_BLL
            ' The lookup uses the Quy_che of the DiemSinhVien built just above, so this call must
            ' follow that construction.
            Dim dtXepLoaiTN As DataTable = clsTotNghiep.ThongTin_TotNghiep(CInt(drSV("ID_sv")), clsDiemCore.QuyChe.Quy_che)
            Dim objChungChi As New LoaiChungChiDanhSachMon_BLL
            Dim dtChungChi As DataTable = objChungChi.Load_danhsach_chungchi_sinhvien(CInt(drSV("ID_sv")))
            For Each dr As DataRow In dt.Rows
                If Not dt.Columns.Contains("TBCHT4") Then
                    dt.Columns.Add("TBCHT4")
                End If
                If Not dt.Columns.Contains("TBCHT10") Then
                    dt.Columns.Add("TBCHT10")
                End If
                If Not dt.Columns.Contains("TBCHT4_tich_luy") Then
                    dt.Columns.Add("TBCHT4_tich_luy")
                End If
                If Not dt.Columns.Contains("Xep_loai10") Then
                    dt.Columns.Add("Xep_loai10")
                End If
                If Not dt.Columns.Contains("Xep_loai4") Then
                    dt.Columns.Add("Xep_loai4")
                End If
                If Not dt.Columns.Contains("Tong_so_hoc_trinh_tich_luy") Then
                    dt.Columns.Add("Tong_so_hoc_trinh_tich_luy")
                End If
                If Not dt.Columns.Contains("Xep_loai_tot_nghiep") Then
                    dt.Columns.Add("Xep_loai_tot_nghiep")
                End If
                If Not dt.Columns.Contains("TBCHT_tot_nghiep") Then
                    dt.Columns.Add("TBCHT_tot_nghiep")
                End If
                If Not dt.Columns.Contains("GDTC_dat") Then
                    dt.Columns.Add("GDTC_dat")
                End If
                If Not dt.Columns.Contains("GDQP_dat") Then
                    dt.Columns.Add("GDQP_dat")
                End If
                dr("TBCHT4") = clsDiemCore.DiemTongKet.TBCHT4
                dr("TBCHT10") = clsDiemCore.DiemTongKet.TBCHT10
                dr("TBCHT4_tich_luy") = clsDiemCore.DiemTongKet.TBCHT4_tich_luy
                dr("Xep_loai10") = clsDiemCore.DiemTongKet.Xep_loai10
                dr("Xep_loai4") = clsDiemCore.DiemTongKet.Xep_loai4
                dr("Tong_so_hoc_trinh_tich_luy") = clsDiemCore.DiemTongKet.Tong_so_hoc_trinh_tich_luy
                ' The three Diem_rl columns are added only when the summary has rows. A table can
                ' therefore lack Diem_rl entirely, and a template reading it must tolerate that.
                If dtDRL.Rows.Count > 0 Then
                    dtDRL.DefaultView.RowFilter = "ID_sv=" & dr("ID_sv")
                    If Not dt.Columns.Contains("Diem_rl") Then
                        dt.Columns.Add("Diem_rl")
                    End If
                    If Not dt.Columns.Contains("Xep_loai_rl") Then
                        dt.Columns.Add("Xep_loai_rl")
                    End If
                    If Not dt.Columns.Contains("ID_xep_loai_rl") Then
                        dt.Columns.Add("ID_xep_loai_rl")
                    End If
                    ' Only the first matching summary row is used. With no match the columns stay
                    ' empty.
                    If dtDRL.DefaultView.Count > 0 Then
                        dr("Diem_rl") = dtDRL.DefaultView(0)("Tong_diem")
                        dr("Xep_loai_rl") = dtDRL.DefaultView(0)("Xep_loai")
                        dr("ID_xep_loai_rl") = dtDRL.DefaultView(0)("ID_xep_loai")
                    End If
                End If
                If dtXepLoaiTN.Rows.Count > 0 Then
                    dtXepLoaiTN.DefaultView.RowFilter = "ID_sv=" & dr("ID_sv")
                    If dtXepLoaiTN.DefaultView.Count > 0 Then
                        dr("Xep_loai_tot_nghiep") = dtXepLoaiTN.DefaultView(0)("Xep_loai_tot_nghiep")
                        dr("TBCHT_tot_nghiep") = dtXepLoaiTN.DefaultView(0)("TBCHT_tot_nghiep")
                    End If
                End If
                ' Certificates are matched by Ky_hieu. A student with a GDTC row but no GDQP row
                ' gets "Đạt" and "Chưa đạt". With no certificate rows at all, both become "Chưa
                ' đạt".
                If dtChungChi.Rows.Count > 0 Then
                    dtChungChi.DefaultView.RowFilter = "ID_sv=" & dr("ID_sv") & " And Ky_hieu='GDTC'"
                    If dtChungChi.DefaultView.Count > 0 Then
                        dr("GDTC_dat") = "Đạt"
                    Else
                        dr("GDTC_dat") = "Chưa đạt"
                    End If
                    dtChungChi.DefaultView.RowFilter = "ID_sv=" & dr("ID_sv") & " And Ky_hieu='GDQP'"
                    If dtChungChi.DefaultView.Count > 0 Then
                        dr("GDQP_dat") = "Đạt"
                    Else
                        dr("GDQP_dat") = "Chưa đạt"
                    End If
                Else
                    dr("GDTC_dat") = "Chưa đạt"
                    dr("GDQP_dat") = "Chưa đạt"
                End If
            Next
            Return dt
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
    ' dt toàn khóa
    Private Function Remove_Mon_totNghiep(ByVal dtMon As DataTable) As DataTable
        ' Returns a copy of the table without rows flagged Mon_tot_nghiep or Mon_khoa_luan; the
        ' input table is untouched. Or does not short-circuit, so both columns are read on every
        ' row and must exist and hold non-null values.
        Try
            Dim dt As DataTable = dtMon.Copy
            ' Walking backwards keeps the remaining indices valid after each Delete. AcceptChanges
            ' then drops the rows marked deleted from the copy.
            For i As Integer = dt.Rows.Count - 1 To 0 Step -1
                If dt.Rows(i)("Mon_tot_nghiep") = True Or dt.Rows(i)("Mon_khoa_luan") = True Then
                    dt.Rows(i).Delete()
                End If
            Next
            dt.AcceptChanges()
            Return dt
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
    ''' <summary>
    ''' Counterpart of Remove_Mon_totNghiep. It builds a small numbered table holding only the rows
    ''' flagged Mon_tot_nghiep or Mon_khoa_luan, which feeds a separate sub-report.
    ''' </summary>
    Public Function BangDiem_CacMon_TotNghiep(ByVal dtBangDiem_main As DataTable) As DataTable
        Try
            Dim dt As New DataTable
            dt.Columns.Add("STT")
            dt.Columns.Add("Ten_mon")
            dt.Columns.Add("So_tin_chi")
            dt.Columns.Add("TBCMH1")
            dt.Columns.Add("TBCMH")
            ' Filtering a copy leaves the caller's DefaultView filter unchanged.
            dtBangDiem_main = dtBangDiem_main.Copy()
            dtBangDiem_main.DefaultView.RowFilter = "Mon_tot_nghiep=1 or Mon_khoa_luan=1"
            Dim dv As DataView = dtBangDiem_main.DefaultView
            For i As Integer = 0 To dv.Count - 1
                Dim dr As DataRow = dt.NewRow
                dr("STT") = i + 1
                dr("Ten_mon") = dv(i)("Ten_mon")
                dr("So_tin_chi") = dv(i)("So_tin_chi")
                dr("TBCMH1") = dv(i)("TBCMH_lan1")
                ' Uses the best attempt when one exists and the first attempt otherwise. A row
                ' with TBCMH_lan1 6.0 and an empty TBCMH_Max gets 6.0; with TBCMH_Max 7.5 it gets
                ' 7.5.
                If dv(i)("TBCMH_Max").ToString = "" Then
                    dr("TBCMH") = dv(i)("TBCMH_lan1")
                Else
                    dr("TBCMH") = dv(i)("TBCMH_Max")
                End If
                dt.Rows.Add(dr)
            Next
            Return dt
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
    ''' <summary>
    ''' Lays subjects out in two side-by-side columns. Output row i holds subject i on the left,
    ''' subject i + NumMon on the right, and the header fields of row i. The output copies
    ''' dtMonhoc's schema, so the input must already carry the right-hand columns (STT1, Ten_mon1
    ''' and so on) as well as every header column read here.
    ''' </summary>
    Public Function Bang_diem_chia_2_cot(ByVal dtMonhoc As DataTable) As DataTable
        Try
            Dim dtBangDiem As DataTable = dtMonhoc.Clone()
            Dim dt As DataTable = dtMonhoc.Copy()
            dt.DefaultView.Sort = "STT_mon"
            Dim dv As DataView = dt.DefaultView
            Dim TongCot As Integer = dv.Count
            ' chan_le is True for an odd subject count.
            Dim chan_le As Boolean = (TongCot Mod 2) = 1
            Dim NumMon As Integer
            If chan_le Then
                ' Assigning a Double to an Integer uses banker's rounding, and the tiny addend
                ' pushes odd counts upward. With 5 subjects, 2.5000001 rounds to 3, where 2.5
                ' alone would round to 2. With 7 subjects, 3.5 already rounds to 4.
                NumMon = (TongCot / 2) + 0.0000001
            Else
                NumMon = (TongCot / 2)
            End If
            For i As Integer = 0 To NumMon - 1
                Dim dr As DataRow = dtBangDiem.NewRow
                dr("STT") = i + 1
                dr("ID_mon") = dv(i)("ID_mon")
                dr("Ky_hieu") = dv(i)("Ky_hieu")
                dr("Ten_mon") = dv(i)("Ten_mon")
                dr("So_tin_chi") = dv(i)("So_tin_chi")
                dr("TBCMH_lan1") = dv(i)("TBCMH_lan1")
                dr("TBCMH") = dv(i)("TBCMH")
                dr("Diem_so") = dv(i)("Diem_so")
                dr("Diem_chu") = dv(i)("Diem_chu")
                dr("Mon_tot_nghiep") = dv(i)("Mon_tot_nghiep")
                ' The bound works out to count/2 - 1. With 5 subjects it is 1.5: rows 0 and 1 take
                ' right-hand subjects 3 and 4, and row 2 has an empty right side. With 6 subjects
                ' it is 2, and all three rows take subjects 3 to 5.
                If i <= (dv.Count / 2 + 1 - 2) Then
                    dr("STT1") = i + NumMon + 1
                    dr("Ten_mon1") = dv(i + NumMon)("Ten_mon")
                    dr("So_tin_chi1") = dv(i + NumMon)("So_tin_chi")
                    dr("TBCMH_lan11") = dv(i + NumMon)("TBCMH_lan1")
                    dr("TBCMH1") = dv(i + NumMon)("TBCMH")
                    dr("Diem_so1") = dv(i + NumMon)("Diem_so")
                    dr("Diem_chu1") = dv(i + NumMon)("Diem_chu")
                End If
                dr("TBCHT_TK") = dv(i)("TBCHT10")
                dr("TBCHT_Tot_nghiep") = dv(i)("TBCHT_tot_nghiep")
                dr("Xep_loai_tot_nghiep") = dv(i)("Xep_loai_tot_nghiep")
                dr("Ma_sv") = dv(i)("Ma_sv")
                dr("Ho_ten") = dv(i)("Ho_ten")
                dr("Ngay_sinh") = dv(i)("Ngay_sinh")
                dr("Gioi_tinh") = dv(i)("Gioi_tinh")
                dr("Ten_tinh") = dv(i)("Ten_tinh")
                dr("Ten_lop") = dv(i)("Ten_lop")
                dr("Khoa_hoc") = dv(i)("Khoa_hoc")
                dr("Ten_he") = dv(i)("Ten_he")
                dr("Hinh_thuc_dao_tao") = dv(i)("Hinh_thuc_dao_tao")
                dr("Bac_dao_tao") = dv(i)("Bac_dao_tao")
                dr("So_tin_chi_tich_luy") = dv(i)("So_tin_chi_tich_luy")
                dr("Ten_khoa") = dv(i)("Ten_khoa")
                dr("Ten_nganh") = dv(i)("Ten_nganh")
                dr("Nien_khoa") = dv(i)("Nien_khoa")
                dr("Chuyen_nganh") = dv(i)("Chuyen_nganh")
                dr("Nam_hoc") = dv(i)("Nam_hoc")
                dr("Diem_rl") = dv(i)("Diem_rl")
                dr("Xep_loai_rl") = dv(i)("Xep_loai_rl")
                dtBangDiem.Rows.Add(dr)
            Next
            Return dtBangDiem
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
#End Region
#Region "Forms events"
    ''' <summary>
    ''' Fills the combos and both selectors and sets the defaults: full course, first display mode,
    ''' second template. It also reads the system parameters before setting Loader, so the index
    ''' changes made here cause no reloads. Setting cmbBangdiem to 2 also runs its handler, which
    ''' clears and disables the semester and year combos.
    ''' </summary>
    Private Sub frmBangDiemChiTietSinhVien_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call LoadComboBox()
        Call HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        Call HeKhoaKhoaNganh21.Load_HeKhoaKhoa()
        Call SetUpDataGridView(grdViewDanhSachSinhVien)
        Call HandleCombo_Delkey(HeKhoaKhoaLop1)
        cmbBangdiem.SelectedIndex = 2
        cmbHienThiHocPhan.SelectedIndex = 0
        cmbMau.SelectedIndex = 1
        Call TuyBienTheoDonViSuDung()
        Call Doc_tham_so_he_thong()
        Loader = True
    End Sub
    ''' <summary>
    ''' Paints a vertical gradient over the whole form from gBgColor1 to gBgColor2. The brush is
    ''' created and disposed on each paint.
    ''' </summary>
    Private Sub frmBangDiemChiTietSinhVien_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim backBrush As Brush
        Dim gradientRectangle As Rectangle = New Rectangle(0, 0, Width, Height)
        backBrush = New Drawing2D.LinearGradientBrush(gradientRectangle, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(backBrush, 0, 0, Width, Height)
        backBrush.Dispose()
    End Sub
    ''' <summary>
    ''' The Delete key goes to HandleCombo_Delkey for the whole form. Every key, Delete included, is
    ''' then forwarded to the main selector's own key handler.
    ''' </summary>
    Private Sub frmToChucThiAdd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            Call HandleCombo_Delkey(Me)
        End If
        HeKhoaKhoaLop1.HeKhoaKhoaLop_KeyDown(sender, e)
    End Sub
#End Region
#Region "Events select lop, sinh vien"
    ''' <summary>
    ''' Reloads the student list when the main selector has a positive system, faculty and course.
    ''' And evaluates all conditions even when Loader is False. When chkThoiHoc is checked, a
    ''' separate list query is used for the same classes.
    ''' </summary>
    Private Sub HeKhoaKhoaLop1_HeKhoaKhoaChuyenNganhLop_Selected_() Handles HeKhoaKhoaLop1.HeKhoaKhoaChuyenNganhLop_Selected_
        Try
            If Loader And HeKhoaKhoaLop1.ID_he > 0 And HeKhoaKhoaLop1.ID_khoa > 0 And _
                HeKhoaKhoaLop1.Khoa_hoc > 0 Then
                mID_he = HeKhoaKhoaLop1.ID_he
                mID_khoa = HeKhoaKhoaLop1.ID_khoa
                mKHoa_hoc = HeKhoaKhoaLop1.Khoa_hoc
                mID_chuyen_nganh = HeKhoaKhoaLop1.ID_chuyen_nganh
                dsID_dt = HeKhoaKhoaLop1.ID_dt_list
                dsID_lop = HeKhoaKhoaLop1.ID_lop_list
                If chkThoiHoc.Checked Then
                    cls = New DanhSachSinhVien_BLL
                    mdtSv = cls.Danh_sach_sinh_vien_ThoiHoc_bang_diem(dsID_lop)
                Else
                    cls = New DanhSachSinhVien_BLL(dsID_lop, False)
                    mdtSv = cls.Danh_sach_sinh_vien()
                End If

                ' Binding to the DefaultView matters: other handlers cast DataSource back to a
                ' DataView and index it by grid row.
                mdtSv.DefaultView.Sort = "Ten_lop,Ma_sv"
                grdViewDanhSachSinhVien.DataSource = mdtSv.DefaultView
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Loads every Nganh2 student and narrows the list with a row filter. For example, ids 1, 2,
    ''' 2020 and 5 give "ID_he=1 And ID_khoa=2 And Khoa_hoc=2020 And ID_chuyen_nganh=5".
    ''' </summary>
    Private Sub HeKhoaKhoaLop21_HeKhoaKhoaChuyenNganhLop_Selected_() Handles HeKhoaKhoaNganh21.HeKhoaKhoaNganh2_Selected_
        Try
            If Loader And HeKhoaKhoaNganh21.ID_chuyen_nganh > 0 Then
                mID_he = HeKhoaKhoaNganh21.ID_he
                mID_khoa = HeKhoaKhoaNganh21.ID_khoa
                mKHoa_hoc = HeKhoaKhoaNganh21.Khoa_hoc
                mID_chuyen_nganh = HeKhoaKhoaNganh21.ID_chuyen_nganh
                dsID_dt = HeKhoaKhoaNganh21.ID_dt_list
                Dim obj As New DanhSachNganh2_BLL
                mdtSv = obj.Load_DanhSachSinhVienNganh2_List_All()
                ' With no rows it returns before rebinding, so the grid keeps whatever view it
                ' had, while mdtSv already holds the empty table.
                If mdtSv.Rows.Count <= 0 Then Exit Sub
                mdtSv.DefaultView.RowFilter = "ID_he=" & mID_he & " And ID_khoa=" & mID_khoa & " And Khoa_hoc=" & mKHoa_hoc & " And ID_chuyen_nganh=" & mID_chuyen_nganh
                mdtSv.DefaultView.Sort = "Ten_lop,Ma_sv"
                grdViewDanhSachSinhVien.DataSource = mdtSv.DefaultView
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Wired to the grid's Click event, not a cell event, and also called with Nothing arguments
    ''' from the combo handler. The grid row index is used directly on the bound view; this works
    ''' because the grid displays that view in its current order.
    ''' </summary>
    Private Sub grdViewSinhVien_CellClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewDanhSachSinhVien.Click
        Try
            If Loader = False Then Exit Sub
            If grdViewDanhSachSinhVien.CurrentRow Is Nothing Then Exit Sub
            Dim i As Integer = grdViewDanhSachSinhVien.CurrentRow.Index
            Dim dv As DataView = grdViewDanhSachSinhVien.DataSource
            Dim ID_dt As Integer = 0
            ' If neither radio is checked, ID_dt stays 0.
            If radNganhChinh.Checked Then ID_dt = CInt(dv(i)("ID_dt"))
            If radNganh2.Checked Then ID_dt = CInt(dv(i)("ID_dt2"))
            ' The detail control receives the period, semester, year and display-mode choices as
            ' they are at this moment. Changing any of them needs another call, which the combo
            ' handler provides.
            CtrBangDiem.LoadBangDiem(CInt(dv(i)("ID_sv")), ID_dt, CInt(dv(i)("ID_he")), cmbBangdiem.SelectedIndex, CInt(cmbHoc_ky.SelectedValue), cmbNam_hoc.Text, cmbHienThiHocPhan.SelectedIndex)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Any change to the year, semester or display mode redraws the current student's detail, but
    ''' only after loading has finished.
    ''' </summary>
    Private Sub cmdChuyenNganh_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNam_hoc.SelectedIndexChanged, cmbHoc_ky.SelectedIndexChanged, cmbHienThiHocPhan.SelectedIndexChanged
        If Loader Then Call grdViewSinhVien_CellClick(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Adds the semester and year that the program schedules for each subject. They come from a
    ''' stored procedure keyed on the program id and are matched by ID_mon. Subjects missing from
    ''' the program keep empty values.
    ''' </summary>
    Private Function Add_Hocky_Namhoc_TheoChuongTrinh(ByVal dt As DataTable, ByVal ID_dt As Integer) As DataTable
        Try
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                If Not dt.Columns.Contains("Hoc_ky_ct_dt") Then
                    dt.Columns.Add("Hoc_ky_ct_dt")
                End If
                If Not dt.Columns.Contains("Nam_hoc_ct_dt") Then
                    dt.Columns.Add("Nam_hoc_ct_dt")
                End If
                Dim objDM As New DanhMuc_BLL
                Dim dtCT As DataTable = objDM.DanhMuc_Load_SP("sp_svChuongTrinhDaoTao_HocKy_NamHoc", "ID_dt", CStr(ID_dt))
                If dtCT.Rows.Count > 0 Then
                    For i As Integer = 0 To dt.Rows.Count - 1
                        ' The filter is rebuilt once per row, and only the first match is used.
                        dtCT.DefaultView.RowFilter = "ID_mon=" & dt.Rows(i)("ID_mon")
                        If dtCT.DefaultView.Count > 0 Then
                            dt.Rows(i)("Hoc_ky_ct_dt") = dtCT.DefaultView(0)("Hoc_ky_ct_dt")
                            dt.Rows(i)("Nam_hoc_ct_dt") = dtCT.DefaultView(0)("Nam_hoc_ct_dt")
                        End If
                    Next
                End If
            End If
            ' Commits the added values, so the rows are left in the Unchanged state.
            dt.AcceptChanges()
            Return dt
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Function
    ''' <summary>
    ''' Prints one report per selected student: a row prints if its Chon box is checked or it is the
    ''' grid's current row. The title depends on the period type, and the template name depends on
    ''' both the period type and cmbMau.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Dim cTitle, cHoc_ky_Nam_hoc, BGH, GVCN As String
        Try
            txtMa_sv.Focus()
            If cmbBangdiem.SelectedIndex < 0 Then
                Call Thongbao("Bạn phải phọn loại bảng điểm để in !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                cmbBangdiem.Focus()
                Exit Sub
            End If
            Dim dv As DataView = grdViewDanhSachSinhVien.DataSource
            ' With an empty list, nothing is printed and no message appears.
            If dv.Count > 0 Then
                cTitle = "BẢNG KẾT QUẢ HỌC HỌC TẬP"
                cHoc_ky_Nam_hoc = " "
                BGH = " "
                GVCN = " "
                If cmbBangdiem.SelectedIndex = 0 Then
                    cHoc_ky_Nam_hoc = "HỌC KỲ " & cmbHoc_ky.SelectedValue & " NĂM HỌC " & cmbNam_hoc.Text
                ElseIf cmbBangdiem.SelectedIndex = 1 Then
                    cHoc_ky_Nam_hoc = " NĂM HỌC " & cmbNam_hoc.Text
                Else
                    cTitle = "BẢNG KẾT QUẢ HỌC HỌC TẬP TOÀN KHÓA"
                    cHoc_ky_Nam_hoc = "BẢNG ĐIỂM TẠM THỜI"
                End If
                Dim t As Integer = 0
                For i As Integer = 0 To dv.Count - 1
                    ' CBool on Chon needs a non-null value in every row of the view.
                    If CBool(dv(i)("Chon")) Or grdViewDanhSachSinhVien.CurrentRow.Index = i Then
                        ' The load must come first, because the unit-code checks and the split
                        ' below read clsDiemCore, which this call replaces.
                        Dim dt As DataTable = Load_BangDiemHocPhan(dv(i).Row)
                        If dt.Rows.Count > 0 Then
                            dt = Add_Hocky_Namhoc_TheoChuongTrinh(dt, CInt(dt.Rows(0)("ID_dt")))
                        End If
                        Dim frm As New frmReportView
                        ' Only two unit codes set a base filter. For every other unit, RowFilter
                        ' is empty at this point.
                        If clsDiemCore.Don_vi_su_dung = "DALLETO" Then
                            dt.DefaultView.RowFilter = "Khong_tinh_TBCHT=0"
                        End If
                        ' Assigns rather than appends, so for RALVILIO this filter replaces the one
                        ' set above.
                        If clsDiemCore.Don_vi_su_dung = "RALVILIO" Then
                            dt.DefaultView.RowFilter = "Mon_dk_tn=0 AND Khong_tinh_TBCHT=0"
                        End If

                        ' The display mode narrows the rows further and is ANDed onto any base
                        ' filter. Mode 1 keeps Tich_luy=1, mode 2 keeps Tich_luy=0, and mode 3
                        ' drops rows whose Ghi_chu_hp is 'R'. With the base filter
                        ' "Khong_tinh_TBCHT=0", mode 1 yields "Khong_tinh_TBCHT=0 AND Tich_luy=1".
                        If cmbHienThiHocPhan.SelectedIndex = 1 Then
                            If dt.DefaultView.RowFilter <> "" Then
                                dt.DefaultView.RowFilter &= " AND Tich_luy=1"
                            Else
                                dt.DefaultView.RowFilter = "Tich_luy=1"
                            End If
                        ElseIf cmbHienThiHocPhan.SelectedIndex = 2 Then
                            If dt.DefaultView.RowFilter <> "" Then
                                dt.DefaultView.RowFilter &= " AND Tich_luy=0"
                            Else
                                dt.DefaultView.RowFilter = "Tich_luy=0"
                            End If
                        ElseIf cmbHienThiHocPhan.SelectedIndex = 3 Then
                            If dt.DefaultView.RowFilter <> "" Then
                                dt.DefaultView.RowFilter &= " AND Ghi_chu_hp<>'R'"
                            Else
                                dt.DefaultView.RowFilter = "Ghi_chu_hp<>'R'"
                            End If
                        End If
                        ' t counts printed students and drives the message after the loop.
                        t += 1
                        Dim Mau_1, Mau_2, Mau_3 As String
                        Mau_1 = ""
                        Mau_2 = ""
                        Mau_3 = ""
                        ' Semester and year sheets name a single template. Full-course sheets also
                        ' name two sub-report templates, which are used only on the split path.
                        Select Case cmbBangdiem.SelectedIndex
                            Case 0 ' Bảng điểm học kỳ
                                Select Case cmbMau.SelectedIndex
                                    Case 0
                                        Mau_1 = "BangDiemHocKyNienChe"
                                    Case 1
                                        Mau_1 = "BangDiemHocKyTinChi"
                                    Case 2
                                        Mau_1 = "BangDiemHocKyMau3"
                                End Select
                            Case 1 ' Bảng điểm năm học
                                Select Case cmbMau.SelectedIndex
                                    Case 0
                                        Mau_1 = "BangDiemNamHocNienChe"
                                    Case 1
                                        Mau_1 = "BangDiemNamHocTinChi"
                                    Case 2
                                        Mau_1 = "BangDiemNamHocMau3"
                                End Select
                            Case 2 ' Bảng điểm toàn khóa
                                Select Case cmbMau.SelectedIndex
                                    Case 0
                                        Mau_1 = "BangDiemToanKhoaNienChe"
                                        Mau_2 = "BangDiemToanKhoaNienChe_Sub1"
                                        Mau_3 = "BangDiemToanKhoaNienChe_Sub2"
                                    Case 1
                                        Mau_1 = "BangDiemToanKhoaTinChi"
                                        Mau_2 = "BangDiemToanKhoaTinChi_Sub1"
                                        Mau_3 = "BangDiemToanKhoaTinChi_Sub2"
                                    Case 2
                                        Mau_1 = "BangDiemToanKhoaMau3"
                                        Mau_2 = "BangDiemToanKhoaMau3_Sub1"
                                        Mau_3 = "BangDiemToanKhoaMau3_Sub2"
                                End Select
                        End Select

                        ' The split path sorts by STT_mon and adds an integer STT column before
                        ' cloning, so both halves share that schema. TachBangDiem then fills the
                        ' two clones from the sorted, filtered view.
                        If In_bang_diem_ca_nhan_tach_2sub = "1" And cmbBangdiem.SelectedIndex = 2 Then
                            Dim dtNew1, dtNew2 As New DataTable
                            dt.DefaultView.Sort = "STT_mon"
                            If Not dt.Columns.Contains("STT") Then
                                dt.Columns.Add("STT", GetType(Integer))
                            End If
                            dtNew1 = dt.Clone
                            dtNew2 = dt.Clone
                            Call clsDiemCore.TachBangDiem(dt.DefaultView, dtNew1.DefaultView, dtNew2.DefaultView)
                            ' The main template gets the whole filtered view and the sub-templates
                            ' get the two halves. The print-direct flag is passed as text in this
                            ' overload and as a Boolean in the other one.
                            frm.ShowDialog(Mau_1, dt.DefaultView, Mau_2, dtNew1, Mau_3, dtNew2, cTitle, cHoc_ky_Nam_hoc, BGH, GVCN, CStr(chkIn_truc_tiep.Checked), "", False, 1, "")
                        Else
                            ' Without the split, the single template receives the filtered view
                            ' and the period title.
                            frm.ShowDialog(Mau_1, dt.DefaultView, cTitle, cHoc_ky_Nam_hoc, BGH, GVCN, chkIn_truc_tiep.Checked)
                        End If
                    End If
                Next
                If t = 0 Then
                    Call Thongbao("Bạn phải tích chọn sinh viên để in bảng điểm ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Call Thongbao("Lỗi khi in bảng điểm sinh viên, thông tin lỗi: " & ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Only rows with Chon checked are printed; the current row is not added here. Data comes from
    ''' Load_BangDiemTotNghiep. The template is chosen by cmbMau and by the trimmed, upper-cased
    ''' Don_vi_su_dung read from system parameters, not by clsDiemCore's copy.
    ''' </summary>
    Private Sub Print_BangDiem_TotNghiep()
        Try
            txtMa_sv.Focus()
            If cmbBangdiem.SelectedIndex < 0 Then
                Call Thongbao("Bạn phải phọn loại bảng điểm để in !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                cmbBangdiem.Focus()
                Exit Sub
            End If
            Dim dv As DataView = grdViewDanhSachSinhVien.DataSource
            If dv.Count > 0 Then
                Dim cTitle As String = "BẢNG KẾT QUẢ HỌC HỌC TẬP TOÀN KHÓA"
                Dim cHoc_ky_Nam_hoc, BGH, GVCN As String
                Dim t As Integer = 0
                For i As Integer = 0 To dv.Count - 1
                    If dv(i)("Chon") = True Then
                        Dim dt As DataTable = Load_BangDiemTotNghiep(dv(i).Row)
                        Dim dt_main As New DataTable
                        Dim dt_sub As New DataTable
                        Dim dt_sub1 As New DataTable
                        Dim frm As New frmReportView
                        t += 1
                        If cmbMau.SelectedIndex = 0 Then
                            If Don_vi_su_dung.Trim.ToUpper = "RALVILIO" Then
                                ' These branches print the rows without Mon_tot_nghiep or
                                ' Mon_khoa_luan as the main report. The flagged rows go to a
                                ' sub-report, and both tables derive from the same loaded table.
                                dt_main = Remove_Mon_totNghiep(dt)
                                dt_sub = BangDiem_CacMon_TotNghiep(dt)
                                frm.ShowDialog("BangDiemToanKhoaNienChe_TotNghiep_RALVILIO", dt_main, "BangDiemTotNghiep_sub_RALVILIO", dt_sub, "", Nothing, "rptSub3", Nothing, cTitle, cHoc_ky_Nam_hoc, BGH, GVCN, chkIn_truc_tiep.Checked, 1, "")
                            ElseIf Don_vi_su_dung.Trim.ToUpper = "LORRIRIX" Then
                                dt_main = Remove_Mon_totNghiep(dt)
                                dt_sub = BangDiem_CacMon_TotNghiep(dt)
                                frm.ShowDialog("BangDiemToanKhoaNienChe_TotNghiep_LORRIRIX", dt_main, "BangDiemTotNghiep_sub_LORRIRIX", dt_sub, "", Nothing, "rptSub3", Nothing, cTitle, cHoc_ky_Nam_hoc, BGH, GVCN, chkIn_truc_tiep.Checked, 1, "")
                            ElseIf Don_vi_su_dung.Trim.ToUpper = "MITEZO" Then
                                frm.ShowDialog("BangDiemToanKhoaNienChe_TotNghiep", dt, cTitle, cHoc_ky_Nam_hoc, BGH, GVCN, chkIn_truc_tiep.Checked)
                            ElseIf Don_vi_su_dung.Trim.ToUpper = "GARLETRA" Then
                                dt_main = Remove_Mon_totNghiep(dt)
                                dt_sub = BangDiem_CacMon_TotNghiep(dt)
                                If dt_main.Rows(0)("Ten_he").ToString.ToUpper.Contains("TRUNG CẤP") Then
                                    frm.ShowDialog("BangDiemToanKhoaNienChe_TotNghiep", dt_main.DefaultView, "BangDiemToaKhoaNienChe_TotNghiep_TrungCap_Sub1", dt_sub, "", Nothing, "rptSub1", "", "", "", "", "", chkIn_truc_tiep.Checked, 1, "")
                                Else
                                    frm.ShowDialog("BangDiemToanKhoaNienChe_TotNghiep", dt_main.DefaultView, "BangDiemToaKhoaNienChe_TotNghiep_TrungCap_Sub1", dt_sub, "", Nothing, "rptSub1", "", "", "", "", "", chkIn_truc_tiep.Checked, 1, "")
                                End If
                            ElseIf Don_vi_su_dung.Trim.ToUpper = "DORVENIA" Or Don_vi_su_dung.Trim.ToUpper = "ALLELIA" Then
                                frm.ShowDialog("KetQuaHocTapNienChe_TotNghiep", dt.DefaultView, "KetQuaHocTapNienChe_TotNghiep_Sub", dt_sub1, "", Nothing, "RpSub", "", "", "", "", "", chkIn_truc_tiep.Checked, 1, "")
                            ElseIf Don_vi_su_dung.Trim.ToUpper = "DORVENIA" And 1 = 1 Then
                                frm.ShowDialog("KetQuaHocTapNienChe_3DauDiem_TotNghiep", dt.DefaultView, "BangDiemTotNghiepTrungCap_Sub1", dt, "BangDiemTotNghiepTrungCap_Sub1", dt, "rptSub1", "rptSub2", "", "", "", "", chkIn_truc_tiep.Checked, 1, "")
                            Else
                                frm.ShowDialog("BangDiemToanKhoaNienChe_TotNghiep", dt, cTitle, cHoc_ky_Nam_hoc, BGH, GVCN, chkIn_truc_tiep.Checked)
                            End If
                        ElseIf cmbMau.SelectedIndex = 1 Then
                            If Don_vi_su_dung.Trim.ToUpper = "WELMEFEN" Or Don_vi_su_dung.Trim.ToUpper = "GARLETRA" Then
                                frm.ShowDialog("BangDiemToanKhoaTinChi_TotNghiep", dt, cTitle, cHoc_ky_Nam_hoc, BGH, GVCN, chkIn_truc_tiep.Checked)
                            ElseIf Don_vi_su_dung.Trim.ToUpper = "RALVILIO" Then
                                frm.ShowDialog("BangDiemToanKhoaTinChi_TotNghiep", dt, "BangDiemTotNghiepTinChi_sub", dt_sub, "", Nothing, "rptSub3", Nothing, cTitle, cHoc_ky_Nam_hoc, BGH, GVCN, chkIn_truc_tiep.Checked, 1, "")
                            ElseIf Don_vi_su_dung.Trim.ToUpper = "MITEZO" Or Don_vi_su_dung.Trim.ToUpper = "GARLETRA" Then
                                frm.ShowDialog("BangDiemToanKhoaTinChi_TotNghiep", dt, cTitle, cHoc_ky_Nam_hoc, BGH, GVCN, chkIn_truc_tiep.Checked)
                            ElseIf Don_vi_su_dung.Trim.ToUpper = "DORVENIA" Then
                                frm.ShowDialog("KetQuaHocTapTinChi_3DauDiem_TotNghiep", dt, cTitle, cHoc_ky_Nam_hoc, BGH, GVCN, chkIn_truc_tiep.Checked)
                            Else
                                frm.ShowDialog("BangDiemToanKhoaTinChi_TotNghiep", dt, cTitle, cHoc_ky_Nam_hoc, BGH, GVCN, chkIn_truc_tiep.Checked)
                            End If
                        End If

                    End If
                Next
                If t = 0 Then
                    Call Thongbao("Bạn phải tích chọn sinh viên để in bảng điểm ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Call Thongbao("Lỗi khi in bảng điểm sinh viên, thông tin lỗi: " & ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Exports the detail control's grade grid, not the student list. The cursor is reset after the
    ''' Try, so it returns to normal when an error was shown too.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If CtrBangDiem.grdViewDiem.DataSource Is Nothing = False Then
                Dim objExport As New ExportToExcel
                Dim cTitle As String = ""
                objExport.ExportFromDataGridViewToExcel(CtrBangDiem.grdViewDiem, Nothing, 1, 1, "Times New Roman", 12)
            Else
                Call Thongbao("Chưa có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub cmbMau_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMau.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Enables only the combos the chosen period type uses: semester needs both, school year needs
    ''' only the year, full course needs neither. Clearing an index raises that combo's change
    ''' event, which reloads the detail view once Loader is True.
    ''' </summary>
    Private Sub cmbID_bangdiem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBangdiem.SelectedIndexChanged
        If cmbBangdiem.SelectedIndex = 0 Then
            cmbHoc_ky.Enabled = True
            cmbNam_hoc.Enabled = True
            cmbMau.Enabled = True
        End If
        If cmbBangdiem.SelectedIndex = 1 Then
            cmbHoc_ky.SelectedIndex = -1
            cmbHoc_ky.SelectedIndex = -1
            cmbHoc_ky.Enabled = False
            cmbNam_hoc.Enabled = True
            cmbMau.Enabled = True
        End If
        If cmbBangdiem.SelectedIndex >= 2 Then
            cmbHoc_ky.SelectedIndex = -1
            cmbHoc_ky.SelectedIndex = -1
            cmbNam_hoc.SelectedIndex = -1
            cmbNam_hoc.SelectedIndex = -1
            cmbHoc_ky.Enabled = False
            cmbNam_hoc.Enabled = False
            cmbMau.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Filters the list by a substring of Ma_sv or Ho_ten. Single quotes are doubled, so ab'c
    ''' becomes ab''c inside the filter literal. The "1=1" base lets empty text clear the filter.
    ''' Assigning RowFilter replaces any filter set when the list was loaded, including the Nganh2
    ''' filter.
    ''' </summary>
    Private Sub txtMa_sv_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMa_sv.TextChanged
        Try
            Dim dv As DataView = grdViewDanhSachSinhVien.DataSource
            If dv Is Nothing Then Exit Sub
            Dim xFilter As String = "1=1"
            If txtMa_sv.Text <> "" Then
                Dim xText As String = txtMa_sv.Text.Replace("'", "''")
                xFilter &= " And (Ma_sv like '%" & xText & "%' OR Ho_ten LIKE '%" & xText & "%')"
            End If
            dv.RowFilter = xFilter
            dv.Sort = "Ten_lop, Ma_sv"
            grdViewDanhSachSinhVien.DataSource = dv
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Toggling the checkbox reruns the main-selector handler, which picks its list query from
    ''' chkThoiHoc.
    ''' </summary>
    Private Sub chkThoiHoc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkThoiHoc.CheckedChanged
        Try
            Call HeKhoaKhoaLop1_HeKhoaKhoaChuyenNganhLop_Selected_()
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Sets Chon on every row of the view, so rows hidden by the search filter keep their value.
    ''' When no list is bound, the resulting exception is swallowed.
    ''' </summary>
    Private Sub optAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll.CheckedChanged
        Try
            Dim dv As DataView = grdViewDanhSachSinhVien.DataSource
            For i As Integer = 0 To dv.Count - 1
                dv(i)("Chon") = optAll.Checked
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Shows only the selector that matches the chosen radio. The list itself is reloaded only when
    ''' that selector raises its selection event.
    ''' </summary>
    Private Sub radNganh2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radNganhChinh.CheckedChanged, radNganh2.CheckedChanged
        If radNganh2.Checked = True Then
            HeKhoaKhoaNganh21.Visible = True
            HeKhoaKhoaLop1.Visible = False
        ElseIf radNganhChinh.Checked = True Then
            HeKhoaKhoaNganh21.Visible = False
            HeKhoaKhoaLop1.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' English variant. It applies only the DALLETO filter, ignores cmbHienThiHocPhan and the split
    ''' setting, and picks the template from cmbBangdiem and cmbMau.
    ''' </summary>
    Private Sub cmdPrintEn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintEn.Click
        Dim cTitle, cHoc_ky_Nam_hoc, BGH, GVCN As String
        Try
            txtMa_sv.Focus()
            If cmbBangdiem.SelectedIndex < 0 Then
                Call Thongbao("Bạn phải phọn loại bảng điểm để in !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                cmbBangdiem.Focus()
                Exit Sub
            End If
            Dim dv As DataView = grdViewDanhSachSinhVien.DataSource
            If dv.Count > 0 Then
                cTitle = "BẢNG KẾT QUẢ HỌC HỌC TẬP"
                cHoc_ky_Nam_hoc = " "
                BGH = " "
                GVCN = " "
                If cmbBangdiem.SelectedIndex = 0 Then
                    cHoc_ky_Nam_hoc = "HỌC KỲ " & cmbHoc_ky.SelectedValue & " NĂM HỌC " & cmbNam_hoc.Text
                ElseIf cmbBangdiem.SelectedIndex = 1 Then
                    cHoc_ky_Nam_hoc = " NĂM HỌC " & cmbNam_hoc.Text
                Else
                    cTitle = "BẢNG KẾT QUẢ HỌC HỌC TẬP TOÀN KHÓA"
                    cHoc_ky_Nam_hoc = "BẢNG ĐIỂM TẠM THỜI"
                End If
                Dim t As Integer = 0
                For i As Integer = 0 To dv.Count - 1
                    ' Uses the same selection rule as cmdPrint_Click: checked rows plus the
                    ' current row.
                    If CBool(dv(i)("Chon")) Or grdViewDanhSachSinhVien.CurrentRow.Index = i Then
                        Dim dt As DataTable = Load_BangDiemHocPhan(dv(i).Row)
                        If dt.Rows.Count > 0 Then
                            dt = Add_Hocky_Namhoc_TheoChuongTrinh(dt, CInt(dt.Rows(0)("ID_dt")))
                        End If
                        Dim frm As New frmReportView
                        If clsDiemCore.Don_vi_su_dung = "DALLETO" Then
                            dt.DefaultView.RowFilter = "Khong_tinh_TBCHT=0"

                        End If
                        t += 1
                        ' Each pairing of period type and template index maps to one template. The
                        ' semester and year sheets with template index 0 use the non-English
                        ' template names.
                        If cmbBangdiem.SelectedIndex = 2 And cmbMau.SelectedIndex = 0 Then
                            frm.ShowDialog("BangDiemToanKhoaNienCheEn", dt.DefaultView, cTitle, cHoc_ky_Nam_hoc, BGH, GVCN, chkIn_truc_tiep.Checked)
                        ElseIf cmbBangdiem.SelectedIndex = 2 And cmbMau.SelectedIndex = 1 Then
                            frm.ShowDialog("BangDiemToanKhoaTinChiEn", dt.DefaultView, cTitle, cHoc_ky_Nam_hoc, BGH, GVCN, chkIn_truc_tiep.Checked)
                        ElseIf cmbBangdiem.SelectedIndex = 0 And cmbMau.SelectedIndex = 0 Then
                            frm.ShowDialog("BangDiemHocKyNienChe", dt.DefaultView, cTitle, cHoc_ky_Nam_hoc, BGH, GVCN, chkIn_truc_tiep.Checked)
                        ElseIf cmbBangdiem.SelectedIndex = 0 And cmbMau.SelectedIndex = 1 Then
                            frm.ShowDialog("BangDiemHocKyTinChiEn", dt.DefaultView, cTitle, cHoc_ky_Nam_hoc, BGH, GVCN, chkIn_truc_tiep.Checked)
                        ElseIf cmbBangdiem.SelectedIndex = 1 And cmbMau.SelectedIndex = 0 Then
                            frm.ShowDialog("BangDiemNamHocNienChe", dt.DefaultView, cTitle, cHoc_ky_Nam_hoc, BGH, GVCN, chkIn_truc_tiep.Checked)
                        ElseIf cmbBangdiem.SelectedIndex = 1 And cmbMau.SelectedIndex = 1 Then
                            frm.ShowDialog("BangDiemNamHocTinChiEn", dt.DefaultView, cTitle, cHoc_ky_Nam_hoc, BGH, GVCN, chkIn_truc_tiep.Checked)
                        ElseIf cmbBangdiem.SelectedIndex = 2 And cmbMau.SelectedIndex = 1 Then
                            frm.ShowDialog("BangDiemToanKhoaNienChe", dt.DefaultView, cTitle, cHoc_ky_Nam_hoc, BGH, GVCN, chkIn_truc_tiep.Checked)
                        End If

                    End If
                Next
                If t = 0 Then
                    Call Thongbao("Bạn phải tích chọn sinh viên để in bảng điểm ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Call Thongbao("Lỗi khi in bảng điểm sinh viên, thông tin lỗi: " & ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class

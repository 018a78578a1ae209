' Builds and maintains a saved list of students per subject for a selected cohort. Choosing a
' major in HeKhoaKhoaLop1 fills cmbMonThucTap with that programme's subjects whose knowledge block
' name matches a pattern. btnSeach_Click loads the saved DanhSachXetThucTap records into the right
' grid and the cohort's aggregate mark rows into the left grid, minus students who already have a
' saved record. btnThem1_Click checks each ticked left-grid student against prerequisite marks,
' several thresholds and discipline records, and inserts only students who fail no check.
' btnXoa1_Click deletes ticked saved records, and both handlers end by calling btnSeach_Click so
' the two grids stay complementary. Text and list filters are applied as RowFilter expressions on
' the grids' bound DataViews.
Imports System.Windows.Forms
Imports System.Data
Imports GarviLin.BLL.Business
Imports GarviLin.BLL
Imports GarviLin.Entity.Entity
Imports GarviLin.MarkCore.Business
Imports GarviLin.UniLibrary
Imports System.Drawing.Drawing2D
Imports GarviLin.Catalogue.Catalogue
Imports GarviLin.Machine.Machine


Public Class frmXetDienKienThucTap
    Dim dsID_lop As String = "0"
    Dim mdtDanhSachSinhVien As New DataTable
    ''' <summary>
    ''' Stays False until the last step of Load, so selection events raised while the selector and
    ''' combo boxes are being filled return early.
    ''' </summary>
    Dim mLoader As Boolean = False
    Private clsCTDT As ChuongTrinhDaoTao_BLL
    ''' <summary>
    ''' btnSeach_Click replaces this with a fresh instance on every reload.
    ''' </summary>
    Private mclsDSTT As New DanhSachXetThuc_BLL
    ''' <summary>
    ''' Created with the default constructor and rebuilt in btnSeach_Click for the selected ID_he
    ''' and the current user. btnThem1_Click reads QuyChe.Diem_hoc_phan_dat from it as the passing
    ''' mark, so that mark comes from the last search.
    ''' </summary>
    Private clsDiemCore As New GarviLin.MarkCore.Business.DiemTongHop
    ''' <summary>
    ''' Runs the raw SQL strings built in this form and returns DataTables.
    ''' </summary>
    Private clsDM As New DanhMuc_BLL

    ''' <summary>
    ''' Selectors, combos and grids are all prepared before mLoader is set True. Setting
    ''' cmbDanh_sach to index 0 makes Fillter2 default to records whose Du_dieu_kien_thuc_tap is
    ''' True.
    ''' </summary>
    Private Sub frmPhanCongThucTap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        LoadComBox()
        cmbDanh_sach.SelectedIndex = 0
        SetUpDataGridView(Me.grdViewDanhSach)
        SetUpDataGridView(Me.grdViewThucTap)
        SetQuyenTruyCap(Nothing, Me.btnThem, Nothing, Me.btnXoa)
        mLoader = True
    End Sub

    ''' <summary>
    ''' Ignores events raised before Load finishes and selections that stop above the major level
    ''' (ID_chuyen_nganh &lt;= 0).
    ''' </summary>
    Private Sub HeKhoaKhoaLop1_HeKhoaKhoaChuyenNganhLop_Selected_() Handles HeKhoaKhoaLop1.HeKhoaKhoaChuyenNganhLop_Selected_
        If mLoader = False Then Exit Sub

        If HeKhoaKhoaLop1.ID_chuyen_nganh <= 0 Then
            Exit Sub
        End If
        Dim dtMon As New DataTable
        Dim SQL As String
        ' Returns the selected programme's subjects (matched on ID_he, ID_khoa, Khoa_hoc and
        ' ID_chuyen_nganh) whose knowledge block name contains the pattern. The display text joins
        ' name, symbol and credit count, e.g. "Name (SYM-Số TC:3)".
        SQL = " select b.ID_mon,b.Ten_mon + ' (' + b.Ky_hieu + N'-Số TC:' + Convert(nvarchar(20),a.So_hoc_trinh) + ')' as Ten_mon,a.So_hoc_trinh "
        SQL += " from svChuongTrinhDaoTaoChiTiet a inner join svChuongTrinhDaoTao a1 ON a.ID_dt=a1.ID_dt inner join svMonHoc b On a.ID_mon=b.ID_mon inner join svChuongTrinhDaoTaoKienThuc c On a.Kien_thuc = c.ID_kien_thuc where c.Ten_kien_thuc like N'%Thực tập%' "
        SQL += "and " & "a1.ID_he=" & HeKhoaKhoaLop1.ID_he & " and a1.ID_khoa=" & HeKhoaKhoaLop1.ID_khoa & " and a1.Khoa_hoc=" & HeKhoaKhoaLop1.Khoa_hoc & " and a1.ID_chuyen_nganh=" & HeKhoaKhoaLop1.ID_chuyen_nganh

        dtMon = clsDM.DanhMuc_Load(SQL)
        ' Refilling the combo can change its selection, which runs
        ' cmbMonThucTap_SelectedIndexChanged and reloads the right grid.
        mdlCommon.FillCombo(cmbMonThucTap, dtMon)

    End Sub


    ''' <summary>
    ''' Fills the whole form with a vertical gradient from gBgColor1 to gBgColor2. The 90-degree
    ''' angle runs the gradient top to bottom, and Using disposes the brush after each paint.
    ''' </summary>
    Private Sub frmPhanCongThucTap_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        Using brush As Brush = New LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub

    Private Sub LoadComBox()
        mdlCommon.Add_Hocky(Me.cmbHoc_ky)
        mdlCommon.Add_Namhoc(Me.cmbNam_hoc)
    End Sub

    Private Sub btnThem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThem.Click
        Try
            txtMa_sv.Focus()

            ' A blank or negative credit threshold stops with a message. A non-numeric value gets
            ' past this test, and the later IsNumeric test then skips the credit check.
            If txtSo_tin_chi_tich_luy.Text = "" Or (IsNumeric(txtSo_tin_chi_tich_luy.Text) AndAlso CDbl(txtSo_tin_chi_tich_luy.Text) < 0) Then
                ThongBao("Bạn phải nhập số tín chỉ tích lũy tối thiểu đạt !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else

                Dim dsSinhvien As DataView
                Dim Noi_dung As String
                Dim dtSinhvien As DataTable
                ' With no current row, the Exit Sub also skips the reload at the end.
                If grdViewDanhSach.CurrentRow Is Nothing Then Exit Sub
                dsSinhvien = grdViewDanhSach.DataSource
                Dim dtSSV As DataView = grdViewThucTap.DataSource
                Dim dtMon_ratbuoc As New DataTable
                ' Prerequisite rows are fetched once per click, and only when a subject is
                ' selected. They come from svChuongTrinhDaoTaoRangBuoc for the chosen subject in
                ' any programme of ID_dt_list whose constraint type name equals the literal, each
                ' with the required subject's ID_mon_rb and Ten_mon.
                If cmbMonThucTap.SelectedValue > 0 Then
                    Dim SQL As String
                    SQL = " SELECT distinct d.*,b.So_hoc_trinh,e.ID_mon,e.Ten_mon,f.Ten_rang_buoc "
                    SQL += " FROM  svChuongTrinhDaoTao a inner join svChuongTrinhDaoTaoChiTiet b On a.ID_dt = b.ID_dt "
                    SQL += " inner join svMonHoc c On b.ID_mon =c.ID_mon "
                    SQL += " inner join svChuongTrinhDaoTaoRangBuoc d On b.ID_mon=d.ID_mon and d.ID_dt in(" & HeKhoaKhoaLop1.ID_dt_list & ")"
                    SQL += " inner join svMonHoc e On d.ID_mon_rb = e.ID_mon "
                    SQL += " inner join svLoaiRangBuoc f On d.Loai_rang_buoc =f.Loai_rang_buoc "
                    SQL += " where b.ID_mon=" & cmbMonThucTap.SelectedValue & " and a.ID_dt in (" & HeKhoaKhoaLop1.ID_dt_list & ") and f.Ten_rang_buoc=N'TIÊN QUYẾT'"
                    dtMon_ratbuoc = clsDM.DanhMuc_Load(SQL)
                    dtSinhvien = dsSinhvien.Table.Copy
                End If
                ' Discipline records for every class in ID_lop_list are loaded once. The same
                ' DataView is re-filtered for each student inside the loop.
                Dim clsKyLuat As New KyLuat_BLL(HeKhoaKhoaLop1.ID_lop_list)
                Dim dtKyLuat As New DataView
                dtKyLuat = clsKyLuat.Load_KyLuat.DefaultView
                ' Walks the left grid's view backward, so only rows passing the current RowFilter
                ' are seen. Ticked rows hidden by the text filter are not processed.
                For n As Integer = dsSinhvien.Count - 1 To 0 Step -1
                    ' A DBNull Chon becomes an empty string, so AndAlso stops before the Boolean
                    ' conversion.
                    If Not (dsSinhvien(n)("Chon").ToString() <> "" AndAlso dsSinhvien(n)("Chon")) Then
                        Continue For
                    End If
                    Noi_dung = ""
                    Dim objDanhSachThuc As New DanhSachXetThucTap
                    If cmbMonThucTap.SelectedValue > 0 Then
                        If dtMon_ratbuoc.Rows.Count > 0 Then

                            For i As Integer = 0 To dtMon_ratbuoc.Rows.Count - 1
                                ' A prerequisite's mark is looked up in a column named
                                ' M{ID_mon_rb}_{So_hoc_trinh}, e.g. subject 57 with 3 credits
                                ' gives M57_3. If the column is missing, only the subject name is
                                ' added as a debt. An empty cell counts as 0, and any mark below
                                ' Diem_hoc_phan_dat adds "name: mark".
                                If dsSinhvien.Table.Columns.Contains("M" & dtMon_ratbuoc.Rows(i)("ID_mon_rb") & "_" & dtMon_ratbuoc.Rows(i)("So_hoc_trinh")) Then
                                    If IIf(dsSinhvien(n)("M" & dtMon_ratbuoc.Rows(i)("ID_mon_rb") & "_" & dtMon_ratbuoc.Rows(i)("So_hoc_trinh")).ToString() = "", 0, dsSinhvien(n)("M" & dtMon_ratbuoc.Rows(i)("ID_mon_rb") & "_" & dtMon_ratbuoc.Rows(i)("So_hoc_trinh"))) < clsDiemCore.QuyChe.Diem_hoc_phan_dat Then
                                        Noi_dung += ", " & dtMon_ratbuoc.Rows(i)("Ten_mon") & ": " & dsSinhvien(n)("M" & dtMon_ratbuoc.Rows(i)("ID_mon_rb") & "_" & dtMon_ratbuoc.Rows(i)("So_hoc_trinh"))
                                    End If
                                Else
                                    Noi_dung += ", " & dtMon_ratbuoc.Rows(i)("Ten_mon")
                                End If
                            Next
                        End If
                        ' The prefix is added only when at least one prerequisite failed.
                        If Noi_dung <> "" Then Noi_dung = "Nợ học phần: " + Noi_dung
                    End If

                    ' Each later check appends its own failure text, joined with "; " when
                    ' Noi_dung already has text. A blank or non-numeric threshold box disables
                    ' that check. E.g. a threshold of 100 with Tong_so_hoc_trinh_tich_luy of 95
                    ' adds the credit text.
                    If txtSo_tin_chi_tich_luy.Text.Trim <> "" AndAlso IsNumeric(txtSo_tin_chi_tich_luy.Text.Trim) Then
                        If (dsSinhvien(n)("Tong_so_hoc_trinh_tich_luy") < CDbl(txtSo_tin_chi_tich_luy.Text.Trim)) Then
                            If Noi_dung <> "" Then
                                Noi_dung = Noi_dung & "; Số tín chỉ tích lũy " & dsSinhvien(n)("Tong_so_hoc_trinh_tich_luy").ToString & " nhỏ hơn " & txtSo_tin_chi_tich_luy.Text
                            Else
                                Noi_dung = Noi_dung & "Số tín chỉ tích lũy " & dsSinhvien(n)("Tong_so_hoc_trinh_tich_luy").ToString & " nhỏ hơn " & txtSo_tin_chi_tich_luy.Text
                            End If
                        End If
                    End If

                    If txtTBCHT10_dat.Text.Trim <> "" AndAlso IsNumeric(txtTBCHT10_dat.Text.Trim) Then
                        If (dsSinhvien(n)("TBCHT10") < CDbl(txtTBCHT10_dat.Text.Trim)) Then
                            If Noi_dung <> "" Then
                                Noi_dung = Noi_dung & "; TBCHT10 = " & dsSinhvien(n)("TBCHT10").ToString & " nhỏ hơn " & txtTBCHT10_dat.Text
                            Else
                                Noi_dung = Noi_dung & "TBCHT10 = " & dsSinhvien(n)("TBCHT10").ToString & " nhỏ hơn " & txtTBCHT10_dat.Text
                            End If
                        End If
                    End If
                    ' When ticked, any positive Tong_so_tin_chi_no_chuyen_nganh counts as a
                    ' failure.
                    If chkHoan_thanh_mon_CN.Checked Then
                        If (dsSinhvien(n)("Tong_so_tin_chi_no_chuyen_nganh") > 0) Then
                            If Noi_dung <> "" Then
                                Noi_dung = Noi_dung & "; Số tín chỉ nợ chuyên ngành = " & dsSinhvien(n)("Tong_so_tin_chi_no_chuyen_nganh").ToString
                            Else
                                Noi_dung = Noi_dung & "Số tín chỉ nợ chuyên ngành = " & dsSinhvien(n)("Tong_so_tin_chi_no_chuyen_nganh").ToString
                            End If
                        End If
                    End If
                    If txtTBCHT_CN_dat.Text.Trim <> "" AndAlso IsNumeric(txtTBCHT_CN_dat.Text.Trim) Then
                        ' An empty major-subject average counts as 0, so such a student fails any
                        ' positive threshold.
                        If IIf(dsSinhvien(n)("TBCHT10_mon_chuyen_nganh").ToString = "", 0, dsSinhvien(n)("TBCHT10_mon_chuyen_nganh")) < CDbl(txtTBCHT_CN_dat.Text.Trim) Then
                            If Noi_dung <> "" Then
                                Noi_dung = Noi_dung & "; TBCHT10 môn chuyên ngành = " & dsSinhvien(n)("TBCHT10_mon_chuyen_nganh").ToString & " nhỏ hơn " & txtTBCHT_CN_dat.Text
                            Else
                                Noi_dung = Noi_dung & "TBCHT10 môn chuyên ngành = " & dsSinhvien(n)("TBCHT10_mon_chuyen_nganh").ToString & " nhỏ hơn " & txtTBCHT_CN_dat.Text
                            End If
                        End If
                    End If
                    ' Same rule as above, applied to the 4-point-scale major average.
                    If txtTBCHT4_CN.Text.Trim <> "" AndAlso IsNumeric(txtTBCHT4_CN.Text.Trim) Then
                        If IIf(dsSinhvien(n)("TBCHT4_mon_chuyen_nganh").ToString() = "", 0, dsSinhvien(n)("TBCHT4_mon_chuyen_nganh")) < CDbl(txtTBCHT4_CN.Text.Trim) Then
                            If Noi_dung <> "" Then
                                Noi_dung = Noi_dung & "; TBCHT4 môn chuyên ngành = " & dsSinhvien(n)("TBCHT4_mon_chuyen_nganh").ToString & " nhỏ hơn " & txtTBCHT4_CN.Text
                            Else
                                Noi_dung = Noi_dung & "TBCHT4 môn chuyên ngành = " & dsSinhvien(n)("TBCHT4_mon_chuyen_nganh").ToString & " nhỏ hơn " & txtTBCHT4_CN.Text
                            End If
                        End If
                    End If

                    ' A single record with Xoa_ky_luat False and Muc_xu_ly of 2 or more is enough
                    ' to flag the student.
                    dtKyLuat.RowFilter = "ID_sv = " & dsSinhvien(n)("ID_sv").ToString()
                    Dim Bi_ky_luat As Boolean = False
                    If dtKyLuat.Count > 0 Then
                        For k As Integer = 0 To dtKyLuat.Count - 1
                            If dtKyLuat(k)("Xoa_ky_luat") = False And dtKyLuat(k)("Muc_xu_ly") >= 2 Then
                                Bi_ky_luat = True
                                Exit For
                            End If
                        Next
                    End If
                    If Bi_ky_luat Then
                        If Noi_dung <> "" Then
                            Noi_dung = Noi_dung & "; Bị kỷ luật từ mức 2 trở lên"
                        Else
                            Noi_dung = Noi_dung & "Bị kỷ luật từ mức 2 trở lên"
                        End If
                    End If

                    objDanhSachThuc.Ghi_chu = txtGhi_chu.Text
                    objDanhSachThuc.Hoc_ky = cmbHoc_ky.SelectedValue
                    ' ID_mon is stored as 0 when no subject is selected.
                    If cmbMonThucTap.SelectedIndex >= 0 Then
                        objDanhSachThuc.ID_mon = cmbMonThucTap.SelectedValue
                    Else
                        objDanhSachThuc.ID_mon = 0
                    End If

                    objDanhSachThuc.Ly_do = Noi_dung
                    ' The flag depends only on whether any check wrote a reason.
                    If objDanhSachThuc.Ly_do = "" Then
                        objDanhSachThuc.Du_dieu_kien_thuc_tap = True
                    Else
                        objDanhSachThuc.Du_dieu_kien_thuc_tap = False
                    End If
                    objDanhSachThuc.ID_sv = dsSinhvien(n)("ID_sv")
                    objDanhSachThuc.Nam_hoc = cmbNam_hoc.Text
                    objDanhSachThuc.So_tin_chi_tich_luy = dsSinhvien(n)("Tong_so_hoc_trinh_tich_luy")
                    ' Only students with an empty reason are inserted. For the others the reason
                    ' text is built but not saved.
                    If objDanhSachThuc.Du_dieu_kien_thuc_tap = True Then
                        mclsDSTT.Insert_DanhSachXetThucTap(objDanhSachThuc)
                    End If
                Next
            End If
            ' Reloading moves the inserted students out of the left grid, because btnSeach_Click
            ' drops students who already have a saved record.
            btnSeach_Click(sender, e)
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Processes the visible, ticked rows of the right grid and deletes each one by its ID_thuc_tap
    ''' together with the form's current values. The reload afterwards makes the deleted students
    ''' reappear in the left grid.
    ''' </summary>
    Private Sub btnXoa1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXoa.Click
        Try
            Dim dtDanhSachSinhVien As DataView

            dtDanhSachSinhVien = grdViewThucTap.DataSource
            For n As Integer = 0 To dtDanhSachSinhVien.Count - 1
                If Not (dtDanhSachSinhVien(n)("Chon").ToString() <> "" AndAlso dtDanhSachSinhVien(n)("Chon")) Then
                    Continue For
                End If
                Dim objDanhSachThuc As New DanhSachXetThucTap
                objDanhSachThuc.ID_thuc_tap = dtDanhSachSinhVien(n)("ID_thuc_tap")

                objDanhSachThuc.Du_dieu_kien_thuc_tap = False
                objDanhSachThuc.Ghi_chu = txtGhi_chu.Text
                objDanhSachThuc.Hoc_ky = cmbHoc_ky.SelectedValue
                objDanhSachThuc.ID_mon = cmbMonThucTap.SelectedValue
                objDanhSachThuc.ID_sv = dtDanhSachSinhVien(n)("ID_sv")
                objDanhSachThuc.Ly_do = ""
                objDanhSachThuc.Nam_hoc = cmbNam_hoc.Text
                objDanhSachThuc.So_tin_chi_tich_luy = 0
                mclsDSTT.Delete_DanhSachXetThucTap(objDanhSachThuc)
            Next
            btnSeach_Click(sender, e)
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Sets Chon on the rows the left view currently shows. Rows hidden by its RowFilter keep their
    ''' old value.
    ''' </summary>
    Private Sub optAll1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll1.CheckedChanged
        Dim DSSV As DataView = grdViewDanhSach.DataSource
        If Not DSSV Is Nothing Then

            For i As Integer = 0 To DSSV.Count - 1
                DSSV(i)("Chon") = optAll1.Checked
            Next
        End If

    End Sub

    ''' <summary>
    ''' Same as optAll1, applied to the right grid's visible rows.
    ''' </summary>
    Private Sub optAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll.CheckedChanged
        Dim DSSV As DataView = grdViewThucTap.DataSource
        If Not DSSV Is Nothing Then

            For i As Integer = 0 To DSSV.Count - 1
                DSSV(i)("Chon") = optAll.Checked
            Next
        End If
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Cursor = Cursors.WaitCursor
        Try
            If Not grdViewThucTap.DataSource Is Nothing Then
                Dim dtPrint As DataView = grdViewThucTap.DataSource
                Dim tieudebaocao As String = "DANH SÁCH PHÂN CÔNG THỰC TẬP TỐT NGHIỆP"
                ' The subtitle takes Noi_thuc_tap from the first row of the filtered view.
                Dim tieude As String = "Địa điểm: " & dtPrint(0)("Noi_thuc_tap").ToString
                Dim tieude_khoa As String = HeKhoaKhoaLop1.Tieu_de.ToUpper

                Dim frm As New frmReportView
                frm.ShowDialog("DanhSachPhanCongThucTapTotNghiep", dtPrint, tieudebaocao, tieude, tieude_khoa, "", False)
            End If

        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        ' Placed after the Try block so the cursor is reset even when an error is shown.
        Cursor = Cursors.Default
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Cursor = Cursors.WaitCursor
        Try

            Dim clsExcel As New ExportToExcel
            ' Exports the right grid as currently displayed, starting at row 1, column 1, in Times
            ' New Roman size 12.
            clsExcel.ExportFromDataGridViewToExcel(grdViewThucTap, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Re-applies the text filter to each grid that currently has a row, and only after Load has
    ''' finished.
    ''' </summary>
    Private Sub txtMa_sv_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMa_sv.Leave
        Try
            If mLoader = False Then Exit Sub
            If Not Me.grdViewDanhSach.CurrentRow Is Nothing Then

                Call Fillter1()
            End If
            If Not Me.grdViewThucTap.CurrentRow Is Nothing Then

                Call Fillter2()
            End If
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same Ma_sv/Ho_ten substring filter as Fillter1 to the left grid.
    ''' </summary>
    Private Sub txtHo_ten_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Me.grdViewDanhSach.DataSource Is Nothing Then Exit Sub
            Dim dsSV As DataView = Me.grdViewDanhSach.DataSource
            Dim fillter As String
            fillter = ""
            fillter = "1=1"

            If Me.txtMa_sv.Text.Trim <> "" Then
                fillter += " AND (Ma_sv like'%" & Me.txtMa_sv.Text.Trim.Replace("'", "''") & "%' or Ho_ten like '%" & Me.txtMa_sv.Text.Trim.Replace("'", "''") & "%') "
            End If

            dsSV.RowFilter = fillter
            grdViewDanhSach.DataSource = dsSV
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub
    ''' <summary>
    ''' The filter starts with "1=1" so conditions can always be appended with AND. Quotes are
    ''' doubled so the typed text stays inside the LIKE literal. The text is matched as a substring
    ''' of either Ma_sv or Ho_ten.
    ''' </summary>
    Private Sub Fillter1()
        If Me.grdViewDanhSach.DataSource Is Nothing Then
            Exit Sub
        End If
        Dim dsSV As DataView = Me.grdViewDanhSach.DataSource
        Dim fillter As String
        fillter = ""

        fillter = "1=1"
        If Me.txtMa_sv.Text.Trim <> "" Then
            fillter += " AND (Ma_sv like'%" & Me.txtMa_sv.Text.Trim.Replace("'", "''") & "%' or Ho_ten like '%" & Me.txtMa_sv.Text.Trim.Replace("'", "''") & "%') "
        End If

        dsSV.RowFilter = fillter
        ' Reassigns the same view to rebind the grid after the filter change.
        grdViewDanhSach.DataSource = dsSV
    End Sub

    ''' <summary>
    ''' Same text filter as Fillter1, plus a condition from cmbDanh_sach: index 0 keeps
    ''' Du_dieu_kien_thuc_tap True, index 1 keeps False, and any other index allows either value.
    ''' </summary>
    Private Sub Fillter2()
        If Me.grdViewThucTap.DataSource Is Nothing Then
            Exit Sub
        End If
        Dim dsSV As DataView = Me.grdViewThucTap.DataSource
        Dim fillter As String
        fillter = ""

        fillter = "1=1"
        If Me.txtMa_sv.Text.Trim <> "" Then
            fillter += " AND (Ma_sv like'%" & Me.txtMa_sv.Text.Trim.Replace("'", "''") & "%' or Ho_ten like '%" & Me.txtMa_sv.Text.Trim.Replace("'", "''") & "%') "
        End If
        If cmbDanh_sach.SelectedIndex = 0 Then
            fillter += " And Du_dieu_kien_thuc_tap=True "
        ElseIf cmbDanh_sach.SelectedIndex = 1 Then
            fillter += " And Du_dieu_kien_thuc_tap=False "
        Else
            fillter += " And (Du_dieu_kien_thuc_tap=True or Du_dieu_kien_thuc_tap=False) "
        End If
        dsSV.RowFilter = fillter
        grdViewThucTap.DataSource = dsSV

    End Sub

    ''' <summary>
    ''' Re-filters only the right grid; the left grid is unaffected.
    ''' </summary>
    Private Sub cmbDanh_sach_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDanh_sach.SelectedIndexChanged
        Call Fillter2()
    End Sub

    ''' <summary>
    ''' Reloads the saved records for the newly selected subject. The left grid is not rebuilt until
    ''' btnSeach_Click runs.
    ''' </summary>
    Private Sub cmbMonThucTap_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMonThucTap.SelectedIndexChanged
        Try
            If mLoader = True AndAlso HeKhoaKhoaLop1.ID_chuyen_nganh > 0 And cmbMonThucTap.SelectedIndex >= 0 Then
                Me.grdViewThucTap.DataSource = mclsDSTT.Load_DanhSachXetThucTap(HeKhoaKhoaLop1.ID_lop_list, cmbMonThucTap.SelectedValue).DefaultView
                Call Fillter2()


            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Central reload used after inserts and deletes. It needs a major to be selected.
    ''' </summary>
    Private Sub btnSeach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeach.Click
        Try

            If mLoader = True Then
                mclsDSTT = New DanhSachXetThuc_BLL

                If HeKhoaKhoaLop1.ID_chuyen_nganh <= 0 Then
                    ThongBao("Bạn phải chọn đến chuyên ngành và môn thực tập !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
                Dim ID_he As Integer = HeKhoaKhoaLop1.ID_he
                Dim dtDSThucTap As New DataTable
                ' When no subject is selected, records are loaded with subject id 0.
                If cmbMonThucTap.SelectedIndex >= 0 Then
                    dtDSThucTap = mclsDSTT.Load_DanhSachXetThucTap(HeKhoaKhoaLop1.ID_lop_list, cmbMonThucTap.SelectedValue)
                Else
                    dtDSThucTap = mclsDSTT.Load_DanhSachXetThucTap(HeKhoaKhoaLop1.ID_lop_list, 0)
                End If

                grdViewThucTap.DataSource = dtDSThucTap.DefaultView
                ' Rebuilt on each search, so the passing mark btnThem1_Click uses matches the
                ' selected system.
                clsDiemCore = New DiemTongHop(HeKhoaKhoaLop1.ID_he, gobjUser.UserName)
                Dim dtDSToanKhoa As DataTable = clsDiemCore.Load_DiemTongHopToanKhoa(HeKhoaKhoaLop1.objLop, ClassWorkStatus.ALL, False, False, False, False)
                ' DefaultValue affects only rows added later. Existing rows keep DBNull in Chon,
                ' which is why the Chon checks first compare the value with an empty string.
                If Not dtDSToanKhoa.Columns.Contains("Chon") Then
                    dtDSToanKhoa.Columns.Add("Chon", GetType(Boolean))
                End If
                dtDSToanKhoa.Columns("Chon").DefaultValue = False
                ' A copy is filtered so that dtDSThucTap.DefaultView, bound to the right grid,
                ' keeps its own filter. Walking backward and calling AcceptChanges removes every
                ' mark row whose ID_sv already has a saved record.
                If dtDSThucTap.Rows.Count > 0 Then
                    Dim dtKhong_chon As DataTable = dtDSThucTap.Copy
                    For i As Integer = dtDSToanKhoa.Rows.Count - 1 To 0 Step -1
                        dtKhong_chon.DefaultView.RowFilter = "ID_sv=" & dtDSToanKhoa.Rows(i)("ID_sv")
                        If dtKhong_chon.DefaultView.Count > 0 Then
                            dtDSToanKhoa.Rows(i).Delete()
                        End If
                    Next
                End If
                dtDSToanKhoa.AcceptChanges()
                grdViewDanhSach.DataSource = dtDSToanKhoa.DefaultView

                Call Fillter1()
                Call Fillter2()

                ' Both DefaultViews are the views bound to the grids, so these counts reflect the
                ' filters Fillter1 and Fillter2 just applied.
                labSo_ban_ghi.Text = dtDSToanKhoa.DefaultView.Count
                lblSo_ban_ghi1.Text = dtDSThucTap.DefaultView.Count

            End If

        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class

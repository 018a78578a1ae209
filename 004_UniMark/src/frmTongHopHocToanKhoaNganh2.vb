' Shows and prints a whole-course score summary for a chosen training system, faculty and intake.
' Each load button builds a new DiemTongHop from the selector's ID_he, can recompute the summary
' first, loads it as a DataTable and binds its DefaultView to the grid. FormatFlexGrid then hides
' every bound column and shows and captions the student, subject and average columns, and
' Set_Style highlights failing marks. Sorting and filtering change that same view and run
' Set_Style again. The print and Excel buttons read the view and the subject list of the most
' recently built DiemTongHop, so their output follows the latest load.
Imports C1.C1Report
Imports C1.Win.C1FlexGrid
Imports GarviLin.MarkCore
Imports GarviLin.MarkCore.Entity
Imports GarviLin.MarkCore.Business
Imports GarviLin.UniLibrary
Imports GarviLin.BLL.Business
Imports GarviLin.Catalogue
Imports GarviLin.Machine
Public Class frmTongHopHocToanKhoaNganh2
    'Phiếu điểm toàn khóa
    Dim mdtDanhSachSinhVien As New DataTable
    Dim mdtMon_chung_chi As New DataTable
    Dim clsDSXetTN As New GarviLin.BLL.Business.DanhSachTotNghiep_BLL
    ''' <summary>
    ''' Filled at load from the system parameter of the same name. FormatFlexGrid compares it to
    ''' choose the birthplace column, and it stays empty if the parameter read throws.
    ''' </summary>
    Dim Don_vi_su_dung As String = ""
    Dim dsID_lop As String
    ''' <summary>
    ''' Replaced by a fresh instance on every load or summarise click. The grid layout, regulation
    ''' checks, timing message and reports all read subjects and settings from whichever instance
    ''' was built last.
    ''' </summary>
    Dim clsDiemCore As New GarviLin.MarkCore.Business.DiemTongHop
    ''' <summary>
    ''' Rethrows any failure, so the form's Load handler shows the message and sets gError.
    ''' </summary>
    Sub Doc_tham_so_he_thong()
        Try
            Dim clsParams As New GarviLin.BLL.Business.ThamSoHeThong_BLL
            Don_vi_su_dung = clsParams.Doc_tham_so("Don_vi_su_dung")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Lays out a grid with three header rows. Row 0 holds the subject name, row 1 the text KL and
    ''' row 2 the credit count, for subject columns named M plus ID_mon with no credit suffix.
    ''' Subjects flagged Khong_tinh_TBCHT stay hidden and are left out of lblSo_hoc_phan. Student
    ''' columns carry the same caption in rows 0 and 1, so the fixed-area merge shows them as one
    ''' tall cell.
    ''' </summary>
    Private Sub FormatFlexGrid_MainSub(ByVal fg As C1FlexGrid)
        Dim dt As DataTable, Columns_count As Integer
        fg.Cols.Fixed = 1
        fg.Rows.Fixed = 3
        fg.Rows.DefaultSize = 20
        fg.Rows(0).Height = 40
        fg.Rows(1).Height = 40
        fg.Cols(0).Width = 20
        Format_fix_region(fg)
        dt = fg.DataSource.Table
        Columns_count = dt.Columns.Count
        Allow_merge(fg, Columns_count)
        ' Tắt hết các cột đi
        For i As Integer = 0 To Columns_count - 1
            fg.Cols(dt.Columns(i).ColumnName.ToString()).Visible = False
        Next
        'Số thứ tự
        fg(0, 0) = My.Resources.STT
        fg(1, 0) = My.Resources.STT
        fg.Cols(0).Width = 30
        fg.Cols(0).TextAlign = TextAlignEnum.CenterCenter
        fg.Cols(0).AllowMerging = True
        'so thu tu
        For i As Integer = 0 To CType(fgTongHopToanKhoa.DataSource, DataView).Count - 1
            fg(i + fg.Rows.Fixed, 0) = i + 1
        Next
        '
        'Mã sinh viên
        fg.Cols("Ma_sv").Visible = True
        fg(0, "Ma_sv") = My.Resources.Ma_sv
        fg(1, "Ma_sv") = My.Resources.Ma_sv
        fg.Cols("Ma_sv").Width = 80
        fg.Cols("Ma_sv").TextAlign = TextAlignEnum.CenterCenter
        'Tên sinh viên
        fg.Cols("Ho_ten").Visible = True
        fg(0, "Ho_ten") = "Họ và tên"
        fg(1, "Ho_ten") = "Họ và tên"
        fg.Cols("Ho_ten").Width = 160
        'Ngày sinh
        fg.Cols("Ngay_sinh").Visible = True
        fg(0, "Ngay_sinh") = My.Resources.Ngay_sinh
        fg(1, "Ngay_sinh") = My.Resources.Ngay_sinh
        fg.Cols("Ngay_sinh").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Ngay_sinh").Width = 80
        'Nơi sinh
        fg.Cols("Noi_sinh").Visible = True
        fg(0, "Noi_sinh") = My.Resources.Noi_sinh
        fg(1, "Noi_sinh") = My.Resources.Noi_sinh
        fg.Cols("Noi_sinh").TextAlign = TextAlignEnum.LeftCenter
        fg.Cols("Noi_sinh").Width = 100
        fg.Cols("Noi_sinh").AllowMerging = True
        ' The check here reads Don_vi_su_dung from the DiemTongHop object, not from the form
        ' field. One value hides the birthplace column again after it was shown.
        If clsDiemCore.Don_vi_su_dung = "PELVILIO" Then
            fg.Cols("Noi_sinh").Visible = False
        End If
        'Ten lop
        fg.Cols("Ten_lop").Visible = True
        fg(0, "Ten_lop") = My.Resources.Ten_lop
        fg(1, "Ten_lop") = My.Resources.Ten_lop
        fg.Cols("Ten_lop").TextAlign = TextAlignEnum.LeftCenter
        fg.Cols("Ten_lop").Width = 100
        'TBCHTTK
        fg.Cols("TBCHTTK").Visible = True
        fg(0, "TBCHTTK") = "TBCHTTK"
        fg(1, "TBCHTTK") = "TBCHTTK"
        fg.Cols("TBCHTTK").Width = 45
        fg.Cols("TBCHTTK").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("TBCHTTK").AllowMerging = True
        '
        'diem thuong
        fg.Cols("Diem_thuong").Visible = True
        fg(0, "Diem_thuong") = "Điểm thưởng"
        fg.Cols("Diem_thuong").Width = 60
        fg.Cols("Diem_thuong").AllowMerging = True
        fg.Cols("Diem_thuong").TextAlign = TextAlignEnum.CenterCenter
        'diem trung binh chung he 10
        fg.Cols("TBCHT10").Visible = True
        fg(0, "TBCHT10") = My.Resources.TBCHT10
        fg(1, "TBCHT10") = My.Resources.TBCHT10
        fg.Cols("TBCHT10").Width = 45
        fg.Cols("TBCHT10").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("TBCHT10").AllowMerging = True
        'diem trung binh chung he 4
        fg.Cols("TBCHT4").Visible = True
        fg(0, "TBCHT4") = My.Resources.TBCHT4
        fg(1, "TBCHT4") = My.Resources.TBCHT4
        fg.Cols("TBCHT4").Width = 40
        fg.Cols("TBCHT4").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("TBCHT4").AllowMerging = True
        'diem trung binh chung he 4
        fg.Cols("TBCHT4").Visible = True
        fg(0, "TBCHT4") = My.Resources.TBCHT4
        fg.Cols("TBCHT4").Width = 40
        fg.Cols("TBCHT4").AllowMerging = True
        fg.Cols("TBCHT4").TextAlign = TextAlignEnum.CenterCenter
        'TBCHT10
        fg.Cols("TBCHT10").Visible = True
        fg(0, "TBCHT10") = My.Resources.TBCHT10
        fg.Cols("TBCHT10").Width = 40
        fg.Cols("TBCHT10").AllowMerging = True
        fg.Cols("TBCHT10").TextAlign = TextAlignEnum.CenterCenter
        '
        'Xếp loại
        fg.Cols("Xep_loai10").Visible = True
        fg(0, "Xep_loai10") = "Xếp loại"
        fg(1, "Xep_loai10") = "Xếp loại"
        fg.Cols("Xep_loai10").Caption = "Xếp loại"
        fg.Cols("Xep_loai10").Width = 70
        fg.Cols("Xep_loai10").AllowMerging = True
        '
        'So mon no, so hoc phan no
        fg.Cols("So_mon_no").Visible = True
        fg(0, "So_mon_no") = My.Resources.So_mon_no
        fg(1, "So_mon_no") = My.Resources.So_mon_no
        fg.Cols("So_mon_no").Width = 30
        fg.Cols("So_mon_no").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("So_mon_no").AllowMerging = True
        'So hoc phan no
        fg.Cols("So_HT_no").Visible = True
        fg(0, "So_HT_no") = "Số HP nợ"
        fg(1, "So_HT_no") = "Số HP nợ"
        fg.Cols("So_HT_no").Width = 30
        fg.Cols("So_HT_no").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("So_HT_no").AllowMerging = True
        '
        fg.Cols("Noi_dung_diem_thuong").Visible = True
        fg.Cols("Noi_dung_diem_thuong").Caption = "Nội dung điểm thưởng"
        fg.Cols("Noi_dung_diem_thuong").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Noi_dung_diem_thuong").Width = 100
        'Đặt tên môn học
        dt = fgTongHopToanKhoa.DataSource.Table
        'Thực hiện hiển thị các cột theo ID_mon, STT
        Dim So_hoc_phan As Integer = 0
        For k As Integer = 0 To clsDiemCore.MonHoc.Count - 1
            Dim MonHoc As ChuongTrinhDaoTaoChiTiet = clsDiemCore.MonHoc.ChuongTrinhDaoTaoChiTiet(k)
            If fg.Cols.Contains("M" & MonHoc.ID_mon.ToString) Then
                If Not MonHoc.Khong_tinh_TBCHT Then
                    So_hoc_phan += 1
                    fg.Cols("M" & MonHoc.ID_mon.ToString).Visible = True
                    fg(0, "M" & MonHoc.ID_mon.ToString) = MonHoc.Ten_mon
                    fg(1, "M" & MonHoc.ID_mon.ToString) = "KL"
                    ' Encode adds a carriage return for odd indexes, so neighbouring subjects with
                    ' equal credits get different captions and the fixed-row merge does not join
                    ' them. For credits 3, 3, 3 the cells read "3", "3" plus CR, and "3".
                    fg(2, "M" & MonHoc.ID_mon.ToString) = MonHoc.So_hoc_trinh.ToString() & Encode(k)
                    fg.Cols("M" & MonHoc.ID_mon.ToString).Width = 45
                    fg.Cols("M" & MonHoc.ID_mon.ToString).TextAlign = TextAlignEnum.CenterCenter
                    fg.Cols("M" & MonHoc.ID_mon.ToString).StyleNew.Font = New Font("Arial", 10, FontStyle.Bold)
                End If
            End If
        Next
        lblSo_hoc_phan.Text = So_hoc_phan
        ' Xác định vùng cuối cùng của lưới mà không được thay đổi
        fg.Cols.Frozen = 0
        fg.Cols.Frozen = 1
        fg.Cols.Frozen = 2
        fg.Cols.Frozen = 3
        fg.Cols.Frozen = 4
        fg.Cols.Frozen = 5
        fg.Cols.Frozen = 6
        fg.Cols.Frozen = 7
        fg.Cols.Frozen = 8
        fg.Cols.Frozen = 9
        fg.Cols.Frozen = 10
        fg.Cols.Frozen = 11

        Set_Style(fg)
    End Sub
    ''' <summary>
    ''' Hàm format cho head bảng điểm
    ''' </summary>
    ''' <param name="fg"></param>
    Private Sub FormatFlexGrid(ByVal fg As C1FlexGrid)
        ' There are two fixed header rows: row 0 for the subject name or symbol and row 1 for the
        ' credit count. Each student row therefore sits at its view index plus 2, which
        ' cmdViewBangDiem relies on.
        fg.Cols.Fixed = 1
        fg.Rows.Fixed = 2
        fg.Rows.DefaultSize = 20

        ' A taller first row leaves room for full subject names. Short symbols fit in 40.
        If chkHien_thi_ten_mon.Checked Then
            fg.Rows(0).Height = 100
        Else
            fg.Rows(0).Height = 40
        End If
        fg.Cols(0).Width = 20
        Format_fix_region(fg)
        ' The load buttons bind a DataView. This cast and the dtv.Count below assume a load has
        ' already happened.
        Dim dtv As DataView = fgTongHopToanKhoa.DataSource
        '
        If dtv IsNot Nothing AndAlso dtv.Count > 0 Then
            ' Merging is switched on only when the view has rows. Allow_merge also writes a
            ' default credit caption into row 1, which the column captions below overwrite.
            Allow_merge(fg, dtv.Table.Columns.Count)
        End If
        Dim dtDataSource As DataTable = fg.DataSource.Table
        For i As Integer = 0 To dtDataSource.Columns.Count - 1
            fg.Cols(dtDataSource.Columns(i).ColumnName.ToString()).Visible = False
        Next
        '
        'Số thứ tự. NOTE: Hiển thị sau khi chạy vòng For đễ nó tí k bị visible = false
        fg.Cols(0).Visible = True
        fg.Cols(0).Caption = "STT"
        fg.Cols(0).Width = 30
        fg.Cols(0).TextAlign = TextAlignEnum.CenterCenter
        For i As Integer = 0 To dtv.Count - 1
            ' STT goes into unbound fixed column 0 by grid position. The numbers follow the row,
            ' not the student record.
            fg(i + 2, 0) = i + 1
        Next
        'Mã sinh viên
        fg.Cols("Ma_sv").Visible = True
        fg(0, "Ma_sv") = My.Resources.Ma_sv
        fg(1, "Ma_sv") = My.Resources.Ma_sv
        fg.Cols("Ma_sv").Width = 100
        fg.Cols("Ma_sv").TextAlign = TextAlignEnum.CenterCenter
        'Tên sinh viên
        fg.Cols("Ho_ten").Visible = True
        fg(0, "Ho_ten") = "Họ và tên"
        fg(1, "Ho_ten") = "Họ và tên"
        fg.Cols("Ho_ten").Width = 160
        'Ngày sinh
        fg.Cols("Ngay_sinh").Visible = True
        fg(0, "Ngay_sinh") = My.Resources.Ngay_sinh
        fg(1, "Ngay_sinh") = My.Resources.Ngay_sinh
        fg.Cols("Ngay_sinh").Width = 90
        fg.Cols("Ngay_sinh").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Ngay_sinh").Format = "dd/MM/yyyy"
        'Tên lớp
        fg.Cols("Ten_lop").Visible = True
        fg(0, "Ten_lop") = My.Resources.Ten_lop
        fg(1, "Ten_lop") = My.Resources.Ten_lop
        fg.Cols("Ten_lop").TextAlign = TextAlignEnum.LeftCenter
        fg.Cols("Ten_lop").Width = 100
        ' One Don_vi_su_dung value swaps the short birthplace column for the full-text
        ' Noi_sinh_day_du column. Every other value uses Noi_sinh.
        If Don_vi_su_dung = "GARLETRA" Then
            fg.Cols("Noi_sinh_day_du").Visible = True
            fg(0, "Noi_sinh_day_du") = "Nơi sinh"
            fg(1, "Noi_sinh_day_du") = "Nơi sinh"
            fg.Cols("Noi_sinh_day_du").TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("Noi_sinh_day_du").Width = 180
        Else
            'Nơi sinh
            fg.Cols("Noi_sinh").Visible = True
            fg(0, "Noi_sinh") = My.Resources.Noi_sinh
            fg(1, "Noi_sinh") = My.Resources.Noi_sinh
            fg.Cols("Noi_sinh").TextAlign = TextAlignEnum.LeftCenter
            fg.Cols("Noi_sinh").Width = 100
        End If
        '---------------------------------------------------------------
        ' Lưới điểm
        Dim So_TC As Double = 0
        dim So_hoc_phan As integer = 0
        For i As Integer = 0 To clsDiemCore.MonHoc.Count - 1
            Dim MonHoc As ChuongTrinhDaoTaoChiTiet = clsDiemCore.MonHoc.ChuongTrinhDaoTaoChiTiet(i)
            ' Subject columns are named M, then ID_mon, an underscore and the credit count, with
            ' any comma or point turned into an underscore. ID_mon 15 with 2.5 credits gives
            ' M15_2_5, and with 3 credits gives M15_3.
            Dim strTen_mon As String = "M" & MonHoc.ID_mon.ToString & "_" & MonHoc.So_hoc_trinh.ToString.Replace(",", "_").Replace(".", "_")
            ' A subject appears only when the loaded table has its column and the grid holds one
            ' too. Other subjects are skipped and not counted in So_hoc_phan.
            If dtDataSource.Columns.Contains(strTen_mon) Then
                If fg.Cols.IndexOf(strTen_mon) <> -1 Then
                    fg.Cols(strTen_mon).Visible = True
                    If chkHien_thi_ten_mon.Checked Then
                        fg(0, strTen_mon) = MonHoc.Ten_mon
                    Else
                        fg(0, strTen_mon) = MonHoc.Ky_hieu
                    End If

                    ' As in the three-row layout, the alternating Encode suffix keeps equal credit
                    ' captions of neighbouring subjects from merging into one header cell.
                    fg(1, strTen_mon) = MonHoc.So_hoc_trinh.ToString() & Encode(i)
                    fg.Cols(strTen_mon).Width = 60
                    fg.Cols(strTen_mon).TextAlign = TextAlignEnum.CenterCenter
                    So_hoc_phan +=1
                End If
            End If

        Next
        lblSo_hoc_phan.Text = So_hoc_phan
        ' Both labels reflect the view at format time. The name filter does not refresh lblSo_sv
        ' later.
        lblSo_sv.Text = dtv.Count
        ' Xep_loai4
        If clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81 Then
            fg.Cols("TBCHT4").Visible = True
        Else
            fg.Cols("TBCHT4").Visible = False
        End If
        fg(0, "TBCHT4") = My.Resources.TBCHT4
        fg(1, "TBCHT4") = My.Resources.TBCHT4
        fg.Cols("TBCHT4").Width = 40
        fg.Cols("TBCHT4").AllowMerging = True
        fg.Cols("TBCHT4").TextAlign = TextAlignEnum.CenterCenter

        'diem trung binh chung he 10
        fg.Cols("TBCHT10").Visible = True
        fg(0, "TBCHT10") = "TBCHT10"
        fg(1, "TBCHT10") = "TBCHT10"
        fg.Cols("TBCHT10").Width = 40
        fg.Cols("TBCHT10").AllowMerging = True
        fg.Cols("TBCHT10").TextAlign = TextAlignEnum.CenterCenter
        'Xếp loại thang 10
        fg.Cols("Xep_loai10").Visible = True
        fg(0, "Xep_loai10") = My.Resources.Xep_loai10
        fg(1, "Xep_loai10") = My.Resources.Xep_loai10
        fg.Cols("Xep_loai10").Caption = "Xếp loại thang 10"
        fg.Cols("Xep_loai10").Width = 70
        fg.Cols("Xep_loai10").AllowMerging = True

        '
        'Xết Xếp loại -- thang 4
        If clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81 Then

            fg.Cols("Xep_loai4").Visible = True
        Else
            fg.Cols("Xep_loai4").Visible = False
        End If
        fg(0, "Xep_loai4") = My.Resources.Xep_loai4
        fg(1, "Xep_loai4") = My.Resources.Xep_loai4
        fg.Cols("Xep_loai4").Caption = "Xếp loại thang 4"
        fg.Cols("Xep_loai4").Width = 70
        fg.Cols("Xep_loai4").AllowMerging = True
        '
        'Ngày tổng hợp 
        fg.Cols("Ngay_tong_hop").Visible = True
        fg(0, "Ngay_tong_hop") = My.Resources.Ngay_tong_hop
        fg(1, "Ngay_tong_hop") = My.Resources.Ngay_tong_hop
        fg.Cols("Ngay_tong_hop").Width = 90
        fg.Cols("Ngay_tong_hop").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Ngay_tong_hop").AllowMerging = True
        ' Người tổng hợp
        fg.Cols("Nguoi_tong_hop").Visible = True
        fg(0, "Nguoi_tong_hop") = My.Resources.Nguoi_tong_hop
        fg(1, "Nguoi_tong_hop") = My.Resources.Nguoi_tong_hop
        fg.Cols("Nguoi_tong_hop").Width = 90
        fg.Cols("Nguoi_tong_hop").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Nguoi_tong_hop").AllowMerging = True
        ' Xác định vùng cuối cùng của lưới mà không được thay đổi
        fg.Cols.Frozen = 0
        fg.Cols.Frozen = 1
        fg.Cols.Frozen = 2
        fg.Cols.Frozen = 3
        fg.Cols.Frozen = 4
        fg.Cols.Frozen = 5
        fg.Cols.Frozen = 6
        fg.Cols.Frozen = 7
        fg.Cols.Frozen = 8
        fg.Cols.Frozen = 9
        fg.Cols.Frozen = 10
        fg.Cols.Frozen = 11

        Set_Style(fg)
    End Sub

    ''' <summary>
    ''' Returns a carriage return for an odd i and an empty string for an even i. This gives header
    ''' captions an invisible alternating suffix.
    ''' </summary>
    Private Function Encode(ByVal i As Integer) As String
        If i Mod 2 <> 0 Then Return vbCr
        Return ""
    End Function


    ''' <summary>
    ''' Restricts merging to fixed cells, so data cells never merge. It then marks header row 1 and
    ''' columns 1 to Columns_count - 1 as mergeable. Equal neighbouring captions then join across
    ''' columns in row 1, and down a column wherever rows 0 and 1 share text.
    ''' </summary>
    Private Sub Allow_merge(ByVal fg As C1FlexGrid, ByVal Columns_count As Integer)
        'thực hiện các flex grid
        Dim j As Integer
        fg.AllowMerging = AllowMergingEnum.FixedOnly
        fg.AllowMerging = AllowMergingEnum.FixedOnly
        fg.Rows(1).AllowMerging = True 'Gộp dòng so hoc trinh luon
        For j = 1 To Columns_count - 1
            fg(1, j) = "Số học trình/tín chỉ"
            fg.Cols(j).AllowMerging = True
        Next
    End Sub
    ''' <summary>
    ''' Sets the shared fixed and normal cell styles. The default row height of 25 here replaces the
    ''' 20 that both layout routines set just before calling it.
    ''' </summary>
    Private Sub Format_fix_region(ByVal fg As C1FlexGrid)
        fg.Rows.DefaultSize = 25
        ' set up initial formatting for the grid
        fg.Styles.Fixed.BackColor = Color.FromName("Control")
        fg.Styles.Fixed.Border.Color = Color.SandyBrown
        fg.Styles.Fixed.Font = New Font("Times New Roman", 10, FontStyle.Bold)
        fg.Styles.Fixed.TextAlign = TextAlignEnum.CenterCenter
        fg.Styles.Normal.BackColor = Color.White
        fg.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Flat
        fg.Styles.Normal.Border.Color = Color.SandyBrown

        fg.Styles.Normal.Font = New Font("Times New Roman", 11, FontStyle.Regular)
        fg.Styles.Normal.TextAlign = TextAlignEnum.CenterCenter
    End Sub
    ''' <summary>
    ''' Scans every data row from column 12 rightward and restyles each cell from scratch. Cell
    ''' styles belong to grid positions, not records, so callers run it again after sorting or
    ''' filtering moves records. For example, "F" and "4.5" get the highlight, while "5", "8.0" and
    ''' empty cells are reset.
    ''' </summary>
    Private Sub Set_Style(ByVal fg As C1FlexGrid)
        For i As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
            For j As Integer = 12 To fg.Cols.Count - 1
                ' A score cell gets ThiLai_Style when its text is "F" or a number below 5 (read with
                ' Val, as the marks are written "4.5"); every other cell loses an earlier highlight.
                If (Mid(fg.Cols(j).Name, 1, 1) = "M" And (fg(i, j)).ToString() <> "") AndAlso ((fg(i, j)).ToString() = "F" Or ((fg(i, j)).ToString() Like "#*" AndAlso Val((fg(i, j)).ToString()) < 5)) Then
                    fg.SetCellStyle(i, j, fg.Styles("ThiLai_Style"))
                Else
                    fg.SetCellStyle(i, j, CType(Nothing, C1.Win.C1FlexGrid.CellStyle))
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Registers the named ThiLai_Style, red text on light grey, which Set_Style looks up by name.
    ''' It must therefore run before any Set_Style call, and the Load handler runs it before any
    ''' data is bound.
    ''' </summary>
    Public Shared Sub Flexgrid_setup(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim fontA3_TW = New Font("Times New Roman", 11, FontStyle.Regular, GraphicsUnit.Point)
        Dim cs As CellStyle = fg.Styles.Add("ThiLai_Style")
        cs.BackColor = Drawing.Color.LightGray
        cs.Border.Color = Color.Gray
        cs.ForeColor = Color.Red
        cs.Font = fontA3_TW
        cs.TextAlign = TextAlignEnum.CenterCenter
    End Sub

    ''' <summary>
    ''' Appends a totals row to dt_main. The label "Tổng số" goes into Ten_mon, or into Ten_lop if
    ''' there is no Ten_mon column. Tong_so receives the sum of all student counts, each column
    ''' whose name contains SL gets its column sum, and each column whose name contains PT gets a
    ''' percentage based on the column just to its left. The table needs a Tong_so column, and each
    ''' PT column must sit right after its SL column.
    ''' </summary>
    Private Function Tinh_tong_cong_data(ByVal dt_main As DataTable) As DataTable
        Try
            Dim row_new As DataRow = dt_main.NewRow
            If dt_main.Columns.Contains("Ten_mon") Then
                row_new("Ten_mon") = "Tổng số"
            ElseIf dt_main.Columns.Contains("Ten_lop") Then
                row_new("Ten_lop") = "Tổng số"
            End If
            Dim Sum_Sinh_vien As Integer = 0
            Dim Sum(1, dt_main.Columns.Count) As Integer
            For i As Integer = 0 To dt_main.Rows.Count - 1
                Sum_Sinh_vien += dt_main.Rows(i)("Tong_so")
                Dim Sum_Loai As Integer = 0
                Dim Sum_Total As Double = 0
                For j As Integer = 0 To dt_main.Columns.Count - 1
                    If dt_main.Columns(j).ColumnName.Contains("SL") Or dt_main.Columns(j).ColumnName.Contains("PT") Then
                        ' Empty cells count as 0. Any other value is added to the running total
                        ' for column j in Sum(0, j).
                        Sum(0, j) += IIf(dt_main.Rows(i)(dt_main.Columns(j).ColumnName).ToString = "", 0, dt_main.Rows(i)(dt_main.Columns(j).ColumnName))
                    End If
                Next
            Next
            row_new("Tong_so") = Sum_Sinh_vien
            For i As Integer = 0 To dt_main.Columns.Count - 1
                If dt_main.Columns(i).ColumnName.Contains("SL") Then
                    row_new(dt_main.Columns(i).ColumnName) = Sum(0, i)
                End If
                If dt_main.Columns(i).ColumnName.Contains("PT") Then
                    ' Example: an SL total of 15 over a Tong_so total of 60 gives 15 / 60 * 100 =
                    ' 25. The added 0.000001 nudges a value lying exactly on a half upward before
                    ' rounding to two places.
                    row_new(dt_main.Columns(i).ColumnName) = Math.Round(Sum(0, i - 1) / Sum_Sinh_vien * 100 + 0.000001, 2)
                End If
            Next
            '
            dt_main.Rows.Add(row_new)
            Return dt_main
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function

    ''' <summary>
    ''' Drives the form without a user. It stores the training-programme list on the global user,
    ''' runs the Load handler, sets the three selector combos, then runs the summarise click. The
    ''' handlers report errors by setting the global gError instead of throwing, so the result is
    ''' read from gError after resetting it. An exception raised directly here returns False.
    ''' </summary>
    Public Function AutoTest(ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal Khoa_hoc As Integer, ByVal ID_dt_list As String) As Boolean
        Try
            '
            gError = False
            gobjUser.dsID_dt = ID_dt_list
            gobjUser.dsID_dt_sql = ID_dt_list
            '
            Me.frmTongHopHocToanKhoaNganh2_Load(Nothing, Nothing)
            Me.HeKhoaKhoaNganh21.cmbID_he.SelectedValue = ID_he
            Me.HeKhoaKhoaNganh21.cmbID_khoa.SelectedValue = ID_khoa
            Me.HeKhoaKhoaNganh21.cmbKhoa_hoc.SelectedValue = Khoa_hoc
            Me.cmdTongHop_Click(Nothing, Nothing)
            '
            Return Not gError
        Catch ex As Exception
            Return False
        End Try
    End Function
    Private Sub frmTongHopHocToanKhoaNganh2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Order matters here. The parameter read fills Don_vi_su_dung for FormatFlexGrid, the
            ' selector then loads its combos, and the highlight style is registered before any
            ' grid styling.
            Doc_tham_so_he_thong()
            HeKhoaKhoaNganh21.Load_HeKhoaKhoa()
            Flexgrid_setup(fgTongHopToanKhoa)
            ThietLapHienThiBaoCao(cmdPrint, Nothing)
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmTongHopHocToanKhoaNganh2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim brush As Drawing.Brush
        Dim rect As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
        ' The brush blends gBgColor1 into gBgColor2 at a 90 degree angle over the full form size
        ' and is disposed once painted.
        brush = New Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        brush.Dispose()
    End Sub
    Private Sub frmTongHopHocToanKhoa_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F5 Then
            ' F5 shows the timing figures collected by the last DiemTongHop instance: total
            ' seconds, database seconds and processing seconds.
            Thongbao("Tổng thời gian xử lý là: " & clsDiemCore.TotalSeconds.ToString() & " giây" & " - Trong đó Truy vấn dữ liệu: " & clsDiemCore.TotalSeconds_Database.ToString() & " giây; Xử lý nghiệp vụ: " & clsDiemCore.TotalSeconds_Process.ToString() & " giây", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

    'Khong delete dong nay
    Private Sub cmdLocDiemTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLocDiemTongHop.Click
        ' Loads the stored whole-course summary without recomputing it. cmdTongHop_Click differs
        ' only in calling TongHopDiemToanKhoaNganh2 first.
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Without a training system chosen, nothing is loaded and gError is left unchanged.
            If HeKhoaKhoaNganh21.ID_he <= 0 Then
                Thongbao("Bạn phải chọn học Hệ đào tạo trước khi tổng hợp", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                HeKhoaKhoaNganh21.cmbID_he.Focus()
                Exit Try
            End If
            '
            Dim ID_dv As String = gobjUser.ID_dv
            Dim ID_he As Integer = HeKhoaKhoaNganh21.ID_he
            Dim dsID_dt_list As String = HeKhoaKhoaNganh21.ID_dt_list
            '
            Dim dt As New DataTable
            ' A fresh DiemTongHop per click keeps the subjects and regulation in step with the
            ' selector's current ID_he.
            clsDiemCore = New GarviLin.MarkCore.Business.DiemTongHop(HeKhoaKhoaNganh21.ID_he, gobjUser.UserName)
            dt = clsDiemCore.Load_DiemTongHopToanKhoaNganh2(HeKhoaKhoaNganh21.objLop, 0, chkGhi_chu.Checked, False, False)
            ' Binding DefaultView means that sorting, filtering and row lookups elsewhere all work
            ' on this one view.
            fgTongHopToanKhoa.DataSource = dt.DefaultView
            FormatFlexGrid(fgTongHopToanKhoa)
            ' Reapplies the chosen sort order and the failure highlighting to the newly bound
            ' rows.
            Call cmbOrder_SelectedIndexChanged(Nothing, Nothing)
        Catch ex As Exception
            gError = True
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub cmdTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTongHop.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            ' An unset training system only shows a message. gError keeps the value it had, so
            ' AutoTest still returns True on this path.
            If HeKhoaKhoaNganh21.ID_he <= 0 Then
                Thongbao("Bạn phải chọn học Hệ đào tạo trước khi tổng hợp", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                HeKhoaKhoaNganh21.cmbID_he.Focus()
                Exit Try
            End If
            '
            Dim ID_dv As String = gobjUser.ID_dv
            Dim ID_he As Integer = HeKhoaKhoaNganh21.ID_he
            '
            Dim dt As New DataTable
            clsDiemCore = New GarviLin.MarkCore.Business.DiemTongHop(HeKhoaKhoaNganh21.ID_he, gobjUser.UserName)
            ' The summary is recomputed and stored before loading, so the grid reflects current
            ' marks rather than an earlier run.
            clsDiemCore.TongHopDiemToanKhoaNganh2(HeKhoaKhoaNganh21.objLop)
            dt = clsDiemCore.Load_DiemTongHopToanKhoaNganh2(HeKhoaKhoaNganh21.objLop, 0, chkGhi_chu.Checked, False, False)
            fgTongHopToanKhoa.DataSource = dt.DefaultView
            FormatFlexGrid(fgTongHopToanKhoa)
            Call cmbOrder_SelectedIndexChanged(Nothing, Nothing)
        Catch ex As Exception
            gError = True
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdViewBangDiem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewBangDiem.Click
        ' Opens the detailed score sheet for the student on the current grid row. Subtracting the
        ' two fixed header rows gives the index into the bound view, which matches the on-screen
        ' order after sorting or filtering. For example, grid row 2 maps to dtv(0).
        Dim dtv As DataView = fgTongHopToanKhoa.DataSource
        If dtv Is Nothing OrElse dtv.Count = 0 Then Exit Sub
        If fgTongHopToanKhoa.Row < 2 Then Exit Sub
        Dim frm As New frmBangDiemView
        frm.ShowDialog(HeKhoaKhoaNganh21.ID_he, dtv(fgTongHopToanKhoa.Row - 2)("ID_sv"), dtv(fgTongHopToanKhoa.Row - 2)("ID_dt"),0,"",2)
    End Sub

    Private Sub cmbOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrder.SelectedIndexChanged
        Try
            Dim dtv As DataView
            dtv = fgTongHopToanKhoa.DataSource
            If dtv IsNot Nothing Then
                ' Index 0 sorts by Hoten_Order, index 1 by student code, and index 2 by class then
                ' code. Any other index keeps the current order.
                If cmbOrder.SelectedIndex = 0 Then
                    dtv.Sort = "Hoten_Order"
                ElseIf cmbOrder.SelectedIndex = 1 Then
                    dtv.Sort = "Ma_sv"
                ElseIf cmbOrder.SelectedIndex = 2 Then
                    dtv.Sort = "Ten_lop, Ma_sv"
                End If
            End If
            ' Runs even when nothing is bound, so the highlighting always matches the rows' new
            ' positions.
            Set_Style(fgTongHopToanKhoa)
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub txtMa_ho_ten_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMa_ho_ten.TextChanged
        Try
            Dim dtv As DataView = fgTongHopToanKhoa.DataSource
            If dtv Is Nothing Then Exit Sub
            Dim sql As String = ""
            If txtMa_ho_ten.Text <> "" Then
                ' Single quotes are doubled so an input like D'A stays inside the filter's string
                ' literal.
                Dim strTim As String = txtMa_ho_ten.Text.Replace("'", "''")
                ' Matches a student code exactly, or any name containing the text. Empty input
                ' leaves sql empty, which clears the filter.
                sql = "Ma_sv='" + strTim + "' Or Ho_ten Like '%" + strTim + "%'"
            End If
            dtv.RowFilter = sql
            Set_Style(fgTongHopToanKhoa)
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdPrintA4To1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintA4To1.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim fontA4Name As String = "KẾT QUẢ HỌC TẬP TOÀN KHOÁ "
            Dim fontA4Name_Sub As String = Me.HeKhoaKhoaNganh21.Tieu_de
            Dim fontA4Name_Sub2 As String = "Số học trình"
            Dim dt_mon_hoc = clsDiemCore.DanhSachMonHoc
            ' Col_Size spreads 23875 over the subject count, and 10495 divided by it gives how
            ' many subjects fit on the first sheet. With 25 subjects, 23875 / 25 = 955 and 10495 /
            ' 955 ≈ 10.99, stored as 11.
            Dim Col_Size As Double = 23875 / clsDiemCore.DanhSachMonHoc.Rows.Count
            Dim row_zise As Integer = 10495 / Col_Size
            Dim Toi_da_mon_hoc_in_1_trang = 0
            Dim dtv As DataView = CType(fgTongHopToanKhoa.DataSource, DataView)
            'TongHopDanhGiaKetQuaDiem
            Dim xmlTongHopDanhGiaKetQuaDiem As String = Me.clsDiemCore.get_TongHopPhanLoaiKetQuaKiem_Thang10(dtv)
            TaoBaoCaoTongHopDiem_Toan_Khoa_A4_To1(Me.C1Report1, "TongHopKetQuaDiemTheoToanKhoaA42ToSo1", dtv, dt_mon_hoc, row_zise, Toi_da_mon_hoc_in_1_trang, False, xmlTongHopDanhGiaKetQuaDiem, fontA4Name, fontA4Name_Sub, "")
            Dim frm_view As New frmReportView
            frm_view.mReportName = "TongHopKetQuaDiemTheoToanKhoaA42ToSo1"
            frm_view.mdtData = dtv
            frm_view.ShowDialog(Me.C1Report1, False)
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdPrintA4To2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintA4To2.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim fontA4Name As String = "KẾT QUẢ HỌC TẬP TOÀN KHOÁ "
            Dim fontA4Name_Sub As String = Me.HeKhoaKhoaNganh21.Tieu_de
            Dim fontA4Name_Sub2 As String = "Số học trình"
            Dim dt_mon_hoc = clsDiemCore.DanhSachMonHoc
            ' Here Col_Size is an Integer, so the first division is rounded before it is used.
            ' With 30 subjects, 23875 / 30 ≈ 795.8 becomes 796, and 10495 / 796 ≈ 13.2 becomes 13.
            Dim Col_Size As Integer = 23875 / clsDiemCore.DanhSachMonHoc.Rows.Count
            Dim Page_1 As Integer = 10495 / Col_Size
            Dim row_zise As Integer = Page_1
            ' After this line Page_1 holds the subjects left for the second sheet: 30 - 13 = 17 in
            ' the example above. row_zise keeps the first-sheet count.
            Page_1 = clsDiemCore.DanhSachMonHoc.Rows.Count - Page_1
            Dim dtv As DataView = CType(fgTongHopToanKhoa.DataSource, DataView)
            TaoBaoCaoTongHopDiem_Toan_Khoa_A4_To2(Me.C1Report1, "TongHopKetQuaDiemTheoToanKhoaA42ToSo2", dtv, dt_mon_hoc, Page_1, row_zise, False, "", fontA4Name, fontA4Name_Sub, "", 0)
            Dim frm_view As New frmReportView
            frm_view.mReportName = "TongHopKetQuaDiemTheoToanKhoaA42ToSo2"
            frm_view.mdtData = dtv
            frm_view.ShowDialog(Me.C1Report1, False)
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdPrintA3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintA3.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim fontA3Name As String = "KẾT QUẢ HỌC TẬP TOÀN KHOÁ "
            Dim fontA3Name_Sub As String = Me.HeKhoaKhoaNganh21.Tieu_de
            Dim fontA3Name_Sub2 As String = "Số học trình"
            Dim dt_mon_hoc = clsDiemCore.DanhSachMonHoc

            Dim dtv As DataView = fgTongHopToanKhoa.DataSource
            'TongHopDanhGiaKetQuaDiem
            Dim xmlTongHopDanhGiaKetQuaDiem As String = Me.clsDiemCore.get_TongHopPhanLoaiKetQuaKiem_Thang10(dtv)
            ' Puts all subjects on one A3 sheet and passes along the grid's show-names setting.
            TaoBaoCaoTongHopDiem_Toan_Khoa_A3(Me.C1Report1, "TongHopKetQuaDiemTheoToanKhoaA3", dtv, dt_mon_hoc, chkHien_thi_ten_mon.Checked, xmlTongHopDanhGiaKetQuaDiem, fontA3Name, fontA3Name_Sub, "", 0)
            Dim frm_view As New frmReportView
            frm_view.mReportName = "TongHopKetQuaDiemTheoToanKhoaA3"
            frm_view.mdtData = dtv
            frm_view.ShowDialog(Me.C1Report1, False)
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdInBangDiemTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Works on a copy of the whole table, so the added columns never reach the grid. Rows
            ' hidden by the name filter are still printed.
            Dim dt As DataTable = fgTongHopToanKhoa.DataSource.Table.Copy
            If dt.Rows.Count > 0 Then
                Dim Ma_bao_cao As String = "BẢNG TỔNG HỢP KẾT QUẢ HỌC TẬP TOÀN KHÓA"
                Dim Tieu_de_bao_cao As String = Me.HeKhoaKhoaNganh21.Tieu_de
                If Not dt.Columns.Contains("TBCHT") Then dt.Columns.Add("TBCHT")
                If Not dt.Columns.Contains("Xep_loai") Then dt.Columns.Add("Xep_loai")
                For Each dr As DataRow In dt.Rows
                    ' This report reads generic TBCHT and Xep_loai columns, so they are filled
                    ' here from the 10-point values.
                    dr("TBCHT") = dr("TBCHT10")
                    dr("Xep_loai") = dr("Xep_loai10")
                Next
                'TongHopKetQuaTongHopTheoHocKy
                Dim frm As New frmReportView
                dt.DefaultView.Sort = "Ten_lop, Ma_sv"
                frm.ShowDialog("TongHopKetQuaTongHopTheoHocKy", dt.DefaultView, Ma_bao_cao, Tieu_de_bao_cao, "", "", False)
            Else
                Thongbao("Bạn hãy chọn khoa để in tổng hợp", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdPrintA3_TN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintA3_TN.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim fontA3Name As String = "KẾT QUẢ HỌC TẬP TOÀN KHOÁ "
            Dim fontA3Name_Sub As String = Me.HeKhoaKhoaNganh21.Tieu_de
            Dim fontA3Name_Sub2 As String = "Số học trình"
            Dim dt_mon_hoc = clsDiemCore.DanhSachMonHoc

            Dim dtv As DataView = CType(fgTongHopToanKhoa.DataSource, DataView)
            'TongHopDanhGiaKetQuaDiem
            Dim xmlTongHopDanhGiaKetQuaDiem As String = Me.clsDiemCore.get_TongHopPhanLoaiKetQuaKiem_Thang10(dtv)
            ' Uses the same A3 builder as cmdPrintA3_Click, with the graduation report name.
            TaoBaoCaoTongHopDiem_Toan_Khoa_A3(Me.C1Report1, "TongHopKetQuaDiemTheoToanKhoaA3TotNghiep", dtv, dt_mon_hoc, chkHien_thi_ten_mon.Checked, xmlTongHopDanhGiaKetQuaDiem, fontA3Name, fontA3Name_Sub, "", 0)
            Dim frm_view As New frmReportView
            frm_view.mReportName = "TongHopKetQuaDiemTheoToanKhoaA3TotNghiep"
            frm_view.mdtData = dtv
            frm_view.ShowDialog(Me.C1Report1, False)
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim classxls As New GarviLin.UniLibrary.ExportToExcel
            Dim bct As New GarviLin.BLL.Business.BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
            Dim arUserTitle As New ArrayList
            If bct.Count > 0 Then
                ' When any BaoCaoTieuDe record exists, its first entry supplies the two header
                ' titles in rows 1 and 2, each spanning columns A to F.
                arUserTitle.Add(New Xls_title("A1", "F1", bct.BaoCaoTieuDe(0).Tieu_de_ten_bo, New Font("Times New Roman", 13, FontStyle.Bold), Color.Black))
                arUserTitle.Add(New Xls_title("A2", "F2", bct.BaoCaoTieuDe(0).Tieu_de_Ten_truong, New Font("Times New Roman", 13, FontStyle.Bold), Color.Black))
            End If
            ' The report title in row 3 spans A3 to BA3 whether or not the header titles were
            ' added.
            arUserTitle.Add(New Xls_title("A3", "BA3", "KẾT QUẢ HỌC TẬP TOÀN KHÓA NGÀNH 2 ", New Font("Times New Roman", 14, FontStyle.Bold), Color.Black))
            classxls.ExportFromC1flexgridToExcel(Me.fgTongHopToanKhoa, arUserTitle, 5, 1, False, "Times New Roman", 12, "", "")
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class

' Displays each student's cumulative results for a whole training course in a C1FlexGrid, with one
' column per subject, and feeds those rows to printed reports and an Excel export. On load, the
' form reads a system parameter, fills the programme/faculty/course selectors and registers the
' "ThiLai_Style" cell style. The aggregate button first recomputes totals through DiemTongHop,
' while the filter button only reloads totals that were stored earlier. Both then bind the table's
' DefaultView, apply the chosen sort, and pick one of two header layouts depending on whether
' scale index 3 is selected. The sort, filter and search handlers change that same DataView and
' then reapply per-cell styles. The print and export buttons read the DataView and the DiemTongHop
' subject list, so a load has to come first.
Imports C1.Win.C1FlexGrid
Imports GarviLin.MarkCore.Entity
Imports GarviLin.MarkCore.Business
Imports GarviLin.BLL.Business
Imports GarviLin.BLL.Entity
Imports GarviLin.UniLibrary

''' <summary>
''' The form keeps one DiemTongHop instance and the grid's bound DataView as its working state. The
''' grid layout, the cell styling and all reports are derived from these two.
''' </summary>
Public Class frmTongHopHocTichLuy
    ''' <summary>
    ''' Defaults to the text "0". No member shown here reads or changes it.
    ''' </summary>
    Dim dsID_lop As String = "0"
    Dim dsID_dt As String = "0"
    ''' <summary>
    ''' Starts as an empty table. No member shown here fills it.
    ''' </summary>
    Dim mdtDanhSachSinhVien As DataTable = New DataTable
    ''' <summary>
    ''' Holds the current aggregation engine. Each load or aggregate click replaces it with a new
    ''' instance built for the selected programme and the current user, so timings, the subject list
    ''' and the unit code always describe the last load. Until that first load, the parameterless
    ''' instance is in use.
    ''' </summary>
    Dim clsDiemCore As DiemTongHop = New DiemTongHop
    ''' <summary>
    ''' Holds the "Don_vi_su_dung" system parameter read at load. The layout methods test the copy
    ''' held by clsDiemCore instead of this field.
    ''' </summary>
    Dim Don_vi_su_dung As String = ""

    ''' <summary>
    ''' Reads the "Don_vi_su_dung" system parameter into the form field. Any failure is rethrown so
    ''' that the Load handler's catch reports it.
    ''' </summary>
    Public Sub Doc_tham_so_he_thong()
        Try
            Dim clsThamSo As New ThamSoHeThong_BLL
            Don_vi_su_dung = clsThamSo.Doc_tham_so("Don_vi_su_dung")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Builds the two-row header layout used for every scale other than index 3. It hides every
    ''' data column, then re-shows and labels a fixed list of student and summary columns plus one
    ''' column per subject, freezes the leading columns, and finally styles the cells. The grid must
    ''' already be bound to a DataView, because the method reads its Table and row count.
    ''' </summary>
    Private Sub FormatFlexGrid(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim strCol_field As String
        Dim dt As DataTable
        ' One fixed column holds the row number. Two fixed rows hold the subject caption (row 0)
        ' and the credits (row 1).
        fg.Cols.Fixed = 1
        fg.Rows.Fixed = 2
        fg.Rows.DefaultSize = 20
        fg.Rows(0).Height = 40
        fg.Cols(0).Width = 30
        ' Format_fix_region sets the default row height to 25, so the 20 set just above does not
        ' survive.
        Format_fix_region(fg)
        ' The DataSource is the DataView bound by the load handlers, and its Table is the full
        ' underlying DataTable.
        dt = fg.DataSource.Table
        ' Allow_merge runs only when there is data. It fills row 1 with a default credits caption
        ' that the per-column code below then overwrites.
        If dt.Rows.Count > 0 Then
            Allow_merge(fg, dt.Columns.Count)
        End If
        ' Every data column is hidden first, so any column not re-shown below stays hidden,
        ' including subject columns that are not in the subject list.
        For i As Integer = 0 To dt.Columns.Count - 1
            fg.Cols(dt.Columns(i).ColumnName.ToString).Visible = False
        Next

        ' Rows 0 and 1 both carry the same text, so with fixed-cell merging they render as one
        ' tall header cell. The same pattern is used for each non-subject column below.
        fg(0, 0) = My.Resources.STT
        fg(1, 0) = My.Resources.STT
        fg.Cols(0).Width = 30
        fg.Cols(0).TextAlign = TextAlignEnum.CenterCenter
        fg.Cols(0).AllowMerging = True

        ' The sequence numbers go in the fixed column starting at grid row 2, right under the two
        ' header rows. They are numbered by view position, so they follow the current sort and
        ' filter.
        Dim objData As DataView = Me.fgTongHopToanKhoa.DataSource
        For i As Integer = 0 To objData.Count - 1
            fg(i + 2, 0) = i + 1
        Next

        fg.Cols("Ma_sv").Visible = True
        fg(0, "Ma_sv") = My.Resources.Ma_sv
        fg(1, "Ma_sv") = My.Resources.Ma_sv
        fg.Cols("Ma_sv").Width = 100
        fg.Cols("Ma_sv").TextAlign = TextAlignEnum.CenterCenter

        fg.Cols("Ho_ten").Visible = True
        fg(0, "Ho_ten") = My.Resources.Ho_ten
        fg(1, "Ho_ten") = My.Resources.Ho_ten
        fg.Cols("Ho_ten").Width = 160

        fg.Cols("Ngay_sinh").Visible = True
        fg(0, "Ngay_sinh") = My.Resources.Ngay_sinh
        fg(1, "Ngay_sinh") = My.Resources.Ngay_sinh
        fg.Cols("Ngay_sinh").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Ngay_sinh").Width = 80

        fg.Cols("Tong_so_hoc_trinh").Visible = True
        fg(0, "Tong_so_hoc_trinh") = My.Resources.Tong_so_hoc_trinh
        fg(1, "Tong_so_hoc_trinh") = My.Resources.Tong_so_hoc_trinh
        fg.Cols("Tong_so_hoc_trinh").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Tong_so_hoc_trinh").Width = 50
        fg.Cols("Tong_so_hoc_trinh").Format = "###,###.0"

        fg.Cols("Tong_so_hoc_trinh_tich_luy").Visible = True
        fg(0, "Tong_so_hoc_trinh_tich_luy") = My.Resources.Tong_so_hoc_trinh_tich_luy
        fg(1, "Tong_so_hoc_trinh_tich_luy") = My.Resources.Tong_so_hoc_trinh_tich_luy
        fg.Cols("Tong_so_hoc_trinh_tich_luy").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Tong_so_hoc_trinh_tich_luy").Width = 50
        fg.Cols("Tong_so_hoc_trinh_tich_luy").Format = "###,###.0"

        fg.Cols("Tong_so_hoc_trinh_thi_lai").Visible = True
        fg(0, "Tong_so_hoc_trinh_thi_lai") = My.Resources.Tong_so_hoc_trinh_thi_lai
        fg(1, "Tong_so_hoc_trinh_thi_lai") = My.Resources.Tong_so_hoc_trinh_thi_lai
        fg.Cols("Tong_so_hoc_trinh_thi_lai").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Tong_so_hoc_trinh_thi_lai").Width = 50
        fg.Cols("Tong_so_hoc_trinh_thi_lai").Format = "###,###"

        fg.Cols("Tong_so_hoc_trinh_hoc_lai").Visible = True
        fg(0, "Tong_so_hoc_trinh_hoc_lai") = My.Resources.Tong_so_hoc_trinh_hoc_lai
        fg(1, "Tong_so_hoc_trinh_hoc_lai") = My.Resources.Tong_so_hoc_trinh_hoc_lai
        fg.Cols("Tong_so_hoc_trinh_hoc_lai").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Tong_so_hoc_trinh_hoc_lai").Width = 50
        fg.Cols("Tong_so_hoc_trinh_hoc_lai").Format = "###,###"


        fg.Cols("Noi_sinh").Visible = True
        fg(0, "Noi_sinh") = My.Resources.Noi_sinh
        fg(1, "Noi_sinh") = My.Resources.Noi_sinh
        fg.Cols("Noi_sinh").TextAlign = TextAlignEnum.LeftCenter
        fg.Cols("Noi_sinh").Width = 100
        fg.Cols("Noi_sinh").AllowMerging = True
        ' This column stays hidden only when the engine's unit code equals this value. All other
        ' units see place of birth.
        If clsDiemCore.Don_vi_su_dung = "PELVILIO" Then
            fg.Cols("Noi_sinh").Visible = False
        End If

        ' Gender starts hidden and is shown only for the single unit code tested below.
        fg.Cols("Gioi_tinh").Visible = False
        fg(0, "Gioi_tinh") = My.Resources.Gioi_tinh
        fg(1, "Gioi_tinh") = My.Resources.Gioi_tinh
        fg.Cols("Gioi_tinh").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Gioi_tinh").Width = 50
        fg.Cols("Gioi_tinh").AllowMerging = True
        If clsDiemCore.Don_vi_su_dung = "BELDERIO" Then
            fg.Cols("Gioi_tinh").Visible = True
        End If

        fg.Cols("Ten_lop").Visible = True
        fg(0, "Ten_lop") = My.Resources.Ten_lop
        fg(1, "Ten_lop") = My.Resources.Ten_lop
        fg.Cols("Ten_lop").TextAlign = TextAlignEnum.LeftCenter
        fg.Cols("Ten_lop").Width = 100

        fg.Cols("TBCHT10_tich_luy").Visible = True
        fg(0, "TBCHT10_tich_luy") = My.Resources.TBCHT10_tich_luy
        fg(1, "TBCHT10_tich_luy") = My.Resources.TBCHT10_tich_luy
        fg.Cols("TBCHT10_tich_luy").Width = 45
        fg.Cols("TBCHT10_tich_luy").AllowMerging = True
        fg.Cols("TBCHT10_tich_luy").TextAlign = TextAlignEnum.CenterCenter

        fg.Cols("TBCHT4_tich_luy").Visible = True
        fg(0, "TBCHT4_tich_luy") = My.Resources.TBCHT4_tich_luy
        fg(1, "TBCHT4_tich_luy") = My.Resources.TBCHT4_tich_luy
        fg.Cols("TBCHT4_tich_luy").Width = 40
        fg.Cols("TBCHT4_tich_luy").AllowMerging = True
        fg.Cols("TBCHT4_tich_luy").TextAlign = TextAlignEnum.CenterCenter

        fg.Cols("Xep_loai_tich_luy4").Visible = True
        fg(0, "Xep_loai_tich_luy4") = My.Resources.Xep_loai_tich_luy4
        fg(1, "Xep_loai_tich_luy4") = My.Resources.Xep_loai_tich_luy4
        fg.Cols("Xep_loai_tich_luy4").Width = 100
        fg.Cols("Xep_loai_tich_luy4").AllowMerging = True

        fg.Cols("Xep_loai_tich_luy10").Visible = True
        fg(0, "Xep_loai_tich_luy10") = My.Resources.Xep_loai_tich_luy10
        fg(1, "Xep_loai_tich_luy10") = My.Resources.Xep_loai_tich_luy10
        fg.Cols("Xep_loai_tich_luy10").Width = 100
        fg.Cols("Xep_loai_tich_luy10").AllowMerging = True
        fg.Cols("Xep_loai_tich_luy10").TextAlign = TextAlignEnum.CenterCenter

        fg.Cols("Nam_dao_tao").Visible = True
        fg(0, "Nam_dao_tao") = My.Resources.Nam_dao_tao
        fg(1, "Nam_dao_tao") = My.Resources.Nam_dao_tao
        fg.Cols("Nam_dao_tao").Width = 50
        fg.Cols("Nam_dao_tao").AllowMerging = True
        fg.Cols("Nam_dao_tao").TextAlign = TextAlignEnum.CenterCenter

        fg.Cols("Xep_hang").Visible = True
        fg(0, "Xep_hang") = My.Resources.Xep_hang
        fg(1, "Xep_hang") = My.Resources.Xep_hang
        fg.Cols("Xep_hang").Width = 90
        fg.Cols("Xep_hang").AllowMerging = True
        fg.Cols("Xep_hang").TextAlign = TextAlignEnum.CenterCenter


        Dim objHP As ChuongTrinhDaoTaoChiTiet
        For i As Integer = 0 To clsDiemCore.MonHoc.Count - 1
            objHP = clsDiemCore.MonHoc.ChuongTrinhDaoTaoChiTiet(i)
            ' Subject columns are named "M", then the subject id, an underscore, then the credits
            ' with any decimal separator turned into an underscore. For example, id 15 with 2.5
            ' credits gives "M15_2_5" under either decimal separator. Subjects whose column is
            ' absent from the grid are skipped.
            strCol_field = "M" & objHP.ID_mon.ToString & "_" & objHP.So_hoc_trinh.ToString().Replace(",", "_").Replace(".", "_")
            If fg.Cols.Contains(strCol_field) Then
                fg.Cols(strCol_field).Visible = True
                ' The checkbox chooses whether row 0 shows the full subject name or its short
                ' code. Width and alignment are then set again after the branch.
                If chkHien_thi_ten_mon.Checked Then
                    fg(0, strCol_field) = objHP.Ten_mon
                    fg.Cols(strCol_field).Width = 60
                    fg.Cols(strCol_field).TextAlign = TextAlignEnum.CenterCenter
                Else
                    fg(0, strCol_field) = objHP.Ky_hieu
                    fg.Cols(strCol_field).Width = 60
                    fg.Cols(strCol_field).TextAlign = TextAlignEnum.CenterCenter
                End If
                ' Odd-index subjects store the credits as text. For even-index subjects, the "+ 0"
                ' makes VB convert that text to a number before it is stored.
                If i Mod 2 > 0 Then
                    fg(1, strCol_field) = objHP.So_hoc_trinh.ToString
                Else
                    fg(1, strCol_field) = objHP.So_hoc_trinh.ToString + 0
                End If
                fg.Cols(strCol_field).Width = 45
                fg.Cols(strCol_field).TextAlign = TextAlignEnum.CenterCenter
            End If
            objHP = Nothing
        Next
        fg.Cols("Ngay_tong_hop").Visible = True
        fg(0, "Ngay_tong_hop") = My.Resources.Ngay_tong_hop
        fg(1, "Ngay_tong_hop") = My.Resources.Ngay_tong_hop
        fg.Cols("Ngay_tong_hop").Width = 90
        fg.Cols("Ngay_tong_hop").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Ngay_tong_hop").AllowMerging = True

        fg.Cols("Nguoi_tong_hop").Visible = True
        fg(0, "Nguoi_tong_hop") = My.Resources.Nguoi_tong_hop
        fg(1, "Nguoi_tong_hop") = My.Resources.Nguoi_tong_hop
        fg.Cols("Nguoi_tong_hop").Width = 90
        fg.Cols("Nguoi_tong_hop").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Nguoi_tong_hop").AllowMerging = True

        ' Only the last assignment takes effect, so 11 columns end up frozen after the fixed one.
        ' This matches Set_Style starting its scan at column 12.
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
        ' Styling runs last, after the row numbers are written and the subject columns are shown.
        ' This way it scans the final set of rows and columns.
        Set_Style(fg)
    End Sub
    ''' <summary>
    ''' Layout for scale index 3, where each subject is a group of mark columns: row 0 holds the
    ''' subject, row 1 the credits, and row 2 the kind of mark. For each subject column the table
    ''' must also hold "_4" and "_C" columns, plus "Lan1" for the ZALRELIO unit.
    ''' </summary>
    Private Sub FormatFlexGridThangDiem(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        ' Holds the base subject column name, following the same pattern as in FormatFlexGrid.
        Dim strCol_filed As String
        fg.Cols.Fixed = 1
        ' Three fixed rows: subject caption, credits, and kind of mark. Rows 0 and 1 are allowed
        ' to merge, so equal adjacent captions join across the columns of one subject.
        fg.Rows.Fixed = 3
        fg.Rows.DefaultSize = 20
        fg.Rows(0).AllowMerging = True
        fg.Rows(1).AllowMerging = True
        fg.Rows(0).Height = 20
        fg.Rows(1).Height = 20
        fg.Rows(2).Height = 40
        fg.Cols(0).Width = 30
        Format_fix_region(fg)
        ' A copy of the table is taken. It is used only to test which columns exist and how many
        ' rows there are.
        Dim dt As DataTable = fg.DataSource.Table.Copy
        If dt.Rows.Count > 0 Then
            Allow_merge(fg, dt.Columns.Count)
        End If

        For i As Integer = 0 To dt.Columns.Count - 1
            fg.Cols(dt.Columns(i).ColumnName.ToString).Visible = False
        Next

        fg.Cols(0).Visible = True
        fg(0, 0) = My.Resources.STT
        fg(1, 0) = My.Resources.STT
        ' Row 2 of the number column gets its own short caption, while rows 0 and 1 share the
        ' resource text and merge.
        fg(2, 0) = "TT"
        fg.Cols(0).Width = 30
        fg.Cols(0).TextAlign = TextAlignEnum.CenterCenter
        fg.Cols(0).AllowMerging = True

        ' Data rows begin at grid row 3 here because there are three header rows.
        Dim objData As DataView = Me.fgTongHopToanKhoa.DataSource
        For i As Integer = 0 To objData.Count - 1
            fg(i + 3, 0) = i + 1
        Next

        fg.Cols("Ma_sv").Visible = True
        fg(0, "Ma_sv") = My.Resources.Ma_sv
        fg(1, "Ma_sv") = My.Resources.Ma_sv
        fg.Cols("Ma_sv").Width = 100
        fg.Cols("Ma_sv").TextAlign = TextAlignEnum.CenterCenter

        fg.Cols("Ho_ten").Visible = True
        fg(0, "Ho_ten") = My.Resources.Ho_ten
        fg(1, "Ho_ten") = My.Resources.Ho_ten
        fg.Cols("Ho_ten").Width = 160

        fg.Cols("Ngay_sinh").Visible = True
        fg(0, "Ngay_sinh") = My.Resources.Ngay_sinh
        fg(1, "Ngay_sinh") = My.Resources.Ngay_sinh
        fg.Cols("Ngay_sinh").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Ngay_sinh").Width = 80

        fg.Cols("Tong_so_hoc_trinh").Visible = True
        fg(0, "Tong_so_hoc_trinh") = My.Resources.Tong_so_hoc_trinh
        fg(1, "Tong_so_hoc_trinh") = My.Resources.Tong_so_hoc_trinh
        fg.Cols("Tong_so_hoc_trinh").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Tong_so_hoc_trinh").Width = 50
        fg.Cols("Tong_so_hoc_trinh").Format = "###,###.0"

        fg.Cols("Tong_so_hoc_trinh_tich_luy").Visible = True
        fg(0, "Tong_so_hoc_trinh_tich_luy") = My.Resources.Tong_so_hoc_trinh_tich_luy
        fg(1, "Tong_so_hoc_trinh_tich_luy") = My.Resources.Tong_so_hoc_trinh_tich_luy
        fg.Cols("Tong_so_hoc_trinh_tich_luy").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Tong_so_hoc_trinh_tich_luy").Width = 50
        fg.Cols("Tong_so_hoc_trinh_tich_luy").Format = "###,###.0"

        fg.Cols("Tong_so_hoc_trinh_thi_lai").Visible = True
        fg(0, "Tong_so_hoc_trinh_thi_lai") = My.Resources.Tong_so_hoc_trinh_thi_lai
        fg(1, "Tong_so_hoc_trinh_thi_lai") = My.Resources.Tong_so_hoc_trinh_thi_lai
        fg.Cols("Tong_so_hoc_trinh_thi_lai").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Tong_so_hoc_trinh_thi_lai").Width = 50
        fg.Cols("Tong_so_hoc_trinh_thi_lai").Format = "###,###"

        fg.Cols("Tong_so_hoc_trinh_hoc_lai").Visible = True
        fg(0, "Tong_so_hoc_trinh_hoc_lai") = My.Resources.Tong_so_hoc_trinh_hoc_lai
        fg(1, "Tong_so_hoc_trinh_hoc_lai") = My.Resources.Tong_so_hoc_trinh_hoc_lai
        fg.Cols("Tong_so_hoc_trinh_hoc_lai").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Tong_so_hoc_trinh_hoc_lai").Width = 50
        fg.Cols("Tong_so_hoc_trinh_hoc_lai").Format = "###,###"


        fg.Cols("Noi_sinh").Visible = True
        fg(0, "Noi_sinh") = My.Resources.Noi_sinh
        fg(1, "Noi_sinh") = My.Resources.Noi_sinh
        fg.Cols("Noi_sinh").TextAlign = TextAlignEnum.LeftCenter
        fg.Cols("Noi_sinh").Width = 100
        fg.Cols("Noi_sinh").AllowMerging = True
        If clsDiemCore.Don_vi_su_dung = "PELVILIO" Then
            fg.Cols("Noi_sinh").Visible = False
        End If

        fg.Cols("Gioi_tinh").Visible = False
        fg(0, "Gioi_tinh") = My.Resources.Gioi_tinh
        fg(1, "Gioi_tinh") = My.Resources.Gioi_tinh
        fg.Cols("Gioi_tinh").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Gioi_tinh").Width = 50
        fg.Cols("Gioi_tinh").AllowMerging = True
        If clsDiemCore.Don_vi_su_dung = "BELDERIO" Then
            fg.Cols("Gioi_tinh").Visible = True
        End If

        fg.Cols("Ten_lop").Visible = True
        fg(0, "Ten_lop") = My.Resources.Ten_lop
        fg(1, "Ten_lop") = My.Resources.Ten_lop
        fg.Cols("Ten_lop").TextAlign = TextAlignEnum.LeftCenter
        fg.Cols("Ten_lop").Width = 100

        fg.Cols("TBCHT10_tich_luy").Visible = True
        fg(0, "TBCHT10_tich_luy") = My.Resources.TBCHT10_tich_luy
        fg(1, "TBCHT10_tich_luy") = My.Resources.TBCHT10_tich_luy
        fg.Cols("TBCHT10_tich_luy").Width = 45
        fg.Cols("TBCHT10_tich_luy").AllowMerging = True
        fg.Cols("TBCHT10_tich_luy").TextAlign = TextAlignEnum.CenterCenter

        fg.Cols("TBCHT4_tich_luy").Visible = True
        fg(0, "TBCHT4_tich_luy") = My.Resources.TBCHT4_tich_luy
        fg(1, "TBCHT4_tich_luy") = My.Resources.TBCHT4_tich_luy
        fg.Cols("TBCHT4_tich_luy").Width = 40
        fg.Cols("TBCHT4_tich_luy").AllowMerging = True
        fg.Cols("TBCHT4_tich_luy").TextAlign = TextAlignEnum.CenterCenter


        fg.Cols("Xep_loai_tich_luy4").Visible = True
        fg(0, "Xep_loai_tich_luy4") = My.Resources.Xep_loai_tich_luy4
        fg(1, "Xep_loai_tich_luy4") = My.Resources.Xep_loai_tich_luy4
        fg.Cols("Xep_loai_tich_luy4").Width = 100
        fg.Cols("Xep_loai_tich_luy4").AllowMerging = True

        fg.Cols("Xep_loai_tich_luy10").Visible = True
        fg(0, "Xep_loai_tich_luy10") = My.Resources.Xep_loai_tich_luy10
        fg(1, "Xep_loai_tich_luy10") = My.Resources.Xep_loai_tich_luy10
        fg.Cols("Xep_loai_tich_luy10").Width = 100
        fg.Cols("Xep_loai_tich_luy10").AllowMerging = True
        fg.Cols("Xep_loai_tich_luy10").TextAlign = TextAlignEnum.CenterCenter

        fg.Cols("Nam_dao_tao").Visible = True
        fg(0, "Nam_dao_tao") = My.Resources.Nam_dao_tao
        fg(1, "Nam_dao_tao") = My.Resources.Nam_dao_tao
        fg.Cols("Nam_dao_tao").Width = 50
        fg.Cols("Nam_dao_tao").AllowMerging = True
        fg.Cols("Nam_dao_tao").TextAlign = TextAlignEnum.CenterCenter

        fg.Cols("Xep_hang").Visible = True
        fg(0, "Xep_hang") = My.Resources.Xep_hang
        fg(1, "Xep_hang") = My.Resources.Xep_hang
        fg.Cols("Xep_hang").Width = 90
        fg.Cols("Xep_hang").AllowMerging = True
        fg.Cols("Xep_hang").TextAlign = TextAlignEnum.CenterCenter

        Dim objHP As ChuongTrinhDaoTaoChiTiet
        For i As Integer = 0 To clsDiemCore.MonHoc.Count - 1
            objHP = clsDiemCore.MonHoc.ChuongTrinhDaoTaoChiTiet(i)
            strCol_filed = "M" & objHP.ID_mon.ToString & "_" & objHP.So_hoc_trinh.ToString().Replace(",", "_").Replace(".", "_")
            ' The subject must exist both in the table and in the grid. Otherwise its mark columns
            ' are left hidden.
            If dt.Columns.Contains(strCol_filed) Then
                If fg.Cols.IndexOf(strCol_filed) <> -1 Then

                    ' Only for this unit code is an extra "Lan1" column per subject shown and
                    ' labelled. The other three columns are handled for every unit.
                    If clsDiemCore.Don_vi_su_dung = "ZALRELIO" Then
                        fg.Cols(strCol_filed & "Lan1").Visible = True
                    End If
                    fg.Cols(strCol_filed).Visible = True
                    fg.Cols(strCol_filed & "_4").Visible = True
                    fg.Cols(strCol_filed & "_C").Visible = True
                    If chkHien_thi_ten_mon.Checked Then
                        If clsDiemCore.Don_vi_su_dung = "ZALRELIO" Then
                            fg(0, strCol_filed & "Lan1") = objHP.Ten_mon
                        End If
                        fg(0, strCol_filed) = objHP.Ten_mon
                        fg(0, strCol_filed & "_4") = objHP.Ten_mon
                        fg(0, strCol_filed & "_C") = objHP.Ten_mon
                    Else
                        If clsDiemCore.Don_vi_su_dung = "ZALRELIO" Then
                            fg(0, strCol_filed & "Lan1") = objHP.Ky_hieu
                        End If
                        fg(0, strCol_filed) = objHP.Ky_hieu
                        fg(0, strCol_filed & "_4") = objHP.Ky_hieu
                        fg(0, strCol_filed & "_C") = objHP.Ky_hieu
                    End If
                    If clsDiemCore.Don_vi_su_dung = "ZALRELIO" Then
                        ' All columns of one subject get identical credits text, so they merge
                        ' into one cell. Encode adds a carriage return for odd-index subjects, so
                        ' two neighbouring subjects with equal credits differ and stay separate.
                        ' For example, subjects 0 and 1 with 3 credits become "3" and "3" plus a
                        ' carriage return.
                        fg(1, strCol_filed & "Lan1") = objHP.So_hoc_trinh.ToString & Encode(i)
                    End If
                    fg(1, strCol_filed) = objHP.So_hoc_trinh.ToString & Encode(i)
                    fg(1, strCol_filed & "_4") = objHP.So_hoc_trinh.ToString & Encode(i)
                    fg(1, strCol_filed & "_C") = objHP.So_hoc_trinh.ToString & Encode(i)
                    ' The row-2 captions differ by unit. One unit labels the columns as first
                    ' attempt, second attempt, letter grade and credits, while the others label
                    ' them as 10-point, 4-point and letter marks.
                    If clsDiemCore.Don_vi_su_dung = "ZALRELIO" Then
                        fg(2, strCol_filed & "Lan1") = "Lần 1"
                        fg(2, strCol_filed) = "Lần 2"
                        fg(2, strCol_filed & "_C") = "Chữ"
                        fg(2, strCol_filed & "_4") = "TC"
                    Else
                        fg(2, strCol_filed) = "Thang 10"
                        fg(2, strCol_filed & "_4") = "Thang 4"
                        fg(2, strCol_filed & "_C") = "Điểm chữ"
                    End If
                    If clsDiemCore.Don_vi_su_dung = "ZALRELIO" Then
                        fg.Cols(strCol_filed & "Lan1").Width = 48
                    End If
                    fg.Cols(strCol_filed).Width = 48
                    fg.Cols(strCol_filed & "_4").Width = 48
                    fg.Cols(strCol_filed & "_C").Width = 45

                    If clsDiemCore.Don_vi_su_dung = "ZALRELIO" Then
                        fg.Cols(strCol_filed & "Lan1").TextAlign = TextAlignEnum.CenterCenter
                    End If
                    fg.Cols(strCol_filed).TextAlign = TextAlignEnum.CenterCenter
                    fg.Cols(strCol_filed & "_4").TextAlign = TextAlignEnum.CenterCenter
                    fg.Cols(strCol_filed & "_C").TextAlign = TextAlignEnum.CenterCenter

                End If
            End If
            objHP = Nothing
        Next
        fg.Cols("Ngay_tong_hop").Visible = True
        fg(0, "Ngay_tong_hop") = My.Resources.Ngay_tong_hop
        fg(1, "Ngay_tong_hop") = My.Resources.Ngay_tong_hop
        fg(2, "Ngay_tong_hop") = My.Resources.Ngay_tong_hop
        fg.Cols("Ngay_tong_hop").Width = 90
        fg.Cols("Ngay_tong_hop").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Ngay_tong_hop").AllowMerging = True

        fg.Cols("Nguoi_tong_hop").Visible = True
        fg(0, "Nguoi_tong_hop") = My.Resources.Nguoi_tong_hop
        fg(1, "Nguoi_tong_hop") = My.Resources.Nguoi_tong_hop
        fg(2, "Nguoi_tong_hop") = My.Resources.Nguoi_tong_hop
        fg.Cols("Nguoi_tong_hop").Width = 90
        fg.Cols("Nguoi_tong_hop").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Nguoi_tong_hop").AllowMerging = True

        ' As in FormatFlexGrid, the final value of 11 is the one that holds.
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
    ''' Returns a carriage return for odd indexes and an empty string for even ones. Appending it to
    ''' a header keeps the captions of neighbouring subjects from being identical, so they do not
    ''' merge.
    ''' </summary>
    Private Function Encode(ByVal i As Integer) As String
        If i Mod 2 <> 0 Then
            Return Chr(13)
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Switches the grid to merge only fixed cells and allows row 1 and columns 1 to Colum_count -
    ''' 1 to merge. It also pre-fills row 1 of those columns with a credits caption. Callers pass
    ''' the table's column count, and grid column 0 is the fixed number column.
    ''' </summary>
    Private Sub Allow_merge(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Colum_count As Integer)
        fg.AllowMerging = AllowMergingEnum.FixedOnly
        fg.Rows(1).AllowMerging = True
        For i As Integer = 1 To Colum_count - 1
            fg(1, i) = "Số tín chỉ"
            fg.Cols(i).AllowMerging = True
        Next
    End Sub
    ''' <summary>
    ''' Sets shared fonts, colours, borders and centring for fixed and normal cells, and a default
    ''' row height of 25. Both layout methods call it after setting their own row heights.
    ''' </summary>
    Private Sub Format_fix_region(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        fg.Rows.DefaultSize = 25

        fg.Styles.Fixed.BackColor = System.Drawing.Color.FromName("Control")
        fg.Styles.Fixed.Border.Color = System.Drawing.Color.SandyBrown
        fg.Styles.Fixed.Font = New Font("Times New Roman", 10, FontStyle.Bold)
        fg.Styles.Fixed.TextAlign = TextAlignEnum.CenterCenter
        fg.Styles.Normal.BackColor = System.Drawing.Color.White
        fg.Styles.Normal.Border.Style = BorderStyleEnum.Flat
        fg.Styles.Normal.Border.Color = Color.SandyBrown
        fg.Styles.Normal.Font = New Font("Times New Roman", 11, FontStyle.Regular)
        fg.Styles.Normal.TextAlign = TextAlignEnum.CenterCenter
    End Sub
    ''' <summary>
    ''' Highlights failing marks in every non-fixed row. A cell gets "ThiLai_Style" when its column
    ''' name starts with "M" and its value is exactly "F" or "0". Every other cell's style is
    ''' cleared, so stale highlights from an earlier sort or filter are removed.
    ''' </summary>
    Private Sub Set_Style(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        For i As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
            ' The scan starts at column 12, the first column after the fixed column and the 11
            ' frozen ones, so the frozen student columns are never styled.
            For j As Integer = 12 To fg.Cols.Count - 1
                If (Mid(fg.Cols(j).Name, 1, 1) = "M" And fg(i, j).ToString <> "") AndAlso (fg(i, j).ToString = "F" Or fg(i, j).ToString = "0") Then
                    fg.SetCellStyle(i, j, fg.Styles("ThiLai_Style"))
                Else
                    fg.SetCellStyle(i, j, CType(Nothing, C1.Win.C1FlexGrid.CellStyle))
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Registers the named style that Set_Style applies. It is shared because it depends only on
    ''' the grid passed in, and it must run before Set_Style looks the style up by name.
    ''' </summary>
    Public Shared Sub Flexgrid_setup(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim font As Font = New Font("Times New Roman", 11, FontStyle.Regular, GraphicsUnit.Point)
        Dim cs As CellStyle = fg.Styles.Add("ThiLai_Style")
        cs.BackColor = Color.LightGray
        cs.Border.Color = Color.Gray
        cs.ForeColor = Color.Red
        cs.Font = font
        cs.TextAlign = TextAlignEnum.CenterCenter
    End Sub
    ''' <summary>
    ''' Appends a totals row to a per-class or per-subject statistics table. The label goes into
    ''' "Ten_mon" if that column exists, otherwise into "Ten_lop". "Tong_so" is summed across rows.
    ''' Each column whose name contains "SL" gets its column sum, and each column containing "PT"
    ''' gets a percentage. If an exception occurs, a message is shown and the function returns
    ''' Nothing, because its result is never assigned.
    ''' </summary>
    Private Function Tinh_tong_cong_data(ByVal dt_main As DataTable) As DataTable
        Try
            Dim dr As DataRow = dt_main.NewRow
            If dt_main.Columns.Contains("Ten_mon") Then
                dr("Ten_mon") = "Tổng số"
            ElseIf dt_main.Columns.Contains("Ten_lop") Then
                dr("Ten_lop") = "Tổng số"
            End If


            Dim tong_sv As Integer = 0
            ' Only row 0 of this array is used. It holds a running sum per column index, so a
            ' column's total is found by the same index.
            Dim arr_tong_sv(1, dt_main.Columns.Count) As Integer
            Dim ID_he As Integer

            For i_hang As Integer = 0 To dt_main.Rows.Count - 1
                tong_sv += dt_main.Rows(i_hang).Item("Tong_so")
                ID_he = 0
                Dim mtbc As Double = 0
                For i_col As Integer = 0 To dt_main.Columns.Count - 1
                    If dt_main.Columns(i_col).ColumnName.Contains("SL") Or dt_main.Columns(i_col).ColumnName.Contains("PT") Then
                        ' An empty cell counts as 0. Otherwise the cell value is added as is, so a
                        ' non-numeric value raises an error, which the catch below reports.
                        arr_tong_sv(0, i_col) += IIf(dt_main.Rows(i_hang).Item(dt_main.Columns(i_col).ColumnName).ToString = "", 0, dt_main.Rows(i_hang).Item(dt_main.Columns(i_col).ColumnName))
                    End If
                Next
            Next
            dr("Tong_so") = tong_sv
            For i_col As Integer = 0 To dt_main.Columns.Count - 1
                If dt_main.Columns(i_col).ColumnName.Contains("SL") Then
                    dr(dt_main.Columns(i_col).ColumnName) = arr_tong_sv(0, i_col)
                End If
                If dt_main.Columns(i_col).ColumnName.Contains("PT") Then
                    ' The percentage uses the sum from the column just to the left, so each "PT"
                    ' column must directly follow its "SL" column. For example, a sum of 7 out of
                    ' 20 students gives 7 / 20 * 100 = 35. The tiny addend pushes values lying
                    ' exactly on a midpoint upward, since Math.Round otherwise rounds midpoints to
                    ' even.
                    dr(dt_main.Columns(i_col).ColumnName) = Math.Round(arr_tong_sv(0, (i_col - 1)) / tong_sv * 100 + 0.000001, 2)
                End If
            Next

            dt_main.Rows.Add(dr)
            Tinh_tong_cong_data = dt_main

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
    ''' <summary>
    ''' Runs the form unattended for a given programme, faculty, course and class list. It returns
    ''' True when no handler set gError during the run.
    ''' </summary>
    Public Function AutoTest(ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal Khoa_hoc As Integer, ByVal ID_lop_list As String) As Boolean
        Try
            ' The flag is reset first, so failures from earlier runs do not count. The handlers
            ' set it to True in their catch blocks.
            gError = False
            gobjUser.dsID_lop = ID_lop_list
            gobjUser.dsID_lop_sql = ID_lop_list
            ' The Load handler must run before the selectors are set, because it fills them and
            ' registers the highlight style.
            Me.frmTongHopHocTichLuy_Load(Nothing, Nothing)
            Me.HeKhoaKhoaLop1.cmbID_he.SelectedValue = ID_he
            Me.HeKhoaKhoaLop1.cmbID_khoa.SelectedValue = ID_khoa
            Me.HeKhoaKhoaLop1.cmbKhoa_hoc.SelectedValue = Khoa_hoc
            ' Performs the full aggregate-and-display path, exactly as a click would.
            Me.cmdTongHop_Click(Nothing, Nothing)
            AutoTest = (Not gError)
        Catch ex As Exception
            AutoTest = False
        End Try
    End Function
    ''' <summary>
    ''' The order matters here. The unit parameter and selectors are loaded first, then the
    ''' highlight style is registered before any grid styling, then the combos get default indexes.
    ''' The sort handler triggered by cmbOrder does nothing yet, because no data is bound.
    ''' </summary>
    Private Sub frmTongHopHocTichLuy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Doc_tham_so_he_thong()
            HeKhoaKhoaLop1.Load_HeKhoaKhoa()
            Flexgrid_setup(fgTongHopToanKhoa)
            cmbThang_diem.SelectedIndex = 0
            cmbOrder.SelectedIndex = 0
            cmbKhoGiay.SelectedIndex = 0
            ThietLapHienThiBaoCao(cmdPrint, Nothing)
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the whole form with a vertical (90-degree) gradient between the two global background
    ''' colours. The brush is disposed after each paint.
    ''' </summary>
    Private Sub frmTongHopHocTichLuy_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rClient As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim b As Brush
        b = New System.Drawing.Drawing2D.LinearGradientBrush(rClient, gBgColor1, gBgColor2, 90.0!)
        e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        b.Dispose()
    End Sub
    Private Sub frmTongHopHocTichLuy_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyCode = Keys.F5 Then
            ' F5 reports the engine's total processing time, split into database query time and
            ' processing time. The figures come from the current clsDiemCore, so they describe the
            ' last load or aggregation.
            Thongbao("Tổng thời gian xử lý là: " & clsDiemCore.TotalSeconds.ToString & " giây - Trong đó Truy vấn dữ liệu: " & clsDiemCore.TotalSeconds_Database.ToString & " giây; Xử lý nghiệp vụ: " & clsDiemCore.TotalSeconds_Process.ToString & " giây", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub
    ''' <summary>
    ''' Filters by training year and by ranking. These two combos share this handler. The "1=1" base
    ''' lets each condition be appended with " AND ". For example, year index 1 with ranking "A"
    ''' gives "1=1 AND Nam_dao_tao=2 AND Xep_hang='A'". Assigning RowFilter replaces any name search
    ''' set by txtMa_ho_ten.
    ''' </summary>
    Private Sub cmbNam_thu_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNam_thu.SelectedIndexChanged, cmbXep_hang.SelectedIndexChanged
        Try
            Dim objData As DataView = Me.fgTongHopToanKhoa.DataSource
            If objData Is Nothing Then Exit Sub
            Dim sFilter As String = "1=1"
            If cmbNam_thu.SelectedIndex >= 0 Then
                sFilter = sFilter & " AND Nam_dao_tao=" & (cmbNam_thu.SelectedIndex + 1).ToString
            End If
            If cmbXep_hang.Text <> "" Then
                sFilter = sFilter & " AND Xep_hang='" & cmbXep_hang.Text.ToString & "'"
            End If
            objData.RowFilter = sFilter
            ' Styles are set per grid cell, so after the visible rows change they must be
            ' recomputed. Otherwise highlights would stay on whatever rows now occupy those
            ' positions.
            Me.Set_Style(fgTongHopToanKhoa)
            Me.labSo_ban_ghi.Text = objData.Count
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Loads totals that were already aggregated, without recomputing them. An unselected scale is
    ''' sent as index 0. The view is bound, sorted and then formatted, so the row numbers and styles
    ''' follow the chosen order.
    ''' </summary>
    Private Sub cmdLocDiemTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLocDiemTongHop.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim ID_he As Integer = Me.HeKhoaKhoaLop1.ID_he
            clsDiemCore = New DiemTongHop(Me.HeKhoaKhoaLop1.ID_he, gobjUser.UserName)
            ' The arguments are the selected class(es), the scale index, and the checkbox choices
            ' for notes, subjects excluded from the average, and showing every attempt's mark. The
            ' fifth argument is always False.
            Dim dt As DataTable = clsDiemCore.Load_DiemTongHopToanKhoa(HeKhoaKhoaLop1.objLop, IIf(cmbThang_diem.SelectedIndex < 0, 0, cmbThang_diem.SelectedIndex), chkGhi_chu.Checked, chkHien_thi_hp_khong_tinh_TBC.Checked, False, chkHien_thi_cac_lan_diem.Checked)
            Me.fgTongHopToanKhoa.DataSource = dt.DefaultView
            Me.labSo_ban_ghi.Text = dt.DefaultView.Count
            cmbOrder_SelectedIndexChanged(Nothing, Nothing)
            ' Scale index 3 is the only one that gets the grouped three-row layout. Every other
            ' index uses the two-row layout.
            If cmbThang_diem.SelectedIndex = 3 Then
                FormatFlexGridThangDiem(fgTongHopToanKhoa)
            Else
                FormatFlexGrid(fgTongHopToanKhoa)
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            gError = True
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Recomputes the course totals through the engine, then loads and displays them in the same
    ''' way as the filter button. The cursor is reset in the catch and again after the Try, so it is
    ''' restored on every path, including early exits.
    ''' </summary>
    Private Sub cmdTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTongHop.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            ' The warning appears only when programme, faculty and course are all unset. Selecting
            ' any one of them lets aggregation proceed.
            If HeKhoaKhoaLop1.ID_he <= 0 And HeKhoaKhoaLop1.ID_khoa <= 0 And HeKhoaKhoaLop1.Khoa_hoc = 0 Then
                Thongbao("Bạn phải chọn học hệ đào tạo, khoa và khóa học trước khi tổng hợp", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                HeKhoaKhoaLop1.cmbID_he.Focus()
                ' Exit Try skips the rest of the block and lands on the cursor reset after End
                ' Try.
                Exit Try
            End If
            If cmbThang_diem.SelectedIndex < 0 Then
                Thongbao("Bạn phải chọn thang điểm", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                cmbThang_diem.Focus()
                Exit Try
            End If
            Dim ID_dv As String = gobjUser.ID_dv
            Dim ID_he As Integer = HeKhoaKhoaLop1.ID_he
            Dim dt As New DataTable
            clsDiemCore = New DiemTongHop(Me.HeKhoaKhoaLop1.ID_he, gobjUser.UserName)
            ' TongHopDiemToanKhoa must run before Load_DiemTongHopToanKhoa, so the load reads
            ' freshly aggregated totals.
            clsDiemCore.TongHopDiemToanKhoa(HeKhoaKhoaLop1.objLop)
            dt = clsDiemCore.Load_DiemTongHopToanKhoa(HeKhoaKhoaLop1.objLop, Me.cmbThang_diem.SelectedIndex, chkGhi_chu.Checked, chkHien_thi_hp_khong_tinh_TBC.Checked, False, chkHien_thi_cac_lan_diem.Checked)
            Me.fgTongHopToanKhoa.DataSource = dt.DefaultView
            cmbOrder_SelectedIndexChanged(Nothing, Nothing)
            If cmbThang_diem.SelectedIndex = 3 Then
                FormatFlexGridThangDiem(fgTongHopToanKhoa)
            Else
                FormatFlexGrid(fgTongHopToanKhoa)
            End If
            labSo_ban_ghi.Text = dt.DefaultView.Count
        Catch ex As Exception
            gError = True
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Opens the ranking statistics form for the selected programme only. Without a programme it
    ''' just shows a warning.
    ''' </summary>
    Private Sub cmdThongKeXepLoai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThongKeXepLoai.Click
        Try
            If HeKhoaKhoaLop1.ID_he > 0 Then
                Dim ThongKe As frmThongKeXepLoaiHocTapTheoLop = New frmThongKeXepLoaiHocTapTheoLop
                ThongKe.ShowDialog(HeKhoaKhoaLop1.ID_he, 0, "", Pages.Pages_ketqua_tiet, True)
                ThongKe.MdiParent = frmMain
                ThongKe.StartPosition = FormStartPosition.CenterScreen
                ThongKe.WindowState = FormWindowState.Maximized
            Else
                Thongbao("Bạn phải chọn hệ đào tạo !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Sorts the bound view by sort-key name, by student code, or by class then code. Styles are
    ''' reapplied because the rows moved. Any other index leaves the current sort.
    ''' </summary>
    Private Sub cmbOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrder.SelectedIndexChanged
        Try
            Dim objData As DataView = Me.fgTongHopToanKhoa.DataSource
            If Not (objData Is Nothing) Then
                If cmbOrder.SelectedIndex = 0 Then
                    objData.Sort = "Hoten_Order"
                ElseIf cmbOrder.SelectedIndex = 1 Then
                    objData.Sort = "Ma_sv"
                ElseIf cmbOrder.SelectedIndex = 2 Then
                    objData.Sort = "Ten_lop, Ma_sv"
                End If
                Me.Set_Style(fgTongHopToanKhoa)
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Searches by student code or name. The filter matches the code exactly or the name as a
    ''' substring, and clearing the text removes the filter. Like the year/ranking handler, it
    ''' overwrites whatever RowFilter was set before.
    ''' </summary>
    Private Sub txtMa_ho_ten_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMa_ho_ten.TextChanged
        Try
            Dim objData As DataView = Me.fgTongHopToanKhoa.DataSource
            If objData Is Nothing Then Exit Sub
            Dim sFilter As String = ""
            If Me.txtMa_ho_ten.Text <> "" Then
                ' Single quotes are doubled so the text stays inside the RowFilter string literal.
                ' For example, ab'c becomes ab''c.
                Dim sText As String = txtMa_ho_ten.Text.Replace("'", "''")
                sFilter = "Ma_sv='" & sText & "' Or Ho_ten Like '%" & sText & "%'"
            End If
            objData.RowFilter = (sFilter)
            Me.Set_Style(fgTongHopToanKhoa)
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the mark sheet for the student on the current grid row. It does nothing when the view
    ''' has no rows.
    ''' </summary>
    Private Sub cmdViewBangDiem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewBangDiem.Click
        Try
            Dim objData As DataView = Me.fgTongHopToanKhoa.DataSource
            If objData.Count = 0 Then Exit Sub
            Dim xemBangDiem As New frmBangDiemView
            ' Grid rows include the header rows, so the view index is the grid row minus
            ' Rows.Fixed. For example, grid row 3 with 2 fixed rows is view row 1. The student id
            ' and training id are read from that view row.
            xemBangDiem.ShowDialog(HeKhoaKhoaLop1.ID_he, CInt(objData.Item(Me.fgTongHopToanKhoa.Row - Me.fgTongHopToanKhoa.Rows.Fixed)("ID_sv")), CInt(objData.Item(Me.fgTongHopToanKhoa.Row - Me.fgTongHopToanKhoa.Rows.Fixed)("ID_dt")), 0, "", Pages.Pages_tiet)
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Prints sheet 1 of the two-sheet course report. Paper index 0 uses the first report name, and
    ''' any other index switches to the second report name with doubled constants. The number of
    ''' subject columns on this sheet comes from the subject count.
    ''' </summary>
    Private Sub cmdPrintA4To1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintA4To1.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim Report_name As String = "TongHopKetQuaDiemTheoToanKhoaA42ToSo1"
            Dim dv As DataView = Me.fgTongHopToanKhoa.DataSource
            Dim dt_col As DataTable = Nothing
            Dim Result As String = clsDiemCore.get_TongHopPhanLoaiKetQuaKiem_Thang4(dv)
            dt_col = clsDiemCore.DanhSachMonHoc
            Dim len As Double
            Dim So_hoc_trinh_moi_trang As Integer
            ' For example, with 20 subjects, len = 23875 / 20 = 1193.75, and Round(10495 /
            ' 1193.75) = Round(8.79) = 9 subjects on this sheet.
            If cmbKhoGiay.SelectedIndex = 0 Then
                len = 23875 / clsDiemCore.DanhSachMonHoc.Rows.Count
                So_hoc_trinh_moi_trang = Math.Round(10495 / len)
            Else
                len = 47750 / clsDiemCore.DanhSachMonHoc.Rows.Count
                So_hoc_trinh_moi_trang = Math.Round(20990 / len)
                Report_name = "TongHopKetQuaDiemTheoToanKhoaA32ToSo1"
            End If

            Dim pagecol_first As Integer = 0
            Dim Tieu_de As String = "KẾT QUẢ HỌC TẬP TÍCH LŨY TOÀN KHOÁ "
            Dim Ten_truong As String = HeKhoaKhoaLop1.Tieu_de
            Dim So_hoc_trinh As String = "Số học trình"
            Call mdlBaoCaoTongHop.TaoBaoCaoTongHopDiem_Toan_Khoa_A4_To1(C1Report1, Report_name, dv, dt_col, So_hoc_trinh_moi_trang, pagecol_first, chkHien_thi_ten_mon.Checked, Result, Tieu_de, Ten_truong, "")
            Dim rptView As New frmReportView
            rptView.mReportName = Report_name
            rptView.mdtData = dv
            rptView.ShowDialog(C1Report1, False)
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Prints sheet 2, which continues the subject columns after the ones placed on sheet 1. It
    ''' uses the same constants and paper choice as cmdPrintA4To1_Click.
    ''' </summary>
    Private Sub cmdPrintA4To2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintA4To2.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim len As Integer
            Dim dv As DataView = Me.fgTongHopToanKhoa.DataSource
            Dim dt_col As DataTable = Nothing
            Dim Report_name As String = "TongHopKetQuaDiemTheoToanKhoaA42ToSo2"

            Dim Tieu_de As String = "KẾT QUẢ HỌC TẬP TÍCH LŨY TOÀN KHOÁ"
            Dim Ten_truong As String = HeKhoaKhoaLop1.Tieu_de
            dt_col = clsDiemCore.DanhSachMonHoc
            Dim So_hoc_trinh_moi_trang As Integer = 0
            If cmbKhoGiay.SelectedIndex = 0 Then
                ' Here the steps are reversed and rounded at each stage. With 20 subjects:
                ' Round(23875 / 20) = 1194, then len = Round(10495 / 1194) = 9. This matches the 9
                ' subjects sheet 1 gets.
                So_hoc_trinh_moi_trang = Math.Round(23875 / clsDiemCore.DanhSachMonHoc.Rows.Count)
                len = Math.Round(10495 / So_hoc_trinh_moi_trang)
            Else
                So_hoc_trinh_moi_trang = Math.Round(47750 / clsDiemCore.DanhSachMonHoc.Rows.Count)
                len = Math.Round(20990 / So_hoc_trinh_moi_trang)
                Report_name = "TongHopKetQuaDiemTheoToanKhoaA32ToSo2"
            End If

            ' The variable is reused for the remaining count. With 20 subjects it is 20 - 9 = 11,
            ' passed together with len = 9 as the number of columns already printed.
            So_hoc_trinh_moi_trang = clsDiemCore.DanhSachMonHoc.Rows.Count - len

            Call mdlBaoCaoTongHop.TaoBaoCaoTongHopDiem_Toan_Khoa_A4_To2(C1Report1, Report_name, dv, dt_col, So_hoc_trinh_moi_trang, len, chkHien_thi_ten_mon.Checked, "", Tieu_de, Ten_truong, "", 1)
            Dim rptView As New frmReportView
            rptView.mReportName = Report_name
            rptView.mdtData = dv
            rptView.ShowDialog(C1Report1, False)
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Prints the whole course on one large sheet, using the full subject list and the ranking
    ''' summary text that the engine builds from the current view.
    ''' </summary>
    Private Sub cmdPrintA3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintA3.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim Tieu_de As String = "KẾT QUẢ HỌC TẬP TÍCH LŨY TOÀN KHOÁ"
            Dim Ten_truong As String = HeKhoaKhoaLop1.Tieu_de
            Dim dt As DataTable = clsDiemCore.DanhSachMonHoc
            Dim dv As DataView = Me.fgTongHopToanKhoa.DataSource
            Dim Result As String = clsDiemCore.get_TongHopPhanLoaiKetQuaKiem_Thang4(dv)
            Call mdlBaoCaoTongHop.TaoBaoCaoTongHopDiem_Toan_Khoa_A3(C1Report1, "TongHopKetQuaDiemTheoToanKhoaTichLuyA3", dv, dt, chkHien_thi_ten_mon.Checked, Result, Tieu_de, Ten_truong, "", 1)
            Dim rptView As New frmReportView
            rptView.mReportName = "TongHopKetQuaDiemTheoToanKhoaTichLuyA3"
            rptView.mdtData = dv
            rptView.ShowDialog(C1Report1, False)
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Prints a list report from a copy of the full table. The copy ignores the current filter and
    ''' sort, and the added columns never reach the grid. When there are no rows, it asks the user
    ''' to aggregate first.
    ''' </summary>
    Private Sub cmdPrint_tichluy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim Tieu_de As String
            Dim Ten_truong As String
            Dim tbl_report As DataTable = Me.fgTongHopToanKhoa.DataSource.Table.Copy
            If tbl_report.Rows.Count > 0 Then
                Tieu_de = "DANH SÁCH KẾT QUẢ HỌC TẬP TÍCH LŨY TOÀN KHÓA"
                Ten_truong = HeKhoaKhoaLop1.Tieu_de
                If Not tbl_report.Columns.Contains("TBCHT") Then tbl_report.Columns.Add("TBCHT")
                If Not tbl_report.Columns.Contains("Xep_loai") Then tbl_report.Columns.Add("Xep_loai")
                For Each r As DataRow In tbl_report.Rows
                    ' The report reads generic "TBCHT" and "Xep_loai" columns, so they are filled
                    ' from the "TBCHT4" and "Xep_loai_tich_luy" columns.
                    r("TBCHT") = r("TBCHT4")
                    r("Xep_loai") = r("Xep_loai_tich_luy")
                Next
                Dim rpt As frmReportView = New frmReportView
                tbl_report.DefaultView.Sort = "Ten_lop, Ma_sv"
                rpt.ShowDialog("TongHopKetQuaTongHopTheoHocKy", tbl_report.DefaultView, Tieu_de, Ten_truong, "", "", False)
            Else
                Thongbao("Không có dữ liệu, Bạn hãy tổng hợp trước khi in", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Exports the grid as shown to Excel, with title lines above it.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim excel As ExportToExcel = New ExportToExcel
            Dim Tieu_de_bao_cao As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
            Dim objXlsTitle As ArrayList = New ArrayList
            If Tieu_de_bao_cao.Count > 0 Then
                ' The ministry and school title rows are added only when a report-title record
                ' exists for the user's unit. The course title on row 3 is always added.
                objXlsTitle.Add(New Xls_title("A1", "F1", Tieu_de_bao_cao.BaoCaoTieuDe(0).Tieu_de_ten_bo, New Font("Times New Roman", 13, FontStyle.Bold), Color.Black))
                objXlsTitle.Add(New Xls_title("A2", "F2", Tieu_de_bao_cao.BaoCaoTieuDe(0).Tieu_de_Ten_truong, New Font("Times New Roman", 13, FontStyle.Bold), Color.Black))
            End If
            objXlsTitle.Add(New Xls_title("A3", "BA3", "KẾT QUẢ HỌC TẬP TÍCH LŨY TOÀN KHÓA ", New Font("Times New Roman", 14, FontStyle.Bold), Color.Black))
            excel.ExportFromC1flexgridToExcel(Me.fgTongHopToanKhoa, objXlsTitle, 5, 1, False, "Times New Roman", 12, "", "")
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

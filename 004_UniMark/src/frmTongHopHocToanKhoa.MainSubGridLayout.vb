' Sets up the student summary grid: three fixed header rows, a numbered first column, a fixed set
' of student and aggregate columns, and one column for each course that counts towards TBCHT.
' Every data column is hidden first, and only those named here, or matched from
' clsDiemCore.MonHoc, are shown again. Header text is written into both row 0 and row 1 of most
' columns, with AllowMerging set, so the two cells can join into one tall caption. Row 2 is filled
' only for course columns. The number of course columns shown goes into lblSo_hoc_phan.
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid
Imports System.Data
Imports System.Drawing
Imports GarviLin.MarkCore.Utility
Imports GarviLin.MarkCore.Business
Imports GarviLin.UniLibrary
Imports GarviLin.MarkCore.Entity

Partial Public Class frmTongHopHocToanKhoa
    Inherits System.Windows.Forms.Form

#Region "Format_flexgrid"

    Private Sub FormatFlexGrid_MainSub(ByVal fg As C1FlexGrid)

        ' Column 0 is the only fixed column. Rows 0–2 are fixed header rows: rows 0 and 1 are 40
        ' high and row 2 keeps the default of 20.
        fg.Cols.Fixed = 1
        fg.Rows.Fixed = 3
        fg.Rows.DefaultSize = 20
        fg.Rows(0).Height = 40
        fg.Rows(1).Height = 40
        fg.Cols(0).Width = 20
        Format_fix_region(fg)
        ' DataSource is read late-bound through its Table property, so the grid must already be
        ' bound to an object that has one, such as a DataView. Otherwise this line fails at run
        ' time.
        Dim dtb As DataTable = fg.DataSource.Table

        Allow_merge(fg, dtb.Columns.Count)

        ' Every bound column is hidden here. Any column not made visible again below stays hidden.
        For J As Integer = 0 To dtb.Columns.Count - 1
            fg.Cols(dtb.Columns(J).ColumnName.ToString).Visible = False
        Next

        fg(0, 0) = My.Resources.STT
        fg(1, 0) = My.Resources.STT
        fg.Cols(0).Width = 30
        fg.Cols(0).TextAlign = TextAlignEnum.CenterCenter

        fg.Cols(0).AllowMerging = True
        ' The row numbers come from the row count of fgTongHopToanKhoa's view, not from fg.
        ' Numbers start at 1 in the first row below the three fixed rows; for example, grid row 3
        ' gets 1.
        Dim dtb_grid As DataView = fgTongHopToanKhoa.DataSource
        For J As Integer = 0 To dtb_grid.Count - 1
            fg(J + fg.Rows.Fixed, 0) = J + 1
        Next
        fg.Cols("Ma_sv").Visible = True
        fg(0, "Ma_sv") = My.Resources.Ma_sv
        fg(1, "Ma_sv") = My.Resources.Ma_sv
        fg.Cols("Ma_sv").Width = 80
        fg.Cols("Ma_sv").TextAlign = TextAlignEnum.CenterCenter

        ''''''Họ và tên
        fg.Cols("Ho_ten").Visible = True
        fg(0, "Ho_ten") = "Họ và tên"
        fg(1, "Ho_ten") = "Họ và tên"
        fg.Cols("Ho_ten").Width = 160

        ''''''Ngày sinh
        fg.Cols("Ngay_sinh").Visible = True
        fg(0, "Ngay_sinh") = My.Resources.Ngay_sinh
        fg(1, "Ngay_sinh") = My.Resources.Ngay_sinh

        fg.Cols("Ngay_sinh").TextAlign = TextAlignEnum.CenterCenter

        fg.Cols("Ngay_sinh").Width = 80

        ''''''Nơi sinh
        fg.Cols("Noi_sinh").Visible = True
        fg(0, "Noi_sinh") = My.Resources.Noi_sinh
        fg(1, "Noi_sinh") = My.Resources.Noi_sinh

        fg.Cols("Noi_sinh").TextAlign = TextAlignEnum.LeftCenter

        fg.Cols("Noi_sinh").Width = 100

        fg.Cols("Noi_sinh").AllowMerging = True

        ' For this unit value, the birthplace column is configured and then hidden again.
        If clsDiemCore.Don_vi_su_dung = "PELVILIO" Then
            fg.Cols("Noi_sinh").Visible = False
        End If

        ''''''tên lớp
        fg.Cols("Ten_lop").Visible = True
        fg(0, "Ten_lop") = My.Resources.Ten_lop
        fg(1, "Ten_lop") = My.Resources.Ten_lop

        fg.Cols("Ten_lop").TextAlign = TextAlignEnum.LeftCenter

        fg.Cols("Ten_lop").Width = 100

        ''''''TBCHTTK
        fg.Cols("TBCHTTK").Visible = True
        fg(0, "TBCHTTK") = "TBCHTTK"
        fg(1, "TBCHTTK") = "TBCHTTK"
        fg.Cols("TBCHTTK").Width = 45
        fg.Cols("TBCHTTK").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("TBCHTTK").AllowMerging = True
        ''''''Điểm thưởng
        fg.Cols("Diem_thuong").Visible = True
        ' Only row 0 gets a caption here, so row 1 keeps whatever it held before.
        fg(0, "Diem_thuong") = "Điểm thưởng"
        fg.Cols("Diem_thuong").Width = 60
        fg.Cols("Diem_thuong").AllowMerging = True
        fg.Cols("Diem_thuong").TextAlign = TextAlignEnum.CenterCenter

        ''''''TBCHT10
        fg.Cols("TBCHT10").Visible = True
        fg(0, "TBCHT10") = My.Resources.TBCHT10
        fg(1, "TBCHT10") = My.Resources.TBCHT10
        fg.Cols("TBCHT10").Width = 45
        fg.Cols("TBCHT10").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("TBCHT10").AllowMerging = True
        ''''''TBCHT4
        fg.Cols("TBCHT4").Visible = True
        fg(0, "TBCHT4") = My.Resources.TBCHT4
        fg(1, "TBCHT4") = My.Resources.TBCHT4
        fg.Cols("TBCHT4").Width = 40
        fg.Cols("TBCHT4").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("TBCHT4").AllowMerging = True
        ''''''Xếp loại
        fg.Cols("Xep_loai10").Visible = True
        fg(0, "Xep_loai10") = "Xếp loại"
        fg(1, "Xep_loai10") = "Xếp loại"
        fg.Cols("Xep_loai10").Caption = "Xếp loại"

        fg.Cols("Xep_loai10").Width = 70
        fg.Cols("Xep_loai10").AllowMerging = True
        ''''''Tong_so_hoc_trinh
        fg.Cols("Tong_so_hoc_trinh").Visible = True
        fg(0, "Tong_so_hoc_trinh") = "Tổng số HT"
        fg(1, "Tong_so_hoc_trinh") = "Tổng số HT"
        fg.Cols("Tong_so_hoc_trinh").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Tong_so_hoc_trinh").Width = 50
        ' For example, 1234.5 shows as "1,234.5". The two columns below use "###,###", where a
        ' value of 0 shows as an empty cell because # never prints an insignificant zero.
        fg.Cols("Tong_so_hoc_trinh").Format = "###,###.0"
        ''''''tong_so_hoc_trinh_thi_lai
        fg.Cols("Tong_so_hoc_trinh_thi_lai").Visible = True
        fg(0, "Tong_so_hoc_trinh_thi_lai") = "Tổng số HT thi lại"
        fg(1, "Tong_so_hoc_trinh_thi_lai") = "Tổng số HT thi lại"
        fg.Cols("Tong_so_hoc_trinh_thi_lai").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Tong_so_hoc_trinh_thi_lai").Width = 50
        fg.Cols("Tong_so_hoc_trinh_thi_lai").Format = "###,###"
        ''''''tong_so_hoc_trinh_hoc_lai
        fg.Cols("Tong_so_hoc_trinh_hoc_lai").Visible = True
        fg(0, "Tong_so_hoc_trinh_hoc_lai") = "Tổng số HT học lại"
        fg(1, "Tong_so_hoc_trinh_hoc_lai") = "Tổng số HT học lại"
        fg.Cols("Tong_so_hoc_trinh_hoc_lai").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Tong_so_hoc_trinh_hoc_lai").Width = 50
        fg.Cols("Tong_so_hoc_trinh_hoc_lai").Format = "###,###"
        ''''''Noi_dung_diem_thuong
        fg.Cols("Noi_dung_diem_thuong").Visible = True
        fg.Cols("Noi_dung_diem_thuong").Caption = "Nội dung điểm thưởng"

        fg.Cols("Noi_dung_diem_thuong").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Noi_dung_diem_thuong").Width = 100

        Dim dt As DataTable = fgTongHopToanKhoa.DataSource.Table
        ''''''Môn học
        Dim So_hoc_phan As Integer = 0
        ' A course is shown only if the grid has a column named "M" plus its ID_mon and the course
        ' is not flagged Khong_tinh_TBCHT. Courses with no matching column are skipped silently
        ' and are not counted.
        For i As Integer = 0 To clsDiemCore.MonHoc.Count - 1
            Dim course As ChuongTrinhDaoTaoChiTiet = clsDiemCore.MonHoc(i)
            If fg.Cols.Contains("M" & course.ID_mon.ToString) Then
                If course.Khong_tinh_TBCHT = False Then
                    So_hoc_phan += 1
                    fg.Cols("M" & course.ID_mon.ToString).Visible = True
                    fg(0, "M" & course.ID_mon.ToString) = course.Ten_mon
                    fg(1, "M" & course.ID_mon.ToString) = "KL"
                    ' Row 2 holds the course's So_hoc_trinh followed by Encode(i), where i is the
                    ' course's position in clsDiemCore.MonHoc. For example, a 3-credit course at
                    ' index i gets "3" & Encode(i).
                    fg(2, "M" & course.ID_mon.ToString) = course.So_hoc_trinh.ToString & Encode(i)
                    fg.Cols("M" & course.ID_mon.ToString).Width = 45
                    fg.Cols("M" & course.ID_mon.ToString).TextAlign = TextAlignEnum.CenterCenter
                    fg.Cols("M" & course.ID_mon.ToString).StyleNew.Font = New Font("Arial", 10, FontStyle.Bold)
                End If
            End If
            course = Nothing
        Next
        ' The count covers only the course columns made visible above, not the whole course list.
        lblSo_hoc_phan.Text = So_hoc_phan

        ' Each assignment overwrites the one before, so only the last value, 11, takes effect. The
        ' first 11 scrollable columns stay in place while scrolling, counted in column order and
        ' including hidden ones.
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

        'Cột đầu tiên là STT của lưới

        Set_Style(fg)
    End Sub
#End Region
End Class

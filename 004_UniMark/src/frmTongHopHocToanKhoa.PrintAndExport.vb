' Print, preview and export handlers for the whole-course grade summary grid fgTongHopToanKhoa.
' Each print handler reads the grid's DataView and the subject list clsDiemCore.DanhSachMonHoc,
' builds C1Report1 through one of the TaoBaoCaoTongHopDiem_Toan_Khoa_* routines under a fixed
' report name, then gives the same report, name and view to a modal frmReportView. The multi-sheet
' A3 layouts split the subject total into a count for the current sheet and a count placed before
' it, taking cmbSo_to's selected index plus one as the number of sheets. Every handler except
' cmdClose_Click catches all exceptions and shows the message through Thongbao, and all but
' cmdPrintA3To1_Click also set gError.
Imports GarviLin.MarkCore.Business
Imports GarviLin.MarkCore.Entiry
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entiry
Imports GarviLin.UniLibrary

Partial Public Class frmTongHopHocToanKhoa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the two-sheet A4 layout, deriving both sheet counts from the number of subjects
    ''' rather than from cmbSo_to.
    ''' </summary>
    Private Sub cmdPrintA4To2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintA4To2.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim so_mon_dong_a4 As Integer = 0
            Dim CotHienThi As System.Data.DataTable
            Dim So_mon_dong_cot_2 As Integer

            Dim tieu_de_duoi As String
            Dim dt_view As System.Data.DataView
            Dim n As Integer

            tieu_de_duoi = "KẾT QUẢ HỌC TẬP TOÀN KHOÁ "

            Dim tieu_de_tren As String = HeKhoaKhoaLop1.Tieu_de
            Dim tieu_de_mon_hoc_2_0 As String = "Số học trình"
            CotHienThi = clsDiemCore.DanhSachMonHoc
            ' The / operator divides as Double and CInt rounds to nearest, half to even. With 25
            ' subjects, 23875 / 25 = 955, then 10495 / 955 is about 10.99, which rounds to 11.
            ' With zero subjects the first division yields infinity, CInt throws
            ' OverflowException, and the catch shows it.
            so_mon_dong_a4 = CInt(23875 / clsDiemCore.DanhSachMonHoc.Rows.Count)
            So_mon_dong_cot_2 = CInt(10495 / so_mon_dong_a4)
            ' n keeps the first-sheet count before So_mon_dong_cot_2 is overwritten with the
            ' remainder, 25 - 11 = 14 in the example above.
            n = So_mon_dong_cot_2
            So_mon_dong_cot_2 = clsDiemCore.DanhSachMonHoc.Rows.Count - So_mon_dong_cot_2

            ' The report reads the same view the grid shows, not a copy of it.
            dt_view = CType(fgTongHopToanKhoa.DataSource, System.Data.DataView)

            ' The remainder is passed before the first-sheet count, the same order the A3
            ' multi-sheet handlers use for their two counts.
            Call TaoBaoCaoTongHopDiem_Toan_Khoa_A4_To2(C1Report1, "TongHopKetQuaDiemTheoToanKhoaA42ToSo2", dt_view, CotHienThi, So_mon_dong_cot_2, n, chkHien_thi_ten_mon.Checked, "", tieu_de_duoi, tieu_de_tren, "", 0)

            ' The viewer receives the already built C1Report1 together with the name and view used
            ' to build it.
            Dim frm As New frmReportView
            frm.mReportName = "TongHopKetQuaDiemTheoToanKhoaA42ToSo2"
            frm.mdtData = dt_view
            frm.ShowDialog(C1Report1, False)
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        ' The catch never rethrows, so the cursor is restored on both success and failure.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds the single-sheet A3 layout over all subjects in CotHienThi, so no per-sheet counts
    ''' are passed.
    ''' </summary>
    Private Sub cmdPrintA3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintA3.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim tieu_de_duoi As String
            tieu_de_duoi = "KẾT QUẢ HỌC TẬP TOÀN KHOÁ "

            Dim tieu_de_tren As String = HeKhoaKhoaLop1.Tieu_de
            Dim tieu_de_mon_hoc_2_0 As String = "Số học trình"

            Dim CotHienThi As System.Data.DataTable = clsDiemCore.DanhSachMonHoc
            Dim Dt_view As System.Data.DataView = CType(fgTongHopToanKhoa.DataSource, System.Data.DataView)
            ' The classification string is computed from the grid's view first and handed to the
            ' builder as a ready value.
            Dim strPhanLoaiKetQuaHocTap As String = clsDiemCore.get_TongHopPhanLoaiKetQuaKiem_Thang10(Dt_view)
            Call TaoBaoCaoTongHopDiem_Toan_Khoa_A3(C1Report1, "TongHopKetQuaDiemTheoToanKhoaA3", Dt_view, CotHienThi, chkHien_thi_ten_mon.Checked, strPhanLoaiKetQuaHocTap _
                                                   , tieu_de_duoi, tieu_de_tren, "", 0)

            Dim frm As New frmReportView
            frm.mReportName = "TongHopKetQuaDiemTheoToanKhoaA3"
            frm.mdtData = Dt_view
            frm.ShowDialog(C1Report1, False)
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' This declaration has no Handles clause, so no click is bound to it here. It prints a summary
    ''' report from a copy of the grid's table rather than from C1Report1.
    ''' </summary>
    Private Sub cmdInBangDiemTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Copy() clones the table behind the grid, so the columns and values added below never
            ' reach the grid's bound data; DataSource is reached late-bound through .Table.
            Dim _Tong_hop As System.Data.DataTable = CType(fgTongHopToanKhoa.DataSource.Table.Copy(), System.Data.DataTable)
            If _Tong_hop.Rows.Count > 0 Then
                Dim tieu_de_duoi As String = "BẢNG TỔNG HỢP KẾT QUẢ HỌC TẬP TOÀN KHÓA"
                Dim tieu_de_tren As String = HeKhoaKhoaLop1.Tieu_de


                ' The generic columns are created only when absent; added without a type, they
                ' default to String.
                If _Tong_hop.Columns.Contains("TBCHT") = False Then _Tong_hop.Columns.Add("TBCHT")
                If _Tong_hop.Columns.Contains("Xep_loai") = False Then _Tong_hop.Columns.Add("Xep_loai")

                ' Each row copies TBCHT10 and Xep_loai10 into the generic columns. If either
                ' source column is missing, Item throws ArgumentException and the catch reports
                ' it.
                For Each r As System.Data.DataRow In _Tong_hop.Rows
                    r.Item("TBCHT") = r.Item("TBCHT10")
                    r.Item("Xep_loai") = r.Item("Xep_loai10")
                Next

                Dim frm As New frmReportView

                ' Sorting the copy's DefaultView by class name then student code orders the
                ' printed rows without touching the grid's own view.
                With _Tong_hop.DefaultView
                    .Sort = "Ten_lop, Ma_sv"
                    frm.ShowDialog("TongHopKetQuaTongHopTheoHocKy", _Tong_hop.DefaultView _
                                   , tieu_de_duoi, tieu_de_tren, "", "", False)
                End With

            Else
                ' An empty grid gets a prompt to choose a faculty instead of an empty report.
                Thongbao("Bạn hãy chọn khoa để in tổng hợp", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Exports the grid to Excel with up to three title rows placed above it.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim objExcel As New GarviLin.UniLibrary.ExportToExcel
            ' Title settings are looked up for the current user's unit and user ID, and only the
            ' first record is used.
            Dim _BCTieuDe As New GarviLin.BLL.Business.BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)

            Dim arlExcel_title As New ArrayList
            ' With no title record, rows 1 and 2 are left out and only the row 3 heading is added.
            If _BCTieuDe.Count > 0 Then
                arlExcel_title.Add(New GarviLin.UniLibrary.Xls_title("A1", "F1", _BCTieuDe.get_BaoCaoTieuDe(0).Tieu_de_ten_bo, _
                                                                                New Drawing.Font("Times New Roman", 13, Drawing.FontStyle.Bold), Color.Black))
                arlExcel_title.Add(New GarviLin.UniLibrary.Xls_title("A2", "F2", _BCTieuDe.get_BaoCaoTieuDe(0).Tieu_de_Ten_truong, _
                                                                                New Drawing.Font("Times New Roman", 13, Drawing.FontStyle.Bold), Color.Black))
            End If
            ' The main heading uses the range A3 to BA3, much wider than the A to F span of the
            ' two header rows.
            arlExcel_title.Add(New GarviLin.UniLibrary.Xls_title("A3", "BA3", "KẾT QUẢ HỌC TẬP TOÀN KHÓA ", _
                                                                                New Drawing.Font("Times New Roman", 14, Drawing.FontStyle.Bold), Color.Black))

            ' The grid is exported with the title list, the numbers 5 and 1, Times New Roman at
            ' size 12 and two empty strings; the title rows take rows 1 to 3.
            objExcel.ExportFromC1flexgridToExcel(fgTongHopToanKhoa, arlExcel_title, 5, 1, False, "Times New Roman", 12, "", "")
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Same flow as cmdPrintA3_Click, but the build call and the viewer both use the report name
    ''' TongHopKetQuaDiemTheoToanKhoaA3TotNghiep.
    ''' </summary>
    Private Sub cmdPrintA3_TN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintA3_TN.Click
        Me.Cursor = Cursors.WaitCursor
        Try

            Dim tieu_de_duoi As String
            tieu_de_duoi = "KẾT QUẢ HỌC TẬP TOÀN KHOÁ "

            Dim tieu_de_tren As String = HeKhoaKhoaLop1.Tieu_de
            Dim tieu_de_mon_hoc_2_0 As String = "Số học trình"

            Dim CotHienThi As System.Data.DataTable = clsDiemCore.DanhSachMonHoc
            Dim Dt_view As System.Data.DataView = CType(fgTongHopToanKhoa.DataSource, System.Data.DataView)
            Dim strPhanLoaiKetQuaHocTap As String = clsDiemCore.get_TongHopPhanLoaiKetQuaKiem_Thang10(Dt_view)

            Call TaoBaoCaoTongHopDiem_Toan_Khoa_A3(C1Report1, "TongHopKetQuaDiemTheoToanKhoaA3TotNghiep", Dt_view, CotHienThi, chkHien_thi_ten_mon.Checked, strPhanLoaiKetQuaHocTap _
                                                  , tieu_de_duoi, tieu_de_tren, "", 0)

            Dim frm As New frmReportView
            frm.mReportName = "TongHopKetQuaDiemTheoToanKhoaA3TotNghiep"
            frm.mdtData = Dt_view
            frm.ShowDialog(C1Report1, False)


        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the transcript view for the student on the grid's current row; the cursor is not
    ''' changed here.
    ''' </summary>
    Private Sub cmdViewBangDiem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewBangDiem.Click
        Try
            Dim dtSource As DataView
            dtSource = CType(fgTongHopToanKhoa.DataSource, DataView)
            ' An empty view exits silently. A DataSource of Nothing makes Count throw, and the
            ' catch reports it.
            If dtSource.Count = 0 Then Exit Sub
            Dim objBangDiem As New frmBangDiemView
            ' Grid rows include the fixed header rows, so Rows.Fixed is subtracted to index the
            ' view: with one fixed row, grid row 3 maps to view row 2. A cursor on a header row
            ' gives a negative index and the lookup throws into the catch. ID_sv and ID_dt come
            ' from that row, ID_he from HeKhoaKhoaLop1.
            objBangDiem.ShowDialog(HeKhoaKhoaLop1.ID_he, CInt(dtSource.Item(fgTongHopToanKhoa.Row - fgTongHopToanKhoa.Rows.Fixed)("ID_sv")), CInt(dtSource.Item(fgTongHopToanKhoa.Row - fgTongHopToanKhoa.Rows.Fixed)("ID_dt")), 0, "", 2)
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the first A3 sheet, which takes the rounded share of subjects with none placed before
    ''' it.
    ''' </summary>
    Private Sub cmdPrintA3To1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintA3To1.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim tieu_de_duoi As String
            Dim so_mon_dong_cot_2 As Integer
            tieu_de_duoi = "KẾT QUẢ HỌC TẬP TOÀN KHOÁ "

            Dim tieu_de_tren As String = HeKhoaKhoaLop1.Tieu_de
            Dim tieu_de_mon_hoc_2_0 As String = "Số học trình"

            Dim CotHienThi As System.Data.DataTable = clsDiemCore.DanhSachMonHoc

            ' The sheet count is SelectedIndex + 1, and Math.Round(x, 0) rounds half to even. Over
            ' 2 sheets, 25 subjects gives 12.5, which becomes 12; over 3 sheets, 8.33 becomes 8.
            ' With SelectedIndex 0 the whole list goes on this sheet. With no selection the index
            ' is -1, the divisor is 0 and CInt overflows into the catch.
            so_mon_dong_cot_2 = CInt(Math.Round(clsDiemCore.DanhSachMonHoc.Rows.Count / (cmbSo_to.SelectedIndex + 1), 0))
            ' Zero subjects precede the first sheet.
            Dim n1 As Integer = 0
            Dim Dt_view As System.Data.DataView = CType(fgTongHopToanKhoa.DataSource, System.Data.DataView)
            Dim strPhanLoaiKetQuaHocTap As String = clsDiemCore.get_TongHopPhanLoaiKetQuaKiem_Thang10(Dt_view)
            ' A Don_vi_su_dung of "ZALRELIO" selects the _4ThangDiem builder and any other value
            ' selects _3ThangDiem, with identical arguments in both branches.
            If Don_vi_su_dung = "ZALRELIO" Then

                Call TaoBaoCaoTongHopDiem_Toan_Khoa_A3_To_4ThangDiem(C1Report1, "TongHopKetQuaDiemTheoToanKhoaA34ToSo1", Dt_view, CotHienThi, CInt(so_mon_dong_cot_2), n1, True, strPhanLoaiKetQuaHocTap, tieu_de_duoi, tieu_de_tren, "")

            Else
                Call TaoBaoCaoTongHopDiem_Toan_Khoa_A3_To_3ThangDiem(C1Report1, "TongHopKetQuaDiemTheoToanKhoaA34ToSo1", Dt_view, CotHienThi, CInt(so_mon_dong_cot_2), n1, True, strPhanLoaiKetQuaHocTap, tieu_de_duoi, tieu_de_tren, "")


            End If
            Dim frm As New frmReportView
            frm.mReportName = "TongHopKetQuaDiemTheoToanKhoaA34ToSo1"
            frm.mdtData = Dt_view
            frm.ShowDialog(C1Report1, False)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds the second A3 sheet. so_mon_dong_cot_1 is the share placed on sheet 1, and
    ''' so_mon_dong_cot_2 is the count for this sheet.
    ''' </summary>
    Private Sub cmdPrintA3To2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintA3To2.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim tieu_de_duoi As String
            Dim so_mon_dong_cot_2 As Integer
            tieu_de_duoi = "KẾT QUẢ HỌC TẬP TOÀN KHOÁ "

            Dim tieu_de_tren As String = HeKhoaKhoaLop1.Tieu_de
            Dim tieu_de_mon_hoc_2_0 As String = "Số học trình"

            Dim CotHienThi As System.Data.DataTable = clsDiemCore.DanhSachMonHoc

            so_mon_dong_cot_2 = CInt(Math.Round(clsDiemCore.DanhSachMonHoc.Rows.Count / (cmbSo_to.SelectedIndex + 1), 0))
            Dim so_mon_dong_cot_1 As Integer = CInt(Math.Round(clsDiemCore.DanhSachMonHoc.Rows.Count / (cmbSo_to.SelectedIndex + 1), 0))
            ' With exactly two sheets this is the last one, so it takes the remainder: 25 subjects
            ' puts 12 on sheet 1 and 25 - 12 = 13 here, absorbing what rounding dropped. With more
            ' sheets it keeps the plain share.
            If cmbSo_to.SelectedIndex + 1 = 2 Then so_mon_dong_cot_2 = clsDiemCore.DanhSachMonHoc.Rows.Count - so_mon_dong_cot_1
            Dim Dt_view As System.Data.DataView = CType(fgTongHopToanKhoa.DataSource, System.Data.DataView)
            Dim strPhanLoaiKetQuaHocTap As String = clsDiemCore.get_TongHopPhanLoaiKetQuaKiem_Thang10(Dt_view)
            If Don_vi_su_dung = "ZALRELIO" Then

                Call TaoBaoCaoTongHopDiem_Toan_Khoa_A3_To_4ThangDiem(C1Report1, "TongHopKetQuaDiemTheoToanKhoaA34ToSo2", Dt_view, CotHienThi, CInt(so_mon_dong_cot_2), CInt(so_mon_dong_cot_1), True, strPhanLoaiKetQuaHocTap, tieu_de_duoi, tieu_de_tren, "")


            Else
                Call TaoBaoCaoTongHopDiem_Toan_Khoa_A3_To_3ThangDiem(C1Report1, "TongHopKetQuaDiemTheoToanKhoaA34ToSo2", Dt_view, CotHienThi, CInt(so_mon_dong_cot_2), CInt(so_mon_dong_cot_1), True, strPhanLoaiKetQuaHocTap, tieu_de_duoi, tieu_de_tren, "")

            End If
            Dim frm As New frmReportView
            frm.mReportName = "TongHopKetQuaDiemTheoToanKhoaA34ToSo2"
            frm.mdtData = Dt_view
            frm.ShowDialog(C1Report1, False)

        Catch ex As Exception
            gError = True

            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds the third A3 sheet, with twice the share counted as coming before it.
    ''' </summary>
    Private Sub cmdPrintA3To3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintA3To3.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim tieu_de_duoi As String
            Dim so_mon_dong_cot_2 As Integer
            tieu_de_duoi = "KẾT QUẢ HỌC TẬP TOÀN KHOÁ "

            Dim tieu_de_tren As String = HeKhoaKhoaLop1.Tieu_de
            Dim tieu_de_mon_hoc_2_0 As String = "Số học trình"

            Dim CotHienThi As System.Data.DataTable = clsDiemCore.DanhSachMonHoc

            so_mon_dong_cot_2 = CInt(Math.Round(clsDiemCore.DanhSachMonHoc.Rows.Count / (cmbSo_to.SelectedIndex + 1), 0))
            Dim so_mon_dong_cot_1 As Integer = CInt(Math.Round(clsDiemCore.DanhSachMonHoc.Rows.Count / (cmbSo_to.SelectedIndex + 1), 0) * 2)
            ' Only when three sheets are chosen does this sheet take the rest: 25 subjects gives a
            ' share of 8, 16 before, and 25 - 16 = 9 here.
            If cmbSo_to.SelectedIndex + 1 = 3 Then so_mon_dong_cot_2 = clsDiemCore.DanhSachMonHoc.Rows.Count - so_mon_dong_cot_1
            Dim Dt_view As System.Data.DataView = CType(fgTongHopToanKhoa.DataSource, System.Data.DataView)
            Dim strPhanLoaiKetQuaHocTap As String = clsDiemCore.get_TongHopPhanLoaiKetQuaKiem_Thang10(Dt_view)
            If Don_vi_su_dung = "ZALRELIO" Then

                Call TaoBaoCaoTongHopDiem_Toan_Khoa_A3_To_4ThangDiem(C1Report1, "TongHopKetQuaDiemTheoToanKhoaA34ToSo3", Dt_view, CotHienThi, CInt(so_mon_dong_cot_2), CInt(so_mon_dong_cot_1), True, strPhanLoaiKetQuaHocTap, tieu_de_duoi, tieu_de_tren, "")

            Else
                Call TaoBaoCaoTongHopDiem_Toan_Khoa_A3_To_3ThangDiem(C1Report1, "TongHopKetQuaDiemTheoToanKhoaA34ToSo3", Dt_view, CotHienThi, CInt(so_mon_dong_cot_2), CInt(so_mon_dong_cot_1), True, strPhanLoaiKetQuaHocTap, tieu_de_duoi, tieu_de_tren, "")


            End If

            Dim frm As New frmReportView
            frm.mReportName = "TongHopKetQuaDiemTheoToanKhoaA34ToSo3"
            frm.mdtData = Dt_view
            frm.ShowDialog(C1Report1, False)

        Catch ex As Exception
            gError = True

            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds the fourth A3 sheet, with three shares counted as coming before it.
    ''' </summary>
    Private Sub cmdPrintA3To4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintA3To4.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim tieu_de_duoi As String
            Dim so_mon_dong_cot_2 As Integer
            tieu_de_duoi = "KẾT QUẢ HỌC TẬP TOÀN KHOÁ "

            Dim tieu_de_tren As String = HeKhoaKhoaLop1.Tieu_de
            Dim tieu_de_mon_hoc_2_0 As String = "Số học trình"

            Dim CotHienThi As System.Data.DataTable = clsDiemCore.DanhSachMonHoc

            so_mon_dong_cot_2 = CInt(Math.Round(clsDiemCore.DanhSachMonHoc.Rows.Count / (cmbSo_to.SelectedIndex + 1), 0))
            Dim so_mon_dong_cot_1 As Integer = CInt(Math.Round(clsDiemCore.DanhSachMonHoc.Rows.Count / (cmbSo_to.SelectedIndex + 1), 0) * 3)
            ' With four sheets the last takes the rest: 25 subjects gives 6.25, rounded to 6, so
            ' 18 come before and 7 go here.
            If cmbSo_to.SelectedIndex + 1 = 4 Then so_mon_dong_cot_2 = clsDiemCore.DanhSachMonHoc.Rows.Count - so_mon_dong_cot_1
            Dim Dt_view As System.Data.DataView = CType(fgTongHopToanKhoa.DataSource, System.Data.DataView)
            Dim strPhanLoaiKetQuaHocTap As String = clsDiemCore.get_TongHopPhanLoaiKetQuaKiem_Thang10(Dt_view)
            If Don_vi_su_dung = "ZALRELIO" Then

                Call TaoBaoCaoTongHopDiem_Toan_Khoa_A3_To_4ThangDiem(C1Report1, "TongHopKetQuaDiemTheoToanKhoaA34ToSo4", Dt_view, CotHienThi, CInt(so_mon_dong_cot_2), CInt(so_mon_dong_cot_1), True, strPhanLoaiKetQuaHocTap, tieu_de_duoi, tieu_de_tren, "")


            Else
                Call TaoBaoCaoTongHopDiem_Toan_Khoa_A3_To_3ThangDiem(C1Report1, "TongHopKetQuaDiemTheoToanKhoaA34ToSo4", Dt_view, CotHienThi, CInt(so_mon_dong_cot_2), CInt(so_mon_dong_cot_1), True, strPhanLoaiKetQuaHocTap, tieu_de_duoi, tieu_de_tren, "")


            End If


            Dim frm As New frmReportView
            frm.mReportName = "TongHopKetQuaDiemTheoToanKhoaA34ToSo4"
            frm.mdtData = Dt_view
            frm.ShowDialog(C1Report1, False)

        Catch ex As Exception
            gError = True

            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds the fifth A3 sheet, with four shares counted as coming before it.
    ''' </summary>
    Private Sub cmdPrintA3To5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintA3To5.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim tieu_de_duoi As String
            Dim so_mon_dong_cot_2 As Integer
            tieu_de_duoi = "KẾT QUẢ HỌC TẬP TOÀN KHOÁ "

            Dim tieu_de_tren As String = HeKhoaKhoaLop1.Tieu_de
            Dim tieu_de_mon_hoc_2_0 As String = "Số học trình"

            Dim CotHienThi As System.Data.DataTable = clsDiemCore.DanhSachMonHoc

            so_mon_dong_cot_2 = CInt(Math.Round(clsDiemCore.DanhSachMonHoc.Rows.Count / (cmbSo_to.SelectedIndex + 1), 0))
            Dim so_mon_dong_cot_1 As Integer = CInt(Math.Round(clsDiemCore.DanhSachMonHoc.Rows.Count / (cmbSo_to.SelectedIndex + 1), 0) * 4)
            ' With five sheets the last takes the rest: 25 subjects gives a share of 5, 20 before,
            ' and 5 here.
            If cmbSo_to.SelectedIndex + 1 = 5 Then so_mon_dong_cot_2 = clsDiemCore.DanhSachMonHoc.Rows.Count - so_mon_dong_cot_1
            Dim Dt_view As System.Data.DataView = CType(fgTongHopToanKhoa.DataSource, System.Data.DataView)
            Dim strPhanLoaiKetQuaHocTap As String = clsDiemCore.get_TongHopPhanLoaiKetQuaKiem_Thang10(Dt_view)
            If Don_vi_su_dung = "ZALRELIO" Then

                Call TaoBaoCaoTongHopDiem_Toan_Khoa_A3_To_4ThangDiem(C1Report1, "TongHopKetQuaDiemTheoToanKhoaA34ToSo5", Dt_view, CotHienThi, CInt(so_mon_dong_cot_2), CInt(so_mon_dong_cot_1), True, strPhanLoaiKetQuaHocTap, tieu_de_duoi, tieu_de_tren, "")


            Else
                Call TaoBaoCaoTongHopDiem_Toan_Khoa_A3_To_3ThangDiem(C1Report1, "TongHopKetQuaDiemTheoToanKhoaA34ToSo5", Dt_view, CotHienThi, CInt(so_mon_dong_cot_2), CInt(so_mon_dong_cot_1), True, strPhanLoaiKetQuaHocTap, tieu_de_duoi, tieu_de_tren, "")


            End If
            Dim frm As New frmReportView
            frm.mReportName = "TongHopKetQuaDiemTheoToanKhoaA34ToSo5"
            frm.mdtData = Dt_view
            frm.ShowDialog(C1Report1, False)

        Catch ex As Exception
            gError = True

            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds the sixth A3 sheet, with five shares counted as coming before it.
    ''' </summary>
    Private Sub cmdPrintA3To6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintA3To6.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim tieu_de_duoi As String
            Dim so_mon_dong_cot_2 As Integer
            tieu_de_duoi = "KẾT QUẢ HỌC TẬP TOÀN KHOÁ "

            Dim tieu_de_tren As String = HeKhoaKhoaLop1.Tieu_de
            Dim tieu_de_mon_hoc_2_0 As String = "Số học trình"

            Dim CotHienThi As System.Data.DataTable = clsDiemCore.DanhSachMonHoc

            ' This sheet always takes the remainder, whatever the sheet count: 25 subjects over 6
            ' sheets gives a share of 4, 20 before and 5 here.
            so_mon_dong_cot_2 = CInt(clsDiemCore.DanhSachMonHoc.Rows.Count - Math.Round(clsDiemCore.DanhSachMonHoc.Rows.Count / (cmbSo_to.SelectedIndex + 1), 0) * 5)
            Dim so_mon_dong_cot_1 As Integer = CInt(Math.Round(clsDiemCore.DanhSachMonHoc.Rows.Count / (cmbSo_to.SelectedIndex + 1), 0) * 5)
            Dim Dt_view As System.Data.DataView = CType(fgTongHopToanKhoa.DataSource, System.Data.DataView)
            Dim strPhanLoaiKetQuaHocTap As String = clsDiemCore.get_TongHopPhanLoaiKetQuaKiem_Thang10(Dt_view)
            If Don_vi_su_dung = "ZALRELIO" Then

                Call TaoBaoCaoTongHopDiem_Toan_Khoa_A3_To_4ThangDiem(C1Report1, "TongHopKetQuaDiemTheoToanKhoaA34ToSo6", Dt_view, CotHienThi, CInt(so_mon_dong_cot_2), CInt(so_mon_dong_cot_1), True, strPhanLoaiKetQuaHocTap, tieu_de_duoi, tieu_de_tren, "")


            Else
                Call TaoBaoCaoTongHopDiem_Toan_Khoa_A3_To_3ThangDiem(C1Report1, "TongHopKetQuaDiemTheoToanKhoaA34ToSo6", Dt_view, CotHienThi, CInt(so_mon_dong_cot_2), CInt(so_mon_dong_cot_1), True, strPhanLoaiKetQuaHocTap, tieu_de_duoi, tieu_de_tren, "")


            End If
            Dim frm As New frmReportView
            frm.mReportName = "TongHopKetQuaDiemTheoToanKhoaA34ToSo6"
            frm.mdtData = Dt_view
            frm.ShowDialog(C1Report1, False)

        Catch ex As Exception
            gError = True

            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Closes the form directly, with no confirmation and no error handling.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class

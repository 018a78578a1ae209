' Lists the students registered for graduation review for a chosen academic year and class, and
' lets the user filter, bulk-register, bulk-remove, print and export them. Form load fills the
' class selector and the year combo, then sets Loader. A year change or the search button reloads
' the data from DanhSachTotNghiep_BLL into the grid as a DataView and reapplies the filter
' handler. The filter handler builds a RowFilter from the round, the status and the code/name
' text. Add and remove walk the rows whose Chon is checked, call the BLL for each one, then reload
' through the year handler.
Imports GarviLin.BLL.Business
Imports GarviLin.UniLibrary

Public Class frmDanhSachDangKyXetTotNghiep
    ''' <summary>
    ''' Stays False until form Load has finished; the handlers test it so that combo events raised
    ''' during setup, such as assigning cmbTrang_thai.SelectedIndex, neither query nor filter.
    ''' </summary>
    Dim Loader As Boolean = False
    Public mdvDanhsach As DataView
    Public mID_mon As Integer = 0

#Region "Load Danh Sach Dang Ky Xet Tot Nghiep"
    ''' <summary>
    ''' Fetches the list for the cmbNam_hoc text and HeKhoaKhoaLop1.objLop1, then binds the table's
    ''' DefaultView so the other handlers can cast DataSource back to a DataView.
    ''' </summary>
    Private Sub Load_danh_sach_dang_ky_xet_tot_nghiep()
        Try
            Dim objBo As New GarviLin.BLL.Business.DanhSachTotNghiep_BLL
            grdViewDangKyXetTotNghiep.DataSource = objBo.DanhSachSinhVienDangKyXetTotNghiep(cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop1).DefaultView
            ' Reapplies the current round, status and text filters to the fresh view and refreshes
            ' the count label; without this the new view would show every row.
            cmbDot_xet_SelectedIndexChanged(Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#Region "Event's Form"
    ''' <summary>
    ''' Loader is still False through these steps, so the SelectedIndexChanged events raised by
    ''' filling the year combo and selecting the first status are ignored.
    ''' </summary>
    Private Sub frmDanhSachDangKyThiCaiThien_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            HeKhoaKhoaLop1.Load_HeKhoaKhoa()
            LoadComboBoxHocKyNamHoc()
            cmbTrang_thai.SelectedIndex = 0
            SetUpDataGridView(grdViewDangKyXetTotNghiep)
            SetUpDataGridView(grdViewDangKyXetTotNghiep)
            ' Passes only the remove button to the access-rights routine; the other slots are
            ' Nothing.
            mdlCommon.SetQuyenTruyCap(Nothing, Nothing, cmdRemoveDangKy, Nothing)
            ' Set last, so the data handlers only start working once the combos and grid are
            ' ready.
            Loader = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the whole form with a vertical gradient from gBgColor1 to gBgColor2 at 90 degrees, and
    ''' disposes the brush on every paint.
    ''' </summary>
    Private Sub frmDanhSachDangKyThiCaiThien_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim brush As Brush
        Dim rectAngle As New Rectangle(0, 0, Me.Width, Me.Height)
        brush = New System.Drawing.Drawing2D.LinearGradientBrush(rectAngle, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        brush.Dispose()
    End Sub
    ''' <summary>
    ''' The Delete key is handed to mdlCommon.HandleCombo_Delkey with the form itself.
    ''' </summary>
    Private Sub frmDanhSachDangKyXetTotNghiep_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            mdlCommon.HandleCombo_Delkey(Me)
        End If
    End Sub
#End Region

#Region "Load Combobox"
    Private Sub LoadComboBoxHocKyNamHoc()
        Try
            Add_Namhoc(cmbNam_hoc)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#Region "Event's DataGridview"
    ''' <summary>
    ''' The DataView indexer covers only the rows that pass the current RowFilter, so only the
    ''' visible rows get their Chon set; hidden rows keep their value. If nothing is bound, the cast
    ''' yields Nothing and the resulting exception message is shown.
    ''' </summary>
    Private Sub chkAllSV_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllSV.CheckedChanged
        Try
            Dim dv As DataView = CType(grdViewDangKyXetTotNghiep.DataSource, DataView)
            If dv.Count <= 0 Then Return
            Cursor = Cursors.WaitCursor
            Dim iRow As Integer
            For iRow = 0 To dv.Count - 1
                dv(iRow).Item("Chon") = chkAllSV.Checked
            Next
            Cursor = Cursors.Default
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#Region "Event's Combobox"
    ''' <summary>
    ''' Also handles the search button, so clicking it reloads from the database for the selected
    ''' year.
    ''' </summary>
    Private Sub cmbNam_hoc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNam_hoc.SelectedIndexChanged, cmdSeach.Click
        Try
            If Loader = True Then
                Load_danh_sach_dang_ky_xet_tot_nghiep()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Also runs when the status or the text changes, and is called directly after each load.
    ''' </summary>
    Private Sub cmbDot_xet_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDot_xet.SelectedIndexChanged, cmbTrang_thai.SelectedIndexChanged, txtMa_sv.TextChanged
        Try
            If Loader AndAlso grdViewDangKyXetTotNghiep.DataSource IsNot Nothing Then
                ' Starting from "1=1" lets each condition be appended with " AND " whether or not
                ' an earlier one was added.
                Dim RowFilter As String = "1=1"
                Dim dv As DataView = CType(grdViewDangKyXetTotNghiep.DataSource, DataView)
                ' Codes come from SelectedIndex + 1, so the combo items must be in code order. For
                ' example, round index 1, status index 0 and text SV01 give "1=1 AND Dot_xet=2 AND
                ' Trang_thai=1 AND (Ma_sv='SV01' OR Ho_ten LIKE '%SV01%')".
                If cmbDot_xet.SelectedIndex >= 0 Then
                    RowFilter = RowFilter & " AND Dot_xet=" & (cmbDot_xet.SelectedIndex + 1).ToString
                End If
                If cmbTrang_thai.SelectedIndex >= 0 Then
                    RowFilter = RowFilter & " AND Trang_thai=" & (cmbTrang_thai.SelectedIndex + 1).ToString
                End If
                If txtMa_sv.Text <> "" Then
                    ' Doubling single quotes keeps a name such as one with an apostrophe a valid
                    ' string literal in the filter expression.
                    Dim sTuKhoa As String = txtMa_sv.Text.Replace("'", "''")
                    RowFilter &= " AND (Ma_sv='" & sTuKhoa & "' OR Ho_ten LIKE '%" & sTuKhoa & "%')"
                End If
                dv.RowFilter = RowFilter
                ' The label shows how many rows remain after filtering.
                lblSV_CTN.Text = CStr(dv.Count)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Asks for the round number; nothing is written unless a year is selected and the input is
    ''' numeric.
    ''' </summary>
    Private Sub cmdAdd_TCT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddDangKy.Click
        Try
            Dim Dot_xet As String = InputBox("Nhập đợt đăng ký:", , "")
            If cmbNam_hoc.Text <> "" AndAlso Dot_xet <> "" AndAlso IsNumeric(Dot_xet) Then
                Dim objTotNghiep As New GarviLin.BLL.Business.DanhSachTotNghiep_BLL
                Dim dv As DataView = CType(grdViewDangKyXetTotNghiep.DataSource, DataView)
                Dim Count As Integer = 0
                Dim iRow As Integer
                Cursor = Cursors.WaitCursor
                ' Only visible rows with Chon checked are considered. A student already registered
                ' for the same round and year is skipped and not counted, so if every checked
                ' student already exists the "please select" message appears.
                For iRow = 0 To dv.Count - 1
                    If CBool(dv(iRow).Item("Chon")) Then
                        If objTotNghiep.CheckExist_DanhSachTotNghiepDangKy(CInt(dv(iRow).Item("ID_sv")), CInt(Dot_xet), cmbNam_hoc.Text) = False Then
                            objTotNghiep.Insert_DanhSachTotNghiepDangKy(CInt(dv(iRow).Item("ID_sv")), CInt(Dot_xet), cmbNam_hoc.Text)
                            Count += 1
                        End If
                    End If
                Next
                Cursor = Cursors.Default
                If Count > 0 Then
                    ' Reloads through the year handler, which rebinds the grid and reapplies the
                    ' filters.
                    cmbNam_hoc_SelectedIndexChanged(Nothing, Nothing)
                    Thongbao("Đã đăng ký " & Count.ToString & " sinh viên xét tốt nghiệp thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Bạn hãy chọn sinh viên để đăng ký !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Bạn hãy chọn năm học, trạng thái chưa đăng ký, đợt xét !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every visible checked row with no existence check, so Count is the number of delete
    ''' calls made.
    ''' </summary>
    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveDangKy.Click
        Try
            Dim objDSLop_BLL As New GarviLin.BLL.Business.DanhSachTotNghiep_BLL
            Dim dv As DataView = CType(grdViewDangKyXetTotNghiep.DataSource, DataView)
            Dim Count As Integer = 0
            Dim iRow As Integer
            Cursor = Cursors.WaitCursor
            For iRow = 0 To dv.Count - 1
                If CBool(dv(iRow).Item("Chon")) = True Then
                    ' Uses each row's own Dot_xet and Nam_hoc rather than the combo values, so
                    ' rows from any round can be removed together.
                    objDSLop_BLL.Delete_DanhSachTotNghiepDangKy(CInt(dv(iRow).Item("ID_sv")), CInt(dv(iRow).Item("Dot_xet")), dv(iRow).Item("Nam_hoc").ToString)
                    Count += 1
                End If
            Next
            Cursor = Cursors.Default
            If Count > 0 Then
                cmbNam_hoc_SelectedIndexChanged(Nothing, Nothing)
                Thongbao("Đã xóa " & Count.ToString & " sinh viên xét tốt nghiệp thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn hãy chọn sinh viên để xóa !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the detailed report; the subtitle is built from the course name and credit value of
    ''' the row holding the current cell.
    ''' </summary>
    Private Sub cmdPrintChiTiet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintDanhSachDangKyXetTNChiTiet.Click
        Try
            Dim dv As New DataView
            dv = CType(grdViewDangKyXetTotNghiep.DataSource, DataView)
            If dv.Count = 0 Then Exit Sub
            Cursor = Cursors.WaitCursor
            Dim Title As String = "DANH SÁCH ĐĂNG KÝ XÉT TỐT NGHIỆP NĂM HỌC " & cmbNam_hoc.Text
            Dim Title1 As String = ""
            Dim Title2 As String = ""
            ' The grid row index is used directly as the DataView index. If it is negative, Title1
            ' stays empty and TC stays 0.
            Dim rIndex As Integer = grdViewDangKyXetTotNghiep.CurrentCell.RowIndex
            Dim dv1 As DataView = CType(grdViewDangKyXetTotNghiep.DataSource, DataView)
            Dim TC As Double
            If rIndex >= 0 Then
                Title1 = CStr(dv1(rIndex).Item("Ten_mon"))
                TC = CDbl(dv1(rIndex).Item("So_hoc_trinh"))
            End If
            Title2 = "Học phần " & Title1 & " (" & TC.ToString & " ĐV tín chỉ)"
            Dim frm As New frmReportView
            Dim ReportName As String = "cmdPrintDanhSachDangKyXetTNChiTiet"
            ' dv.Table is the underlying DataTable, so the report receives all loaded rows, not
            ' only those passing the RowFilter.
            frm.ShowDialog(ReportName, dv.Table, Title, Title2, "", "", False)
            Cursor = Cursors.Default
        Catch ex As Exception
            ' Resets the cursor here too, so a failure does not leave the wait cursor showing.
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Prints the summary report from the same underlying table, with only the year in the title.
    ''' </summary>
    Private Sub cmdPrintTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintDanhSachDangKyXetTNTongHop.Click
        Try
            Dim dv As New DataView
            dv = CType(grdViewDangKyXetTotNghiep.DataSource, DataView)
            If dv.Count = 0 Then Exit Sub
            Cursor = Cursors.WaitCursor
            Dim Title As String = "TỔNG HỢP ĐĂNG KÝ XÉT TỐT NGHIỆP NĂM HỌC " & cmbNam_hoc.Text
            Dim frm As New frmReportView
            frm.ShowDialog("DanhSachDangKyXetTNTongHop", dv.Table, Title, "", "", "", False)
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Exports the grid's displayed contents to Excel in 12-point Times New Roman, starting at row
    ''' 1, column 1.
    ''' </summary>
    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            If grdViewDangKyXetTotNghiep.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Dim objExport As New ExportToExcel
                objExport.ExportFromDataGridViewToExcel(grdViewDangKyXetTotNghiep, Nothing, 1, 1, "Times New Roman", 12)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class

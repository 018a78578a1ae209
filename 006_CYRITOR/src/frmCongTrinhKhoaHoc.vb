' Shows one staff member's records in a grid, keeps the input boxes in step with the selected row,
' and lets the user add, edit, delete checked rows or export the grid to Excel.
' Load_ThongTin_CongTrinh_KhoaHoc must run first: it sets mID_can_bo, which save and reload depend
' on. The add and edit flags set the form's mode; while either is set, grid events stop copying
' rows into the inputs. mID_cong_trinh_khoa_hoc holds the ID of the row shown in the inputs, and
' edit, update and delete all read or reset it.
Imports GarviLin.Entity.Entity
Imports GarviLin.BLL
Imports GarviLin.BLL.Business
Imports GarviLin.UniLibrary

Public Class frmCongTrinhKhoaHoc
    ''' <summary>
    ''' Mode flags: the Add or Edit button sets one of them, and both Cancel and a finished Save
    ''' clear both.
    ''' </summary>
    Dim add As Boolean = False
    Dim edit As Boolean = False
    Dim loaded As Boolean = False
    ''' <summary>
    ''' Staff ID from the last load; it is 0 until a load runs, and every saved record is stamped
    ''' with it.
    ''' </summary>
    Dim mID_can_bo As Integer = 0
    ''' <summary>
    ''' ID of the row currently shown in the inputs; 0 means none is shown, which blocks Edit.
    ''' </summary>
    Dim mID_cong_trinh_khoa_hoc As Integer = 0

    ''' <summary>
    ''' Loads the rows for one staff ID, resets the buttons and inputs to browse mode, and shows the
    ''' current row; any exception becomes a message box instead of propagating.
    ''' </summary>
    Public Sub Load_ThongTin_CongTrinh_KhoaHoc(ByVal ID_can_bo As Integer)
        Try
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)

            Dim ObjCongTrinhKhoaHoc_BLL As New CongTrinhKhoaHoc_BLL
            Dim dtSource As DataTable
            dtSource = ObjCongTrinhKhoaHoc_BLL.Load_CongTrinhKhoaHoc_List(ID_can_bo)
            ' The old mID_can_bo is still in place here because it is only overwritten further
            ' down, so switching from staff 5 to staff 7 clears the selected ID, while reloading
            ' staff 5 after a save keeps it.
            If ID_can_bo <> mID_can_bo Then mID_cong_trinh_khoa_hoc = 0
            SetUpDataGridView(grdViewCongTrinhKhoaHoc)
            grdViewCongTrinhKhoaHoc.DataSource = dtSource.DefaultView
            lblTong_so.Text = dtSource.DefaultView.Count
            lblThong_tin_nhan_su.Text = gThong_tin_nhan_su
            mID_can_bo = ID_can_bo
            VisibleCmd(True)
            Enable_control(GroupBox1, False)
            ' Assigning the source above already raised DataSourceChanged, which filled the
            ' inputs, but this clear wipes them again, so the handler is called directly on the
            ' next line to refill them from the current row.
            Clear_value_control(GroupBox1)
            grdViewCongTrinhKhoaHoc_CurrentCellChanged(grdViewCongTrinhKhoaHoc, EventArgs.Empty)
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)

            loaded = True

        Catch ex As Exception

            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try

    End Sub
    ''' <summary>
    ''' Only the title box is checked; ctl remembers the first failing control so focus can go back
    ''' to it, and the function returns True when nothing failed.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim ctl As Control = Nothing
        If Not ErrorProvider1 Is Nothing Then
            ErrorProvider1.Dispose()
        End If

        If txtTen_cong_trinh_khoa_hoc.Text = "" Then
            SetErrPro(txtTen_cong_trinh_khoa_hoc, ErrorProvider1, "Bạn hãy nhập tên công trình khoa học !", ErrorIconAlignment.MiddleLeft)
            If ctl Is Nothing Then ctl = txtTen_cong_trinh_khoa_hoc
        End If

        If Not ctl Is Nothing Then
        Else
            Return True
        End If

        Beep()
        Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)

        ctl.Focus()
        Return False
    End Function
    ''' <summary>
    ''' True gives browse mode (Add, Edit, Delete shown), False gives entry mode (Save, Cancel
    ''' shown), so the two sets are never visible together.
    ''' </summary>
    Private Sub VisibleCmd(ByVal status As Boolean)
        cmdAdd.Visible = status
        cmdEdit.Visible = status
        cmdDelete.Visible = status
        cmdSave.Visible = Not status
        cmdCancel.Visible = Not status
    End Sub
    ''' <summary>
    ''' Copies one data row into an entity; a database null turns into "" through ToString, so the
    ''' ID and date properties stay at their defaults when their column is empty, while text columns
    ''' receive "". The Ghi_chu column feeds Ghi_chu_ct_khoa_hoc.
    ''' </summary>
    Private Function Converting(ByVal drCongTrinhKhoaHoc As DataRow) As CongTrinhKhoaHoc
        Try
            Dim objCongTrinhKhoaHoc As New CongTrinhKhoaHoc

            If drCongTrinhKhoaHoc("ID_can_bo").ToString <> "" Then objCongTrinhKhoaHoc.ID_can_bo = drCongTrinhKhoaHoc("ID_can_bo").ToString
            If drCongTrinhKhoaHoc("ID_cong_trinh_khoa_hoc").ToString <> "" Then objCongTrinhKhoaHoc.ID_cong_trinh_khoa_hoc = drCongTrinhKhoaHoc("ID_cong_trinh_khoa_hoc").ToString
            objCongTrinhKhoaHoc.Ten_cong_trinh_khoa_hoc = drCongTrinhKhoaHoc("Ten_cong_trinh_khoa_hoc").ToString
            objCongTrinhKhoaHoc.Noi_cong_bo = drCongTrinhKhoaHoc("Noi_cong_bo").ToString
            If drCongTrinhKhoaHoc("Ngay_cong_bo").ToString <> "" Then objCongTrinhKhoaHoc.Ngay_cong_bo = drCongTrinhKhoaHoc("Ngay_cong_bo").ToString
            objCongTrinhKhoaHoc.Nam_thuc_hien = drCongTrinhKhoaHoc("Nam_thuc_hien").ToString
            objCongTrinhKhoaHoc.Can_bo_tham_gia = drCongTrinhKhoaHoc("Can_bo_tham_gia").ToString
            objCongTrinhKhoaHoc.Ghi_chu_ct_khoa_hoc = drCongTrinhKhoaHoc("Ghi_chu").ToString

            Return objCongTrinhKhoaHoc
        Catch ex As Exception
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' Writes the header checkbox state into the Chon column of every row in the bound view; this
    ''' works only because loading binds a DataView.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            Dim dv As DataView
            dv = grdViewCongTrinhKhoaHoc.DataSource
            If dv Is Nothing Then
                Return
            End If
            For i As Integer = dv.Count - 1 To 0 Step -1
                dv(i)("Chon") = chkAll.Checked
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Handles selection, click and rebinding alike; it does nothing in add or edit mode so a stray
    ''' grid click cannot overwrite what the user is typing. The grid row index is used directly as
    ''' the DataView index.
    ''' </summary>
    Private Sub grdViewCongTrinhKhoaHoc_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdViewCongTrinhKhoaHoc.CurrentCellChanged, grdViewCongTrinhKhoaHoc.CellClick, grdViewCongTrinhKhoaHoc.DataSourceChanged

        Try
            If add = False And edit = False Then
                If grdViewCongTrinhKhoaHoc IsNot Nothing AndAlso grdViewCongTrinhKhoaHoc.CurrentRow IsNot Nothing Then
                    Dim dv As DataView = grdViewCongTrinhKhoaHoc.DataSource
                    Dim i As Integer = 0
                    i = grdViewCongTrinhKhoaHoc.CurrentRow.Index
                    If i >= 0 Then
                        Dim objCongTrinhKhoaHoc As New CongTrinhKhoaHoc
                        objCongTrinhKhoaHoc = Me.Converting(dv(i).Row)
                        txtTen_cong_trinh_khoa_hoc.Text = objCongTrinhKhoaHoc.Ten_cong_trinh_khoa_hoc
                        txtNoi_cong_bo.Text = objCongTrinhKhoaHoc.Noi_cong_bo
                        ' An empty date column leaves the property at its default, so the picker
                        ' is unchecked but still needs some value, and today's date is used.
                        If objCongTrinhKhoaHoc.Ngay_cong_bo = Nothing Then
                            dtpNgay_cong_bo.Checked = False
                            dtpNgay_cong_bo.Value = Date.Now
                        Else
                            dtpNgay_cong_bo.Checked = True
                            dtpNgay_cong_bo.Value = objCongTrinhKhoaHoc.Ngay_cong_bo
                        End If
                        txtNam_thuc_hien.Text = objCongTrinhKhoaHoc.Nam_thuc_hien
                        txtCan_bo_tham_gia.Text = objCongTrinhKhoaHoc.Can_bo_tham_gia
                        txtGhi_chu__ct_khoa_hoc.Text = objCongTrinhKhoaHoc.Ghi_chu_ct_khoa_hoc
                        ' Keeps the shown row's ID for a later Edit and Update.
                        mID_cong_trinh_khoa_hoc = dv(i)("ID_cong_trinh_khoa_hoc")
                    End If
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Add mode clears the inputs for a new record; the stored row ID is left as it was.
    ''' </summary>
    Private Sub cmdAdd_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        VisibleCmd(False)
        Enable_control(GroupBox1, True)
        Clear_value_control(GroupBox1)
        add = True
    End Sub

    ''' <summary>
    ''' Cancel does not restore the values that were typed; the inputs keep them until the next
    ''' selection event or load.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        VisibleCmd(True)
        Enable_control(GroupBox1, False)
        add = False
        edit = False
    End Sub

    ''' <summary>
    ''' Edit is refused when no row is shown, e.g. right after switching staff or after deleting the
    ''' shown row.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If mID_cong_trinh_khoa_hoc > 0 Then
            VisibleCmd(False)
            Enable_control(GroupBox1, True)
            edit = True
        Else
            Thongbao("Bạn chưa có thông tin nào để sửa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

    ''' <summary>
    ''' Builds an entity from the inputs; an unchecked date picker saves no date. Add inserts, edit
    ''' updates by staff ID and row ID.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If Not ValidForm() Then Exit Sub
            Dim ObjCongTrinhKhoaHoc_BLL As New CongTrinhKhoaHoc_BLL
            Dim objCongTrinhKhoaHoc As New CongTrinhKhoaHoc
            objCongTrinhKhoaHoc.Ten_cong_trinh_khoa_hoc = txtTen_cong_trinh_khoa_hoc.Text
            objCongTrinhKhoaHoc.Noi_cong_bo = txtNoi_cong_bo.Text
            If dtpNgay_cong_bo.Checked Then
                objCongTrinhKhoaHoc.Ngay_cong_bo = dtpNgay_cong_bo.Value.Date
            Else
                objCongTrinhKhoaHoc.Ngay_cong_bo = Nothing
            End If
            objCongTrinhKhoaHoc.Nam_thuc_hien = txtNam_thuc_hien.Text
            objCongTrinhKhoaHoc.Can_bo_tham_gia = txtCan_bo_tham_gia.Text
            objCongTrinhKhoaHoc.Ghi_chu_ct_khoa_hoc = txtGhi_chu__ct_khoa_hoc.Text
            objCongTrinhKhoaHoc.ID_can_bo = Me.mID_can_bo
            objCongTrinhKhoaHoc.ID_cong_trinh_khoa_hoc = Me.mID_cong_trinh_khoa_hoc
            objCongTrinhKhoaHoc.ID_can_bo = Me.mID_can_bo

            If add Then
                ObjCongTrinhKhoaHoc_BLL.Insert_CongTrinhKhoaHoc(objCongTrinhKhoaHoc)
            ElseIf edit Then
                ObjCongTrinhKhoaHoc_BLL.Update_CongTrinhKhoaHoc(objCongTrinhKhoaHoc, Me.mID_can_bo, mID_cong_trinh_khoa_hoc)
            End If
            Thongbao("Bạn đã cập nhật thành công thông tin công trình khoa học !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            VisibleCmd(True)
            Enable_control(GroupBox1, False)
            ' Both flags are cleared before the reload, because the reload calls the selection
            ' handler, which only fills the inputs when neither flag is set.
            edit = False
            add = False
            Load_ThongTin_CongTrinh_KhoaHoc(Me.mID_can_bo)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' After a Yes/No confirmation, deletes every row whose Chon column is checked, counting them
    ''' so a different message can be shown when none were checked.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            chkAll.Focus()
            Dim dv As DataView
            dv = grdViewCongTrinhKhoaHoc.DataSource
            If dv Is Nothing Then
                Exit Sub
            End If
            If Thongbao("Bạn có muốn xóa công trình khoa học này không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then
                Exit Sub
            End If

            Dim ObjCongTrinhKhoaHoc_BLL As New CongTrinhKhoaHoc_BLL
            Dim dem_check As Integer = 0
            ' Iterates from last to first because dv(i).Delete() removes the row from the view and
            ' shifts later indices down; going backwards keeps the indices still to visit valid.
            ' Each row is deleted through the business layer before it leaves the view, so an
            ' exception stops the loop with the earlier rows already gone.
            For i As Integer = dv.Count - 1 To 0 Step -1
                If CBool(dv(i)("Chon")) Then
                    dem_check += 1
                    ObjCongTrinhKhoaHoc_BLL.Delete_CongTrinhKhoaHoc(dv(i)("ID_can_bo"), dv(i)("ID_cong_trinh_khoa_hoc"))
                    ' Forget the shown row's ID if that row is deleted, so Edit cannot target it.
                    If CInt(dv(i)("ID_cong_trinh_khoa_hoc")) = mID_cong_trinh_khoa_hoc Then mID_cong_trinh_khoa_hoc = 0
                    dv(i).Delete()
                End If
            Next
            ' The view count now excludes the deleted rows.
            lblTong_so.Text = dv.Count
            If dem_check > 0 Then
                Thongbao("Bạn đã xóa thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn chưa chọn bản ghi nào để xóa !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#Region "EXCEL"
    ''' <summary>
    ''' Exports the grid as displayed, with fixed position arguments and font, after checking only
    ''' that something is bound.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            If grdViewCongTrinhKhoaHoc.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim objExportToExcel As ExportToExcel = New ExportToExcel
            objExportToExcel.ExportFromDataGridViewToExcel(grdViewCongTrinhKhoaHoc, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
#End Region
End Class

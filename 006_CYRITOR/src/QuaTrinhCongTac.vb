' Maintains the list of domestic work-history records for one staff member and edits them through
' a details group box. Load_CongTacTrongNuoc must run first: it stores the staff ID and binds the
' grid to a DataView that is sorted by end date. Clicking a grid row copies that row into the
' inputs and remembers its record ID. The Add, Edit and Save buttons then use two mode flags to
' choose between insert and update, and Delete removes every row whose Chon column is ticked.
' While either mode flag is set, grid events stop overwriting the inputs.
Imports ThienAn.BLL.Business
Imports ThienAn.Entity.Entity
Imports ThienAn.UniLibrary
Public Class QuaTrinhCongTac
    ''' <summary>
    ''' Staff ID whose records are shown. It stays 0 until Load_CongTacTrongNuoc runs, and cmdSave
    ''' refuses to save while it is 0.
    ''' </summary>
    Private mID_can_bo As Integer = 0
    ''' <summary>
    ''' ID of the record last copied into the inputs by the grid handler. cmdEdit refuses while it
    ''' is 0, and cmdSave sends it as the update key.
    ''' </summary>
    Private mID_cong_tac As Integer = 0
    ''' <summary>
    ''' Mode flags: at most one is True at a time. cmdSave uses them to choose Insert or Update, and
    ''' while either is set the grid handler leaves the inputs alone.
    ''' </summary>
    Private Add, Edit As Boolean
    ''' <summary>
    ''' Disables the inputs, fetches the staff member's records through the BLL and binds them
    ''' sorted by end date. It also points the upload component at the same staff ID. Any error is
    ''' shown as a message, not rethrown.
    ''' </summary>
    Public Sub Load_CongTacTrongNuoc(ByVal ID_can_bo As Integer)
        Try
            Dim dsCongTacTrongNuoc As New DataTable
            Dim objCongTacTrongNuoc As New CongTacTrongNuoc_BLL
            Enable_control(GroupBox1, False)
            SetUpDataGridView(grdViewQuaTrinhCongTac)
            ' Switching to another staff member clears the selected record, so Edit cannot update
            ' a record that belongs to the previous person. Reloading the same staff member, as
            ' cmdSave does, keeps the selection.
            If ID_can_bo <> mID_can_bo Then mID_cong_tac = 0
            mID_can_bo = ID_can_bo
            dsCongTacTrongNuoc = objCongTacTrongNuoc.Load_CongTacTrongNuoc_List(ID_can_bo)
            Dim dv As DataView = dsCongTacTrongNuoc.DefaultView
            dv.Sort = "Den_ngay_cong_tac"
            ' Binding raises DataSourceChanged, which the grid handler also handles. If a current
            ' row exists and no mode is active, its values fill the inputs.
            grdViewQuaTrinhCongTac.DataSource = dv
            ' No filter is set on the view, so this count equals the number of rows returned.
            lblTong_so.Text = dsCongTacTrongNuoc.DefaultView.Count
            lblThong_tin_nhan_su.Text = gThong_tin_nhan_su
            FileUploadDocument1.mUpLoad_Hoso = True
            FileUploadDocument1.mID_can_bo = mID_can_bo
            FileUploadDocument1.Load_FileUpload_CanBo(mID_can_bo, gobjUser.UserName)
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' True switches to entry mode, showing Save and Cancel and hiding Add, Edit and Delete. False
    ''' restores the browse buttons.
    ''' </summary>
    Private Sub Visible_Control(ByVal Status As Boolean)
        cmdSave.Visible = Status
        cmdCancel.Visible = Status
        cmdAdd.Visible = Not Status
        cmdEdit.Visible = Not Status
        cmdDelete.Visible = Not Status
    End Sub
    ''' <summary>
    ''' Flags each failing input with the error provider and shows one combined message. Focus goes
    ''' to the first failing control in check order, so the start date comes before the unit.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim FocusCtrl As Control = Nothing
        'Clear error
        If ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()
        'Check dữ liệu
        If Not dtpTu_ngay_cong_tac.Checked Then
            SetErrPro(dtpTu_ngay_cong_tac, ErrorProvider1, "Bạn phải nhập công tác từ ngày nào!", ErrorIconAlignment.MiddleLeft)
            If FocusCtrl Is Nothing Then FocusCtrl = dtpTu_ngay_cong_tac
        End If
        ' Only an exactly empty string fails, so a unit made only of spaces passes.
        If txtDon_vi_cong_tac.Text = "" Then
            SetErrPro(txtDon_vi_cong_tac, ErrorProvider1, "Bạn phải nhập đơn vị công tác!", ErrorIconAlignment.MiddleLeft)
            If FocusCtrl Is Nothing Then FocusCtrl = txtDon_vi_cong_tac
        End If
        If FocusCtrl IsNot Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            ' Setting the function name and then Exit Function makes the function return False.
            CheckInputData = False
            FocusCtrl.Focus()
            Exit Function
        End If
        Return True
    End Function
    ''' <summary>
    ''' Maps a grid row to an entity. ID and date columns are assigned only when their text is
    ''' non-empty, so a null leaves the entity default, which the grid handler reads as "no date".
    ''' Text columns are always copied, with null becoming "".
    ''' </summary>
    Private Function Converting(ByVal drCongTacTrongNuoc As DataRow) As CongTacTrongNuoc
        Try
            Dim objCongTacTrongNuoc As New CongTacTrongNuoc
            If drCongTacTrongNuoc("ID_cong_tac").ToString <> "" Then objCongTacTrongNuoc.ID_cong_tac = drCongTacTrongNuoc("ID_cong_tac").ToString
            If drCongTacTrongNuoc("ID_can_bo").ToString <> "" Then objCongTacTrongNuoc.ID_can_bo = drCongTacTrongNuoc("ID_can_bo").ToString
            If drCongTacTrongNuoc("Tu_ngay_cong_tac").ToString <> "" Then objCongTacTrongNuoc.Tu_ngay_cong_tac = drCongTacTrongNuoc("Tu_ngay_cong_tac").ToString
            If drCongTacTrongNuoc("Den_ngay_cong_tac").ToString <> "" Then objCongTacTrongNuoc.Den_ngay_cong_tac = drCongTacTrongNuoc("Den_ngay_cong_tac").ToString
            objCongTacTrongNuoc.Don_vi_cong_tac = drCongTacTrongNuoc("Don_vi_cong_tac").ToString
            objCongTacTrongNuoc.Chuc_danh_cong_tac = drCongTacTrongNuoc("Chuc_danh_cong_tac").ToString
            objCongTacTrongNuoc.Chuc_vu_cong_tac = drCongTacTrongNuoc("Chuc_vu_cong_tac").ToString
            objCongTacTrongNuoc.Noi_dung_cong_tac = drCongTacTrongNuoc("Noi_dung_cong_tac").ToString
            objCongTacTrongNuoc.Ghi_chu_cong_tac = drCongTacTrongNuoc("Ghi_chu_cong_tac").ToString
            objCongTacTrongNuoc.CreateUserName = drCongTacTrongNuoc("CreateUserName").ToString
            objCongTacTrongNuoc.ModifyUserName = drCongTacTrongNuoc("ModifyUserName").ToString
            If drCongTacTrongNuoc("CreateDate").ToString <> "" Then objCongTacTrongNuoc.CreateDate = drCongTacTrongNuoc("CreateDate").ToString
            If drCongTacTrongNuoc("ModifyDate").ToString <> "" Then objCongTacTrongNuoc.ModifyDate = drCongTacTrongNuoc("ModifyDate").ToString
            Return objCongTacTrongNuoc
        Catch ex As Exception
            ' Rethrown so the calling grid handler reports the error.
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Clears and enables the inputs for a new record. mID_cong_tac is not reset here, but Save
    ''' ignores it in Add mode.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Add = True
        Edit = False
        Visible_Control(True)
        Enable_control(GroupBox1, True)
        Clear_value_control(GroupBox1)
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If mID_cong_tac > 0 Then
            Add = False
            Edit = True
            Visible_Control(True)
            Enable_control(GroupBox1, True)
        Else
            Thongbao("Bạn chưa có thông tin nào để sửa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

    ''' <summary>
    ''' The inputs keep whatever was typed until the next grid event refills them.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Visible_Control(False)
        Enable_control(GroupBox1, False)
        Add = False
        Edit = False
    End Sub

    ''' <summary>
    ''' Deletes every row whose Chon column is True, both in the database and in the bound view,
    ''' then reports whether anything was deleted.
    ''' </summary>
    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        Try
            lblTong_so.Focus()
            Visible_Control(False)
            Enable_control(GroupBox1, False)
            Dim dv As DataView = grdViewQuaTrinhCongTac.DataSource
            Dim objCongTacTrongNuoc As New CongTacTrongNuoc_BLL
            Dim DeleteCount As Integer = 0

            ' The loop runs backwards because a deleted row leaves the view and shifts later
            ' indexes. For example, if rows 0 and 1 are ticked, deleting 0 first would move row 1
            ' to index 0, and a forward loop would skip it.
            For Row As Integer = dv.Count - 1 To 0 Step -1
                If CBool(dv.Item(Row).Item("Chon")) Then
                    DeleteCount += 1
                    Dim ID_cong_tac As Integer = 0
                    ID_cong_tac = dv.Item(Row).Item("ID_cong_tac")
                    ' The database delete happens before the view row is removed. If it throws,
                    ' the loop stops, and rows already deleted stay deleted.
                    objCongTacTrongNuoc.Delete_CongTacTrongNuoc(ID_cong_tac)
                    ' The row is marked Deleted in its table, and the view's default row-state
                    ' filter hides it, so dv.Count drops.
                    dv.Item(Row).Delete()
                End If
            Next
            If DeleteCount > 0 Then
                Thongbao("Bạn đã xóa thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn chưa chọn bản ghi nào để xóa!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
            grdViewQuaTrinhCongTac.DataSource = dv
            lblTong_so.Text = dv.Count

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Builds an entity from the inputs, inserts or updates it according to the mode flags, then
    ''' reloads the list.
    ''' </summary>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Try
            If mID_can_bo > 0 Then
                If CheckInputData() = True Then
                    Dim objCongTacTrongNuoc As New CongTacTrongNuoc
                    Dim objCongTacTrongNuoc_BLL As New CongTacTrongNuoc_BLL
                    objCongTacTrongNuoc.ID_can_bo = mID_can_bo
                    ' An unchecked picker leaves the date at its default, which the grid handler
                    ' later shows as an unchecked picker.
                    If dtpTu_ngay_cong_tac.Checked = True Then objCongTacTrongNuoc.Tu_ngay_cong_tac = dtpTu_ngay_cong_tac.Value.Date
                    If dtpDen_ngay_cong_tac.Checked = True Then objCongTacTrongNuoc.Den_ngay_cong_tac = dtpDen_ngay_cong_tac.Value.Date
                    objCongTacTrongNuoc.Don_vi_cong_tac = txtDon_vi_cong_tac.Text
                    objCongTacTrongNuoc.Chuc_danh_cong_tac = txtChuc_danh_cong_tac.Text
                    objCongTacTrongNuoc.Chuc_vu_cong_tac = txtChuc_vu_cong_tac.Text
                    objCongTacTrongNuoc.Noi_dung_cong_tac = txtNoi_dung_cong_tac.Text
                    objCongTacTrongNuoc.Ghi_chu_cong_tac = txtGhi_chu_cong_tac.Text
                    ' Both user names are set to the current user on insert and on update alike.
                    objCongTacTrongNuoc.CreateUserName = gobjUser.UserName
                    objCongTacTrongNuoc.ModifyUserName = gobjUser.UserName
                    If Add = True Then
                        objCongTacTrongNuoc_BLL.Insert_CongTacTrongNuoc(objCongTacTrongNuoc)
                        ' The new record's ID is not known here, so the selection is cleared and
                        ' the user must click a row before editing.
                        mID_cong_tac = 0
                        Thongbao("Bạn đã thêm mới thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    ElseIf Edit = True Then
                        objCongTacTrongNuoc.ID_cong_tac = mID_cong_tac
                        objCongTacTrongNuoc_BLL.Update_CongTacTrongNuoc(objCongTacTrongNuoc, mID_cong_tac)
                        Thongbao("Bạn đã chỉnh sửa thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                    ' Reloading while Add or Edit is still True stops the DataSourceChanged
                    ' handler from overwriting the inputs. The flags are cleared only afterwards.
                    Load_CongTacTrongNuoc(mID_can_bo)
                    Visible_Control(False)
                    Edit = False
                    Add = False
                End If
            Else
                Thongbao("Bạn phải chọn cán bộ!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on cell clicks and whenever the data source changes. It copies the current row into the
    ''' inputs and remembers its ID, but only in browse mode. The grid row index is used directly as
    ''' the DataView index.
    ''' </summary>
    Private Sub grdViewQuaTrinhCongTac_CellClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewQuaTrinhCongTac.CellClick, grdViewQuaTrinhCongTac.DataSourceChanged
        Try
            If Add = False And Edit = False Then
                If grdViewQuaTrinhCongTac IsNot Nothing AndAlso grdViewQuaTrinhCongTac.CurrentRow IsNot Nothing Then
                    Dim dv As DataView = grdViewQuaTrinhCongTac.DataSource
                    Dim index As Integer = 0
                    index = grdViewQuaTrinhCongTac.CurrentRow.Index
                    If index >= 0 Then
                        Dim dt As DataView = grdViewQuaTrinhCongTac.DataSource
                        Dim objCongTacTrongNuoc As New CongTacTrongNuoc
                        objCongTacTrongNuoc = Converting(dt.Item(index).Row)
                        mID_cong_tac = objCongTacTrongNuoc.ID_cong_tac
                        ' #12:00:00 AM# is the default Date value, which Converting leaves in
                        ' place when the column is empty. Such a date shows as an unchecked
                        ' picker.
                        If objCongTacTrongNuoc.Tu_ngay_cong_tac <> #12:00:00 AM# Then
                            dtpTu_ngay_cong_tac.Checked = True
                            dtpTu_ngay_cong_tac.Value = objCongTacTrongNuoc.Tu_ngay_cong_tac
                        Else
                            dtpTu_ngay_cong_tac.Checked = False
                        End If
                        If objCongTacTrongNuoc.Den_ngay_cong_tac <> #12:00:00 AM# Then
                            dtpDen_ngay_cong_tac.Checked = True
                            dtpDen_ngay_cong_tac.Value = objCongTacTrongNuoc.Den_ngay_cong_tac
                        Else
                            dtpDen_ngay_cong_tac.Checked = False
                        End If
                        txtDon_vi_cong_tac.Text = objCongTacTrongNuoc.Don_vi_cong_tac
                        txtChuc_danh_cong_tac.Text = objCongTacTrongNuoc.Chuc_danh_cong_tac
                        txtNoi_dung_cong_tac.Text = objCongTacTrongNuoc.Noi_dung_cong_tac
                        txtChuc_vu_cong_tac.Text = objCongTacTrongNuoc.Chuc_vu_cong_tac
                        txtGhi_chu_cong_tac.Text = objCongTacTrongNuoc.Ghi_chu_cong_tac
                    End If
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExcel_Click(sender As Object, e As EventArgs) Handles cmdExcel.Click
        Try
            ' DataSource is Nothing only before the first successful load.
            If grdViewQuaTrinhCongTac.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            Else
                Dim Export As ExportToExcel = New ExportToExcel
                Export.ExportFromDataGridViewToExcel(grdViewQuaTrinhCongTac, Nothing, 1, 1, "Times New Roman", 12)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the Chon flag on every row in the view to match the check box, and cmdDelete then reads
    ''' those flags.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkAll.CheckedChanged
        Try
            If grdViewQuaTrinhCongTac.DataSource Is Nothing Then Exit Sub
            Dim dv As DataView = grdViewQuaTrinhCongTac.DataSource
            For Row As Integer = 0 To dv.Count - 1 Step +1
                dv.Item(Row).Item("Chon") = chkAll.Checked
            Next
            grdViewQuaTrinhCongTac.DataSource = dv
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class

' A Windows Forms screen for one staff member's overseas work trips, identified by the ID passed
' to Load_CongTacNuocNgoai. It lists the trips in a grid sorted by start date and copies the
' current grid row into the detail controls in GroupBox1. From there the user can add, edit,
' delete checked rows or export the grid to Excel. Load_CongTacNuocNgoai must run first: it stores
' the staff ID that Save needs and binds the DataView that the grid, Delete and Select-all
' handlers all index. The Add and Edit flags are shared state: they decide whether Save inserts or
' updates, and they stop the grid handler from overwriting fields while the user is typing.
Imports GarviLin.UniLibrary
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Public Class QuaTrinhCongTacNuocNgoai
    ''' <summary>
    ''' Staff ID, set only by Load_CongTacNuocNgoai; while it is still 0, Save refuses to run.
    ''' </summary>
    Dim mID_can_bo As Integer = 0
    ''' <summary>
    ''' Key of the trip last copied into the editor by the grid handler; Edit needs it to be above
    ''' 0, and it is reset to 0 after an insert.
    ''' </summary>
    Dim mID_cong_tac_NN As Integer = 0
    ''' <summary>
    ''' Mode flags: the Add and Edit clicks set at most one of them to True, and Save and Cancel
    ''' clear both.
    ''' </summary>
    Dim Add As Boolean = False
    Dim Edit As Boolean = False

#Region "Function"

    ''' <summary>
    ''' Fills the country combo from the hrQuocGia table, using its ID and name columns; Save and
    ''' the grid handler read the combo's SelectedValue as a country ID.
    ''' </summary>
    Private Sub Load_danh_muc()
        Danh_muc(cmbQuoc_gia_cong_tac_NN, "hrQuocGia", "ID_quoc_gia", "Ten_quoc_gia")
    End Sub

    ''' <summary>
    ''' The combo is filled before the grid is bound because binding raises DataSourceChanged. That
    ''' runs the grid handler, which sets the combo's SelectedValue and so needs the country list in
    ''' place.
    ''' </summary>
    Public Sub Load_CongTacNuocNgoai(ByVal ID_can_bo As Integer)
        Try
            Dim dtb As New DataTable
            Dim objCongTacNuocNgoai_BLL As New CongTacNuocNgoai_BLL
            Enable_control(GroupBox1, False)
            SetUpDataGridView(grdViewQuaTrinhCongTacNuocNgoai)
            mID_can_bo = ID_can_bo
            Load_danh_muc()
            dtb = objCongTacNuocNgoai_BLL.Load_CongTacNuocNgoai_List(ID_can_bo)
            Dim dtvCongTacNuocNgoai As DataView = dtb.DefaultView
            ' The view is sorted ascending by start date. Every handler reads rows through this
            ' view rather than the table, so a grid row index and a view index point to the same
            ' trip.
            dtvCongTacNuocNgoai.Sort = "Tu_ngay_cong_tac_NN"
            grdViewQuaTrinhCongTacNuocNgoai.DataSource = dtvCongTacNuocNgoai
            ' Shows the number of trips in the sorted view; the integer count is converted to text
            ' implicitly.
            lblTong_so.Text = dtb.DefaultView.Count
            lblThong_tin_nhan_su.Text = gThong_tin_nhan_su
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' True puts the buttons into edit mode (Save and Cancel shown, Add, Edit and Delete hidden);
    ''' False reverses this.
    ''' </summary>
    Private Sub Visible_Control(ByVal Status As Boolean)
        cmdSave.Visible = Status
        cmdCancel.Visible = Status
        cmdAdd.Visible = Not Status
        cmdEdit.Visible = Not Status
        cmdDelete.Visible = Not Status
    End Sub

    ''' <summary>
    ''' Runs every check rather than stopping at the first failure, so each bad control gets its
    ''' error mark. Only the first failing control, in the order country, start date, end date, date
    ''' order, receives focus, and one message is shown.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim ctlFocus As Control = Nothing
        If (ErrorProvider1 IsNot Nothing) Then
            ErrorProvider1.Dispose()
        End If

        ' SelectedValue is compared late-bound: with no country selected it is Nothing, which
        ' compares as 0, so an empty combo fails this check.
        If (cmbQuoc_gia_cong_tac_NN.SelectedValue <= 0) Then
            SetErrPro(cmbQuoc_gia_cong_tac_NN, ErrorProvider1, "Bạn phải chọn quốc gia!", ErrorIconAlignment.MiddleLeft)
            If (ctlFocus Is Nothing) Then
                ctlFocus = cmbQuoc_gia_cong_tac_NN
            End If
        End If
        If (dtpTu_ngay_cong_tac_NN.Checked = False) Then
            SetErrPro(dtpTu_ngay_cong_tac_NN, ErrorProvider1, "Bạn phải chọn công tác từ ngày!", ErrorIconAlignment.MiddleLeft)
            If (ctlFocus Is Nothing) Then
                ctlFocus = dtpTu_ngay_cong_tac_NN
            End If
        End If
        If dtpDen_ngay_cong_tac_NN.Checked = False Then
            SetErrPro(dtpDen_ngay_cong_tac_NN, ErrorProvider1, "Bạn phải chọn công tác đến ngày!", ErrorIconAlignment.MiddleLeft)
            If (ctlFocus Is Nothing) Then
                ctlFocus = dtpDen_ngay_cong_tac_NN
            End If
        End If
        ' Dates are compared only when both pickers are ticked, using .Date so the time of day is
        ' ignored. For example, 10 May to 9 May fails and marks the end picker, while equal dates
        ' pass.
        If dtpTu_ngay_cong_tac_NN.Checked And dtpDen_ngay_cong_tac_NN.Checked Then
            If dtpTu_ngay_cong_tac_NN.Value.Date > dtpDen_ngay_cong_tac_NN.Value.Date Then
                SetErrPro(dtpDen_ngay_cong_tac_NN, ErrorProvider1, "Bạn phải nhập đến ngày lớn hơn từ ngày!", ErrorIconAlignment.MiddleLeft)
                If (ctlFocus Is Nothing) Then
                    ctlFocus = dtpDen_ngay_cong_tac_NN
                End If
            End If
        End If
        If ctlFocus IsNot Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            ctlFocus.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Builds an entity from one grid row. Key and date columns are copied only when their text is
    ''' non-empty, so a DBNull value (whose ToString is "") leaves the property at its default. Each
    ''' value passes through its string form and is converted implicitly to the property's type.
    ''' </summary>
    Private Function Converting(ByVal drCongTacNuocNgoai As DataRow) As CongTacNuocNgoai
        Try
            Dim CongTacNuocNgoai As New CongTacNuocNgoai
            If drCongTacNuocNgoai("ID_cong_tac_NN").ToString <> "" Then
                CongTacNuocNgoai.ID_cong_tac_NN = drCongTacNuocNgoai("ID_cong_tac_NN").ToString
            End If
            If drCongTacNuocNgoai("ID_can_bo").ToString <> "" Then
                CongTacNuocNgoai.ID_can_bo = drCongTacNuocNgoai("ID_can_bo").ToString
            End If
            If drCongTacNuocNgoai("Tu_ngay_cong_tac_NN").ToString <> "" Then
                CongTacNuocNgoai.Tu_ngay_cong_tac_NN = drCongTacNuocNgoai("Tu_ngay_cong_tac_NN").ToString
            End If
            If drCongTacNuocNgoai("Den_ngay_cong_tac_NN").ToString <> "" Then
                CongTacNuocNgoai.Den_ngay_cong_tac_NN = drCongTacNuocNgoai("Den_ngay_cong_tac_NN").ToString
            End If
            If drCongTacNuocNgoai("ID_quoc_gia_cong_tac_NN").ToString <> "" Then
                CongTacNuocNgoai.ID_quoc_gia_cong_tac_NN = drCongTacNuocNgoai("ID_quoc_gia_cong_tac_NN").ToString
            End If
            ' Text columns are copied without a guard, so a DBNull value becomes an empty string.
            CongTacNuocNgoai.Ly_do_cong_tac_NN = drCongTacNuocNgoai("Ly_do_cong_tac_NN").ToString
            CongTacNuocNgoai.Co_quan_quyet_dinh_cong_tac_NN = drCongTacNuocNgoai("Co_quan_quyet_dinh_cong_tac_NN").ToString
            CongTacNuocNgoai.Nguon_kinh_phi_cong_tac_NN = drCongTacNuocNgoai("Nguon_kinh_phi_cong_tac_NN").ToString
            CongTacNuocNgoai.Ghi_chu_cong_tac_NN = drCongTacNuocNgoai("Ghi_chu_cong_tac_NN").ToString
            CongTacNuocNgoai.CreateUserName = drCongTacNuocNgoai("CreateUserName").ToString
            CongTacNuocNgoai.ModifyUserName = drCongTacNuocNgoai("ModifyUserName").ToString
            If drCongTacNuocNgoai("CreateDate").ToString <> "" Then
                CongTacNuocNgoai.CreateDate = drCongTacNuocNgoai("CreateDate").ToString
            End If
            If drCongTacNuocNgoai("ModifyDate").ToString <> "" Then
                CongTacNuocNgoai.ModifyDate = drCongTacNuocNgoai("ModifyDate").ToString
            End If
            Return CongTacNuocNgoai
        Catch ex As Exception
            Throw ex
        End Try
    End Function

#End Region

#Region "Event"
    ''' <summary>
    ''' Clears the editor for a new trip; mID_cong_tac_NN is left as it is, and the insert path does
    ''' not use it.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Add = True
        Edit = False
        Visible_Control(True)
        Enable_control(GroupBox1, True)
        Clear_value_control(GroupBox1)
    End Sub

    ''' <summary>
    ''' The editor already holds the row shown by the grid handler, and while Edit is True that
    ''' handler no longer overwrites it.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If (mID_cong_tac_NN > 0) Then
            Add = False
            Edit = True
            Visible_Control(True)
            Enable_control(GroupBox1, True)
        Else
            Thongbao("Bạn chưa có thông tin nào để sửa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

    ''' <summary>
    ''' Leaves the typed values in place; the next grid click refills them now that both flags are
    ''' False.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Visible_Control(False)
        Enable_control(GroupBox1, False)
        Add = False
        Edit = False
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            ' The DataSource is Nothing only before Load_CongTacNuocNgoai has bound the view.
            If (grdViewQuaTrinhCongTacNuocNgoai.DataSource Is Nothing) Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Dim ctExcel As New ExportToExcel
                ctExcel.ExportFromDataGridViewToExcel(grdViewQuaTrinhCongTacNuocNgoai, Nothing, 1, 1, "Times New Roman", 12)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every row whose Chon column is ticked, removing each from the database first and
    ''' then from the view. If a database delete throws, the loop stops, rows already removed stay
    ''' removed, and the error message is shown.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            lblTong_so.Focus()
            Visible_Control(False)
            Enable_control(GroupBox1, False)
            Dim objCongTacNuocNgoai_BLL As New CongTacNuocNgoai_BLL
            Dim dtvCongTacNuocNgoai As DataView = grdViewQuaTrinhCongTacNuocNgoai.DataSource

            Dim sRecordAffect As Integer = 0

            ' The loop runs backward because deleting a DataRowView takes it out of the view and
            ' shifts the later indices. For example, with three rows and rows 0 and 2 ticked, the
            ' loop deletes 2, skips 1, then deletes 0; a forward loop would skip the row that
            ' moves down into a deleted slot.
            For i As Integer = dtvCongTacNuocNgoai.Count - 1 To 0 Step -1
                If dtvCongTacNuocNgoai(i)("Chon") Then
                    sRecordAffect = sRecordAffect + 1
                    Dim ID_cong_tac_NN As Integer = 0
                    ID_cong_tac_NN = dtvCongTacNuocNgoai(i)("ID_cong_tac_NN")
                    objCongTacNuocNgoai_BLL.Delete_CongTacNuocNgoai(ID_cong_tac_NN)
                    ' This marks the DataRow as Deleted; the view's default row-state filter hides
                    ' deleted rows, so the count below drops.
                    dtvCongTacNuocNgoai(i).Delete()
                End If
            Next

            If sRecordAffect > 0 Then
                Thongbao("Bạn đã xóa thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn chưa chọn bản ghi nào để xóa!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

            grdViewQuaTrinhCongTacNuocNgoai.DataSource = dtvCongTacNuocNgoai
            lblTong_so.Text = dtvCongTacNuocNgoai.Count
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Validation requires both dates to be ticked and a country to be chosen, so the guarded
    ''' assignments below always fill them. Both user-name fields get the current user on insert and
    ''' on update.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If (mID_can_bo > 0) Then
                If CheckInputData() = True Then
                    Dim objCongTacNuocNgoai As New CongTacNuocNgoai
                    Dim objCongTacNuocNgoai_BLL As New CongTacNuocNgoai_BLL

                    objCongTacNuocNgoai.ID_can_bo = mID_can_bo
                    If (dtpTu_ngay_cong_tac_NN.Checked = True) Then
                        objCongTacNuocNgoai.Tu_ngay_cong_tac_NN = dtpTu_ngay_cong_tac_NN.Value.Date
                    End If
                    If (dtpDen_ngay_cong_tac_NN.Checked = True) Then
                        objCongTacNuocNgoai.Den_ngay_cong_tac_NN = dtpDen_ngay_cong_tac_NN.Value.Date
                    End If

                    If cmbQuoc_gia_cong_tac_NN.SelectedValue > 0 Then
                        objCongTacNuocNgoai.ID_quoc_gia_cong_tac_NN = cmbQuoc_gia_cong_tac_NN.SelectedValue
                    End If
                    objCongTacNuocNgoai.Ly_do_cong_tac_NN = txtLy_do_cong_tac_NN.Text
                    objCongTacNuocNgoai.Co_quan_quyet_dinh_cong_tac_NN = txtCo_quan_quyet_dinh_cong_tac_NN.Text
                    objCongTacNuocNgoai.Nguon_kinh_phi_cong_tac_NN = txtNguon_kinh_phi_cong_tac_NN.Text
                    objCongTacNuocNgoai.Ghi_chu_cong_tac_NN = txtGhi_chu_cong_tac_NN.Text

                    objCongTacNuocNgoai.CreateUserName = gobjUser.UserName
                    objCongTacNuocNgoai.ModifyUserName = gobjUser.UserName

                    ' With neither flag set, nothing is written, yet the list is still reloaded.
                    If Add = True Then
                        objCongTacNuocNgoai_BLL.Insert_CongTacNuocNgoai(objCongTacNuocNgoai)
                        ' The new trip's key is not known here, so no row is selected for Edit.
                        mID_cong_tac_NN = 0
                        Thongbao("Bạn đã thêm mới thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    ElseIf Edit = True Then
                        ' The key goes both into the entity and as a separate argument to the
                        ' update call.
                        objCongTacNuocNgoai.ID_cong_tac_NN = mID_cong_tac_NN
                        objCongTacNuocNgoai_BLL.Update_CongTacNuocNgoai(objCongTacNuocNgoai, mID_cong_tac_NN)
                        Thongbao("Bạn đã chỉnh sửa thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                    ' The reload also disables the editor. The flags are cleared only afterwards,
                    ' so when the reload raises DataSourceChanged the grid handler skips the
                    ' refresh and the editor keeps the values just saved.
                    Load_CongTacNuocNgoai(mID_can_bo)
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
    ''' This handles both CellClick and DataSourceChanged, so the editor is refreshed on every
    ''' rebind as well as on clicks, but only when neither Add nor Edit is active.
    ''' </summary>
    Private Sub grdViewQuaTrinhCongTacNuocNgoai_CellClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewQuaTrinhCongTacNuocNgoai.CellClick, grdViewQuaTrinhCongTacNuocNgoai.DataSourceChanged
        Try
            If Add = False And Edit = False Then
                If grdViewQuaTrinhCongTacNuocNgoai IsNot Nothing AndAlso grdViewQuaTrinhCongTacNuocNgoai.CurrentRow IsNot Nothing Then
                    Dim dtvCongTacNuocNgoai As DataView = grdViewQuaTrinhCongTacNuocNgoai.DataSource
                    Dim index As Integer = 0
                    index = grdViewQuaTrinhCongTacNuocNgoai.CurrentRow.Index
                    If index >= 0 Then
                        Dim dtvCongTacNuocNgoai_view As DataView = grdViewQuaTrinhCongTacNuocNgoai.DataSource
                        Dim objCongTacNuocNgoai As New CongTacNuocNgoai
                        ' CurrentRow.Index indexes the bound sorted view directly, which matches
                        ' the grid's order.
                        objCongTacNuocNgoai = Converting(dtvCongTacNuocNgoai_view(index).Row)
                        mID_cong_tac_NN = objCongTacNuocNgoai.ID_cong_tac_NN
                        ' Converting leaves a date at Nothing when its column is empty. In that
                        ' case the picker is unticked.
                        If (objCongTacNuocNgoai.Tu_ngay_cong_tac_NN <> Nothing) Then
                            dtpTu_ngay_cong_tac_NN.Checked = True
                            dtpTu_ngay_cong_tac_NN.Value = objCongTacNuocNgoai.Tu_ngay_cong_tac_NN
                        Else
                            dtpTu_ngay_cong_tac_NN.Checked = False
                        End If
                        If (objCongTacNuocNgoai.Den_ngay_cong_tac_NN <> Nothing) Then
                            dtpDen_ngay_cong_tac_NN.Checked = True
                            dtpDen_ngay_cong_tac_NN.Value = objCongTacNuocNgoai.Den_ngay_cong_tac_NN
                        Else
                            dtpDen_ngay_cong_tac_NN.Checked = False
                        End If
                        If objCongTacNuocNgoai.ID_quoc_gia_cong_tac_NN >= 0 Then
                            ' Mono's combo given a value no item holds, from an item other than its first, shows its first: cleared first, it stays empty.
                            cmbQuoc_gia_cong_tac_NN.SelectedIndex = -1
                            cmbQuoc_gia_cong_tac_NN.SelectedValue = objCongTacNuocNgoai.ID_quoc_gia_cong_tac_NN
                        End If
                        ' The text fields get empty strings for missing values, because Converting
                        ' copies those columns unguarded.
                        txtLy_do_cong_tac_NN.Text = objCongTacNuocNgoai.Ly_do_cong_tac_NN
                        txtCo_quan_quyet_dinh_cong_tac_NN.Text = objCongTacNuocNgoai.Co_quan_quyet_dinh_cong_tac_NN
                        txtNguon_kinh_phi_cong_tac_NN.Text = objCongTacNuocNgoai.Nguon_kinh_phi_cong_tac_NN
                        txtGhi_chu_cong_tac_NN.Text = objCongTacNuocNgoai.Ghi_chu_cong_tac_NN
                    End If

                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmbQuoc_gia_cong_tac_NN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbQuoc_gia_cong_tac_NN.KeyDown
        Try
            ' Pressing Delete leaves no country selected, so a later Save fails the country check.
            If e.KeyCode = Keys.Delete Then
                cmbQuoc_gia_cong_tac_NN.SelectedIndex = -1
                cmbQuoc_gia_cong_tac_NN.Text = ""
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Sets Chon on every row still in the view to match the box, so a following Delete removes
    ''' them all. The view is then rebound to the grid.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            If grdViewQuaTrinhCongTacNuocNgoai.DataSource Is Nothing Then
                Exit Sub
            End If
            Dim dtvCongTacNuocNgoai As DataView = grdViewQuaTrinhCongTacNuocNgoai.DataSource
            For i As Integer = 0 To dtvCongTacNuocNgoai.Count - 1
                dtvCongTacNuocNgoai(i)("Chon") = Me.chkAll.Checked
            Next
            grdViewQuaTrinhCongTacNuocNgoai.DataSource = dtvCongTacNuocNgoai
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

End Class

' Shows and maintains one employee's contract records in a grid and a detail group box. Records
' are loaded through BienCheHopDong_BLL, and Converting maps each DataRow to a BienCheHopDong
' entity. Load_ThongTin_HopDong must run first with the employee's ID: it binds the grid, fills
' the detail controls from the first sorted row and puts the form in view mode. While neither add
' nor edit is active, selecting a grid row copies that row into the controls; Add and Edit unlock
' the group box, Save validates, checks for duplicates, writes through the BLL and reloads, and
' Delete removes the ticked rows. The add and edit flags, the employee ID, the record ID and the
' decision number are the state these handlers share.
Imports GarviLin
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Public Class HopDong
    ''' <summary>
    ''' Mode flags: add is set by the Add button and edit by Edit. Both false means view mode, where
    ''' grid navigation refreshes the detail controls, and Save uses them to choose between insert
    ''' and update.
    ''' </summary>
    Dim add As Boolean = False
    Dim edit As Boolean = False
    Dim loaded As Boolean = False
    ''' <summary>
    ''' Employee whose contracts are listed, set by Load_ThongTin_HopDong and used for inserts,
    ''' duplicate checks, the User_Chacking calls and the reload after Save.
    ''' </summary>
    Dim mID_can_bo As Integer = 0
    ''' <summary>
    ''' ID of the record shown in the detail controls; 0 means none, which makes Edit refuse to
    ''' start.
    ''' </summary>
    Dim mID_bien_che_hop_dong As Integer = 0
    ''' <summary>
    ''' Decision number of the shown record as it was loaded, so Save in edit mode can tell whether
    ''' the user changed it.
    ''' </summary>
    Dim mSo_quyet_dinh_hop_dong As String = ""
    ''' <summary>
    ''' Rebuilds the list and the detail view for one employee, and is rerun after every save so the
    ''' form shows what is stored.
    ''' </summary>
    Public Sub Load_ThongTin_HopDong(ByVal ID_can_bo As Integer)
        Dim dtBienCheHopDong As DataTable
        Dim objBienCheHopDong_BLL As BienCheHopDong_BLL
        Dim objBienCheHopDong_ET As BienCheHopDong
        Try
            objBienCheHopDong_BLL = New BienCheHopDong_BLL()
            dtBienCheHopDong = objBienCheHopDong_BLL.Load_BienCheHopDong(ID_can_bo)
            Dim view As DataView
            SetUpDataGridView(grdViewHopDong)
            ' The lookup list is refilled before SelectedValue is set below, so the loaded type ID
            ' can match an item.
            Call Load_danh_muc()
            view = dtBienCheHopDong.DefaultView
            ' Ascending sort by end date, so the grid shows rows in that order and view(0), used
            ' below to fill the controls, is the row with the smallest end date rather than the
            ' first row returned.
            view.Sort = "Ngay_ket_thuc_hop_dong"
            ' Forgets the selected record when switching to another employee, so an ID belonging
            ' to the previous employee cannot be edited if the new list is empty.
            If ID_can_bo <> mID_can_bo Then mID_bien_che_hop_dong = 0
            ' Binding raises DataSourceChanged, which runs the row display handler; the clear and
            ' refill further down decide what the controls finally show.
            grdViewHopDong.DataSource = view
            mID_can_bo = ID_can_bo
            lblThong_tin_nhan_su.Text = gThong_tin_nhan_su
            Call VisibleCmd(True)
            Call Enable_control(GroupBox1, False)
            Call Clear_value_control(GroupBox1)
            ' Runs after VisibleCmd, so whatever it sets on these buttons is not overwritten later
            ' in this method.
            Call SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
            If dtBienCheHopDong.DefaultView IsNot Nothing AndAlso dtBienCheHopDong.DefaultView.Count > 0 Then
                objBienCheHopDong_ET = New BienCheHopDong()
                objBienCheHopDong_ET = Converting(view(0).Row)
                cmbLoai_hop_dong.SelectedValue = objBienCheHopDong_ET.ID_loai_hop_dong
                ' A date equal to Nothing (the type's default) means no date was stored. In that
                ' case the picker stays as the clear above left it, unticked.
                If objBienCheHopDong_ET.Ngay_bat_dau_hop_dong <> Nothing Then
                    dtpNgay_bat_dau_hop_dong.Value = objBienCheHopDong_ET.Ngay_bat_dau_hop_dong
                    dtpNgay_bat_dau_hop_dong.Checked = True
                End If
                If objBienCheHopDong_ET.Ngay_ket_thuc_hop_dong <> Nothing Then
                    dtpNgay_ket_thuc_hop_dong.Value = objBienCheHopDong_ET.Ngay_ket_thuc_hop_dong
                    dtpNgay_ket_thuc_hop_dong.Checked = True
                End If
                ' A stored duration of 0, which is also what Converting leaves for a null, is
                ' shown as an empty box; Save turns an empty box back into 0, so the value
                ' round-trips.
                If objBienCheHopDong_ET.Thoi_han_hop_dong = 0 Then
                    txtThoi_han_hop_dong.Text = ""
                Else
                    txtThoi_han_hop_dong.Text = objBienCheHopDong_ET.Thoi_han_hop_dong
                End If

                txtSo_quyet_dinh_hop_dong.Text = objBienCheHopDong_ET.So_quyet_dinh_hop_dong
                If objBienCheHopDong_ET.Ngay_quyet_dinh_hop_dong <> Nothing Then
                    dtpNgay_quyet_dinh_hop_dong.Value = objBienCheHopDong_ET.Ngay_quyet_dinh_hop_dong
                    dtpNgay_quyet_dinh_hop_dong.Checked = True
                End If
                txtCo_quan_quyet_dinh_hop_dong.Text = objBienCheHopDong_ET.Co_quan_quyet_dinh_hop_dong
                chkHieu_luc_hop_dong.Checked = objBienCheHopDong_ET.Hieu_luc_hop_dong
                txtGhi_chu_hop_dong.Text = objBienCheHopDong_ET.Ghi_chu_hop_dong
                ' The ID and decision number are read directly from the view row; Edit and Save
                ' rely on both values.
                mID_bien_che_hop_dong = view(0)("ID_bien_che_hop_dong")
                mSo_quyet_dinh_hop_dong = view(0)("So_quyet_dinh_hop_dong")
            End If
            loaded = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Checks required fields in the order type, decision number, decision date, start date, and
    ''' marks every failing control. It focuses the first failing control found and returns True
    ''' only when all checks pass.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim ctrlFocus As Control = Nothing
        If ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()
        'Check for Loai_hop_dong
        If cmbLoai_hop_dong.SelectedValue <= 0 Then
            Call SetErrPro(cmbLoai_hop_dong, ErrorProvider1, "Bạn hãy chọn loại hợp đồng !", ErrorIconAlignment.MiddleLeft)
            If ctrlFocus Is Nothing Then ctrlFocus = cmbLoai_hop_dong
        End If
        If cmbLoai_hop_dong.SelectedValue > 0 Then
        End If
        'Check for So_quyet_dinh_hop_dong
        If txtSo_quyet_dinh_hop_dong.Text = "" Then
            Call SetErrPro(txtSo_quyet_dinh_hop_dong, ErrorProvider1, _
                    "Bạn hãy nhập số quyết định hợp đồng !", ErrorIconAlignment.MiddleLeft)
            If ctrlFocus Is Nothing Then ctrlFocus = txtSo_quyet_dinh_hop_dong
        End If
        'Check for Ngay_quyet_dinh_hop_dong
        If dtpNgay_quyet_dinh_hop_dong.Checked = False Then
            Call SetErrPro(dtpNgay_quyet_dinh_hop_dong, ErrorProvider1, _
                "Bạn hãy nhập ngày quyết định hợp đồng !", ErrorIconAlignment.MiddleLeft)
            If ctrlFocus Is Nothing Then ctrlFocus = dtpNgay_quyet_dinh_hop_dong
        End If
        'Check for Ngay_bat_dau_hop_dong
        If dtpNgay_bat_dau_hop_dong.Checked = False Then
            Call SetErrPro(dtpNgay_bat_dau_hop_dong, ErrorProvider1, _
                "Bạn hãy nhập ngày bắt đầu !", ErrorIconAlignment.MiddleLeft)
            If ctrlFocus Is Nothing Then ctrlFocus = dtpNgay_bat_dau_hop_dong
        End If

        ' ctrlFocus stays Nothing only when no check failed; otherwise the user gets one summary
        ' message and focus goes to the first failing control.
        If ctrlFocus Is Nothing Then
            Return True
        Else
            Beep()
            Call Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            ValidForm = False
            ctrlFocus.Focus()
        End If

    End Function


    ''' <summary>
    ''' True is view mode (Add, Edit and Delete shown), False is editing mode (only Save and Cancel
    ''' shown); the two sets are never visible together.
    ''' </summary>
    Private Sub VisibleCmd(ByVal status As Boolean)
        cmdAdd.Visible = status
        cmdEdit.Visible = status
        cmdDelete.Visible = status
        cmdSave.Visible = Not status
        cmdCancel.Visible = Not status
    End Sub

    Private Sub Load_danh_muc()
        Call Danh_muc(cmbLoai_hop_dong, "hrLoaiHopDong", "ID_loai_hop_dong", "Loai_hop_dong")
    End Sub

    ''' <summary>
    ''' Maps one grid row to an entity. A column whose ToString is empty, as DBNull gives, is
    ''' skipped and keeps the entity's default, so a missing date stays Nothing and a missing
    ''' duration stays 0. Values are assigned from strings and converted implicitly to each
    ''' property's type, for example "12" to a number and "True" to a Boolean.
    ''' </summary>
    Private Function Converting(ByVal drBienCheHopDong As DataRow) As BienCheHopDong
        Dim objBienCheHopDong_ET As BienCheHopDong
        Try
            objBienCheHopDong_ET = New BienCheHopDong()
            If drBienCheHopDong("ID_bien_che_hop_dong").ToString() <> "" Then objBienCheHopDong_ET.ID_bien_che_hop_dong = drBienCheHopDong("ID_bien_che_hop_dong").ToString()
            If drBienCheHopDong("ID_can_bo").ToString() <> "" Then objBienCheHopDong_ET.ID_can_bo = drBienCheHopDong("ID_can_bo").ToString()
            If drBienCheHopDong("ID_loai_hop_dong").ToString() <> "" Then objBienCheHopDong_ET.ID_loai_hop_dong = drBienCheHopDong("ID_loai_hop_dong").ToString()
            If drBienCheHopDong("Ngay_bat_dau_hop_dong").ToString() <> "" Then objBienCheHopDong_ET.Ngay_bat_dau_hop_dong = drBienCheHopDong("Ngay_bat_dau_hop_dong").ToString()
            If drBienCheHopDong("Ngay_ket_thuc_hop_dong").ToString() <> "" Then objBienCheHopDong_ET.Ngay_ket_thuc_hop_dong = drBienCheHopDong("Ngay_ket_thuc_hop_dong").ToString()
            If drBienCheHopDong("Thoi_han_hop_dong").ToString() <> "" Then objBienCheHopDong_ET.Thoi_han_hop_dong = drBienCheHopDong("Thoi_han_hop_dong").ToString()
            ' Text columns are copied without the empty check, so a null becomes an empty string.
            objBienCheHopDong_ET.So_quyet_dinh_hop_dong = drBienCheHopDong("So_quyet_dinh_hop_dong").ToString()
            If drBienCheHopDong("Ngay_quyet_dinh_hop_dong").ToString() <> "" Then objBienCheHopDong_ET.Ngay_quyet_dinh_hop_dong = drBienCheHopDong("Ngay_quyet_dinh_hop_dong").ToString()
            objBienCheHopDong_ET.Co_quan_quyet_dinh_hop_dong = drBienCheHopDong("Co_quan_quyet_dinh_hop_dong").ToString()
            objBienCheHopDong_ET.Hieu_luc_hop_dong = drBienCheHopDong("Hieu_luc_hop_dong").ToString()
            objBienCheHopDong_ET.Ghi_chu_hop_dong = drBienCheHopDong("Ghi_chu_hop_dong").ToString()
        Catch ex As Exception
            Throw ex
        End Try
        Return objBienCheHopDong_ET

    End Function

    ''' <summary>
    ''' Sets the Chon column of every row in the bound view to the header checkbox state; Delete
    ''' acts on exactly these ticked rows.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            Dim view As DataView = grdViewHopDong.DataSource
            If view Is Nothing Then Return
            For i As Integer = view.Count - 1 To 0 Step -1
                view(i)("Chon") = chkAll.Checked
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' One body handles three grid events and repeats the logic of grdViewHopDong_SelectionChanged.
    ''' </summary>
    Private Sub grdViewHopDong_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewHopDong.CurrentCellChanged, grdViewHopDong.DataSourceChanged, grdViewHopDong.CellClick

        Dim i As Integer = 0
        Dim view As DataView
        Dim objBienCheHopDong_ET As BienCheHopDong
        Try
            ' Skipped while adding or editing, so clicking in the grid does not overwrite what the
            ' user is typing.
            If add = False And edit = False Then
                If grdViewHopDong IsNot Nothing AndAlso grdViewHopDong.CurrentRow IsNot Nothing Then
                    view = grdViewHopDong.DataSource()
                    i = 0
                    i = grdViewHopDong.CurrentRow.Index
                    ' The current row index is checked against the view, so only rows that exist
                    ' in the view are read.
                    If i >= 0 And i < view.Count Then
                        objBienCheHopDong_ET = New BienCheHopDong()
                        objBienCheHopDong_ET = Converting(view(i).Row)

                        cmbLoai_hop_dong.SelectedValue = objBienCheHopDong_ET.ID_loai_hop_dong
                        ' Unlike Load_ThongTin_HopDong, an empty date here unticks the picker, so
                        ' a date from a previously shown row is not left on screen.
                        If objBienCheHopDong_ET.Ngay_bat_dau_hop_dong <> Nothing Then
                            dtpNgay_bat_dau_hop_dong.Value = objBienCheHopDong_ET.Ngay_bat_dau_hop_dong
                            dtpNgay_bat_dau_hop_dong.Checked = True
                        Else
                            dtpNgay_bat_dau_hop_dong.Checked = False
                        End If
                        If objBienCheHopDong_ET.Ngay_ket_thuc_hop_dong <> Nothing Then
                            dtpNgay_ket_thuc_hop_dong.Value = objBienCheHopDong_ET.Ngay_ket_thuc_hop_dong
                            dtpNgay_ket_thuc_hop_dong.Checked = True
                        Else
                            dtpNgay_ket_thuc_hop_dong.Checked = False
                        End If
                        If objBienCheHopDong_ET.Thoi_han_hop_dong = 0 Then
                            txtThoi_han_hop_dong.Text = ""
                        Else
                            txtThoi_han_hop_dong.Text = objBienCheHopDong_ET.Thoi_han_hop_dong
                        End If
                        txtSo_quyet_dinh_hop_dong.Text = objBienCheHopDong_ET.So_quyet_dinh_hop_dong
                        If objBienCheHopDong_ET.Ngay_quyet_dinh_hop_dong <> Nothing Then
                            dtpNgay_quyet_dinh_hop_dong.Value = objBienCheHopDong_ET.Ngay_quyet_dinh_hop_dong
                            dtpNgay_quyet_dinh_hop_dong.Checked = True
                        Else
                            dtpNgay_quyet_dinh_hop_dong.Checked = False
                        End If
                        txtCo_quan_quyet_dinh_hop_dong.Text = objBienCheHopDong_ET.Co_quan_quyet_dinh_hop_dong
                        chkHieu_luc_hop_dong.Checked = objBienCheHopDong_ET.Hieu_luc_hop_dong
                        txtGhi_chu_hop_dong.Text = objBienCheHopDong_ET.Ghi_chu_hop_dong
                        mID_bien_che_hop_dong = view(i)("ID_bien_che_hop_dong")
                        mSo_quyet_dinh_hop_dong = view(i)("So_quyet_dinh_hop_dong")
                    End If
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Enters add mode with a cleared, unlocked group box. mID_bien_che_hop_dong is left unchanged;
    ''' Save picks insert from the add flag, not from the ID.
    ''' </summary>
    Private Sub cmdAdd_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Call VisibleCmd(False)
        Call Enable_control(GroupBox1, True)
        Call Clear_value_control(GroupBox1)
        add = True
    End Sub

    ''' <summary>
    ''' The controls keep whatever was typed until the next row selection or reload replaces them.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Call VisibleCmd(True)
        Call Enable_control(GroupBox1, False)
        add = False
        edit = False
    End Sub

    ''' <summary>
    ''' Edit needs a selected record; mID_bien_che_hop_dong is 0 after switching to an employee with
    ''' an empty list.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If mID_bien_che_hop_dong > 0 Then
            Call VisibleCmd(False)
            Call Enable_control(GroupBox1, True)
            edit = True
        Else
            Call Thongbao("Bạn chưa có thông tin nào để sửa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Saves the detail controls as a new or changed record, then returns to view mode and reloads.
    ''' This also happens after a rejected duplicate, so the rejected input is discarded.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim objBienCheHopDong_BLL As BienCheHopDong_BLL
        Dim objBienCheHopDong_ET As BienCheHopDong
        Try
            ' A validation failure exits before the mode reset below, so the user stays in add or
            ' edit mode to correct the marked fields.
            If ValidForm() = False Then Exit Sub
            objBienCheHopDong_BLL = New BienCheHopDong_BLL()

            objBienCheHopDong_ET = New BienCheHopDong()
            objBienCheHopDong_ET.ID_loai_hop_dong = cmbLoai_hop_dong.SelectedValue
            If dtpNgay_bat_dau_hop_dong.Checked = True Then
                ' .Date drops the time part the picker carries. An unticked picker leaves the
                ' entity date at its default, which Load reads back as no date.
                objBienCheHopDong_ET.Ngay_bat_dau_hop_dong = dtpNgay_bat_dau_hop_dong.Value.Date()
            End If
            If dtpNgay_ket_thuc_hop_dong.Checked = True Then
                objBienCheHopDong_ET.Ngay_ket_thuc_hop_dong = dtpNgay_ket_thuc_hop_dong.Value.Date()
            End If
            If txtThoi_han_hop_dong.Text = "" Then
                objBienCheHopDong_ET.Thoi_han_hop_dong = 0
            Else
                ' The text is assigned with an implicit conversion to the property's type. If that
                ' conversion throws, the Catch shows the message and the mode reset below is
                ' skipped.
                objBienCheHopDong_ET.Thoi_han_hop_dong = txtThoi_han_hop_dong.Text
            End If
            objBienCheHopDong_ET.So_quyet_dinh_hop_dong = txtSo_quyet_dinh_hop_dong.Text
            If dtpNgay_quyet_dinh_hop_dong.Checked = True Then
                objBienCheHopDong_ET.Ngay_quyet_dinh_hop_dong = dtpNgay_quyet_dinh_hop_dong.Value.Date()
            End If
            objBienCheHopDong_ET.Co_quan_quyet_dinh_hop_dong = txtCo_quan_quyet_dinh_hop_dong.Text
            objBienCheHopDong_ET.Hieu_luc_hop_dong = chkHieu_luc_hop_dong.Checked
            objBienCheHopDong_ET.Ghi_chu_hop_dong = txtGhi_chu_hop_dong.Text
            objBienCheHopDong_ET.ID_can_bo = mID_can_bo
            ' A new record is inserted only when CheckExist_hrBienCheHopDong returns False for
            ' this type, employee, start date and decision number.
            If add = True Then
                If objBienCheHopDong_BLL.CheckExist_hrBienCheHopDong(objBienCheHopDong_ET.ID_loai_hop_dong, mID_can_bo, _
                                                 objBienCheHopDong_ET.Ngay_bat_dau_hop_dong, _
                                                 objBienCheHopDong_ET.So_quyet_dinh_hop_dong) = False Then
                    ' For a contract marked in force, Update_BienCheHopDong_HieuLuc runs with the
                    ' employee ID before the insert, so the new row does not yet exist when it
                    ' runs.
                    If objBienCheHopDong_ET.Hieu_luc_hop_dong = True Then
                        objBienCheHopDong_BLL.Update_BienCheHopDong_HieuLuc(objBienCheHopDong_ET.ID_can_bo)
                    End If
                    objBienCheHopDong_BLL.Insert_BienCheHopDong(objBienCheHopDong_ET)
                    Call Thongbao("Bạn đã thêm mới thành công thông tin hợp đồng!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Call Thongbao("Hợp đồng hiện tại vẫn còn hiệu lực hoặc bạn nhập ngày trùng với hợp đồng hiện tại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            ElseIf edit = True Then
                ' If the decision number is non-empty and unchanged, the record is updated without
                ' a uniqueness check because the number already belongs to it. A changed number is
                ' saved only if CheckExist_hrBienCheHopDong_SoQD finds it unused for this
                ' employee. Example: loaded "05" and still "05" takes this branch; changed to "07"
                ' when "07" already exists gives the message and no update.
                If objBienCheHopDong_ET.So_quyet_dinh_hop_dong <> "" AndAlso objBienCheHopDong_ET.So_quyet_dinh_hop_dong = mSo_quyet_dinh_hop_dong Then
                    objBienCheHopDong_BLL.Update_BienCheHopDong(objBienCheHopDong_ET, mID_bien_che_hop_dong)
                    ' User_Chacking is called only after an update succeeds, never when the number
                    ' is rejected.
                    Call User_Chacking("hrBienCheHopDong", mID_can_bo, "ID_bien_che_hop_dong", _
                                   mID_bien_che_hop_dong, 1, gobjUser.UserName)
                    Thongbao("Bạn đã cập nhật thành công thông tin về hợp đồng !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                ElseIf objBienCheHopDong_BLL.CheckExist_hrBienCheHopDong_SoQD(mID_can_bo, objBienCheHopDong_ET.So_quyet_dinh_hop_dong) = False Then
                    objBienCheHopDong_BLL.Update_BienCheHopDong(objBienCheHopDong_ET, mID_bien_che_hop_dong)
                    Call User_Chacking("hrBienCheHopDong", mID_can_bo, "ID_bien_che_hop_dong", _
                                       mID_bien_che_hop_dong, 1, gobjUser.UserName)
                    Thongbao("Bạn đã cập nhật thành công thông tin về hợp đồng !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Call Thongbao("Số quyết định hợp đồng đã tồn tại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
            Call VisibleCmd(True)
            Call Enable_control(GroupBox1, False)
            edit = False
            add = False
            ' The reload selects view(0) and its ID again, so the record just saved is not
            ' necessarily the one shown afterwards.
            Load_ThongTin_HopDong(mID_can_bo)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every ticked row, not the current row, after a single Yes/No confirmation.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim view As DataView
        Dim i As Integer
        Dim objBienCheHopDong_BLL As BienCheHopDong_BLL
        Dim check As Integer = 0
        Dim ketqua As MsgBoxResult
        Try
            ' Moving focus off the grid lets a checkbox cell that is still being edited commit its
            ' value before Chon is read.
            chkAll.Focus()
            view = grdViewHopDong.DataSource
            If view Is Nothing Then Exit Sub
            ketqua = Thongbao("Bạn có muốn xóa hợp đồng này không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter)
            If ketqua = MsgBoxResult.No Then Exit Sub
            objBienCheHopDong_BLL = New BienCheHopDong_BLL()
            ' Runs from the last row down because view(i).Delete removes the row from the view and
            ' shifts the indexes after it. Example: with rows 1 and 2 ticked, deleting row 2 first
            ' leaves row 1 at the same index.
            For i = view.Count - 1 To 0 Step -1
                If CBool(view(i)("Chon")) Then
                    check = check + 1
                    ' Each row is deleted in the database, recorded through User_Chacking, then
                    ' removed from the view; an exception midway stops the loop, and rows already
                    ' handled stay deleted.
                    objBienCheHopDong_BLL.Delete_BienCheHopDong(view(i)("ID_bien_che_hop_dong"))
                    Call User_Chacking("hrBienCheHopDong", mID_can_bo, "ID_bien_che_hop_dong", _
                                           view(i)("ID_bien_che_hop_dong"), 1, gobjUser.UserName)
                    view(i).Delete()
                End If
            Next
            lblTong_so.Text = view.Count
            ' check counts the ticked rows that were handled, so zero means nothing was selected.
            If check > 0 Then
                Thongbao("Bạn đã xóa thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn chưa chọn bản ghi nào để xóa !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Try

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdStoreFileView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStoreFileView.Click
        Try

            Dim objfrmFileUploadDocument As hrUniLibrary.frmFileUploadDocument
            objfrmFileUploadDocument = New hrUniLibrary.frmFileUploadDocument
            ' The dialog receives the "hrHopDong" key and the employee ID, not
            ' mID_bien_che_hop_dong.
            objfrmFileUploadDocument.ShowDialog("hrHopDong", mID_can_bo, "Upload", "QĐ", gobjUser.UserName)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Dim objExportToExcel As UniLibrary.ExportToExcel
        Try
            ' Only a missing data source is caught here; an empty bound list still goes to the
            ' export.
            If grdViewHopDong.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            objExportToExcel = New UniLibrary.ExportToExcel()
            objExportToExcel.ExportFromDataGridViewToExcel(grdViewHopDong, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on both entering and leaving the duration box. With a numeric duration and a ticked
    ''' start date, it sets the end date to the start plus that many months and ticks it,
    ''' overwriting an end date typed by hand. AddMonths clamps to the month's length, so the 31st
    ''' plus 1 month gives the last day of the next month; "1.5" becomes 2 through VB's rounding
    ''' conversion to Integer.
    ''' </summary>
    Private Sub txtThoi_han_hop_dong_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtThoi_han_hop_dong.Leave, txtThoi_han_hop_dong.Enter
        Try
            If txtThoi_han_hop_dong.Text = "" Then Exit Sub
            If IsNumeric(txtThoi_han_hop_dong.Text) = False Then Exit Sub
            If dtpNgay_bat_dau_hop_dong.Checked = True Then
                dtpNgay_ket_thuc_hop_dong.Value = dtpNgay_bat_dau_hop_dong.Value.AddMonths(txtThoi_han_hop_dong.Text)
                dtpNgay_ket_thuc_hop_dong.Checked = True
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The Delete key empties the type box, and ValidForm then rejects it on Save.
    ''' </summary>
    Private Sub cmbLoai_hop_dong_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbLoai_hop_dong.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                ' Twice, as Clear_value_control: Mono's bound combo cleared from an item other than its first shows its first.
                cmbLoai_hop_dong.SelectedIndex = -1
                cmbLoai_hop_dong.SelectedIndex = -1
                cmbLoai_hop_dong.Text = ""
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub HopDong_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Same body as grdViewHopDong_CurrentCellChanged, so one row change may fill the controls more
    ''' than once; each run shows the same row.
    ''' </summary>
    Private Sub grdViewHopDong_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewHopDong.SelectionChanged
        Dim i As Integer = 0
        Dim view As DataView
        Dim objBienCheHopDong_ET As BienCheHopDong
        Try
            If add = False And edit = False Then
                If grdViewHopDong IsNot Nothing AndAlso grdViewHopDong.CurrentRow IsNot Nothing Then
                    view = grdViewHopDong.DataSource()
                    i = 0
                    i = grdViewHopDong.CurrentRow.Index
                    If i >= 0 And i < view.Count Then
                        objBienCheHopDong_ET = New BienCheHopDong()
                        objBienCheHopDong_ET = Converting(view(i).Row)

                        cmbLoai_hop_dong.SelectedValue = objBienCheHopDong_ET.ID_loai_hop_dong
                        If objBienCheHopDong_ET.Ngay_bat_dau_hop_dong <> Nothing Then
                            dtpNgay_bat_dau_hop_dong.Value = objBienCheHopDong_ET.Ngay_bat_dau_hop_dong
                            dtpNgay_bat_dau_hop_dong.Checked = True
                        Else
                            dtpNgay_bat_dau_hop_dong.Checked = False
                        End If
                        If objBienCheHopDong_ET.Ngay_ket_thuc_hop_dong <> Nothing Then
                            dtpNgay_ket_thuc_hop_dong.Value = objBienCheHopDong_ET.Ngay_ket_thuc_hop_dong
                            dtpNgay_ket_thuc_hop_dong.Checked = True
                        Else
                            dtpNgay_ket_thuc_hop_dong.Checked = False
                        End If
                        If objBienCheHopDong_ET.Thoi_han_hop_dong = 0 Then
                            txtThoi_han_hop_dong.Text = ""
                        Else
                            txtThoi_han_hop_dong.Text = objBienCheHopDong_ET.Thoi_han_hop_dong
                        End If
                        txtSo_quyet_dinh_hop_dong.Text = objBienCheHopDong_ET.So_quyet_dinh_hop_dong
                        If objBienCheHopDong_ET.Ngay_quyet_dinh_hop_dong <> Nothing Then
                            dtpNgay_quyet_dinh_hop_dong.Value = objBienCheHopDong_ET.Ngay_quyet_dinh_hop_dong
                            dtpNgay_quyet_dinh_hop_dong.Checked = True
                        Else
                            dtpNgay_quyet_dinh_hop_dong.Checked = False
                        End If
                        txtCo_quan_quyet_dinh_hop_dong.Text = objBienCheHopDong_ET.Co_quan_quyet_dinh_hop_dong
                        chkHieu_luc_hop_dong.Checked = objBienCheHopDong_ET.Hieu_luc_hop_dong
                        txtGhi_chu_hop_dong.Text = objBienCheHopDong_ET.Ghi_chu_hop_dong
                        mID_bien_che_hop_dong = view(i)("ID_bien_che_hop_dong")
                        mSo_quyet_dinh_hop_dong = view(i)("So_quyet_dinh_hop_dong")
                    End If
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class

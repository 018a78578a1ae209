' Lets a user browse, add, edit, delete and export departments, each of which belongs to a unit
' and may have a parent department. The grid is bound to a DataView from the business layer, and
' moving its current cell copies that row into the detail controls and into mID_phong_ban. The add
' and edit flags, set by the Add and Edit buttons, tell Save whether to insert or update.
' VisibleCmd and EnableTextBox switch the form between a browsing state and an editing state, and
' Save or Cancel return it to browsing.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Public Class frmDanhSachPhongBan
    ''' <summary>
    ''' Only one of add and edit is set at a time. Save uses them to choose between insert and
    ''' update, and Save and Cancel clear both.
    ''' </summary>
    Dim add As Boolean = False
    Dim edit As Boolean = False
    Dim loaded As Boolean = False
    ''' <summary>
    ''' Holds the ID of the grid's current row, set in grdViewPhongban_CurrentCellChanged. Update
    ''' and delete act on this ID, not on the text boxes.
    ''' </summary>
    Dim mID_phong_ban As Integer = 0
    ''' <summary>
    ''' Fills the unit combo and the parent-department combo from their tables. The combos' values
    ''' are those ID columns, which the grid handler and Save depend on.
    ''' </summary>
    Private Sub Load_danh_muc()
        Try
            'Đơn vị
            mdlCommon.Danh_muc(cmbDon_vi, "hrDonVi", "ID_don_vi", "Ten_don_vi")
            mdlCommon.Danh_muc(cmbPhong_ban_cha, "hrPhongBan", "ID_phong_ban", "Ten_phong_ban")
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub FormatDataGridView()
        mdlCommon.SetUpDataGridView(grdViewPhongban)
        grdViewPhongban.AllowUserToOrderColumns = False
        grdViewPhongban.AllowUserToAddRows = False
    End Sub


    ''' <summary>
    ''' Checks every required box before returning, so each empty one gets its own error icon.
    ''' lnControl keeps the first empty box: if both are empty, focus goes to the code box.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim lnControl As Control = Nothing
        If Not ErrorProvider1 Is Nothing Then ErrorProvider1.Dispose()

        If txtMa_phong_ban.Text = "" Then
            mdlCommon.SetErrPro(txtMa_phong_ban, ErrorProvider1, "Bạn hãy nhập mã phòng ban !", ErrorIconAlignment.MiddleLeft)
            If lnControl Is Nothing Then lnControl = txtMa_phong_ban
        End If
        If txtTen_phong_ban.Text = "" Then
            mdlCommon.SetErrPro(txtTen_phong_ban, ErrorProvider1, "Bạn hãy nhập Tên phòng ban !", ErrorIconAlignment.MiddleLeft)
            If lnControl Is Nothing Then lnControl = txtTen_phong_ban
        End If

        ' An empty branch with Else: True is returned only when no required box was empty.
        If Not lnControl Is Nothing Then
        Else
            Return True
        End If
        Beep()
        mdlMsg.Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        ' Sets the return value without leaving, so focus still moves to the first bad box after
        ' the message.
        ValidForm = False
        lnControl.Focus()
    End Function

    ''' <summary>
    ''' True is browsing, with Add, Edit, Delete and Close shown. False is editing, with only Save
    ''' and Cancel shown, so the user cannot start another action mid-edit.
    ''' </summary>
    Private Sub VisibleCmd(ByVal status As Boolean)
        cmdAdd.Visible = status
        cmdEdit.Visible = status
        cmdDelete.Visible = status
        cmdClose.Visible = status
        cmdSave.Visible = Not status
        cmdCancel.Visible = Not status

    End Sub
    Private Sub EnableTextBox(ByVal status As Boolean)
        txtEmail.Enabled = status
        txtGhi_chu.Enabled = status
        txtMa_phong_ban.Enabled = status
        txtSo_dien_thoai.Enabled = status
        txtSo_fax.Enabled = status
        txtTen_phong_ban.Enabled = status
        chkHien_thi.Enabled = status
    End Sub

    Private Sub Load_DanhSach_PhongBan()
        Dim blThaoTac As New PhongBan_BLL
        grdViewPhongban.DataSource = blThaoTac.Load_DonViPhongBan_List().DefaultView
    End Sub


    ''' <summary>
    ''' The combos are filled before the grid is bound. Binding sets a current cell, and the
    ''' selection handler then needs the combo items to exist so it can select the row's unit and
    ''' parent.
    ''' </summary>
    Private Sub frmDM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Load_danh_muc()
            mdlCommon.SetUpDataGridView(grdViewPhongban)
            Call VisibleCmd(True)
            loaded = True
            Call Load_DanhSach_PhongBan()
            ' Comes after VisibleCmd(True), so that first call does not overwrite what this call
            ' sets on the same buttons.
            mdlCommon.SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmDM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        ' A 90-degree angle runs the gradient from top to bottom, from gBgColor1 to gBgColor2. The
        ' brush is created and disposed on every paint.
        Dim fillBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, mdlCommon.gBgColor1, mdlCommon.gBgColor2, 90.0F)
        e.Graphics.FillRectangle(fillBrush, 0, 0, Me.Width, Me.Height)
        fillBrush.Dispose()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub cmdAdd_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' Only the group box values are cleared. mID_phong_ban keeps the last selected ID, but
        ' inserts do not use it.
        mdlCommon.Clear_value_control(GroupBox1)
        Call EnableTextBox(True)
        Call VisibleCmd(False)
        add = True
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Call EnableTextBox(False)
        Call VisibleCmd(True)
        add = False
        edit = False
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Call EnableTextBox(True)
        Call VisibleCmd(False)
        edit = True
    End Sub


    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If Not ValidForm() Then Exit Sub
            Dim blThaoTac As New PhongBan_BLL
            Dim objPhongBan As New PhongBan
            objPhongBan.Email_phong_ban = txtEmail.Text
            objPhongBan.Fax_phong_ban = txtSo_fax.Text
            objPhongBan.Ghi_chu_phong_ban = txtGhi_chu.Text
            ' CInt of an empty combo's SelectedValue (Nothing) gives 0. That is the ID stored when
            ' no unit or parent is chosen.
            objPhongBan.ID_don_vi = CInt(cmbDon_vi.SelectedValue)
            objPhongBan.ID_phong_ban_cha = CInt(cmbPhong_ban_cha.SelectedValue)
            objPhongBan.Ma_phong_ban = txtMa_phong_ban.Text
            objPhongBan.So_dien_thoai_phong_ban = txtSo_dien_thoai.Text
            objPhongBan.Ten_phong_ban = txtTen_phong_ban.Text
            objPhongBan.Ten_phong_ban_viet_tat = txtTen_phong_ban.Text
            objPhongBan.Hien_thi = chkHien_thi.Checked
            If (add) Then
                ' A blank code or an existing code both lead to the "already exists" message. In
                ' either case the form stays in editing mode.
                If objPhongBan.Ma_phong_ban <> "" AndAlso Not blThaoTac.CheckExist_MaPhongBan(objPhongBan.Ma_phong_ban, 0) Then
                    Dim result As Integer = 0
                    result = blThaoTac.Insert_PhongBan(objPhongBan)
                    ' A positive result is taken as the new department's ID. Its string is
                    ' appended to the user's comma list only when that list is non-empty: for
                    ' example, "3,5" with result 12 becomes "3,5,12".
                    If result > 0 AndAlso mdlCommon.gobjUser.ID_phong_ban_access_list <> "" Then
                        mdlCommon.gobjUser.ID_phong_ban_access_list &= "," & CStr(result)
                    End If
                Else
                    mdlMsg.Thongbao("Mã phòng ban đã tồn tại !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
            ElseIf (edit) Then
                ' Updates the row whose ID was last selected in the grid.
                blThaoTac.Update_PhongBan(objPhongBan, mID_phong_ban)
            End If
            mdlMsg.Thongbao("Bạn đã cập nhật thành công phòng ban !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Call EnableTextBox(False)
            Call VisibleCmd(True)
            edit = False
            add = False
            ' Reloading rebinds the grid, so the current cell resets and the detail controls are
            ' refilled from the reloaded list.
            Call Load_DanhSach_PhongBan()
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub grdViewPhongban_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewPhongban.CurrentCellChanged
        Try
            If grdViewPhongban.CurrentRow Is Nothing Then Exit Sub
            ' The grid is bound to this view, so the grid row index is also the view index. This
            ' still holds after a header-click sort, which sorts the view itself.
            Dim dgView As DataView = CType(grdViewPhongban.DataSource, DataView)
            Dim CurRow As Integer = grdViewPhongban.CurrentRow.Index
            If dgView Is Nothing Then
                Exit Sub
            End If
            mID_phong_ban = CInt(dgView(CurRow)("ID_phong_ban"))
            txtEmail.Text = dgView(CurRow)("Email_phong_ban").ToString()
            txtGhi_chu.Text = dgView(CurRow)("Ghi_chu_phong_ban").ToString()
            txtMa_phong_ban.Text = dgView(CurRow)("Ma_phong_ban").ToString()
            txtSo_dien_thoai.Text = dgView(CurRow)("So_dien_thoai_phong_ban").ToString()
            txtSo_fax.Text = dgView(CurRow)("Fax_phong_ban").ToString()
            txtTen_phong_ban.Text = dgView(CurRow)("Ten_phong_ban").ToString()
            ' Mono's combo cleared from an item other than its first shows its first item; cleared from there, it
            ' stays empty when no item holds the unit or the parent (0 or NULL), as .NET's does.
            cmbDon_vi.SelectedIndex = -1
            ' Matches against the unit combo's value member, ID_don_vi, which Load_danh_muc set.
            cmbDon_vi.SelectedValue = dgView(CurRow)("ID_don_vi")
            cmbPhong_ban_cha.SelectedIndex = -1
            cmbPhong_ban_cha.SelectedValue = dgView(CurRow)("ID_phong_ban_cha")
            chkHien_thi.Checked = CBool(dgView(CurRow)("Hien_thi"))
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub cmdClose_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If mdlMsg.Thongbao("Bạn có muốn xóa phòng ban không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then Exit Sub
            Dim blThaoTac As New PhongBan_BLL()
            ' A result of zero or less counts as a refused delete. The list is then left as it
            ' was.
            If blThaoTac.Delete_PhongBan(mID_phong_ban) <= 0 Then
                mdlMsg.Thongbao("Bạn không thể xóa đơn vị !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Call Load_DanhSach_PhongBan()
            mdlMsg.Thongbao("Bạn đã xóa thành công phòng ban !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdAddDonVi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddDonVi.Click
        Dim frm As New frmDanhSachDonVi()
        frm.StartPosition = FormStartPosition.CenterScreen
        ' Opened modeless, so this form stays usable while units are being edited.
        frm.Show()
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            ' A grid is unbound only if the load in frmDM_Load failed, since the first load always
            ' sets DataSource.
            If (Me.grdViewPhongban.DataSource Is Nothing) Then
                mdlMsg.Thongbao("Không có dữ liệu !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim objExportToExcel As GarviLin.UniLibrary.ExportToExcel = New GarviLin.UniLibrary.ExportToExcel()
            ' Exports from the grid itself, so only the columns and rows the grid shows, in its
            ' current order, reach the sheet.
            objExportToExcel.ExportFromDataGridViewToExcel(Me.grdViewPhongban, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class

' Drives a WinForms screen that lists the KyLuat records for one ID_can_bo, shows the clicked row
' in the GroupBox1 fields, and adds, edits or deletes records through KyLuat_BLL.
' Load_QuaTrinhKyLuat must run first: it stores mID_can_bo, fills the two combo boxes, binds a
' DataView sorted by Ngay_QD_ky_luat to the grid and loads the file-upload control. The Add and
' Edit flags form a small mode switch: cmdAdd or cmdEdit sets one, cmdSave reads it to choose
' insert or update, and cmdSave or cmdCancel clears both. While either flag is set, the grid
' handler leaves the fields alone, so typed values survive. mID_ky_luat and mSo_quyet_dinh carry
' the row last shown into cmdEdit, cmdSave and cmdDelete.
Imports System.Windows.Forms
Imports GarviLin.UniLibrary.mdlCommon
Imports GarviLin.UniLibrary.mdlMsg
Imports GarviLin.Entity
Imports GarviLin.BLL.Business
Imports System.Data

Public Class QuaTrinhKyLuat
#Region " Declare variables "
    ''' <summary>
    ''' Key of the owner whose records are listed; 0 until Load_QuaTrinhKyLuat runs, and cmdSave
    ''' refuses to save while it is 0 or less.
    ''' </summary>
    Private mID_can_bo As Integer = 0
    ''' <summary>
    ''' Key of the row last copied into the fields by the grid handler; 0 means no row. It is reset
    ''' when the owner changes, when that row is deleted and after an insert.
    ''' </summary>
    Private mID_ky_luat As Integer = 0
    ''' <summary>
    ''' Set only by cmdAdd; cmdSave inserts when it is True. It is never True together with Edit.
    ''' </summary>
    Private Add As Boolean = False
    ''' <summary>
    ''' Set only by cmdEdit; cmdSave updates the row mID_ky_luat when it is True.
    ''' </summary>
    Private Edit As Boolean = False
    ''' <summary>
    ''' So_QD_ky_luat of the row last shown, kept so an edit can tell whether that value was changed
    ''' and needs the duplicate check.
    ''' </summary>
    Private mSo_quyet_dinh As String = ""
#End Region
#Region "Private Sub"
    Private Sub Load_danh_muc()
        ' load combox
        mdlDanhMuc.Danh_muc(cmbCap_ky_luat, "hrCapKhenThuongKyLuat", "ID_cap_khen_thuong_ky_luat", "Ten_cap_khen_thuong_ky_luat")
        mdlDanhMuc.Danh_muc(cmbHinh_thuc_ky_luat, "hrHinhThucKyLuat", "Id_hinh_thuc_ky_luat", "Hinh_thuc_ky_luat")
    End Sub
    ''' <summary>
    ''' Loads one owner's records into the grid. cmdSave also calls it to refresh the grid after a
    ''' write. Any failure is shown in a message box rather than raised to the caller.
    ''' </summary>
    Public Sub Load_QuaTrinhKyLuat(ByVal ID_can_bo As Integer)
        Try
            Dim dtb As New DataTable
            Dim clsKL As New KyLuat_BLL

            ' Fields start locked; only cmdAdd or cmdEdit unlock them.
            Enable_control(GroupBox1, False)

            SetUpDataGridView(grdViewQuaTrinhKyLuat)
            ' Load combles
            If ID_can_bo <> mID_can_bo Then mID_ky_luat = 0
            ' The comparison just above uses the old mID_can_bo, so it must come before this
            ' assignment: switching to another owner drops the selected row id, while reloading
            ' the same owner, as cmdSave does, keeps it.
            mID_can_bo = ID_can_bo
            Load_danh_muc()

            dtb = clsKL.Load_KyLuat_List(ID_can_bo)
            Dim dtv As DataView = dtb.DefaultView
            ' Sorting the DefaultView orders the grid by Ngay_QD_ky_luat ascending without
            ' changing the DataTable; cmdDelete and chkAll later read this same DataView back from
            ' DataSource.
            dtv.Sort = "Ngay_QD_ky_luat"
            ' Assigning DataSource raises DataSourceChanged, which the grid handler also handles,
            ' so the current row is copied into the fields here. When called from cmdSave the
            ' flags are still set at this point, so the handler exits and the fields keep the
            ' saved values.
            grdViewQuaTrinhKyLuat.DataSource = dtv
            lblTong_so.Text = dtb.DefaultView.Count
            lblThong_tin_nhan_su.Text = gThong_tin_nhan_su

            'Load du lieu file Files up Document
            FileUploadDocument1.mUpLoad_Hoso = True
            FileUploadDocument1.mID_can_bo = mID_can_bo
            ' The upload control gets the same owner id and the current user name, so its file
            ' list follows the owner shown in the grid.
            FileUploadDocument1.Load_FileUpload_CanBo(mID_can_bo, gobjUser.UserName)

            'Set properties for control
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' True shows Save and Cancel and hides Add, Edit and Delete for editing mode; False reverses
    ''' this, so only one of the two button sets is visible.
    ''' </summary>
    Private Sub Visible_Control(ByVal Status As Boolean)
        cmdSave.Visible = Status
        cmdCancel.Visible = Status
        cmdAdd.Visible = Not Status
        cmdEdit.Visible = Not Status
        cmdDelete.Visible = Not Status
    End Sub
    ''' <summary>
    ''' Checks the four required fields in order, marking each failing control with an error icon
    ''' but keeping only the first failure in Ctrl for focus. Example: an empty So_QD_ky_luat and an
    ''' unchecked date give two icons and focus on txtSo_QD_ky_luat. Returns True only when Ctrl
    ''' stays Nothing.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim Ctrl As Control = Nothing
        If ErrorProvider1 IsNot Nothing Then
            ErrorProvider1.Dispose()
        End If

        If txtSo_QD_ky_luat.Text = "" Then
            SetErrPro(txtSo_QD_ky_luat, ErrorProvider1, "Bạn phải nhập số quyết định !", ErrorIconAlignment.MiddleLeft)
            If Ctrl Is Nothing Then Ctrl = txtSo_QD_ky_luat
        End If

        ' SelectedValue is compared late-bound; a combo cleared with the Delete key has no
        ' SelectedValue, which compares as 0 and fails, as does any value of 0 or less.
        If cmbCap_ky_luat.SelectedValue <= 0 Then
            SetErrPro(cmbCap_ky_luat, ErrorProvider1, "Bạn phải chọn cấp kỷ luật !", ErrorIconAlignment.MiddleLeft)
            If Ctrl Is Nothing Then Ctrl = cmbCap_ky_luat
        End If
        ' The picker's check box records whether a date was entered; unchecked means no date.
        If dtpNgay_QD_ky_luat.Checked = False Then
            SetErrPro(dtpNgay_QD_ky_luat, ErrorProvider1, "Bạn phải nhập ngày quyết định kỷ luật !", ErrorIconAlignment.MiddleLeft)
            If Ctrl Is Nothing Then Ctrl = dtpNgay_QD_ky_luat
        End If

        If cmbHinh_thuc_ky_luat.SelectedValue <= 0 Then
            SetErrPro(cmbHinh_thuc_ky_luat, ErrorProvider1, "Bạn phải chọn hình thức kỷ luật !", ErrorIconAlignment.MiddleLeft)
            If Ctrl Is Nothing Then Ctrl = cmbHinh_thuc_ky_luat
        End If


        If Ctrl IsNot Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            Ctrl.Focus()
            Return False
        Else
            Return True
        End If

    End Function
    ''' <summary>
    ''' Copies one grid row into a KyLuat entity by turning each column into text first. Numeric and
    ''' date columns holding DBNull give an empty string, so their properties are left unset rather
    ''' than converted. Example: a row with Ngay_QD_ky_luat DBNull leaves that property untouched,
    ''' and the grid handler then treats Date.MinValue as no date. A missing column or an
    ''' unconvertible value throws to the caller.
    ''' </summary>
    Private Function Converting(ByVal drKyLuat As DataRow) As Entity.KyLuat
        Try
            Dim objKyLuat As New Entity.KyLuat
            If drKyLuat("ID_ky_luat").ToString <> "" Then objKyLuat.ID_ky_luat = CInt(drKyLuat("ID_ky_luat").ToString)
            If drKyLuat("ID_can_bo").ToString <> "" Then objKyLuat.ID_can_bo = CInt(drKyLuat("ID_can_bo").ToString)
            objKyLuat.So_QD_ky_luat = drKyLuat("So_QD_ky_luat").ToString
            If drKyLuat("Ngay_QD_ky_luat").ToString <> "" Then objKyLuat.Ngay_QD_ky_luat = CDate(drKyLuat("Ngay_QD_ky_luat").ToString)
            objKyLuat.Co_quan_QD_ky_luat = drKyLuat("Co_quan_QD_ky_luat").ToString
            objKyLuat.Nguoi_ky_QD_ky_luat = drKyLuat("Nguoi_ky_QD_ky_luat").ToString
            If drKyLuat("ID_cap_ky_luat").ToString <> "" Then objKyLuat.ID_cap_ky_luat = CInt(drKyLuat("ID_cap_ky_luat").ToString)
            If drKyLuat("ID_hinh_thuc_ky_luat").ToString <> "" Then objKyLuat.ID_hinh_thuc_ky_luat = CInt(drKyLuat("ID_hinh_thuc_ky_luat").ToString)
            objKyLuat.Ly_do_ky_luat = drKyLuat("Ly_do_ky_luat").ToString
            objKyLuat.Ghi_chu_ky_luat = drKyLuat("Ghi_chu_ky_luat").ToString
            objKyLuat.CreateUserName = drKyLuat("CreateUserName").ToString
            objKyLuat.ModifyUserName = drKyLuat("ModifyUserName").ToString
            If drKyLuat("CreateDate").ToString <> "" Then objKyLuat.CreateDate = CDate(drKyLuat("CreateDate").ToString)
            If drKyLuat("ModifyDate").ToString <> "" Then objKyLuat.ModifyDate = CDate(drKyLuat("ModifyDate").ToString)
            objKyLuat.Ten_cap_ky_luat = drKyLuat("Ten_cap_ky_luat").ToString
            objKyLuat.Ten_hinh_thuc_ky_luat = drKyLuat("Ten_hinh_thuc_ky_luat").ToString
            If drKyLuat("So_thang_khong_nang_luong").ToString <> "" Then objKyLuat.So_thang_khong_nang_luong = CInt(drKyLuat("So_thang_khong_nang_luong").ToString)
            Return objKyLuat
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region
#Region "cmd"
    ''' <summary>
    ''' Enters add mode; the fields are cleared so cmdSave builds the new record only from what the
    ''' user types.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Add = True
        Edit = False
        Visible_Control(True)
        Enable_control(GroupBox1, True)
        Clear_value_control(GroupBox1)
    End Sub
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' mID_ky_luat is set only when a row is shown in the fields, so 0 means nothing has been
        ' picked yet, or the row picked was deleted.
        If mID_ky_luat > 0 Then
            Add = False
            Edit = True
            Visible_Control(True)
            Enable_control(GroupBox1, True)
        Else
            Thongbao("Bạn chưa có thông tin nào để sửa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub
    ''' <summary>
    ''' Leaves either mode without saving; typed values stay in the locked fields until the next
    ''' grid click or reload refills them.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Visible_Control(False)
        Enable_control(GroupBox1, False)
        Add = False
        Edit = False
    End Sub
    ''' <summary>
    ''' Deletes every row whose Chon column is ticked, not the row shown in the fields.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            lblTong_so.Focus()
            Visible_Control(False)
            Enable_control(GroupBox1, False)
            Dim dtv As DataView
            dtv = grdViewQuaTrinhKyLuat.DataSource
            Dim i As Integer = 0
            Dim objKyLuat As New KyLuat_BLL
            Dim mDelete As Integer = 0

            ' Walks the view from the end because each DataRowView.Delete removes the row from the
            ' view and shifts later indexes. Example: with rows 1 and 2 of three ticked, going
            ' backward visits 2 then 1 and finds both; going forward would skip the row after each
            ' deletion.
            For i = dtv.Count - 1 To 0 Step -1
                If CBool(dtv.Item(i).Item("Chon")) = True Then
                    mDelete += 1
                    Dim strma As Integer = 0
                    strma = CInt(dtv.Item(i).Item("ID_ky_luat"))
                    objKyLuat.Delete_KyLuat(strma)
                    ' The database row is removed before the view row; if the row shown in the
                    ' fields is among them, its id is dropped so cmdEdit refuses to edit it.
                    If strma = mID_ky_luat Then mID_ky_luat = 0
                    dtv.Item(i).Delete()
                End If
            Next

            ' mDelete counts the ticked rows and picks between the success message and the
            ' nothing-ticked message.
            If mDelete > 0 Then
                Thongbao("Bạn đã xóa thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn chưa chọn bản ghi nào để xóa!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

            grdViewQuaTrinhKyLuat.DataSource = dtv
            ' Counted after deletion, since deleted rows drop out of the view.
            lblTong_so.Text = dtv.Count
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a KyLuat from the fields, inserts or updates depending on which flag is set, then
    ''' reloads the grid. A missing owner or a failed validation exits early with the flags still
    ''' set, so the user stays in editing mode to correct the fields; the flags are cleared only
    ''' when the Try block runs to its end.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try

            If mID_can_bo <= 0 Then
                Thongbao("Bạn phải chọn cán bộ!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            Else
                If Not CheckInputData() Then
                    Exit Sub
                Else
                    Dim objKyLuat As New Entity.KyLuat
                    Dim objKyLuatBLL As New KyLuat_BLL
                    objKyLuat.ID_can_bo = mID_can_bo
                    objKyLuat.So_QD_ky_luat = txtSo_QD_ky_luat.Text.Trim
                    If dtpNgay_QD_ky_luat.Checked = True Then
                        objKyLuat.Ngay_QD_ky_luat = dtpNgay_QD_ky_luat.Value.Date
                    End If
                    objKyLuat.Nguoi_ky_QD_ky_luat = txtNguoi_ky_QD_ky_luat.Text.Trim
                    objKyLuat.Co_quan_QD_ky_luat = txtCo_quan_QD_ky_luat.Text.Trim
                    If cmbCap_ky_luat.SelectedValue > 0 Then
                        objKyLuat.ID_cap_ky_luat = cmbCap_ky_luat.SelectedValue
                    End If
                    If cmbHinh_thuc_ky_luat.SelectedValue > 0 Then
                        objKyLuat.ID_hinh_thuc_ky_luat = cmbHinh_thuc_ky_luat.SelectedValue
                    End If
                    objKyLuat.Ly_do_ky_luat = txtLy_do_ky_luat.Text.Trim
                    objKyLuat.Ghi_chu_ky_luat = txtGhi_chu_ky_luat.Text.Trim

                    ' The month count is not part of CheckInputData; text that is not numeric is
                    ' dropped and the property is left unset.
                    If txtSo_thang_khong_nang_luong.Text <> "" Then
                        If IsNumeric(txtSo_thang_khong_nang_luong.Text) Then
                            objKyLuat.So_thang_khong_nang_luong = CInt(txtSo_thang_khong_nang_luong.Text)
                        End If
                    End If

                    objKyLuat.CreateUserName = gobjUser.UserName
                    objKyLuat.ModifyUserName = gobjUser.UserName
                    If Add Then
                        ' The insert goes ahead only when CheckExist_hrKyLuat returns 0 for this
                        ' So_QD_ky_luat and owner. On a duplicate the message is shown, but the
                        ' code still falls through to the reload and leaves editing mode.
                        If objKyLuatBLL.CheckExist_hrKyLuat(objKyLuat.So_QD_ky_luat, objKyLuat.ID_can_bo) = 0 Then
                            objKyLuatBLL.Insert_KyLuat(objKyLuat)
                            ' The new row's key is not read back, so the id is reset and cmdEdit
                            ' refuses until a row is picked again; the reload below does not set
                            ' it because Add is still True.
                            mID_ky_luat = 0
                            Thongbao("Bạn đã thêm mới thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Else
                            Thongbao("Số quyết định đã tồn tại bạn phải nhập lại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        End If

                    ElseIf Edit Then
                        ' The duplicate check runs only when the value differs from
                        ' mSo_quyet_dinh, since an unchanged value would match the row itself.
                        ' Example: editing a row from A to A updates directly; changing A to B
                        ' checks B first.
                        If objKyLuat.So_QD_ky_luat <> "" And mSo_quyet_dinh <> objKyLuat.So_QD_ky_luat Then
                            If objKyLuatBLL.CheckExist_hrKyLuat(objKyLuat.So_QD_ky_luat, objKyLuat.ID_can_bo) = 0 Then
                                objKyLuat.ID_ky_luat = mID_ky_luat
                                objKyLuatBLL.Update_KyLuat(objKyLuat, mID_ky_luat)
                                Thongbao("Bạn đã chỉnh sửa thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            Else
                                Thongbao("Số quyết định đã tồn tại bạn phải nhập lại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            End If
                        Else
                            objKyLuat.ID_ky_luat = mID_ky_luat
                            objKyLuatBLL.Update_KyLuat(objKyLuat, mID_ky_luat)
                            Thongbao("Bạn đã chỉnh sửa thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        End If
                    End If

                    ' Refreshes the grid from the database on every path here, including the
                    ' duplicate paths that wrote nothing.
                    Load_QuaTrinhKyLuat(mID_can_bo)

                    'Khoa cac control
                    Visible_Control(False)
                End If

            End If
            Add = False
            Edit = False
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Handles both cell clicks and DataSourceChanged, copying the current row into the fields and
    ''' recording its id and So_QD_ky_luat for cmdEdit and cmdSave. The grid row index is used
    ''' directly as the DataView index.
    ''' </summary>
    Private Sub grdViewQuaTrinhKyLuat_CellClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewQuaTrinhKyLuat.CellClick, grdViewQuaTrinhKyLuat.DataSourceChanged
        Try
            If Add Or Edit Then
                Exit Sub
            Else
                If grdViewQuaTrinhKyLuat Is Nothing Then Exit Sub
                If grdViewQuaTrinhKyLuat.CurrentRow Is Nothing Then Exit Sub
                Dim dtv_KyLuat As DataView = grdViewQuaTrinhKyLuat.DataSource
                Dim index As Integer = 0
                index = grdViewQuaTrinhKyLuat.CurrentRow.Index

                If index < 0 Then Exit Sub
                Dim dtv_ky_luat As DataView = grdViewQuaTrinhKyLuat.DataSource
                Dim objKyLuat As New Entity.KyLuat
                objKyLuat = Converting(dtv_ky_luat.Item(index).Row)
                txtSo_QD_ky_luat.Text = objKyLuat.So_QD_ky_luat
                ' Date.MinValue stands for a missing date, so the picker is unchecked instead of
                ' showing that value.
                If objKyLuat.Ngay_QD_ky_luat <> Date.MinValue Then
                    dtpNgay_QD_ky_luat.Checked = True
                    dtpNgay_QD_ky_luat.Value = objKyLuat.Ngay_QD_ky_luat
                Else
                    dtpNgay_QD_ky_luat.Checked = False
                End If
                mID_ky_luat = objKyLuat.ID_ky_luat
                mSo_quyet_dinh = objKyLuat.So_QD_ky_luat
                txtNguoi_ky_QD_ky_luat.Text = objKyLuat.Nguoi_ky_QD_ky_luat
                txtCo_quan_QD_ky_luat.Text = objKyLuat.Co_quan_QD_ky_luat
                cmbCap_ky_luat.SelectedValue = objKyLuat.ID_cap_ky_luat
                cmbHinh_thuc_ky_luat.SelectedValue = objKyLuat.ID_hinh_thuc_ky_luat
                txtLy_do_ky_luat.Text = objKyLuat.Ly_do_ky_luat
                txtGhi_chu_ky_luat.Text = objKyLuat.Ghi_chu_ky_luat
                ' The integer is converted implicitly to text; an unset count therefore shows as
                ' 0.
                txtSo_thang_khong_nang_luong.Text = objKyLuat.So_thang_khong_nang_luong
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Exports the grid control as shown rather than the DataTable, through the library's
    ''' ExportToExcel.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            If grdViewQuaTrinhKyLuat.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim objExcel As New GarviLin.UniLibrary.ExportToExcel
            objExcel.ExportFromDataGridViewToExcel(grdViewQuaTrinhKyLuat, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Sets Chon on every row in the view to the check box state, so cmdDelete then deletes all
    ''' listed rows or none.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            If grdViewQuaTrinhKyLuat.DataSource Is Nothing Then Exit Sub
            Dim dtvKLuat As DataView = grdViewQuaTrinhKyLuat.DataSource
            Dim i As Integer
            For i = 0 To dtvKLuat.Count - 1
                dtvKLuat(i).Item("Chon") = chkAll.Checked
            Next
            grdViewQuaTrinhKyLuat.DataSource = dtvKLuat
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The Delete key clears the selection, which leaves SelectedValue empty so CheckInputData
    ''' treats the combo as not chosen.
    ''' </summary>
    Private Sub cmbCap_ky_luat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbCap_ky_luat.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                cmbCap_ky_luat.SelectedIndex = -1
                cmbCap_ky_luat.Text = ""
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbHinh_thuc_ky_luat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbHinh_thuc_ky_luat.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                cmbHinh_thuc_ky_luat.SelectedIndex = -1
                cmbHinh_thuc_ky_luat.Text = ""
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Nothing is loaded here; the grid stays empty until Load_QuaTrinhKyLuat is called.
    ''' </summary>
    Private Sub QuaTrinhKyLuat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

#End Region

End Class

' Edits one staff member's professional-training records in a grid-and-details form.
' Load_QuaTrinhDapTaoChuyenMon fetches the rows through DaoTaoChuyenMon_BLL, binds their
' DefaultView to the grid, and fills the lookup combos and the file-upload control. Picking a grid
' row runs Converting and copies the row into the fields inside GroupBox1, remembering its id. Add
' and Edit unlock those fields, and Save validates them with CheckInputData, inserts or updates,
' then reloads. The Add and Edit flags make the grid handler stand still, so typed input is not
' overwritten, while deletion acts on rows ticked in the "Chon" column.
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.DataTable
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Imports GarviLin.UniLibrary

Public Class QuaTrinhDaoTao

    ''' <summary>
    ''' Staff id whose records are shown; zero until the first load, and Save refuses to run while
    ''' it is not positive.
    ''' </summary>
    Private mID_can_bo As Integer = 0
    ''' <summary>
    ''' Id of the record last copied from the grid. Edit requires it to be positive, update uses it
    ''' as the key, and it returns to zero after an insert or when a different staff id is loaded.
    ''' </summary>
    Private mID_dao_tao_chuyen_mon As Integer = 0
    ''' <summary>
    ''' Add and Edit are never set together by this code. While either is true the grid handler
    ''' stops copying rows into the fields, and Save chooses insert or update by which one is set.
    ''' </summary>
    Private Add As Boolean = False
    Private Edit As Boolean = False

    ''' <summary>
    ''' Fills each combo from a lookup table, naming the table, the value column and the display
    ''' column; this runs on every load, not once.
    ''' </summary>
    Private Sub Load_danh_muc()
        Danh_muc(cmbTrinh_do_dao_tao, "hrTrinhDoDaoTao", "ID_trinh_do_dao_tao", "Trinh_do_dao_tao")
        Danh_muc(cmbQuoc_gia_dao_tao, "hrQuocGia", "ID_quoc_gia", "Ten_quoc_gia")
    End Sub


    Public Sub Load_QuaTrinhDapTaoChuyenMon(ByVal ID_can_bo As Integer)
        Try
            Dim dtDaoTaoChuyenMon As New DataTable
            Dim objDaoTaoChuyenMon As New DaoTaoChuyenMon_BLL
            ' Fields start locked on each load; only Add or Edit unlock them again.
            Enable_control(GroupBox1, False)
            SetUpDataGridView(grdViewQuaTrinhDaoTaoChuyenMon)
            ' Only a change of staff drops the remembered record id, so reloading the same staff
            ' keeps the id of the record being edited.
            If ID_can_bo <> mID_can_bo Then mID_dao_tao_chuyen_mon = 0
            mID_can_bo = ID_can_bo

            Load_danh_muc()

            dtDaoTaoChuyenMon = objDaoTaoChuyenMon.Load_DaoTaoChuyenMon_List(ID_can_bo)
            ' The DefaultView is bound rather than the table because the other handlers cast
            ' DataSource back to DataView. The bind also fires DataSourceChanged, which fills the
            ' fields from the current row when no entry mode is active.
            grdViewQuaTrinhDaoTaoChuyenMon.DataSource = dtDaoTaoChuyenMon.DefaultView
            ' Rows in the view; the integer becomes the label text by implicit conversion.
            lblTong_so.Text = dtDaoTaoChuyenMon.DefaultView.Count
            lblThong_tin_nhan_su.Text = gThong_tin_nhan_su
            FileUploadDocument1.mUpLoad_Hoso = True
            FileUploadDocument1.mID_can_bo = mID_can_bo
            FileUploadDocument1.Load_FileUpload_CanBo(mID_can_bo, gobjUser.UserName)
            Call SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Save and Cancel are shown exactly when Add, Edit and Delete are hidden: True means entry
    ''' mode, False means browsing.
    ''' </summary>
    Private Sub Visible_Control(ByVal Status As Boolean)
        cmdSave.Visible = Status
        cmdCancel.Visible = Status
        cmdAdd.Visible = Not (Status)
        cmdEdit.Visible = Not (Status)
        cmdDelete.Visible = Not (Status)
    End Sub

    ''' <summary>
    ''' Checks the three required inputs: end month-year, training level and specialisation. Each
    ''' failure gets an error icon, one message is shown, and focus moves to the first failing
    ''' control. Returns True only when nothing failed, otherwise False.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim objControl As Control = Nothing
        If Not ErrorProvider1 Is Nothing Then ErrorProvider1.Dispose()

        If txtDen_thang_nam_dao_tao.Text.Trim = "" Then
            SetErrPro(txtDen_thang_nam_dao_tao, ErrorProvider1, "Bạn phải nhập đến tháng năm đào tạo!", ErrorIconAlignment.MiddleLeft)
            ' objControl keeps only the first failure, so focus goes to the earliest control in
            ' check order, not the last.
            If objControl Is Nothing Then objControl = txtDen_thang_nam_dao_tao
        End If

        ' An empty selection gives SelectedValue Nothing, which the late-bound comparison treats
        ' as zero, so it fails here too.
        If cmbTrinh_do_dao_tao.SelectedValue <= 0 Then
            SetErrPro(cmbTrinh_do_dao_tao, ErrorProvider1, "Bạn phải chọn trình độ đào tạo !", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then objControl = cmbTrinh_do_dao_tao
        End If

        If txtChuyen_nganh_dao_tao.Text.Trim = "" Then
            SetErrPro(txtChuyen_nganh_dao_tao, ErrorProvider1, "Bạn phải nhập chuyên ngành đào tạo!", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then objControl = txtChuyen_nganh_dao_tao
        End If

        If objControl Is Nothing Then
            Return True
        Else
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            CheckInputData = False
            objControl.Focus()
        End If

    End Function

    ''' <summary>
    ''' Builds a DaoTaoChuyenMon from one data row. Text columns are copied as strings, with a null
    ''' cell giving an empty string. Id and date columns are assigned only when their text is
    ''' non-empty, converted implicitly, so a null id leaves the entity's default value in place.
    ''' Any exception goes to the caller's handler.
    ''' </summary>
    Private Function Converting(ByVal drDaoTaoChuyenMon As DataRow) As DaoTaoChuyenMon

        Try
            Dim objDaoTaoChuyenMon As New DaoTaoChuyenMon
            With objDaoTaoChuyenMon
                If drDaoTaoChuyenMon.Item("ID_dao_tao_chuyen_mon").ToString() <> "" Then .ID_dao_tao_chuyen_mon = drDaoTaoChuyenMon.Item("ID_dao_tao_chuyen_mon").ToString()
                If drDaoTaoChuyenMon.Item("ID_can_bo").ToString() <> "" Then .ID_can_bo = drDaoTaoChuyenMon.Item("ID_can_bo").ToString()
                .Tu_thang_nam_dao_tao = drDaoTaoChuyenMon.Item("Tu_thang_nam_dao_tao").ToString()
                .Den_thang_nam_dao_tao = drDaoTaoChuyenMon.Item("Den_thang_nam_dao_tao").ToString()
                .Ten_truong_dao_tao = drDaoTaoChuyenMon.Item("Ten_truong_dao_tao").ToString()
                If drDaoTaoChuyenMon.Item("ID_quoc_gia_dao_tao").ToString() <> "" Then .ID_quoc_gia_dao_tao = drDaoTaoChuyenMon.Item("ID_quoc_gia_dao_tao").ToString()
                .Chuyen_nganh_dao_tao = drDaoTaoChuyenMon.Item("Chuyen_nganh_dao_tao").ToString()
                .Hinh_thuc_dao_tao = drDaoTaoChuyenMon.Item("Hinh_thuc_dao_tao").ToString()
                If drDaoTaoChuyenMon.Item("ID_trinh_do_dao_tao").ToString() <> "" Then .ID_trinh_do_dao_tao = drDaoTaoChuyenMon.Item("ID_trinh_do_dao_tao").ToString()
                .Ghi_chu_dao_tao = drDaoTaoChuyenMon.Item("Ghi_chu_dao_tao").ToString()
                .CreateUserName = drDaoTaoChuyenMon.Item("CreateUserName").ToString()
                .ModifyUserName = drDaoTaoChuyenMon.Item("ModifyUserName").ToString()
                If drDaoTaoChuyenMon.Item("CreateDate").ToString() <> "" Then .CreateDate = drDaoTaoChuyenMon.Item("CreateDate").ToString()
                If drDaoTaoChuyenMon.Item("ModifyDate").ToString() <> "" Then .ModifyDate = drDaoTaoChuyenMon.Item("ModifyDate").ToString()
                .Xep_loai_dao_tao = drDaoTaoChuyenMon.Item("Xep_loai_dao_tao").ToString()
            End With
            Return objDaoTaoChuyenMon
        Catch ex As Exception

            Throw (ex)
        End Try
    End Function

    ''' <summary>
    ''' Writes the check box state into the "Chon" column of every row in the view, so Delete then
    ''' acts on all rows or none.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            If Me.grdViewQuaTrinhDaoTaoChuyenMon.DataSource Is Nothing Then
                Exit Sub
            End If

            Dim dtvData As DataView = CType(Me.grdViewQuaTrinhDaoTaoChuyenMon.DataSource, DataView)
            Dim intCount As Integer
            For intCount = 0 To dtvData.Count - 1
                ' The loaded data must contain a "Chon" column; without it the exception ends up
                ' as a message box.
                dtvData(intCount)("Chon") = chkAll.Checked
            Next
            Me.grdViewQuaTrinhDaoTaoChuyenMon.DataSource = dtvData

        Catch ex As Exception
            Thongbao(ex.Message(), MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Enters insert mode with blank, unlocked fields. The remembered record id is left unchanged,
    ''' because Save does not use it on insert.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Add = True
        Edit = False
        Visible_Control(True)
        Enable_control(GroupBox1, True)
        Clear_value_control(GroupBox1)
    End Sub

    ''' <summary>
    ''' Edit unlocks the values already filled by the last grid selection; with no selected record,
    ''' where the id is still zero, it only shows a message.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If mID_dao_tao_chuyen_mon > 0 Then
            Add = False
            Edit = True
            Visible_Control(True)
            Enable_control(GroupBox1, True)
        Else
            Thongbao("Bạn chưa có thông tin nào để sửa", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End If

    End Sub

    ''' <summary>
    ''' Leaves whatever was typed in the locked fields; the next row selection replaces it.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Visible_Control(False)
        Enable_control(GroupBox1, False)
        Add = False
        Edit = False
    End Sub

    ''' <summary>
    ''' Removes each ticked row, first from the database and then from the bound view, and finally
    ''' reports how many rows were affected.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

        Try
            lblTong_so.Focus()
            Visible_Control(False)
            Enable_control(GroupBox1, False)
            Dim objDaoTaoChuyenMon As New DaoTaoChuyenMon_BLL
            Dim dtvData As DataView = Me.grdViewQuaTrinhDaoTaoChuyenMon.DataSource
            Dim intDemcount As Integer = 0
            Dim intCount As Integer
            ' Walking from the end keeps the indices of rows not yet visited valid while Delete
            ' removes rows from the view. For example, with rows 0 to 2 and rows 0 and 2 ticked,
            ' row 2 goes first and row 0 is still at index 0.
            For intCount = dtvData.Count - 1 To 0 Step -1
                If dtvData(intCount)("Chon") Then
                    intDemcount = intDemcount + 1
                    Dim intID_dao_tao_chuyen_mon As Integer = 0
                    intID_dao_tao_chuyen_mon = dtvData(intCount)("ID_dao_tao_chuyen_mon")
                    ' If the database call throws, the loop stops: rows already deleted stay
                    ' deleted, and the message box shows the error instead of the success text.
                    objDaoTaoChuyenMon.Delete_DaoTaoChuyenMon(intID_dao_tao_chuyen_mon)
                    dtvData(intCount).Delete()
                End If
            Next
            If intDemcount > 0 Then
                Thongbao("Bạn đã xóa thành công!", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn chưa chọn bản ghi nào để xóa!", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            End If
            Me.grdViewQuaTrinhDaoTaoChuyenMon.DataSource = dtvData
            ' Deleted rows drop out of the view's count, so the total shrinks by the number
            ' removed.
            lblTong_so.Text = dtvData.Count()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on clicks and on data source changes, so every new bind also fills the fields from the
    ''' current row. It is skipped in Add or Edit mode so that input is not overwritten.
    ''' </summary>
    Private Sub grdViewQuaTrinhDaoTaoChuyenMon_CellClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewQuaTrinhDaoTaoChuyenMon.CellClick, grdViewQuaTrinhDaoTaoChuyenMon.DataSourceChanged
        Try
            If Add = False And Edit = False Then
                If Not grdViewQuaTrinhDaoTaoChuyenMon Is Nothing AndAlso Not grdViewQuaTrinhDaoTaoChuyenMon.CurrentRow Is Nothing Then
                    Dim dtvData As DataView = Me.grdViewQuaTrinhDaoTaoChuyenMon.DataSource
                    Dim intRowIndex As Integer = 0
                    intRowIndex = grdViewQuaTrinhDaoTaoChuyenMon.CurrentRow.Index
                    If Not intRowIndex < 0 Then

                        Dim drv As DataView = grdViewQuaTrinhDaoTaoChuyenMon.DataSource
                        Dim objDaoTaoChuyenMon As New DaoTaoChuyenMon
                        ' The grid's row index is used directly on the DataView, which relies on
                        ' grid rows keeping the view's order.
                        objDaoTaoChuyenMon = Converting(drv.Item(intRowIndex).Row)
                        ' This id is the key used later by Edit and by the update in Save.
                        mID_dao_tao_chuyen_mon = objDaoTaoChuyenMon.ID_dao_tao_chuyen_mon
                        txtTu_thang_nam_dao_tao.Text = objDaoTaoChuyenMon.Tu_thang_nam_dao_tao
                        txtDen_thang_nam_dao_tao.Text = objDaoTaoChuyenMon.Den_thang_nam_dao_tao
                        txtTen_truong_dao_tao.Text = objDaoTaoChuyenMon.Ten_truong_dao_tao
                        txtChuyen_nganh_dao_tao.Text = objDaoTaoChuyenMon.Chuyen_nganh_dao_tao
                        ' Mono's combo given a country no item holds, from an item other than its first, shows its first: cleared first, it stays empty.
                        cmbQuoc_gia_dao_tao.SelectedIndex = -1
                        cmbQuoc_gia_dao_tao.SelectedValue = objDaoTaoChuyenMon.ID_quoc_gia_dao_tao
                        cmbTrinh_do_dao_tao.SelectedValue = objDaoTaoChuyenMon.ID_trinh_do_dao_tao
                        txtGhi_chu_dao_tao.Text = objDaoTaoChuyenMon.Ghi_chu_dao_tao
                        txtHinh_thuc_dao_tao.Text = objDaoTaoChuyenMon.Hinh_thuc_dao_tao
                        txtXep_loai_dao_tao.Text = objDaoTaoChuyenMon.Xep_loai_dao_tao
                    End If
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Builds an entity from the fields and inserts or updates it for the loaded staff member.
    ''' Combos supply ids only when the selection is positive, leaving the entity default otherwise.
    ''' Both user names are set to the current user in either mode.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If mID_can_bo > 0 Then
                If CheckInputData() Then
                    Dim objDaoTaoChuyenMon As New DaoTaoChuyenMon
                    Dim objDaoTaoChuyenMon_BLL As New DaoTaoChuyenMon_BLL
                    objDaoTaoChuyenMon.ID_can_bo = mID_can_bo
                    objDaoTaoChuyenMon.Tu_thang_nam_dao_tao = txtTu_thang_nam_dao_tao.Text.Trim
                    objDaoTaoChuyenMon.Den_thang_nam_dao_tao = txtDen_thang_nam_dao_tao.Text.Trim
                    objDaoTaoChuyenMon.Ten_truong_dao_tao = txtTen_truong_dao_tao.Text.Trim
                    ' No selection compares as zero here, so the country is simply left unset.
                    If cmbQuoc_gia_dao_tao.SelectedValue > 0 Then
                        objDaoTaoChuyenMon.ID_quoc_gia_dao_tao = cmbQuoc_gia_dao_tao.SelectedValue
                    End If
                    objDaoTaoChuyenMon.Chuyen_nganh_dao_tao = txtChuyen_nganh_dao_tao.Text.Trim
                    objDaoTaoChuyenMon.Hinh_thuc_dao_tao = txtHinh_thuc_dao_tao.Text.Trim
                    If cmbTrinh_do_dao_tao.SelectedValue > 0 Then
                        objDaoTaoChuyenMon.ID_trinh_do_dao_tao = cmbTrinh_do_dao_tao.SelectedValue
                    End If
                    objDaoTaoChuyenMon.Ghi_chu_dao_tao = txtGhi_chu_dao_tao.Text
                    objDaoTaoChuyenMon.Xep_loai_dao_tao = txtXep_loai_dao_tao.Text.Trim
                    objDaoTaoChuyenMon.CreateUserName = gobjUser.UserName
                    objDaoTaoChuyenMon.ModifyUserName = gobjUser.UserName
                    If Add = True Then
                        objDaoTaoChuyenMon_BLL.Insert_DaoTaoChuyenMon(objDaoTaoChuyenMon)
                        ' After an insert the id is reset, so Edit needs a fresh row selection.
                        mID_dao_tao_chuyen_mon = 0
                        Thongbao("Bạn đã thêm mới thành công!", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                    ElseIf Edit = True Then
                        objDaoTaoChuyenMon.ID_dao_tao_chuyen_mon = mID_dao_tao_chuyen_mon
                        objDaoTaoChuyenMon_BLL.Update_DaoTaoChuyenMon(objDaoTaoChuyenMon, mID_dao_tao_chuyen_mon)
                        Thongbao("Bạn đã chỉnh sửa thành công!", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                    End If

                    ' The reload runs while Add or Edit is still true, so its DataSourceChanged
                    ' call skips copying the current row; the flags are cleared only afterwards.
                    ' The reload also locks the fields again.
                    Load_QuaTrinhDapTaoChuyenMon(mID_can_bo)
                    Visible_Control(False)
                    Add = False
                    Edit = False
                End If
            Else
                Thongbao("Bạn phải chọn cán bộ!", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Exports the grid as displayed, after checking that something is bound.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            If grdViewQuaTrinhDaoTaoChuyenMon.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim dtgExport As New ExportToExcel
            dtgExport.ExportFromDataGridViewToExcel(grdViewQuaTrinhDaoTaoChuyenMon, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Delete clears the level selection; Save will then fail validation, since a training level is
    ''' required.
    ''' </summary>
    Private Sub cmbTrinh_do_dao_tao_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbTrinh_do_dao_tao.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                cmbTrinh_do_dao_tao.SelectedIndex = -1
                cmbTrinh_do_dao_tao.Text = ""

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Delete clears the country; unlike the level this is allowed, and Save then leaves the
    ''' country id unset.
    ''' </summary>
    Private Sub cmbQuoc_gia_dao_tao_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbQuoc_gia_dao_tao.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                cmbQuoc_gia_dao_tao.SelectedIndex = -1
                cmbQuoc_gia_dao_tao.Text = ""
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class

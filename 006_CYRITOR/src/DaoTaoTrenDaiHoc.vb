' Shows, adds, edits and deletes the records of one staff ID, read and written through
' CongTacSauDaiHoc_BLL and listed in a grid. Load_CongTacSauDaiHoc must run first, because it
' stores the ID that saving requires. Clicking a grid row, or rebinding the grid, copies that row
' into the edit controls through Converting and sets the selected record ID. Add and Edit switch
' the form into input mode. Save then checks the input, inserts or updates the record, reloads the
' list and returns to view mode. The fields mID_can_bo, mID_cong_tac_SDH, Add and Edit carry this
' state between handlers.
Imports GarviLin.Entity
Imports GarviLin.Entity.Entity
Imports GarviLin.BLL.Business
Imports GarviLin.Client
Imports GarviLin.UniLibrary

Public Class DaoTaoTrenDaiHoc
    ''' <summary>
    ''' Staff ID from the last Load_CongTacSauDaiHoc call. It stays 0 until a load happens, and
    ''' cmdSave_Click refuses to save while it is 0.
    ''' </summary>
    Dim mID_can_bo As Integer = 0
    ''' <summary>
    ''' ID of the record currently copied into the edit controls. It is set by the grid handler and
    ''' reset to 0 when a different staff ID is loaded, after an insert, and when that record is
    ''' deleted. cmdEdit_Click requires it to be above 0.
    ''' </summary>
    Dim mID_cong_tac_SDH As Integer = 0
    ''' <summary>
    ''' Add and Edit are never both True. While either is True, the grid handler leaves the controls
    ''' alone, and cmdSave_Click uses them to choose between insert and update.
    ''' </summary>
    Dim Add As Boolean = False
    Dim Edit As Boolean = False
    ''' <summary>
    ''' Disables the edit controls, fetches the list for ID_can_bo and binds it. Binding raises
    ''' DataSourceChanged, so in view mode the grid handler immediately copies the current row into
    ''' the controls.
    ''' </summary>
    Public Sub Load_CongTacSauDaiHoc(ByVal ID_can_bo As Integer)
        Try

            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
            Dim tbData As DataTable
            Dim BL_CongTacSauDaiHoc As New CongTacSauDaiHoc_BLL
            Enable_control(GroupBox1, False)

            SetUpDataGridView(grdViewDaoTaoTrenDaiHoc)

            ' The selection survives only a reload of the same staff ID. For example, loading ID 5
            ' after ID 7 resets it to 0, while reloading ID 7 keeps it.
            If ID_can_bo <> mID_can_bo Then mID_cong_tac_SDH = 0
            mID_can_bo = ID_can_bo

            tbData = BL_CongTacSauDaiHoc.Load_CongTacSauDaiHoc_List(ID_can_bo)

            grdViewDaoTaoTrenDaiHoc.DataSource = tbData.DefaultView
            ' Row count of the bound view, converted implicitly to text.
            lblTong_so.Text = tbData.DefaultView.Count

            lblThong_tin_nhan_su.Text = gThong_tin_nhan_su
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' True shows Save and Cancel and hides Add, Edit and Delete, while False does the reverse, so
    ''' the two button groups are never visible together.
    ''' </summary>
    Private Sub Visible_Control(ByVal Status As Boolean)
        cmdSave.Visible = Status
        cmdCancel.Visible = Status
        cmdAdd.Visible = Not Status
        cmdEdit.Visible = Not Status
        cmdDelete.Visible = Not Status
    End Sub
    ''' <summary>
    ''' Checks every required field rather than stopping at the first failure, so each bad control
    ''' gets its own error icon. Only the first failing control in check order receives focus.
    ''' Returns True only when no check failed.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim objControl As Control = Nothing
        If ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()
        If txtTen_hoc_vien.Text = "" Then
            SetErrPro(txtTen_hoc_vien, ErrorProvider1, "Bạn phải nhập tên học viên!", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then objControl = txtTen_hoc_vien
        End If
        If txtBac_dao_tao_hoc_vien.Text = "" Then
            SetErrPro(txtBac_dao_tao_hoc_vien, ErrorProvider1, "Bạn phải nhập bậc đào tạo!", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then objControl = txtBac_dao_tao_hoc_vien
        End If
        If txtTen_de_tai_hoc_vien.Text = "" Then
            SetErrPro(txtTen_de_tai_hoc_vien, ErrorProvider1, "Bạn phải nhập tên để tài!", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then objControl = txtTen_de_tai_hoc_vien
        End If
        If txtChuyen_nganh_hoc_vien.Text = "" Then
            SetErrPro(txtChuyen_nganh_hoc_vien, ErrorProvider1, "Bạn phải nhập chuyên ngành đào tạo!", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then objControl = txtChuyen_nganh_hoc_vien
        End If
        If txtChuc_danh_huong_dan.Text = "" Then
            SetErrPro(txtChuc_danh_huong_dan, ErrorProvider1, "Bạn phải nhập chức danh hướng dẫn!", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then objControl = txtChuc_danh_huong_dan
        End If

        ' Dates are compared only when both pickers are checked, and a range with either end
        ' unchecked passes. For example, from 10 March to 1 March fails on the end picker, while
        ' the same day on both passes because only a strictly later start fails.
        If dtpTu_ngay_cong_tac_SDH.Checked And dtpDen_ngay_cong_tac_SDH.Checked Then
            If dtpTu_ngay_cong_tac_SDH.Value.Date > dtpDen_ngay_cong_tac_SDH.Value.Date Then
                SetErrPro(dtpDen_ngay_cong_tac_SDH, ErrorProvider1, "Bạn phải nhập đến ngày lớn hơn từ ngày!", ErrorIconAlignment.MiddleLeft)
                If objControl Is Nothing Then objControl = dtpDen_ngay_cong_tac_SDH
            End If
        End If

        If objControl Is Nothing Then
            Return True
        Else
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            ' The failure result is set through the function name, while the success path uses
            ' Return True.
            CheckInputData = False
            objControl.Focus()
        End If
    End Function
    ''' <summary>
    ''' Turns a list row into an entity. For IDs and dates, columns whose text is empty, as DBNull
    ''' gives, are skipped, so the property keeps the entity's default. Text columns are copied
    ''' directly, so DBNull becomes "". Values are assigned from their string form through implicit
    ''' conversion, so date text is parsed with the current culture.
    ''' </summary>
    Private Function Converting(ByVal drCongTacSauDaiHoc As DataRow) As CongTacSauDaiHoc

        Try

            Converting = New CongTacSauDaiHoc

            If drCongTacSauDaiHoc("ID_cong_tac_SDH").ToString <> "" Then _
                Converting.ID_cong_tac_SDH = drCongTacSauDaiHoc("ID_cong_tac_SDH").ToString

            If drCongTacSauDaiHoc("ID_can_bo").ToString <> "" Then _
                Converting.ID_can_bo = drCongTacSauDaiHoc("ID_can_bo").ToString

            If drCongTacSauDaiHoc("Tu_ngay_cong_tac_SDH").ToString <> "" Then _
                Converting.Tu_ngay_cong_tac_SDH = drCongTacSauDaiHoc("Tu_ngay_cong_tac_SDH").ToString

            If drCongTacSauDaiHoc("Den_ngay_cong_tac_SDH").ToString <> "" Then _
                Converting.Den_ngay_cong_tac_SDH = drCongTacSauDaiHoc("Den_ngay_cong_tac_SDH").ToString

            Converting.Ten_hoc_vien = drCongTacSauDaiHoc("Ten_hoc_vien").ToString
            Converting.Bac_dao_tao_hoc_vien = drCongTacSauDaiHoc("Bac_dao_tao_hoc_vien").ToString
            Converting.Ten_de_tai_hoc_vien = drCongTacSauDaiHoc("Ten_de_tai_hoc_vien").ToString
            Converting.Chuyen_nganh_hoc_vien = drCongTacSauDaiHoc("Chuyen_nganh_hoc_vien").ToString
            Converting.Chuc_danh_huong_dan = drCongTacSauDaiHoc("Chuc_danh_huong_dan").ToString
            Converting.Co_so_dao_tao_SDH = drCongTacSauDaiHoc("Co_so_dao_tao_SDH").ToString

            If drCongTacSauDaiHoc("Ngay_bao_ve_hoc_vien").ToString <> "" Then _
                Converting.Ngay_bao_ve_hoc_vien = drCongTacSauDaiHoc("Ngay_bao_ve_hoc_vien").ToString

            Converting.Ghi_chu_cong_tac_SDH = drCongTacSauDaiHoc("Ghi_chu_cong_tac_SDH").ToString

            Converting.CreateUserName = drCongTacSauDaiHoc("CreateUserName").ToString
            Converting.ModifyUserName = drCongTacSauDaiHoc("ModifyUserName").ToString

            If drCongTacSauDaiHoc("CreateDate").ToString <> "" Then _
                Converting.CreateDate = drCongTacSauDaiHoc("CreateDate").ToString

            If drCongTacSauDaiHoc("ModifyDate").ToString <> "" Then _
                Converting.ModifyDate = drCongTacSauDaiHoc("ModifyDate").ToString

        Catch ex As Exception
            ' Errors pass to the caller; the grid handler catches them and shows the message.
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Clears and enables the controls for a new record. mID_cong_tac_SDH is left as it is because
    ''' an insert does not use it.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Add = True : Edit = False
        Visible_Control(True)
        Enable_control(GroupBox1, True)
        Clear_value_control(GroupBox1)
    End Sub
    ''' <summary>
    ''' Edit mode needs a record already selected from the grid; the controls keep that record's
    ''' values for editing.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If mID_cong_tac_SDH > 0 Then
            Add = False : Edit = True
            Visible_Control(True)
            Enable_control(GroupBox1, True)
        Else
            Thongbao("Bạn chưa có thông tin nào để sửa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub
    ''' <summary>
    ''' Does not reload the record's values, so the controls keep whatever was typed until the next
    ''' grid click or rebind.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Visible_Control(False)
        Enable_control(GroupBox1, False)
        Add = False : Edit = False
    End Sub
    ''' <summary>
    ''' Exports the grid's current contents, refusing only when nothing has been bound yet.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            If grdViewDaoTaoTrenDaiHoc.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim _ExportExcel As New ExportToExcel()
            _ExportExcel.ExportFromDataGridViewToExcel(grdViewDaoTaoTrenDaiHoc, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the "Chon" column of every row in the view to the check box state, so the bound table
    ''' must have that column. Otherwise the exception message is shown.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            If grdViewDaoTaoTrenDaiHoc.DataSource Is Nothing Then Exit Sub
            Dim tbData As DataView = CType(grdViewDaoTaoTrenDaiHoc.DataSource, DataView)

            For i As Integer = 0 To tbData.Count - 1
                tbData(i)("Chon") = chkAll.Checked
            Next
            grdViewDaoTaoTrenDaiHoc.DataSource = tbData

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes every row whose "Chon" is True, both in the database and in the bound table.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try

            lblTong_so.Focus()
            Visible_Control(False)
            Enable_control(GroupBox1, False)

            Dim dem As Integer
            Dim _CongTacSauDaiHoc As New CongTacSauDaiHoc_BLL

            Dim _temp As DataView = CType(grdViewDaoTaoTrenDaiHoc.DataSource, DataView)
            ' Walks backward because a deleted row drops out of the view and shifts the rows after
            ' it up. For example, with rows 0 to 3 and rows 1 and 3 checked, row 3 goes first and
            ' row 1 is still at index 1 when reached.
            For i As Integer = _temp.Count - 1 To 0 Step -1
                ' CBool needs a Boolean in "Chon" for each row visited.
                If CBool(_temp(i)("Chon")) Then
                    dem += 1
                    Dim ID_cong_tac_SDH As Integer = 0
                    'theo doi xoa ID_cong_tac_SDH
                    ID_cong_tac_SDH = CInt(_temp(i)("ID_cong_tac_SDH"))
                    'Thực hiện xóa vào CSDL
                    _CongTacSauDaiHoc.Delete_CongTacSauDaiHoc(ID_cong_tac_SDH)
                    ' If the deleted record was the one loaded in the controls, the selection is
                    ' cleared so Edit cannot target a removed ID.
                    If ID_cong_tac_SDH = mID_cong_tac_SDH Then mID_cong_tac_SDH = 0
                    'Xóa trên talbe
                    _temp(i).Delete()
                End If
            Next
            ' dem counts the deleted rows, so 0 means nothing was checked and no database call was
            ' made.
            If dem > 0 Then
                Thongbao("Bạn đã xóa thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn chưa chọn bản ghi nào để xóa!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

            grdViewDaoTaoTrenDaiHoc.DataSource = _temp
            ' The view no longer counts deleted rows, so this shows how many remain.
            lblTong_so.Text = _temp.Count

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Needs a loaded staff ID and valid input. It builds a new entity from the controls, so
    ''' pickers left unchecked leave their dates unset. It then inserts or updates according to the
    ''' flags and reloads the list.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try

            If mID_can_bo > 0 Then
                If CheckInputData() Then
                    Dim _CongTacSauDaiHoc As New CongTacSauDaiHoc
                    Dim BL_CongTacSauDaiHoc As New CongTacSauDaiHoc_BLL

                    _CongTacSauDaiHoc.ID_can_bo = mID_can_bo
                    ' .Date removes the time part, so only the calendar day is stored.
                    If dtpTu_ngay_cong_tac_SDH.Checked Then _CongTacSauDaiHoc.Tu_ngay_cong_tac_SDH = dtpTu_ngay_cong_tac_SDH.Value.Date
                    If dtpDen_ngay_cong_tac_SDH.Checked Then _CongTacSauDaiHoc.Den_ngay_cong_tac_SDH = dtpDen_ngay_cong_tac_SDH.Value.Date
                    If dtpNgay_bao_ve_hoc_vien.Checked Then _CongTacSauDaiHoc.Ngay_bao_ve_hoc_vien = dtpNgay_bao_ve_hoc_vien.Value.Date

                    _CongTacSauDaiHoc.Ten_hoc_vien = txtTen_hoc_vien.Text
                    _CongTacSauDaiHoc.Chuyen_nganh_hoc_vien = txtChuyen_nganh_hoc_vien.Text
                    _CongTacSauDaiHoc.Ten_de_tai_hoc_vien = txtTen_de_tai_hoc_vien.Text
                    _CongTacSauDaiHoc.Bac_dao_tao_hoc_vien = txtBac_dao_tao_hoc_vien.Text
                    _CongTacSauDaiHoc.Chuc_danh_huong_dan = txtChuc_danh_huong_dan.Text
                    _CongTacSauDaiHoc.Co_so_dao_tao_SDH = txtCo_so_dao_tao_SDH.Text
                    _CongTacSauDaiHoc.Ghi_chu_cong_tac_SDH = txtGhi_chu_cong_tac_SDH.Text

                    ' The same user name fills both the creator and modifier fields on insert and
                    ' on update.
                    _CongTacSauDaiHoc.CreateUserName = gobjUser.UserName
                    _CongTacSauDaiHoc.ModifyUserName = gobjUser.UserName
                    If Add Then
                        BL_CongTacSauDaiHoc.Insert_CongTacSauDaiHoc(_CongTacSauDaiHoc)
                        ' The new record is not selected after the insert; the user must click it
                        ' before Edit will accept it.
                        mID_cong_tac_SDH = 0
                        Thongbao("Bạn đã thêm mới thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    ElseIf Edit Then
                        _CongTacSauDaiHoc.ID_cong_tac_SDH = mID_cong_tac_SDH
                        BL_CongTacSauDaiHoc.Update_CongTacSauDaiHoc(_CongTacSauDaiHoc, mID_cong_tac_SDH)
                        Thongbao("Bạn đã chỉnh sửa thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                    ' The reload runs while Add or Edit is still True, so the DataSourceChanged it
                    ' raises does not overwrite the controls. The reload also disables them again.
                    Load_CongTacSauDaiHoc(mID_can_bo)
                    Visible_Control(False)
                    Add = False : Edit = False
                End If
            Else
                Thongbao("Bạn phải chọn cán bộ!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Handles both a cell click and a rebind. It copies the current row into the controls only in
    ''' view mode, so a click during input does not discard typed values.
    ''' </summary>
    Private Sub grdViewDaoTaoTrenDaiHoc_CellClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdViewDaoTaoTrenDaiHoc.CellClick, grdViewDaoTaoTrenDaiHoc.DataSourceChanged
        Try

            If Not Add And Not Edit Then
                If grdViewDaoTaoTrenDaiHoc IsNot Nothing AndAlso _
                    grdViewDaoTaoTrenDaiHoc.CurrentRow IsNot Nothing Then
                    Dim _temp As DataView = CType(grdViewDaoTaoTrenDaiHoc.DataSource, DataView)
                    Dim rowIndex As Integer = 0
                    ' The grid row index is used directly as the position in the bound DataView.
                    ' This relies on the grid listing the view's rows in the view's own order.
                    rowIndex = grdViewDaoTaoTrenDaiHoc.CurrentRow.Index

                    If rowIndex >= 0 Then
                        Dim dtB As DataView = CType(grdViewDaoTaoTrenDaiHoc.DataSource, DataView)
                        Dim _CongTacSauDaiHoc As New CongTacSauDaiHoc
                        _CongTacSauDaiHoc = Me.Converting(dtB(rowIndex).Row)
                        ' Becomes the record that Edit updates and that Delete compares against.
                        mID_cong_tac_SDH = _CongTacSauDaiHoc.ID_cong_tac_SDH

                        ' Date.MinValue is treated as "no date". The picker is unchecked and its
                        ' Value is left unchanged.
                        If _CongTacSauDaiHoc.Tu_ngay_cong_tac_SDH <> Date.MinValue Then
                            dtpTu_ngay_cong_tac_SDH.Checked = True
                            dtpTu_ngay_cong_tac_SDH.Value = _CongTacSauDaiHoc.Tu_ngay_cong_tac_SDH
                        Else
                            dtpTu_ngay_cong_tac_SDH.Checked = False
                        End If

                        If _CongTacSauDaiHoc.Den_ngay_cong_tac_SDH <> Date.MinValue Then
                            dtpDen_ngay_cong_tac_SDH.Checked = True
                            dtpDen_ngay_cong_tac_SDH.Value = _CongTacSauDaiHoc.Den_ngay_cong_tac_SDH
                        Else
                            dtpDen_ngay_cong_tac_SDH.Checked = False
                        End If

                        If _CongTacSauDaiHoc.Ngay_bao_ve_hoc_vien <> Date.MinValue Then
                            dtpNgay_bao_ve_hoc_vien.Checked = True
                            dtpNgay_bao_ve_hoc_vien.Value = _CongTacSauDaiHoc.Ngay_bao_ve_hoc_vien
                        Else
                            dtpNgay_bao_ve_hoc_vien.Checked = False
                        End If

                        txtTen_hoc_vien.Text = _CongTacSauDaiHoc.Ten_hoc_vien
                        txtChuyen_nganh_hoc_vien.Text = _CongTacSauDaiHoc.Chuyen_nganh_hoc_vien
                        txtTen_de_tai_hoc_vien.Text = _CongTacSauDaiHoc.Ten_de_tai_hoc_vien
                        txtBac_dao_tao_hoc_vien.Text = _CongTacSauDaiHoc.Bac_dao_tao_hoc_vien
                        txtChuc_danh_huong_dan.Text = _CongTacSauDaiHoc.Chuc_danh_huong_dan
                        txtCo_so_dao_tao_SDH.Text = _CongTacSauDaiHoc.Co_so_dao_tao_SDH
                        txtGhi_chu_cong_tac_SDH.Text = _CongTacSauDaiHoc.Ghi_chu_cong_tac_SDH

                    End If
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class

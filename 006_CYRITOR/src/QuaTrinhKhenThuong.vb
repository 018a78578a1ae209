' A WinForms class that shows, adds, edits and deletes the per-person records that KhenThuong_BLL
' returns for one ID_can_bo. Load_QuaTrinhKhenThuong must run first: it stores mID_can_bo, fills
' the lookup combos, binds a date-sorted DataView to the grid and prepares the attachment control.
' Clicking a grid row copies that row into the input fields through Converting and remembers its
' id in mID_khen_thuong, which the Edit button needs. The Add and Edit flags drive a view mode and
' an input mode. Save validates with CheckInputData, inserts or updates through the BLL, and then
' reloads the grid.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity
Public Class QuaTrinhKhenThuong

#Region "Variable"
    ''' <summary>
    ''' Id whose records are on screen; only Load_QuaTrinhKhenThuong sets it, and Save refuses to
    ''' run while it is 0 or less.
    ''' </summary>
    Private mID_can_bo As Integer = 0
    ''' <summary>
    ''' Id of the record last copied from a grid row into the fields. Edit is allowed only when it
    ''' is above 0. It is reset to 0 when a different ID_can_bo is loaded and after an insert.
    ''' </summary>
    Private mID_khen_thuong As Integer = 0
    ''' <summary>
    ''' Add and Edit are never both True in the shown handlers. While either is True, grid clicks
    ''' and DataSourceChanged leave the input fields alone.
    ''' </summary>
    Private Add As Boolean = False
    Private Edit As Boolean = False
    ''' <summary>
    ''' Decision number as it was loaded from the selected row. On Save in edit mode, it is compared
    ''' with the typed value to decide whether the duplicate check must run.
    ''' </summary>
    Private mSo_quyet_dinh As String = ""
#End Region
#Region "Load"
    ''' <summary>
    ''' Fills both combos by passing Danh_muc a lookup table name, a value column and a display
    ''' column. Save and validation then read the ids through SelectedValue.
    ''' </summary>
    Private Sub Load_danh_muc()
        'Ham load cap khen thuong
        Danh_muc(cmbCap_khen_thuong, "hrCapKhenThuongKyLuat", "ID_cap_khen_thuong_ky_luat", "Ten_cap_khen_thuong_ky_luat")
        'Ham load hinh thuc khen thuong
        Danh_muc(cmbHinh_thuc_khen_thuong, "hrHinhThucKhenThuong", "Id_hinh_thuc_khen_thuong", "Hinh_thuc_khen_thuong")
    End Sub
    Public Sub Load_QuaTrinhKhenThuong(ByVal ID_can_bo As Integer)
        Try
            Dim dt As New DataTable
            Dim objKhenThuong_BLL As New GarviLin.BLL.Business.KhenThuong_BLL
            ' Fields stay read-only until Add or Edit enables the group box again.
            Enable_control(GroupBox1, False)
            SetUpDataGridView(grdViewQuaTrinhKhenThuong)
            ' The comparison must come before the assignment below. Reloading the same person, for
            ' example after an edit of record 5, keeps mID_khen_thuong at 5. Switching to another
            ' person clears it so that Edit cannot target a record of the previous person.
            If ID_can_bo <> mID_can_bo Then mID_khen_thuong = 0
            mID_can_bo = ID_can_bo
            'Ham load danh muc
            Load_danh_muc()
            'Ham load qua trinh khen thuong
            dt = objKhenThuong_BLL.Load_KhenThuong_List(ID_can_bo)
            Dim dv As DataView = dt.DefaultView
            ' The sort is set on the DataView that the grid shows. CellClick later indexes this
            ' same view with the grid's row index, so the grid's row order must stay equal to the
            ' view's order.
            dv.Sort = "Ngay_QD_khen_thuong"
            ' Assigning the DataSource raises DataSourceChanged, which runs the CellClick handler
            ' and fills the fields from the current row, unless Add or Edit is still True.
            grdViewQuaTrinhKhenThuong.DataSource = dv
            ' The integer count is converted implicitly to text for the label.
            lblTong_so.Text = dt.DefaultView.Count
            lblThong_tin_nhan_su.Text = gThong_tin_nhan_su
            '==================================================
            'File đinh kèm
            FileUploadDocument1.mUpLoad_Hoso = True
            FileUploadDocument1.mID_can_bo = mID_can_bo
            FileUploadDocument1.Load_FileUpload_CanBo(mID_can_bo, gobjUser.UserName)
            'Ham kiem tra quyen cua 1 form
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
        Catch ex As Exception
            ' Failures during loading are shown as a message and are not rethrown, so the caller
            ' continues with whatever was bound before the error.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region
#Region "Function"
    ''' <summary>
    ''' Status True means input mode: only Save and Cancel are shown. False restores Add, Edit and
    ''' Delete and hides Save and Cancel.
    ''' </summary>
    Private Sub Visible_Control(ByVal Status As Boolean)
        'Ham nay de khi an vao nut them, sua thi cac nut save, cancel se duoc hien len
        cmdSave.Visible = Status
        cmdCancel.Visible = Status
        cmdAdd.Visible = Not Status
        cmdEdit.Visible = Not Status
        cmdDelete.Visible = Not Status
    End Sub
    'Ham check_input
    Private Function CheckInputData() As Boolean
        ' Holds the first invalid control in check order. Later failures still get an error icon
        ' but do not replace it, so focus lands on the earliest problem.
        Dim ctrlErrorFocus As Control = Nothing
        If Not ErrorProvider1 Is Nothing Then
            ' Disposing the provider removes the icons left from the previous validation attempt
            ' before the checks run again.
            ErrorProvider1.Dispose()
        End If
        '--------------------------------------------------
        If txtSo_QD_khen_thuong.Text = "" Then
            SetErrPro(txtSo_QD_khen_thuong, ErrorProvider1, "Bạn phải nhập số quyết định !", ErrorIconAlignment.MiddleLeft)
            If ctrlErrorFocus Is Nothing Then ctrlErrorFocus = txtSo_QD_khen_thuong
        End If
        '-----------------------------------------------------
        If cmbCap_khen_thuong.SelectedValue <= 0 Then
            SetErrPro(cmbCap_khen_thuong, ErrorProvider1, "Bạn phải chọn cấp khen thưởng !", ErrorIconAlignment.MiddleLeft)
            If ctrlErrorFocus Is Nothing Then ctrlErrorFocus = cmbCap_khen_thuong
        End If
        '----------------------------------------------------------------------
        If dtpNgay_QD_khen_thuong.Checked = False Then
            SetErrPro(dtpNgay_QD_khen_thuong, ErrorProvider1, "Bạn phải nhập ngày quyết định khen thưởng !", ErrorIconAlignment.MiddleLeft)
            If ctrlErrorFocus Is Nothing Then ctrlErrorFocus = dtpNgay_QD_khen_thuong
        End If
        '--------------------------------------------------------------------------------------
        If cmbHinh_thuc_khen_thuong.SelectedValue <= 0 Then
            SetErrPro(cmbHinh_thuc_khen_thuong, ErrorProvider1, "Bạn phải chọn hình thức khen thưởng !", ErrorIconAlignment.MiddleLeft)
            If ctrlErrorFocus Is Nothing Then ctrlErrorFocus = cmbHinh_thuc_khen_thuong
        End If
        '-------------------------------------------------------------------------------
        If Not ctrlErrorFocus Is Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            CheckInputData = False
            ctrlErrorFocus.Focus()
            Exit Function
        End If
        CheckInputData = True
    End Function
    ''' <summary>
    ''' Maps one grid row to an entity. Numeric and date columns are assigned only when their text
    ''' is not empty, so a DBNull column leaves the entity default: 0 for ids and Nothing for dates.
    ''' Text columns are copied as is, and DBNull becomes "". Conversion errors go back to the
    ''' caller, which shows them.
    ''' </summary>
    Private Function Converting(ByVal drKhenThuong As DataRow) As Entity.KhenThuong
        Try
            Dim objKhenThuong As Entity.KhenThuong
            objKhenThuong = New Entity.KhenThuong
            If drKhenThuong.Item("ID_khen_thuong").ToString() <> "" Then
                objKhenThuong.ID_khen_thuong = CInt(drKhenThuong.Item("ID_khen_thuong").ToString())
            End If
            If drKhenThuong.Item("ID_can_bo").ToString <> "" Then
                objKhenThuong.ID_can_bo = CInt(drKhenThuong.Item("ID_can_bo").ToString)
            End If
            objKhenThuong.So_QD_khen_thuong = drKhenThuong.Item("So_QD_khen_thuong").ToString()
            If drKhenThuong.Item("Ngay_QD_khen_thuong").ToString() <> "" Then
                ' CDate parses the text form of the value, so the parse follows the current
                ' culture's date format.
                objKhenThuong.Ngay_QD_khen_thuong = CDate(drKhenThuong.Item("Ngay_QD_khen_thuong").ToString())
            End If
            objKhenThuong.Co_quan_QD_khen_thuong = drKhenThuong.Item("Co_quan_QD_khen_thuong").ToString()
            objKhenThuong.Nguoi_ky_QD_khen_thuong = drKhenThuong.Item("Nguoi_ky_QD_khen_thuong").ToString
            If drKhenThuong.Item("ID_cap_khen_thuong").ToString() <> "" Then
                objKhenThuong.ID_cap_khen_thuong = CInt(drKhenThuong.Item("ID_cap_khen_thuong").ToString())
            End If
            If drKhenThuong.Item("ID_hinh_thuc_khen_thuong").ToString() <> "" Then
                objKhenThuong.ID_hinh_thuc_khen_thuong = CInt(drKhenThuong.Item("ID_hinh_thuc_khen_thuong").ToString())
            End If
            objKhenThuong.Ly_do_khen_thuong = drKhenThuong.Item("Ly_do_khen_thuong").ToString()
            objKhenThuong.Ghi_chu_khen_thuong = drKhenThuong.Item("Ghi_chu_khen_thuong").ToString()
            objKhenThuong.CreateUserName = drKhenThuong.Item("CreateUserName").ToString()
            objKhenThuong.ModifyUserName = drKhenThuong.Item("ModifyUserName").ToString()
            If drKhenThuong.Item("CreateDate").ToString() <> "" Then
                objKhenThuong.CreateDate = CDate(drKhenThuong.Item("CreateDate").ToString())
            End If

            If drKhenThuong.Item("ModifyDate").ToString() <> "" Then
                objKhenThuong.ModifyDate = CDate(drKhenThuong.Item("ModifyDate").ToString())
            End If
            Return objKhenThuong

        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region

#Region "Sub events"
    'Add
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' Enters input mode for a new record. mID_khen_thuong is not changed here, and Save in Add
        ' mode does not use it.
        Add = True
        Edit = False
        Visible_Control(True)
        Enable_control(GroupBox1, True)

        ' Clearing runs after enabling, so the group starts empty for typing.
        Clear_value_control(GroupBox1)
    End Sub
    'Edit
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' The fields already hold the selected row's values from the grid handler, so edit mode
        ' only has to unlock them.
        If mID_khen_thuong > 0 Then
            Add = False
            Edit = True
            Visible_Control(True)
            Enable_control(GroupBox1, True)
        Else
            Thongbao("Bạn chưa có thông tin nào để sửa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub
    'Cancel
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        ' Cancel does not restore the previous values. The fields keep whatever was typed until
        ' the next grid click or rebind.
        Visible_Control(False)
        Enable_control(GroupBox1, False)
        Add = False
        Edit = False
    End Sub
    'Delete
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try

            lblTong_so.Focus()
            Visible_Control(False)
            Enable_control(GroupBox1, False)
            Dim objKhenThuong_BLL As New GarviLin.BLL.Business.KhenThuong_BLL
            Dim dv As DataView = CType(grdViewQuaTrinhKhenThuong.DataSource, DataView)
            Dim m As Integer = 0
            '------------------------------------
            For n As Integer = dv.Count - 1 To 0 Step -1
                ' Only rows whose Chon column is ticked are deleted, so the grid data must carry
                ' this boolean column.
                If dv.Item(n).Item("Chon") Then
                    m = m + 1
                    Dim ID_khen_thuong As Integer = 0
                    ID_khen_thuong = dv.Item(n).Item("ID_khen_thuong")
                    ' The database delete for each row happens before that row leaves the view. If
                    ' one delete throws, rows handled earlier are already gone and the loop stops
                    ' at the catch.
                    objKhenThuong_BLL.Delete_KhenThuong(ID_khen_thuong)
                    dv.Item(n).Delete()
                End If
            Next
            '-------------------------------------
            If m > 0 Then
                Thongbao("Bạn đã xóa thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn chưa chọn bản ghi nào để xóa!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
            grdViewQuaTrinhKhenThuong.DataSource = dv
            ' The label shows the view count after the deletions.
            lblTong_so.Text = dv.Count
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    'GridView
    Private Sub grdViewQuaTrinhKhenThuong_CellClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewQuaTrinhKhenThuong.CellClick, grdViewQuaTrinhKhenThuong.DataSourceChanged
        Try
            If Add = False And Edit = False Then
                If Not grdViewQuaTrinhKhenThuong Is Nothing Then
                    If Not grdViewQuaTrinhKhenThuong.CurrentRow Is Nothing Then
                        Dim dv As DataView = CType(grdViewQuaTrinhKhenThuong.DataSource, DataView)
                        Dim mRowIndex As Integer = 0
                        ' The grid row index is used as an index into the DataView, which relies
                        ' on both keeping the same order.
                        mRowIndex = grdViewQuaTrinhKhenThuong.CurrentRow.Index
                        If mRowIndex >= 0 Then
                            '--------------------------------------------------------------------
                            Dim dtvView As DataView = CType(grdViewQuaTrinhKhenThuong.DataSource, DataView)
                            Dim objKhenThuong As New Entity.KhenThuong
                            objKhenThuong = Converting(dtvView.Item(mRowIndex).Row)
                            '-------------------------------------------------------------------------
                            txtSo_QD_khen_thuong.Text = objKhenThuong.So_QD_khen_thuong
                            mSo_quyet_dinh = objKhenThuong.So_QD_khen_thuong
                            ' Nothing compared with a Date means the default date, which is what
                            ' Converting leaves when the column was empty. In that case the picker
                            ' is unchecked.
                            If objKhenThuong.Ngay_QD_khen_thuong <> Nothing Then
                                dtpNgay_QD_khen_thuong.Checked = True
                                dtpNgay_QD_khen_thuong.Value = objKhenThuong.Ngay_QD_khen_thuong
                            Else
                                dtpNgay_QD_khen_thuong.Checked = False
                            End If
                            ' Records the shown row as the target for Edit and Save.
                            mID_khen_thuong = objKhenThuong.ID_khen_thuong
                            txtNguoi_ky_QD_khen_thuong.Text = objKhenThuong.Nguoi_ky_QD_khen_thuong
                            txtCo_quan_QD_khen_thuong.Text = objKhenThuong.Co_quan_QD_khen_thuong
                            ' An id of 0 from an empty column matches no combo item.
                            cmbCap_khen_thuong.SelectedValue = objKhenThuong.ID_cap_khen_thuong
                            cmbHinh_thuc_khen_thuong.SelectedValue = objKhenThuong.ID_hinh_thuc_khen_thuong
                            txtLy_do_khen_thuong.Text = objKhenThuong.Ly_do_khen_thuong
                            txtGhi_chu_khen_thuong.Text = objKhenThuong.Ghi_chu_khen_thuong
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    'ChkAll
    Private Sub chkAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            If grdViewQuaTrinhKhenThuong.DataSource Is Nothing Then
                Exit Sub
            Else
                ' The DataSource is cast implicitly to a DataView, as the load code binds one.
                Dim dv As DataView = grdViewQuaTrinhKhenThuong.DataSource
                For m As Integer = 0 To dv.Count - 1
                    ' Sets the flag on every row currently in the view. Reassigning the DataSource
                    ' then raises DataSourceChanged again.
                    dv.Item(m).Item("Chon") = chkAll.Checked
                Next
                grdViewQuaTrinhKhenThuong.DataSource = dv
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    'Save
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Requires a prior Load_QuaTrinhKhenThuong with a positive id.
            If mID_can_bo > 0 Then
                '--------------------------------------------------------------
                If CheckInputData() Then
                    Dim objKhenThuong_Entity As New Entity.KhenThuong
                    Dim objKhenThuong_BLL As New GarviLin.BLL.Business.KhenThuong_BLL
                    objKhenThuong_Entity.ID_can_bo = mID_can_bo
                    objKhenThuong_Entity.So_QD_khen_thuong = txtSo_QD_khen_thuong.Text.Trim()
                    If dtpNgay_QD_khen_thuong.Checked = True Then
                        objKhenThuong_Entity.Ngay_QD_khen_thuong = dtpNgay_QD_khen_thuong.Value.Date
                    End If
                    objKhenThuong_Entity.Nguoi_ky_QD_khen_thuong = txtNguoi_ky_QD_khen_thuong.Text.Trim()
                    objKhenThuong_Entity.Co_quan_QD_khen_thuong = txtCo_quan_QD_khen_thuong.Text.Trim()
                    ' Repeats the validation's rule that an id of 0 or less means "none". In that
                    ' case the entity keeps its default.
                    If cmbCap_khen_thuong.SelectedValue > 0 Then
                        objKhenThuong_Entity.ID_cap_khen_thuong = CInt(cmbCap_khen_thuong.SelectedValue)
                    End If
                    If cmbHinh_thuc_khen_thuong.SelectedValue > 0 Then
                        objKhenThuong_Entity.ID_hinh_thuc_khen_thuong = CInt(cmbHinh_thuc_khen_thuong.SelectedValue)
                    End If
                    objKhenThuong_Entity.Ly_do_khen_thuong = txtLy_do_khen_thuong.Text.Trim()
                    objKhenThuong_Entity.Ghi_chu_khen_thuong = txtGhi_chu_khen_thuong.Text.Trim()
                    ' Both user names are set to the current user on insert and on update alike.
                    ' The BLL decides which of them is stored.
                    objKhenThuong_Entity.CreateUserName = gobjUser.UserName
                    objKhenThuong_Entity.ModifyUserName = gobjUser.UserName
                    '-----------------------------------------------------------------------
                    If Add = True Then
                        ' A decision number may appear only once per ID_can_bo. On a duplicate
                        ' nothing is inserted, but the form still reloads and leaves input mode
                        ' below.
                        If objKhenThuong_BLL.CheckExist_hrKhenThuong(objKhenThuong_Entity.So_QD_khen_thuong, objKhenThuong_Entity.ID_can_bo) = False Then
                            objKhenThuong_BLL.Insert_KhenThuong(objKhenThuong_Entity)
                            ' Reload runs while Add is still True, so the rebind does not pick a
                            ' row. The id stays 0, and the user must click a row before Edit
                            ' works.
                            mID_khen_thuong = 0
                            Thongbao("Bạn đã thêm mới thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Else
                            Thongbao("Số quyết định đã tồn tại bạn phải nhập lại", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        End If
                        '---------------------------------------------------
                    ElseIf Edit = True Then
                        '-------kiểm tra
                        If objKhenThuong_Entity.So_QD_khen_thuong <> "" And mSo_quyet_dinh <> objKhenThuong_Entity.So_QD_khen_thuong Then
                            If objKhenThuong_BLL.CheckExist_hrKhenThuong(objKhenThuong_Entity.So_QD_khen_thuong, objKhenThuong_Entity.ID_can_bo) = False Then
                                objKhenThuong_Entity.ID_khen_thuong = mID_khen_thuong
                                objKhenThuong_BLL.Update_KhenThuong(objKhenThuong_Entity, mID_khen_thuong)
                                Thongbao("Bạn đã chỉnh sửa thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            Else
                                Thongbao("Số quyết định đã tồn tại bạn phải nhập lại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            End If
                        Else
                            objKhenThuong_Entity.ID_khen_thuong = mID_khen_thuong
                            objKhenThuong_BLL.Update_KhenThuong(objKhenThuong_Entity, mID_khen_thuong)
                            Thongbao("Bạn đã chỉnh sửa thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        End If
                    End If
                    ' Reloading happens before Add and Edit are cleared, so the DataSourceChanged
                    ' raised by this reload does not overwrite the fields.
                    Load_QuaTrinhKhenThuong(mID_can_bo)
                    ' Input mode ends after any save attempt, including one rejected as a
                    ' duplicate.
                    Visible_Control(False)
                    Add = False
                    Edit = False
                End If
            Else
                Thongbao("Bạn phải chọn cán bộ!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    'Excel
    Private Sub cmdExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            ' Kiem tra neu chua tra xuong grid thi thoi
            If grdViewQuaTrinhKhenThuong.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            '-------------------------------------------------------------------------------------------------------------
            Dim objExportToExcel As New GarviLin.UniLibrary.ExportToExcel
            ' Exports the grid as it is displayed, so it follows the current sort and any unsaved
            ' Chon ticks.
            objExportToExcel.ExportFromDataGridViewToExcel(grdViewQuaTrinhKhenThuong, Nothing, 1, 1, "Times New Roman", 12)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Delete clears the combo selection and text, so its SelectedValue becomes empty and
    ''' CheckInputData then reports it as not chosen.
    ''' </summary>
    Private Sub cmbCap_khen_thuong_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Try
            If e.KeyCode = Keys.Delete Then
                cmbCap_khen_thuong.SelectedIndex = -1
                cmbCap_khen_thuong.Text = ""
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same behaviour as the other combo. Clearing it makes validation fail until a value is chosen
    ''' again.
    ''' </summary>
    Private Sub cmbHinh_thuc_khen_thuong_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Try
            If e.KeyCode = Keys.Delete Then
                cmbHinh_thuc_khen_thuong.SelectedIndex = -1
                cmbHinh_thuc_khen_thuong.Text = ""
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

End Class

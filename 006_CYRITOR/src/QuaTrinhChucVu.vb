' Shows one person's appointment history in a grid and lets the user add, edit or delete entries
' through BoNhiemChucVu_BLL. Load_QuaTrinhChucVu must run first: it stores the person ID, fills
' the lookup combos, binds a start-date-sorted DataView to the grid and sets up the upload
' control. Clicking a row, or rebinding the grid, copies that row into the group box and records
' its ID and decision number in fields that Edit and Save read later. The Add and Edit buttons set
' a mode flag and enable the group box. Save validates the input, runs the BLL duplicate checks,
' inserts or updates, then reloads the grid and leaves the mode.
Imports GarviLin.UniLibrary
Imports GarviLin.Entity
Imports GarviLin.Entity.Entity
Imports GarviLin.hrUniLibrary
Imports GarviLin.BLL.Business
Imports GarviLin.Catalogue
Public Class QuaTrinhChucVu
    ''' <summary>
    ''' Person whose records are shown. Only Load_QuaTrinhChucVu sets it, and Save refuses to run
    ''' while it is still 0.
    ''' </summary>
    Dim mID_can_bo As Integer = 0
    ''' <summary>
    ''' ID of the row last copied into the controls. Edit refuses while it is 0. It is reset when a
    ''' different person is loaded and after an insert.
    ''' </summary>
    Dim mID_bo_nhiem_chuc_vu As Integer = 0
    ''' <summary>
    ''' Decision number of the row last copied into the controls. Edit mode compares it with the
    ''' typed number to decide whether the uniqueness lookup is needed.
    ''' </summary>
    Dim mSo_quyet_dinh_bo_nhiem As String = ""
    ''' <summary>
    ''' Add and Edit are mode flags, and the buttons keep at most one of them True. While either is
    ''' set, the grid handler does nothing, so a click or a rebind cannot overwrite what the user is
    ''' typing.
    ''' </summary>
    Dim Add As Boolean = False
    Dim Edit As Boolean = False
    ''' <summary>
    ''' Fills each combo from a catalogue table, given the table, the value column and the display
    ''' column. It is called on every load, so the lists are re-read each time.
    ''' </summary>
    Private Sub Load_danh_muc()
        Call Danh_muc(cmbChuc_vu, "hrChucVu", "ID_chuc_vu", "Ten_chuc_vu")
        Call Danh_muc(cmbHinh_thuc_bo_nhiem, "hrHinhThucBoNhiem", "ID_hinh_thuc_bo_nhiem", "Hinh_thuc_bo_nhiem")
        Call Danh_muc(cmbPhongBanChucVu, "hrPhongBan", "ID_phong_ban", "Ten_phong_ban")
    End Sub
    ''' <summary>
    ''' Any exception in this load is shown as a message and not rethrown, so a caller such as Save
    ''' carries on after a failed reload.
    ''' </summary>
    Public Sub Load_QuaTrinhChucVu(ByVal ID_can_bo As Integer)
        Try
            Dim dt As DataTable
            Dim obj As BoNhiemChucVu_BLL = New BoNhiemChucVu_BLL
            Call Enable_control(Me.GroupBox1, False)

            Call SetUpDataGridView(grdViewQuaTrinhChucVu)
            ' Only a change of person clears the selected record. Reloading the same person, as
            ' Save does, keeps the ID, so Edit still targets that row.
            If ID_can_bo <> mID_can_bo Then mID_bo_nhiem_chuc_vu = 0
            mID_can_bo = ID_can_bo
            Call Load_danh_muc()
            dt = obj.Load_BoNhiemChucVu_List(ID_can_bo)
            Dim dv As DataView = dt.DefaultView
            ' DataView sorts ascending by default. The grid shows this sorted view, and the cell
            ' handler and the delete loop index into the same view, so their row positions agree.
            dv.Sort = "Tu_ngay_bo_nhiem"
            'Populate the list into the grid
            grdViewQuaTrinhChucVu.DataSource = dv
            ' Shows the number of rows in the view. The view and dt.DefaultView are the same
            ' object, so this equals the grid's row count.
            lblTong_so.Text = dt.DefaultView.Count
            lblThong_tin_nhan_su.Text = gThong_tin_nhan_su

            ' The upload control gets its flag and person ID before Load_FileUpload_CanBo is
            ' called with the current user's name.
            FileUploadDocument1.mUpLoad_Hoso = True
            FileUploadDocument1.mID_can_bo = mID_can_bo
            FileUploadDocument1.Load_FileUpload_CanBo(mID_can_bo, gobjUser.UserName)
            'Phân quyền
            Call SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' True shows Save and Cancel and hides Add, Edit and Delete; False does the reverse, so only
    ''' one set is ever visible.
    ''' </summary>
    Private Sub Visible_Control(ByVal Status As Boolean)
        cmdSave.Visible = Status
        cmdCancel.Visible = Status
        cmdAdd.Visible = Not Status
        cmdEdit.Visible = Not Status
        cmdDelete.Visible = Not Status
    End Sub
    ''' <summary>
    ''' Marks every failing control through SetErrPro but keeps only the first one in c, in check
    ''' order, so one message appears and focus goes to the topmost bad field. Rules: position and
    ''' appointment form need a selected value above 0, the start date must be checked, the end date
    ''' (optional) must not be earlier, and the decision number must not be blank after trimming.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim c As System.Windows.Forms.Control = Nothing

        If ErrorProvider1 IsNot Nothing Then
            ErrorProvider1.Dispose()
        End If

        'Kiểm tra chức vụ
        If cmbChuc_vu.SelectedValue <= 0 Then
            Call SetErrPro(Me.cmbChuc_vu, ErrorProvider1, "Bạn phải chọn chức vụ bổ nhiệm!", System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
            ' The Nothing test keeps the first failure. Later failures still get their error icon
            ' but do not take the focus.
            If c Is Nothing Then
                c = Me.cmbChuc_vu
            End If
        End If

        'Kiểm tra hình thức bổ nhiệm
        If cmbHinh_thuc_bo_nhiem.SelectedValue <= 0 Then
            Call SetErrPro(Me.cmbHinh_thuc_bo_nhiem, ErrorProvider1, "Bạn phải chọn hình thức bổ nhiệm!", System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
            If c Is Nothing Then
                c = Me.cmbHinh_thuc_bo_nhiem
            End If
        End If

        'Kiểm tra hình thức bổ nhiệm
        If cmbHinh_thuc_bo_nhiem.SelectedValue <= 0 Then
            Call SetErrPro(Me.cmbHinh_thuc_bo_nhiem, ErrorProvider1, "Bạn phải chọn hình thức bổ nhiệm!", System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
            If c Is Nothing Then
                c = Me.cmbHinh_thuc_bo_nhiem
            End If
        End If

        'Kiểm tra bổ nhiệm từ ngày
        If Not dtpTu_ngay_bo_nhiem.Checked Then
            Call SetErrPro(Me.dtpTu_ngay_bo_nhiem, ErrorProvider1, "Bạn phải chọn bổ nhiệm từ ngày nào!", System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
            If c Is Nothing Then
                c = Me.dtpTu_ngay_bo_nhiem
            End If
        End If

        'Kiểm tra bổ nhiệm đến ngày
        If dtpTu_ngay_bo_nhiem.Checked And dtpDen_ngay_bo_nhiem.Checked Then
            ' Only the date parts are compared, so times are ignored and equal days pass. For
            ' example, start day 10 with end day 10 passes, but end day 9 fails. The check runs
            ' only when both pickers are checked.
            If dtpTu_ngay_bo_nhiem.Value.Date > dtpDen_ngay_bo_nhiem.Value.Date Then
                Call SetErrPro(Me.dtpDen_ngay_bo_nhiem, ErrorProvider1, "Bạn phải nhập đến ngày lớn hơn từ ngày!", System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
                If c Is Nothing Then
                    c = Me.dtpDen_ngay_bo_nhiem
                End If
            End If
        End If

        'Kiểm tra số quyết định bổ nhiệm
        If txtSo_quyet_dinh_bo_nhiem.Text.Trim = "" Then
            Call SetErrPro(Me.txtSo_quyet_dinh_bo_nhiem, ErrorProvider1, "Bạn phải nhập Số quyết định bổ nhiệm!", System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
            If c Is Nothing Then
                c = Me.txtSo_quyet_dinh_bo_nhiem
            End If
        End If


        'Focus Error
        If c IsNot Nothing Then
            ' One beep and one message cover all failures.
            Beep()
            Call Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            ' Setting the function name and then exiting returns False to cmdSave_Click, which
            ' then skips the save.
            CheckInputData = False
            c.Focus()
            Exit Function
        End If
        Return True
    End Function
    ''' <summary>
    ''' Copies a grid row into a BoNhiemChucVu. A null column's ToString gives an empty string, so
    ''' the guarded fields keep the object's default when the database value is null. The string
    ''' values are converted to each property's type on assignment.
    ''' </summary>
    Private Function Converting(ByVal drBoNhiemChucVu As DataRow) As BoNhiemChucVu
        Dim objBoNhiemChucVu As BoNhiemChucVu

        Try
            objBoNhiemChucVu = New BoNhiemChucVu
            If drBoNhiemChucVu("ID_bo_nhiem_chuc_vu").ToString <> "" Then
                objBoNhiemChucVu.ID_bo_nhiem_chuc_vu = drBoNhiemChucVu("ID_bo_nhiem_chuc_vu").ToString
            End If
            If drBoNhiemChucVu("ID_can_bo").ToString <> "" Then
                objBoNhiemChucVu.ID_can_bo = drBoNhiemChucVu("ID_can_bo").ToString
            End If
            If drBoNhiemChucVu("Tu_ngay_bo_nhiem").ToString <> "" Then
                objBoNhiemChucVu.Tu_ngay_bo_nhiem = drBoNhiemChucVu("Tu_ngay_bo_nhiem").ToString
            End If
            If drBoNhiemChucVu("Den_ngay_bo_nhiem").ToString <> "" Then
                objBoNhiemChucVu.Den_ngay_bo_nhiem = drBoNhiemChucVu("Den_ngay_bo_nhiem").ToString
            End If
            If drBoNhiemChucVu("ID_chuc_vu").ToString <> "" Then
                objBoNhiemChucVu.ID_chuc_vu = drBoNhiemChucVu("ID_chuc_vu").ToString
            End If

            If drBoNhiemChucVu("He_so_phu_cap_chuc_vu").ToString <> "" Then
                objBoNhiemChucVu.He_so_phu_cap_chuc_vu = drBoNhiemChucVu("He_so_phu_cap_chuc_vu").ToString
            End If
            If drBoNhiemChucVu("ID_hinh_thuc_bo_nhiem").ToString <> "" Then
                objBoNhiemChucVu.ID_hinh_thuc_bo_nhiem = drBoNhiemChucVu("ID_hinh_thuc_bo_nhiem").ToString
            End If
            ' These columns are copied without the empty-string guard, so a null arrives as an
            ' empty string.
            objBoNhiemChucVu.Kiem_nhiem = drBoNhiemChucVu("Kiem_nhiem").ToString
            objBoNhiemChucVu.So_quyet_dinh_bo_nhiem = drBoNhiemChucVu("So_quyet_dinh_bo_nhiem").ToString
            If drBoNhiemChucVu("Ngay_quyet_dinh_bo_nhiem").ToString <> "" Then
                objBoNhiemChucVu.Ngay_quyet_dinh_bo_nhiem = drBoNhiemChucVu("Ngay_quyet_dinh_bo_nhiem").ToString
            End If
            objBoNhiemChucVu.Nguoi_quyet_dinh_bo_nhiem = drBoNhiemChucVu("Nguoi_quyet_dinh_bo_nhiem").ToString
            objBoNhiemChucVu.Co_quan_quyet_dinh_bo_nhiem = drBoNhiemChucVu("Co_quan_quyet_dinh_bo_nhiem").ToString
            objBoNhiemChucVu.Ghi_chu_chuc_vu = drBoNhiemChucVu("Ghi_chu_chuc_vu").ToString

            objBoNhiemChucVu.Trang_thai_hieu_luc = drBoNhiemChucVu("Trang_thai_hieu_luc").ToString

            objBoNhiemChucVu.CreateUserName = drBoNhiemChucVu("CreateUserName").ToString
            objBoNhiemChucVu.ModifyUserName = drBoNhiemChucVu("ModifyUserName").ToString
            If drBoNhiemChucVu("CreateDate").ToString <> "" Then
                objBoNhiemChucVu.CreateDate = drBoNhiemChucVu("CreateDate").ToString
            End If
            If drBoNhiemChucVu("ModifyDate").ToString <> "" Then
                objBoNhiemChucVu.ModifyDate = drBoNhiemChucVu("ModifyDate").ToString
            End If
            If drBoNhiemChucVu("ID_phong_ban_chuc_vu").ToString <> "" Then
                objBoNhiemChucVu.ID_phong_ban_chuc_vu = drBoNhiemChucVu("ID_phong_ban_chuc_vu").ToString
            End If
        Catch ex As Exception
            ' Failures go back to the caller; the grid handler's catch shows them as a message.
            Throw ex

        End Try
        Return objBoNhiemChucVu
    End Function

    ''' <summary>
    ''' Looks up the chosen position row and copies its He_so_phu_cap_chuc_vu into the text box as a
    ''' starting value the user can overwrite. It exits quietly when there is no selection, no table
    ''' or no matching row. CInt makes the query embed an integer.
    ''' </summary>
    Private Sub cmbChuc_vu_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            If cmbChuc_vu.SelectedValue Is Nothing Then Exit Sub
            Dim obj As DanhMuc_BLL = New DanhMuc_BLL
            Dim dt As DataTable = obj.LoadDanhMuc("Select * from hrChucVu where ID_chuc_vu = " & CInt(cmbChuc_vu.SelectedValue).ToString)
            If dt Is Nothing Then Exit Sub
            If dt.Rows.Count <= 0 Then Exit Sub
            txtHe_so_phu_cap_chuc_vu.Text = dt.Rows(0)("He_so_phu_cap_chuc_vu").ToString
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Clearing the group box drops the selected row's values. mID_bo_nhiem_chuc_vu is left as is,
    ''' but the insert path does not read it.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Add = True
        Edit = False
        Visible_Control(True)
        Call Enable_control(Me.GroupBox1, True)
        Call Clear_value_control(Me.GroupBox1)
    End Sub
    ''' <summary>
    ''' Edit starts only after a grid row has been loaded. The current field values are kept, so the
    ''' user edits that row in place.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If mID_bo_nhiem_chuc_vu > 0 Then
            Add = False
            Edit = True
            Visible_Control(True)
            Call Enable_control(Me.GroupBox1, True)
        Else
            Call Thongbao("Bạn chưa có thông tin nào để sửa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub
    ''' <summary>
    ''' Typed values stay in the disabled controls. Clearing the flags lets the next grid click
    ''' repopulate them.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Visible_Control(False)
        Call Enable_control(Me.GroupBox1, False)
        Add = False
        Edit = False
    End Sub
    ''' <summary>
    ''' Deletes every row whose Chon column is True, first through the BLL and then from the view.
    ''' Each deletion is a separate call, so a failure midway stops the loop, leaves earlier rows
    ''' deleted, and shows the error.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            Me.lblTong_so.Focus()
            Visible_Control(False)
            Call Enable_control(Me.GroupBox1, False)
            Dim obj As BoNhiemChucVu_BLL = New BoNhiemChucVu_BLL
            Dim dv As DataView = DirectCast(grdViewQuaTrinhChucVu.DataSource, DataView)
            '=======================================================
            Dim iSoNSXoa = 0
            ' The loop runs backwards because deleting a DataView row removes it from the view and
            ' shifts the rows after it. With three rows where rows 0 and 2 are checked, i=2
            ' deletes, i=1 skips and i=0 deletes. A forward loop would skip the row that shifted
            ' into a deleted index.
            For i As Integer = dv.Count - 1 To 0 Step -1
                If CBool(dv(i)("Chon")) Then
                    iSoNSXoa = iSoNSXoa + 1
                    Dim m_ID_bo_nhiem_chuc_vu = 0
                    m_ID_bo_nhiem_chuc_vu = dv(i)("ID_bo_nhiem_chuc_vu")
                    'Delete a BoNhiemChucVu
                    obj.Delete_BoNhiemChucVu(m_ID_bo_nhiem_chuc_vu)
                    'Delete row on grid
                    dv(i).Delete()
                End If
            Next
            ' iSoNSXoa counts the deleted rows, so zero means nothing was checked and a different
            ' message is shown.
            If iSoNSXoa > 0 Then
                Thongbao("Bạn xóa thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn chưa chọn bản ghi nào để xóa!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

            grdViewQuaTrinhChucVu.DataSource = dv
            ' The count is re-read after the deletions.
            lblTong_so.Text = dv.Count
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Sets Chon on every row of the bound view to the checkbox state, and cmdDelete_Click then
    ''' reads those values.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            If grdViewQuaTrinhChucVu.DataSource Is Nothing Then Exit Sub
            Dim dv As DataView = DirectCast(grdViewQuaTrinhChucVu.DataSource, DataView)
            For i As Integer = 0 To dv.Count - 1
                dv(i)("Chon") = chkAll.Checked
            Next
            grdViewQuaTrinhChucVu.DataSource = dv
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' After a valid input, Add mode inserts only if both BLL checks pass, and Edit mode runs the
    ''' checks in the existing comment. Every outcome, including a rejected one, then reloads the
    ''' grid and leaves the mode; the typed values stay in the now-disabled controls.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If mID_can_bo > 0 Then
                If CheckInputData() Then
                    Dim objBoNhiemChucVu As BoNhiemChucVu = New BoNhiemChucVu
                    Dim obj As BoNhiemChucVu_BLL = New BoNhiemChucVu_BLL
                    objBoNhiemChucVu.ID_can_bo = mID_can_bo
                    ' The start date keeps the picker's time of day, while the end and decision
                    ' dates are cut to their date part.
                    objBoNhiemChucVu.Tu_ngay_bo_nhiem = dtpTu_ngay_bo_nhiem.Value
                    ' An unchecked optional date leaves the property at its default.
                    If dtpDen_ngay_bo_nhiem.Checked Then
                        objBoNhiemChucVu.Den_ngay_bo_nhiem = dtpDen_ngay_bo_nhiem.Value.Date
                    End If
                    objBoNhiemChucVu.ID_chuc_vu = cmbChuc_vu.SelectedValue
                    objBoNhiemChucVu.ID_hinh_thuc_bo_nhiem = cmbHinh_thuc_bo_nhiem.SelectedValue
                    objBoNhiemChucVu.Kiem_nhiem = chkKiem_nhiem.Checked
                    ' A blank coefficient is saved as 0. Text that CDbl cannot parse throws, and
                    ' the outer catch shows the message.
                    objBoNhiemChucVu.He_so_phu_cap_chuc_vu = If(txtHe_so_phu_cap_chuc_vu.Text.Trim = "", 0, CDbl(txtHe_so_phu_cap_chuc_vu.Text.Trim))
                    objBoNhiemChucVu.So_quyet_dinh_bo_nhiem = txtSo_quyet_dinh_bo_nhiem.Text
                    If dtpNgay_quyet_dinh_bo_nhiem.Checked Then
                        objBoNhiemChucVu.Ngay_quyet_dinh_bo_nhiem = dtpNgay_quyet_dinh_bo_nhiem.Value.Date
                    End If
                    objBoNhiemChucVu.Nguoi_quyet_dinh_bo_nhiem = txtNguoi_quyet_dinh_bo_nhiem.Text
                    objBoNhiemChucVu.Co_quan_quyet_dinh_bo_nhiem = txtCo_quan_quyet_dinh_bo_nhiem.Text
                    objBoNhiemChucVu.Ghi_chu_chuc_vu = txtGhi_chu_chuc_vu.Text
                    objBoNhiemChucVu.Trang_thai_hieu_luc = chkTrang_thai_hieu_luc.Checked
                    objBoNhiemChucVu.CreateUserName = gobjUser.UserName
                    objBoNhiemChucVu.ModifyUserName = gobjUser.UserName

                    ' The department is optional: only a selected value above 0 is stored.
                    If cmbPhongBanChucVu.SelectedValue > 0 Then

                        objBoNhiemChucVu.ID_phong_ban_chuc_vu = cmbPhongBanChucVu.SelectedValue
                    End If

                    'Chỉ cho nhập 1 chức vụ chính
                    If Add Then
                        ' Passes the person, start date, decision number and concurrent-post flag
                        ' to the BLL; only a False result lets the insert continue.
                        If obj.CheckExist_BoNhiemChucVu_HienTai(objBoNhiemChucVu.ID_can_bo, objBoNhiemChucVu.Tu_ngay_bo_nhiem, objBoNhiemChucVu.So_quyet_dinh_bo_nhiem, objBoNhiemChucVu.Kiem_nhiem) = False Then
                            ' AndAlso skips the lookup when the number is empty. A True lookup
                            ' result, meaning the number is already used for this person, blocks
                            ' the insert.
                            If objBoNhiemChucVu.So_quyet_dinh_bo_nhiem <> "" AndAlso Not obj.CheckExist_hrBoNhiemChucVu(objBoNhiemChucVu.So_quyet_dinh_bo_nhiem, objBoNhiemChucVu.ID_can_bo) Then
                                obj.Insert_BoNhiemChucVu(objBoNhiemChucVu)
                                ' After an insert the selected ID is cleared, so Edit is refused
                                ' until a row is clicked again.
                                mID_bo_nhiem_chuc_vu = 0
                                Thongbao("Bạn đã thêm mới thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            Else
                                Thongbao("Số quyết định đã tồn tại bạn phải nhập lại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            End If


                        Else
                            'Thông báo vì có chưc vụ chính hiện tại đang còn hiệu lực 
                            Thongbao("Chức vụ chính hiện tại vẫn còn hiệu lực hoặc từ ngày đã tồn tại hoặc số quyết định đã tồn tại bạn không thể thêm mới!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        End If

                    ElseIf Edit Then
                        ' Uniqueness of the decision number is checked only when the decision
                        ' number differs from the row's loaded one. The single active main
                        ' position is checked in both cases, only for an active record that is
                        ' not a concurrent post.
                        objBoNhiemChucVu.ID_bo_nhiem_chuc_vu = mID_bo_nhiem_chuc_vu
                        ' And and AndAlso have equal precedence and group left to right. The BLL
                        ' lookup therefore runs only when the number is non-empty and differs from
                        ' the loaded one.
                        If objBoNhiemChucVu.So_quyet_dinh_bo_nhiem <> "" And mSo_quyet_dinh_bo_nhiem <> objBoNhiemChucVu.So_quyet_dinh_bo_nhiem AndAlso obj.CheckExist_hrBoNhiemChucVu(objBoNhiemChucVu.So_quyet_dinh_bo_nhiem, objBoNhiemChucVu.ID_can_bo) Then
                            Thongbao("Số quyết định đã tồn tại bạn phải nhập lại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        ElseIf (objBoNhiemChucVu.Trang_thai_hieu_luc = True And objBoNhiemChucVu.Kiem_nhiem = False) AndAlso obj.CheckExist_BoNhiemChucVu_HieuLuc(objBoNhiemChucVu.ID_can_bo, mID_bo_nhiem_chuc_vu) Then
                            'Đã có chức vụ đang còn hiệu lực
                            Thongbao("Đã tồn tại chức vụ chính đang còn hiệu lực bạn không thể sửa thông tin!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Else
                            ' The record ID is passed both on the object and as a separate
                            ' argument.
                            obj.Update_BoNhiemChucVu(objBoNhiemChucVu, mID_bo_nhiem_chuc_vu)
                            Thongbao("Bạn đã chỉnh sửa thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        End If

                    End If
                    ' The reload runs while Add or Edit is still True, so the DataSourceChanged
                    ' handler skips and does not overwrite the fields. The flags are cleared only
                    ' after that.
                    Call Load_QuaTrinhChucVu(mID_can_bo)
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

    ''' <summary>
    ''' Handles both CellClick and DataSourceChanged, and acts only outside add and edit mode. The
    ''' grid is bound to this DataView, so CurrentRow.Index addresses the same row in the view. The
    ''' row is converted, its ID and decision number are recorded, and its values are pushed into
    ''' the controls.
    ''' </summary>
    Private Sub grdViewQuaTrinhChucVu_CellClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdViewQuaTrinhChucVu.CellClick, grdViewQuaTrinhChucVu.DataSourceChanged


        Try
            If Add = False And Edit = False Then
                If grdViewQuaTrinhChucVu IsNot Nothing AndAlso grdViewQuaTrinhChucVu.CurrentRow IsNot Nothing Then
                    Dim dvBoNhiemChucVu As DataView = DirectCast(grdViewQuaTrinhChucVu.DataSource, DataView)
                    Dim iIndex As Integer = 0
                    iIndex = grdViewQuaTrinhChucVu.CurrentRow.Index
                    If iIndex < 0 Then Exit Sub
                    Dim drViewBoNhiemChucVu As DataView = DirectCast(grdViewQuaTrinhChucVu.DataSource, DataView)
                    Dim objBoNhiemChucVu As BoNhiemChucVu = New BoNhiemChucVu
                    objBoNhiemChucVu = Converting(drViewBoNhiemChucVu(iIndex).Row)

                    mID_bo_nhiem_chuc_vu = objBoNhiemChucVu.ID_bo_nhiem_chuc_vu
                    mSo_quyet_dinh_bo_nhiem = objBoNhiemChucVu.So_quyet_dinh_bo_nhiem
                    ' A value equal to Nothing, the property type's default, is treated as absent.
                    ' That is what Converting leaves for a null column, so the picker is unchecked
                    ' instead of showing that value.
                    If objBoNhiemChucVu.Tu_ngay_bo_nhiem <> Nothing Then
                        dtpTu_ngay_bo_nhiem.Checked = True
                        dtpTu_ngay_bo_nhiem.Value = objBoNhiemChucVu.Tu_ngay_bo_nhiem
                    Else
                        dtpTu_ngay_bo_nhiem.Checked = False
                    End If
                    If objBoNhiemChucVu.Den_ngay_bo_nhiem <> Nothing Then
                        dtpDen_ngay_bo_nhiem.Checked = True
                        dtpDen_ngay_bo_nhiem.Value = objBoNhiemChucVu.Den_ngay_bo_nhiem
                    Else
                        dtpDen_ngay_bo_nhiem.Checked = False
                    End If
                    cmbChuc_vu.SelectedValue = objBoNhiemChucVu.ID_chuc_vu

                    cmbHinh_thuc_bo_nhiem.SelectedValue = objBoNhiemChucVu.ID_hinh_thuc_bo_nhiem
                    txtHe_so_phu_cap_chuc_vu.Text = objBoNhiemChucVu.He_so_phu_cap_chuc_vu
                    txtSo_quyet_dinh_bo_nhiem.Text = objBoNhiemChucVu.So_quyet_dinh_bo_nhiem
                    If objBoNhiemChucVu.Ngay_quyet_dinh_bo_nhiem <> Nothing Then
                        dtpNgay_quyet_dinh_bo_nhiem.Checked = True
                        dtpNgay_quyet_dinh_bo_nhiem.Value = objBoNhiemChucVu.Ngay_quyet_dinh_bo_nhiem
                    Else
                        dtpNgay_quyet_dinh_bo_nhiem.Checked = False
                    End If
                    txtNguoi_quyet_dinh_bo_nhiem.Text = objBoNhiemChucVu.Nguoi_quyet_dinh_bo_nhiem
                    txtCo_quan_quyet_dinh_bo_nhiem.Text = objBoNhiemChucVu.Co_quan_quyet_dinh_bo_nhiem
                    txtGhi_chu_chuc_vu.Text = objBoNhiemChucVu.Ghi_chu_chuc_vu
                    chkKiem_nhiem.Checked = objBoNhiemChucVu.Kiem_nhiem
                    chkTrang_thai_hieu_luc.Checked = objBoNhiemChucVu.Trang_thai_hieu_luc
                    ' Mono's combo given a department no item holds, from an item other than its first, shows its first: cleared first, it stays empty.
                    cmbPhongBanChucVu.SelectedIndex = -1
                    cmbPhongBanChucVu.SelectedValue = objBoNhiemChucVu.ID_phong_ban_chuc_vu
                End If

            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Exports whatever the grid currently shows, passing the grid, a font name and a size of 12.
    ''' It stops with a message when nothing is bound.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            If grdViewQuaTrinhChucVu.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' ExportToExcel receives the grid itself rather than the view, so the export follows
            ' the grid's displayed columns.
            Dim objExcel As ExportToExcel = New ExportToExcel
            objExcel.ExportFromDataGridViewToExcel(Me.grdViewQuaTrinhChucVu, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The Delete key clears both the selection and the text, so CheckInputData finds no chosen
    ''' position.
    ''' </summary>
    Private Sub cmbChuc_vu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Try
            If e.KeyCode = Keys.Delete Then
                cmbChuc_vu.SelectedIndex = -1
                cmbChuc_vu.Text = ""
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The Delete key clears the appointment form combo the same way, so its check in
    ''' CheckInputData fails until a value is picked again.
    ''' </summary>
    Private Sub cmbHinh_thuc_bo_nhiem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Try

            If e.KeyCode = Keys.Delete Then
                cmbHinh_thuc_bo_nhiem.SelectedIndex = -1
                cmbHinh_thuc_bo_nhiem.Text = ""
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class

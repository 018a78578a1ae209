' A Windows Forms screen that lists, adds, edits and deletes the decision records of one staff
' member, who is chosen through Load_data. Load_data binds the grid to rows from QuyetDinh_BLL
' sorted by decision date, and it caches the person's current department and working status from
' hrHoSoChinh. The grid handlers copy the current row into the detail box through Converting and
' record its ID in mID_quyet_dinh. The Add and Edit flags are raised by their buttons and cleared
' by Cancel and Save. They decide whether Save inserts or updates, and they keep the row-state
' handler from overwriting the box during entry. After a save, any new department or status is
' written to the main record and the form reloads.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Imports GarviLin.BLL

Public Class Quyet_Dinh
    ''' <summary>
    ''' mID_can_bo is the person on screen and stays 0 until Load_data runs. mLoai_quyet_dinh is a
    ''' decision-type combo index to preselect, where 0 or less means none. mID_quyet_dinh is the
    ''' record loaded into the box, or 0 when there is none.
    ''' </summary>
    Dim mID_can_bo, mLoai_quyet_dinh, mID_quyet_dinh As Integer
    ''' <summary>
    ''' Hold the person's current department and working status as read by Load_data; cmdAdd copies
    ''' them into the "old" combos.
    ''' </summary>
    Dim mID_phong_ban, mID_trang_thai_lam_viec As Integer
    ''' <summary>
    ''' Both flags false means browsing; in the shown handlers at most one of them is true at a
    ''' time.
    ''' </summary>
    Dim Add, Edit As Boolean

    Public Sub Load_data(ByVal ID_can_bo As Integer, ByVal Loai_quyet_dinh As Integer)
        Try
            SetUpDataGridView(grdViewQuyetDinh)
            ' Switching to another person forgets the selected record, so Edit cannot update a
            ' decision that belongs to the previous person; reloading the same person keeps the
            ' selection.
            If ID_can_bo <> mID_can_bo Then mID_quyet_dinh = 0
            mID_can_bo = ID_can_bo
            mLoai_quyet_dinh = Loai_quyet_dinh
            ' The value is used as a combo index, so 4 selects the fifth decision type.
            If mLoai_quyet_dinh > 0 Then
                cmbLoai_quyet_dinh.SelectedIndex = mLoai_quyet_dinh
            End If
            ' The combos are filled before the grid is bound because binding raises
            ' DataSourceChanged, and that handler sets the combos by SelectedValue, which needs
            ' their items in place.
            Load_danh_muc()
            Dim dt As DataTable
            With New QuyetDinh_BLL
                dt = .Load_QuyetDinh(mID_can_bo)
            End With

            Dim dv As DataView = dt.DefaultView
            ' The sorted view is what the grid shows, so a grid row index equals a view index; the
            ' fill handlers rely on this when they read dv_(CurrentRow.Index).
            dv.Sort = "Ngay_quyet_dinh"
            grdViewQuyetDinh.DataSource = dv
            lblTong_so.Text = CStr(dt.DefaultView.Count)
            lblThong_tin_nhan_su.Text = gThong_tin_nhan_su
            'Lấy thông tin phòng ban, trạng thái làm việc.
            With New DanhMuc_BLL
                Dim dtPhongBan As DataTable
                ' If hrHoSoChinh has no row for this ID, or the column is null, this line or the
                ' CInt below throws. The catch then shows the message and skips disabling the box
                ' and applying access rights.
                dtPhongBan = .LoadDanhMuc("Select ID_phong_ban from hrHoSoChinh where ID_can_bo = " & mID_can_bo.ToString)
                mID_phong_ban = CInt(dtPhongBan.Rows(0).Item("ID_phong_ban"))

                Dim dtTrangThai As DataTable
                dtTrangThai = .LoadDanhMuc("Select ID_trang_thai_lam_viec from hrHoSoChinh where ID_can_bo = " & mID_can_bo.ToString)
                mID_trang_thai_lam_viec = CInt(dtTrangThai.Rows(0).Item("ID_trang_thai_lam_viec"))
            End With
            ' The box stays read-only until Add or Edit enables it.
            Enable_control(GroupBox1, False)
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Each old/new pair reads the same table, so any ID that can appear in an "old" combo can also
    ''' be chosen in the matching "new" one.
    ''' </summary>
    Private Sub Load_danh_muc()
        Danh_muc(cmbPhong_ban_cu, "hrPhongBan", "ID_phong_ban", "Ten_phong_ban")
        Danh_muc(cmbPhong_ban_moi, "hrPhongBan", "ID_phong_ban", "Ten_phong_ban")
        Danh_muc(cmbTrang_thai_lam_viec_cu, "hrTrangThaiLamViec", "ID_trang_thai_lam_viec", "Trang_thai_lam_viec")
        Danh_muc(cmbTrang_thai_lam_viec_moi, "hrTrangThaiLamViec", "ID_trang_thai_lam_viec", "Trang_thai_lam_viec")
    End Sub
    ''' <summary>
    ''' True switches to entry mode, where only Save or Cancel is visible to end it; False returns
    ''' to browse mode with Add, Edit and Delete.
    ''' </summary>
    Private Sub Visible_Control(ByVal Status As Boolean)
        cmdSave.Visible = Status
        cmdCancel.Visible = Status
        cmdAdd.Visible = Not Status
        cmdEdit.Visible = Not Status
        cmdDelete.Visible = Not Status
    End Sub
    ''' <summary>
    ''' Runs every check instead of stopping at the first failure, marking each failing control with
    ''' SetErrPro. ctr keeps only the first failing control in check order, which gets focus, and
    ''' one summary message covers all failures.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim ctr As Control = Nothing

        ' Drops the marks left by an earlier check before new ones are set.
        If ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()
        If cmbLoai_quyet_dinh.Text = "" Then

            SetErrPro(cmbLoai_quyet_dinh, ErrorProvider1, "Bạn phải chọn loại quyết định!", ErrorIconAlignment.MiddleLeft)
            If ctr Is Nothing Then ctr = cmbLoai_quyet_dinh
        End If
        If Not dtpNgay_quyet_dinh.Checked Then
            SetErrPro(dtpNgay_quyet_dinh, ErrorProvider1, "Bạn phải nhập ngày quyết định!", ErrorIconAlignment.MiddleLeft)
            If ctr Is Nothing Then ctr = dtpNgay_quyet_dinh
        End If

        ' A type-5 decision can be edited here but never added. When Add is true and index 5 is
        ' chosen, the check fails.
        If cmbLoai_quyet_dinh.SelectedIndex = 5 And Add Then
            SetErrPro(cmbLoai_quyet_dinh, ErrorProvider1, "Bạn không thể nhập quyết định xét lên lương, vào chức năng xét lên lương để nhập quyết định !", ErrorIconAlignment.MiddleLeft)
            If ctr Is Nothing Then ctr = cmbLoai_quyet_dinh
        End If

        ' Every type except 4 and 5 needs both working statuses. An empty combo's SelectedValue is
        ' Nothing, which compares as 0 under late binding, so it fails the <= 0 test.
        If Not cmbLoai_quyet_dinh.SelectedIndex = 4 And Not cmbLoai_quyet_dinh.SelectedIndex = 5 Then
            If cmbTrang_thai_lam_viec_cu.SelectedValue <= 0 Then
                SetErrPro(cmbTrang_thai_lam_viec_cu, ErrorProvider1, "Bạn phải nhập vào trạng thái làm việc cũ!", ErrorIconAlignment.MiddleLeft)
                If ctr Is Nothing Then ctr = cmbTrang_thai_lam_viec_cu
            End If

            If cmbTrang_thai_lam_viec_moi.SelectedValue <= 0 Then
                SetErrPro(cmbTrang_thai_lam_viec_moi, ErrorProvider1, "Bạn phải nhập vào trạng thái làm việc mới!", ErrorIconAlignment.MiddleLeft)
                If ctr Is Nothing Then ctr = cmbTrang_thai_lam_viec_moi
            End If
        End If
        ' Type 4 needs both departments instead of the statuses, while type 5 needs neither pair.
        If cmbLoai_quyet_dinh.SelectedIndex = 4 Then
            If cmbPhong_ban_cu.SelectedIndex < 0 Then
                SetErrPro(cmbPhong_ban_cu, ErrorProvider1, "Bạn phải nhập vào phòng ban cũ!", ErrorIconAlignment.MiddleLeft)
                If ctr Is Nothing Then ctr = cmbPhong_ban_cu
            End If
            If cmbPhong_ban_moi.SelectedIndex < 0 Then
                SetErrPro(cmbPhong_ban_moi, ErrorProvider1, "Bạn phải nhập vào phòng ban mới!", ErrorIconAlignment.MiddleLeft)
                If ctr Is Nothing Then ctr = cmbPhong_ban_moi
            End If
        End If
        If ctr IsNot Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            ctr.Focus()
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Copies a grid row into a QuyetDinh. A column whose text is empty (a null gives "") leaves
    ''' the property at its default, so a missing date stays Nothing and a missing ID stays 0. The
    ''' fill handlers depend on this to untick pickers and leave combos empty. Text columns are
    ''' always copied, with null becoming "".
    ''' </summary>
    Private Function Converting(ByVal drQuyetDinh As DataRow) As QuyetDinh
        Try
            Dim objQuyetDinh As New QuyetDinh
            ' The string is converted to the property's type by late binding; for example, "17"
            ' becomes 17.
            If drQuyetDinh("ID_quyet_dinh").ToString <> "" Then objQuyetDinh.ID_quyet_dinh = drQuyetDinh("ID_quyet_dinh").ToString
            If drQuyetDinh("ID_can_bo").ToString <> "" Then objQuyetDinh.ID_can_bo = drQuyetDinh("ID_can_bo").ToString
            If drQuyetDinh("Loai_quyet_dinh").ToString <> "" Then objQuyetDinh.Loai_quyet_dinh = drQuyetDinh("Loai_quyet_dinh").ToString
            objQuyetDinh.So_quyet_dinh = drQuyetDinh("So_quyet_dinh").ToString
            If drQuyetDinh("Ngay_quyet_dinh").ToString <> "" Then objQuyetDinh.Ngay_quyet_dinh = drQuyetDinh("Ngay_quyet_dinh").ToString
            objQuyetDinh.Nguoi_ky_quyet_dinh = drQuyetDinh("Nguoi_ky_quyet_dinh").ToString
            objQuyetDinh.Don_vi_quyet_dinh = drQuyetDinh("Don_vi_quyet_dinh").ToString
            objQuyetDinh.Noi_dung_quyet_dinh = drQuyetDinh("Noi_dung_quyet_dinh").ToString
            If drQuyetDinh("Tu_ngay").ToString <> "" Then objQuyetDinh.Tu_ngay = drQuyetDinh("Tu_ngay").ToString
            If drQuyetDinh("Den_ngay").ToString <> "" Then objQuyetDinh.Den_ngay = drQuyetDinh("Den_ngay").ToString
            If drQuyetDinh("ID_phong_ban_cu").ToString <> "" Then objQuyetDinh.ID_phong_ban_cu = drQuyetDinh("ID_phong_ban_cu").ToString
            If drQuyetDinh("ID_phong_ban_moi").ToString <> "" Then objQuyetDinh.ID_phong_ban_moi = drQuyetDinh("ID_phong_ban_moi").ToString
            If drQuyetDinh("ID_trang_thai_lam_viec_cu").ToString <> "" Then objQuyetDinh.ID_trang_thai_lam_viec_cu = drQuyetDinh("ID_trang_thai_lam_viec_cu").ToString
            If drQuyetDinh("ID_trang_thai_lam_viec_moi").ToString <> "" Then objQuyetDinh.ID_trang_thai_lam_viec_moi = drQuyetDinh("ID_trang_thai_lam_viec_moi").ToString
            objQuyetDinh.Ghi_chu = drQuyetDinh("Ghi_chu").ToString
            objQuyetDinh.CreateUserName = drQuyetDinh("CreateUserName").ToString
            objQuyetDinh.ModifyUserName = drQuyetDinh("ModifyUserName").ToString
            If drQuyetDinh("CreateDate").ToString <> "" Then objQuyetDinh.CreateDate = drQuyetDinh("CreateDate").ToString
            If drQuyetDinh("ModifyDate").ToString <> "" Then objQuyetDinh.ModifyDate = drQuyetDinh("ModifyDate").ToString

            Return objQuyetDinh
        Catch ex As Exception
            ' Passes the error to the calling handler, whose catch shows the message.
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Starts entry from a cleared box, then preselects the decision type and prefills the old
    ''' department and status from Load_data's cache, so a new decision begins from the person's
    ''' present state.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Add = True
        Edit = False
        Visible_Control(True)
        Enable_control(GroupBox1, True)
        Clear_value_control(GroupBox1)

        If mLoai_quyet_dinh > 0 Then
            cmbLoai_quyet_dinh.SelectedIndex = mLoai_quyet_dinh
        End If
        ' An ID that matches no combo item leaves that combo without a selection.
        cmbPhong_ban_cu.SelectedValue = mID_phong_ban
        cmbTrang_thai_lam_viec_cu.SelectedValue = mID_trang_thai_lam_viec
    End Sub

    ''' <summary>
    ''' mID_quyet_dinh is set only by the grid handlers, so Edit works only after a row has been
    ''' loaded. The box is not cleared, so editing starts from that row's values.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If mID_quyet_dinh > 0 Then
            Add = False
            Edit = True
            Visible_Control(True)
            Enable_control(GroupBox1, True)

        Else
            Thongbao("Bạn chưa có thông tin nào để sửa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

    ''' <summary>
    ''' Cancel does not reload the row: typed values stay visible until another row is selected, and
    ''' only the two "old" combos are emptied.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Visible_Control(False)
        Enable_control(GroupBox1, False)
        Add = False
        Edit = False
        cmbPhong_ban_cu.SelectedIndex = -1
        cmbTrang_thai_lam_viec_cu.SelectedIndex = -1

    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            lblTong_so.Focus()
            Visible_Control(False)
            Enable_control(GroupBox1, False)

            Dim dv As DataView = CType(grdViewQuyetDinh.DataSource, DataView)
            Dim objQuyetDinh_BLL As New QuyetDinh_BLL
            Dim Delete_Finish As Integer = 0
            ' The loop walks backwards because deleting a view row shifts the rows after it. If
            ' rows 0 and 2 are ticked, the loop visits 2 and then 0, so neither index has moved
            ' when it is reached.
            For i As Integer = dv.Count - 1 To 0 Step -1
                If CBool(dv(i).Item("Chon")) Then
                    Delete_Finish += 1
                    Dim iID_quyet_dinh As Integer = 0
                    iID_quyet_dinh = CInt(dv(i).Item("ID_quyet_dinh"))
                    ' The database row is deleted before the view row. If a call throws, the catch
                    ' ends the loop, and rows deleted before it stay deleted.
                    objQuyetDinh_BLL.Delete_QuyetDinh(iID_quyet_dinh)
                    ' Clearing the selection stops Edit from targeting a record that no longer
                    ' exists.
                    If iID_quyet_dinh = mID_quyet_dinh Then mID_quyet_dinh = 0
                    ' The view's default row filter hides deleted rows, so dv.Count drops and the
                    ' total below shows what remains.
                    dv.Item(i).Delete()
                End If
            Next i
            If Delete_Finish > 0 Then

                Thongbao("Bạn đã xóa thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn chưa chọn bản ghi nào để xóa!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

            grdViewQuyetDinh.DataSource = dv
            lblTong_so.Text = CStr(dv.Count)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' A value of 0 means Load_data has not yet chosen a person.
            If mID_can_bo > 0 Then
                If CheckInputData() Then
                    Dim objQuyetDinh As New QuyetDinh
                    Dim objQuyetDinh_BLL As New QuyetDinh_BLL
                    Dim objHoSoChinh_BLL As New HoSoChinh_BLL
                    objQuyetDinh.ID_can_bo = mID_can_bo
                    If dtpTu_ngay.Checked Then objQuyetDinh.Tu_ngay = dtpTu_ngay.Value.Date
                    If dtpDen_ngay.Checked Then objQuyetDinh.Den_ngay = dtpDen_ngay.Value.Date
                    objQuyetDinh.CreateUserName = gobjUser.UserName
                    objQuyetDinh.Don_vi_quyet_dinh = txtDon_vi_quyet_dinh.Text
                    objQuyetDinh.Ghi_chu = txtGhi_chu.Text
                    ' An empty combo yields Nothing, which becomes 0 here; the main-record updates
                    ' below skip a 0 ID.
                    objQuyetDinh.ID_phong_ban_cu = cmbPhong_ban_cu.SelectedValue
                    objQuyetDinh.ID_phong_ban_moi = cmbPhong_ban_moi.SelectedValue
                    objQuyetDinh.ID_trang_thai_lam_viec_cu = cmbTrang_thai_lam_viec_cu.SelectedValue
                    objQuyetDinh.ID_trang_thai_lam_viec_moi = cmbTrang_thai_lam_viec_moi.SelectedValue
                    ' The type is stored as the combo index, the same number that Load_data and
                    ' the fill handlers later use as SelectedIndex.
                    objQuyetDinh.Loai_quyet_dinh = cmbLoai_quyet_dinh.SelectedIndex
                    objQuyetDinh.ModifyUserName = gobjUser.UserName
                    If dtpNgay_quyet_dinh.Checked Then objQuyetDinh.Ngay_quyet_dinh = dtpNgay_quyet_dinh.Value.Date
                    objQuyetDinh.Nguoi_ky_quyet_dinh = txtNguoi_ky_quyet_dinh.Text
                    objQuyetDinh.Noi_dung_quyet_dinh = txtNoi_dung_quyet_dinh.Text
                    objQuyetDinh.So_quyet_dinh = txtSo_quyet_dinh.Text

                    If Add Then
                        ' When the check reports an existing record, nothing is inserted and no
                        ' message is shown, but the main-record updates and the reload below still
                        ' run.
                        If Not objQuyetDinh_BLL.CheckExist_hrQuyetDinh(objQuyetDinh) Then
                            objQuyetDinh_BLL.Insert_QuyetDinh(objQuyetDinh)
                            Thongbao("Bạn đã thêm mới thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        End If

                    ElseIf Edit Then
                        objQuyetDinh.ID_quyet_dinh = mID_quyet_dinh
                        ' The record that Edit overwrites is the one last loaded by a grid
                        ' handler.
                        objQuyetDinh_BLL.Update_QuyetDinh(objQuyetDinh, mID_quyet_dinh)
                        Thongbao("Bạn đã chỉnh sửa thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                    ' This runs after both inserts and edits. A decision with new status 3 sets
                    ' the person's status to 3, and a status of 0 leaves it unchanged; the
                    ' department update on the next line follows the same rule.
                    If objQuyetDinh.ID_trang_thai_lam_viec_moi > 0 Then objHoSoChinh_BLL.Update_HoSoChinh_TrangThaiLamViec(objQuyetDinh)
                    If objQuyetDinh.ID_phong_ban_moi > 0 Then objHoSoChinh_BLL.Update_HoSoChinh_ThuyenChuyen(objQuyetDinh)
                    Visible_Control(False)
                    Add = False
                    Edit = False
                    ' Reloads after a save. This refreshes the grid and disables the detail box,
                    ' and it re-reads the employee's current department and status so the next Add
                    ' prefills the updated values. A refused entry stays in the box to be mended.
                    Load_data(mID_can_bo, mLoai_quyet_dinh)
                End If
            Else
                ' Shown when no person has been loaded, before any validation runs.
                Thongbao("Bạn phải chọn cán bộ!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Besides clicks, this runs on DataSourceChanged, so binding in Load_data fills the box from
    ''' the grid's current row. Unlike the row-state handler, it does not check Add or Edit.
    ''' </summary>
    Private Sub grdViewQuaTrinhCongTac_CellClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewQuyetDinh.CellClick, grdViewQuyetDinh.DataSourceChanged
        Try
            If grdViewQuyetDinh IsNot Nothing Then
                If grdViewQuyetDinh.CurrentRow IsNot Nothing Then
                    Dim dv As DataView = CType(grdViewQuyetDinh.DataSource, DataView)
                    Dim iIndex As Integer = 0
                    iIndex = grdViewQuyetDinh.CurrentRow.Index
                    If iIndex >= 0 Then
                        Dim dv_ As DataView = CType(grdViewQuyetDinh.DataSource, DataView)
                        Dim objQuyetDinh As New QuyetDinh
                        ' Converting reads the view row at the same index as the grid row, which
                        ' holds only while the grid shows the DataView unchanged.
                        objQuyetDinh = Converting(dv_(iIndex).Row)
                        mID_quyet_dinh = objQuyetDinh.ID_quyet_dinh
                        ' A blank date unticks the picker.
                        If objQuyetDinh.Den_ngay <> Nothing Then dtpDen_ngay.Checked = True : dtpDen_ngay.Value = objQuyetDinh.Den_ngay Else dtpDen_ngay.Checked = False
                        txtDon_vi_quyet_dinh.Text = objQuyetDinh.Don_vi_quyet_dinh
                        txtGhi_chu.Text = objQuyetDinh.Ghi_chu
                        ' Mono's combo given a value no item holds (0), from an item other than its first, shows its first: cleared first, it stays empty.
                        cmbPhong_ban_cu.SelectedIndex = -1 : cmbPhong_ban_moi.SelectedIndex = -1
                        cmbTrang_thai_lam_viec_cu.SelectedIndex = -1 : cmbTrang_thai_lam_viec_moi.SelectedIndex = -1
                        cmbPhong_ban_cu.SelectedValue = objQuyetDinh.ID_phong_ban_cu
                        cmbPhong_ban_moi.SelectedValue = objQuyetDinh.ID_phong_ban_moi
                        cmbTrang_thai_lam_viec_cu.SelectedValue = objQuyetDinh.ID_trang_thai_lam_viec_cu
                        cmbTrang_thai_lam_viec_moi.SelectedValue = objQuyetDinh.ID_trang_thai_lam_viec_moi
                        ' A stored type outside the combo's range makes SelectedIndex throw; the
                        ' catch below reports it, and the fields after this line keep their
                        ' earlier values.
                        cmbLoai_quyet_dinh.SelectedIndex = objQuyetDinh.Loai_quyet_dinh
                        If objQuyetDinh.Ngay_quyet_dinh <> Nothing Then dtpNgay_quyet_dinh.Checked = True : dtpNgay_quyet_dinh.Value = objQuyetDinh.Ngay_quyet_dinh Else dtpNgay_quyet_dinh.Checked = False
                        txtNguoi_ky_quyet_dinh.Text = objQuyetDinh.Nguoi_ky_quyet_dinh
                        txtNoi_dung_quyet_dinh.Text = objQuyetDinh.Noi_dung_quyet_dinh
                        txtSo_quyet_dinh.Text = objQuyetDinh.So_quyet_dinh
                        If objQuyetDinh.Tu_ngay <> Nothing Then dtpTu_ngay.Checked = True : dtpTu_ngay.Value = objQuyetDinh.Tu_ngay Else dtpTu_ngay.Checked = False
                    End If
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    'Xuất ra excel kết quả tìm kiếm
    Private Sub cmdExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            ' The grid has no data source until Load_data has bound one.
            If grdViewQuyetDinh.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            With New GarviLin.UniLibrary.ExportToExcel
                .ExportFromDataGridViewToExcel(grdViewQuyetDinh, Nothing, 1, 1, "Times New Roman", 12)
            End With
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Writes 1 or 0 into Chon for every visible row. cmdDelete reads these values with CBool, so 1
    ''' counts as ticked.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            Dim dv As DataView = CType(grdViewQuyetDinh.DataSource, DataView)
            ' The cast gives Nothing when the grid is not yet bound, so ticking the box before
            ' Load_data does nothing.
            If dv Is Nothing Then Exit Sub
            For i As Integer = 0 To dv.Count - 1
                dv(i).Item("Chon") = IIf(chkAll.Checked, 1, 0)
            Next i
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Repeats the CellClick fill so that moving between rows with the keyboard also updates the
    ''' form. Keep the two handlers in step. A row's state also changes when the grid is repainted
    ''' (as when a message box opens over it), so while adding or editing it fills nothing.
    ''' </summary>
    Private Sub grdViewQuyetDinh_RowStateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowStateChangedEventArgs) Handles grdViewQuyetDinh.RowStateChanged
        Try
            ' Entry mode returns early here, so while Add or Edit is on, the grid cannot replace
            ' the values being typed.
            If Add Or Edit Then Exit Sub
            If grdViewQuyetDinh IsNot Nothing Then
                If grdViewQuyetDinh.CurrentRow IsNot Nothing Then
                    Dim dv As DataView = CType(grdViewQuyetDinh.DataSource, DataView)
                    Dim iIndex As Integer = 0
                    iIndex = grdViewQuyetDinh.CurrentRow.Index
                    If iIndex >= 0 Then
                        Dim dv_ As DataView = CType(grdViewQuyetDinh.DataSource, DataView)
                        Dim objQuyetDinh As New QuyetDinh
                        objQuyetDinh = Converting(dv_(iIndex).Row)
                        ' Keeps the Edit target in step with the row the keyboard moved to, just
                        ' as the click handler does.
                        mID_quyet_dinh = objQuyetDinh.ID_quyet_dinh
                        If objQuyetDinh.Den_ngay <> Nothing Then dtpDen_ngay.Checked = True : dtpDen_ngay.Value = objQuyetDinh.Den_ngay Else dtpDen_ngay.Checked = False
                        txtDon_vi_quyet_dinh.Text = objQuyetDinh.Don_vi_quyet_dinh
                        txtGhi_chu.Text = objQuyetDinh.Ghi_chu
                        ' Empties all four combos before setting values, the same step the click
                        ' handler takes before each fill.
                        cmbPhong_ban_cu.SelectedIndex = -1 : cmbPhong_ban_moi.SelectedIndex = -1
                        cmbTrang_thai_lam_viec_cu.SelectedIndex = -1 : cmbTrang_thai_lam_viec_moi.SelectedIndex = -1
                        cmbPhong_ban_cu.SelectedValue = objQuyetDinh.ID_phong_ban_cu
                        cmbPhong_ban_moi.SelectedValue = objQuyetDinh.ID_phong_ban_moi
                        cmbTrang_thai_lam_viec_cu.SelectedValue = objQuyetDinh.ID_trang_thai_lam_viec_cu
                        cmbTrang_thai_lam_viec_moi.SelectedValue = objQuyetDinh.ID_trang_thai_lam_viec_moi
                        cmbLoai_quyet_dinh.SelectedIndex = objQuyetDinh.Loai_quyet_dinh
                        If objQuyetDinh.Ngay_quyet_dinh <> Nothing Then dtpNgay_quyet_dinh.Checked = True : dtpNgay_quyet_dinh.Value = objQuyetDinh.Ngay_quyet_dinh Else dtpNgay_quyet_dinh.Checked = False
                        txtNguoi_ky_quyet_dinh.Text = objQuyetDinh.Nguoi_ky_quyet_dinh
                        txtNoi_dung_quyet_dinh.Text = objQuyetDinh.Noi_dung_quyet_dinh
                        txtSo_quyet_dinh.Text = objQuyetDinh.So_quyet_dinh
                        ' Tu_ngay comes last here, so if an earlier step throws, this picker keeps
                        ' the previous row's date.
                        If objQuyetDinh.Tu_ngay <> Nothing Then dtpTu_ngay.Checked = True : dtpTu_ngay.Value = objQuyetDinh.Tu_ngay Else dtpTu_ngay.Checked = False
                    End If
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class

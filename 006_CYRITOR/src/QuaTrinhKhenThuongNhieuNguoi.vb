' Edits one award decision that applies to many staff members at once. Load_QuaTrinhKhenThuong
' must run first: it fetches every record filed under a decision number, fills the header fields
' from the first row, and binds the full table to the grid as a DataView. The add, delete, save
' and select-all handlers all work on that bound view. Add and delete change only the in-memory
' table. Save validates the header, gathers the staff IDs still listed, and sends them with the
' header to the business layer. mSo_quyet_dinh keeps the number being replaced, and mChageData
' records that anything changed.
Imports GarviLin.BLL
Imports GarviLin.BLL.Business
Imports GarviLin.Entity
Imports GarviLin.Entity.Entity
Imports GarviLin.UniLibrary

Public Class QuaTrinhKhenThuongNhieuNguoi

    ''' <summary>
    ''' Set to True by add, delete and save, and never cleared here. A caller can read it through
    ''' ChageData to see whether the decision was touched.
    ''' </summary>
    Private mChageData As Boolean = False
    ''' <summary>
    ''' Holds the decision number as loaded or last saved, separate from the text box. Save uses it
    ''' to find the records being replaced.
    ''' </summary>
    Private mSo_quyet_dinh As String = ""

    Private Sub Load_danh_muc()
        ' The combos must be filled before Load_QuaTrinhKhenThuong sets their SelectedValue.
        ' Otherwise the stored IDs would match no item.
        mdlDanhMuc.Danh_muc(cmbCap_khen_thuong, "hrCapKhenThuongKyLuat", "ID_cap_khen_thuong_ky_luat", "Ten_cap_khen_thuong_ky_luat")
        mdlDanhMuc.Danh_muc(cmbHinh_thuc_khen_thuong, "hrHinhThucKhenThuong", "Id_hinh_thuc_khen_thuong", "Hinh_thuc_khen_thuong")
    End Sub

    ''' <summary>
    ''' Every row shares the same decision details, so the header is read from row 0 only. If no
    ''' rows come back, the header fields keep what they had and the grid shows an empty list.
    ''' </summary>
    Public Sub Load_QuaTrinhKhenThuong(ByVal So_quyet_dinh As String)
        Try

            Dim dTable As New DataTable
            Dim clsKhenThuongBLL As New KhenThuong_BLL
            mdlCommon.SetUpDataGridView(grdViewDanhSachCanBo)
            Load_danh_muc()
            dTable = clsKhenThuongBLL.Load_KhenThuong_SoQD_List(So_quyet_dinh)
            ' Stored even when no rows are found. A first save then replaces under this number.
            mSo_quyet_dinh = So_quyet_dinh
            If dTable.Rows.Count > 0 Then
                Dim clsKhenThuong As New KhenThuong
                clsKhenThuong = Converting(dTable.Rows(0))

                txtSo_QD_khen_thuong.Text = clsKhenThuong.So_QD_khen_thuong
                ' An empty date field leaves the default Date value (midnight, 1 Jan 0001). The
                ' picker is then unchecked, which later fails the required-date check.
                If clsKhenThuong.Ngay_QD_khen_thuong <> #12:00:00 AM# Then
                    dtpNgay_QD_khen_thuong.Checked = True
                    dtpNgay_QD_khen_thuong.Value = clsKhenThuong.Ngay_QD_khen_thuong
                Else
                    dtpNgay_QD_khen_thuong.Checked = False
                End If
                txtNguoi_ky_QD_khen_thuong.Text = clsKhenThuong.Nguoi_ky_QD_khen_thuong
                txtCo_quan_QD_khen_thuong.Text = clsKhenThuong.Co_quan_QD_khen_thuong
                cmbCap_khen_thuong.SelectedValue = clsKhenThuong.ID_cap_khen_thuong
                cmbHinh_thuc_khen_thuong.SelectedValue = clsKhenThuong.ID_hinh_thuc_khen_thuong
                txtLy_do_khen_thuong.Text = clsKhenThuong.Ly_do_khen_thuong
                txtGhi_chu_khen_thuong.Text = clsKhenThuong.Ghi_chu_khen_thuong
            End If

            ' Binding the DataView is what the other handlers depend on, since each one casts
            ' DataSource back to DataView.
            grdViewDanhSachCanBo.DataSource = dTable.DefaultView
            lblTong_so.Text = dTable.DefaultView.Count
            mdlCommon.SetQuyenTruyCap(Me.cmdSave, Me.cmdAddNhanSu, Nothing, Me.cmdDeleteNhanSu)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    ''' <summary>
    ''' Checks all four required fields before stopping, so every missing field gets an error icon.
    ''' Focus goes to the first one in the order checked.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim c As Control = Nothing
        If Not ErrorProvider1 Is Nothing Then
            ErrorProvider1.Dispose()
        End If
        If txtSo_QD_khen_thuong.Text = "" Then
            SetErrPro(txtSo_QD_khen_thuong, Me.ErrorProvider1, "Bạn phải nhập số quyết định !", ErrorIconAlignment.MiddleLeft)
            ' Keeps only the first failing control. For example, with both the number and the
            ' award form missing, focus lands on the number box.
            If c Is Nothing Then c = txtSo_QD_khen_thuong
        End If
        If cmbCap_khen_thuong.SelectedValue <= 0 Then
            SetErrPro(cmbCap_khen_thuong, Me.ErrorProvider1, "Bạn phải chọn cấp khen thưởng !", ErrorIconAlignment.MiddleLeft)
            If c Is Nothing Then c = cmbCap_khen_thuong
        End If
        If Not dtpNgay_QD_khen_thuong.Checked Then
            SetErrPro(dtpNgay_QD_khen_thuong, Me.ErrorProvider1, "Bạn phải nhập ngày quyết định khen thưởng !", ErrorIconAlignment.MiddleLeft)
            If c Is Nothing Then c = dtpNgay_QD_khen_thuong
        End If
        If cmbHinh_thuc_khen_thuong.SelectedValue <= 0 Then
            SetErrPro(cmbHinh_thuc_khen_thuong, Me.ErrorProvider1, "Bạn phải chọn hình thức khen thưởng !", ErrorIconAlignment.MiddleLeft)
            If c Is Nothing Then c = cmbHinh_thuc_khen_thuong
        End If
        If Not c Is Nothing Then
            Beep()
            ThongBao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            CheckInputData = False
            c.Focus()
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' DBNull.ToString returns an empty string. The guards therefore leave blank IDs at their
    ''' default and blank dates at the zero Date, which the load code treats as unset.
    ''' </summary>
    Private Function Converting(ByVal drKhenThuong As DataRow) As KhenThuong
        Try
            Converting = New KhenThuong
            If drKhenThuong("ID_khen_thuong").ToString <> "" Then Converting.ID_khen_thuong = CInt(drKhenThuong("ID_khen_thuong").ToString)
            If drKhenThuong("ID_can_bo").ToString <> "" Then DirectCast(Converting, HoSoChinh).ID_can_bo = CInt(drKhenThuong("ID_can_bo").ToString)
            Converting.So_QD_khen_thuong = drKhenThuong("So_QD_khen_thuong").ToString
            If drKhenThuong("Ngay_QD_khen_thuong").ToString <> "" Then Converting.Ngay_QD_khen_thuong = CDate(drKhenThuong("Ngay_QD_khen_thuong").ToString)
            Converting.Co_quan_QD_khen_thuong = drKhenThuong("Co_quan_QD_khen_thuong").ToString
            Converting.Nguoi_ky_QD_khen_thuong = drKhenThuong("Nguoi_ky_QD_khen_thuong").ToString
            If drKhenThuong("ID_cap_khen_thuong").ToString <> "" Then Converting.ID_cap_khen_thuong = CInt(drKhenThuong("ID_cap_khen_thuong").ToString)
            If drKhenThuong("ID_hinh_thuc_khen_thuong").ToString <> "" Then Converting.ID_hinh_thuc_khen_thuong = CInt(drKhenThuong("ID_hinh_thuc_khen_thuong").ToString)
            Converting.Ly_do_khen_thuong = drKhenThuong("Ly_do_khen_thuong").ToString
            Converting.Ghi_chu_khen_thuong = drKhenThuong("Ghi_chu_khen_thuong").ToString
            Converting.CreateUserName = drKhenThuong("CreateUserName").ToString
            Converting.ModifyUserName = drKhenThuong("ModifyUserName").ToString
            If drKhenThuong("CreateDate").ToString <> "" Then Converting.CreateDate = CDate(drKhenThuong("CreateDate").ToString)
            If drKhenThuong("ModifyDate").ToString <> "" Then Converting.ModifyDate = CDate(drKhenThuong("ModifyDate").ToString)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddNhanSu.Click
        'Thêm nhân sự
        Dim frmPopup As New frmSearchNhanSu()
        frmPopup.ShowDialog()
        ' Cancelling the popup with nothing selected takes this path. In that case the grid is
        ' untouched.
        If frmPopup.NhanSuThem.Rows.Count > 0 Then
            Dim dtvHoSo As DataView = grdViewDanhSachCanBo.DataSource
            Dim dtNhanSu As DataTable = frmPopup.NhanSuThem
            Dim result As Integer = 0
            For i As Integer = 0 To dtNhanSu.Rows.Count - 1
                Dim exists As Boolean = False
                If dtvHoSo.Count > 0 Then
                    ' Scans the whole view, including rows added earlier in this same loop. A
                    ' person picked twice, or already listed, is therefore skipped.
                    For j As Integer = 0 To dtvHoSo.Count - 1
                        If dtNhanSu.Rows(i)("ID_can_bo") = dtvHoSo(j)("ID_can_bo") Then
                            exists = True
                        End If
                    Next
                End If
                If Not exists Then
                    Dim rHoSo As DataRow = dtvHoSo.Table.NewRow
                    rHoSo("Chon") = False
                    rHoSo("ID_can_bo") = dtNhanSu.Rows(i)("ID_can_bo")
                    rHoSo("Ma_can_bo") = dtNhanSu.Rows(i)("Ma_can_bo")
                    rHoSo("Ho_ten") = dtNhanSu.Rows(i)("Ho_ten")
                    rHoSo("Ngay_sinh") = dtNhanSu.Rows(i)("Ngay_sinh")
                    rHoSo("Gioi_tinh") = dtNhanSu.Rows(i)("Gioi_tinh")
                    rHoSo("Ten_phong_ban") = dtNhanSu.Rows(i)("Ten_phong_ban")
                    dtvHoSo.Table.Rows.Add(rHoSo)
                    ' Counts only people actually added. For example, if three are picked and one
                    ' is already listed, the message reports 2.
                    result += 1
                    mChageData = True
                End If
            Next
            ' Marks the new rows as unchanged. A later Delete in cmdDelete_Click then drops them
            ' from the view like any loaded row.
            dtvHoSo.Table.AcceptChanges()
            Thongbao("Đã thêm " & result.ToString & " nhân sự thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Else
            Thongbao("Không có nhân sự được thêm vào !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
        frmPopup.Dispose()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDeleteNhanSu.Click
        Try
            ' Moving focus off the grid ends any pending check-box edit, so its value is in Chon
            ' before the rows are read.
            lblTong_so.Focus()
            Call Enable_control(GroupBox1, True)
            Dim dtvHoSo As DataView = CType(grdViewDanhSachCanBo.DataSource, DataView)
            Dim i As Integer = 0
            Dim clsKhenThuongBLL As New KhenThuong_BLL()
            ' Walks backwards because each deleted row leaves the view and shifts the rows after
            ' it. With a forward loop, the row after a deleted one would be skipped.
            For j As Integer = dtvHoSo.Count - 1 To 0 Step -1
                'Kiểm tra xem bản ghi có đựoc chọn hay không? Nếu được chọn thì thực hiện việc xóa.
                If CBool(dtvHoSo(j)("Chon")) = True Then
                    i += 1
                    dtvHoSo(j).Delete()
                End If
            Next
            'Thông báo kết quả xóa.
            If i > 0 Then
                mChageData = True
                Thongbao("Bạn đã xóa " & i.ToString() & " nhân sự thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn chưa chọn bản ghi nào để xóa!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
            grdViewDanhSachCanBo.DataSource = dtvHoSo
            ' The view hides deleted rows, so Count is already the number that remains.
            lblTong_so.Text = dtvHoSo.Count
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Dim dtvHoSo As DataView = grdViewDanhSachCanBo.DataSource
            ' An empty list is refused before any checks. This also ensures dsID_can_bo is never
            ' empty when Substring(1) runs.
            If dtvHoSo.Count > 0 Then
                If CheckInputData() Then
                    Dim clsEntity As New KhenThuong()
                    Dim clsBll As New KhenThuong_BLL()
                    ' Saving replaces rather than updates. All records under mSo_quyet_dinh (the
                    ' number last loaded or saved, not the text box) are deleted and one record
                    ' per listed person is inserted, in one statement, so a failed save leaves
                    ' them as they were. People removed from the grid therefore disappear on save,
                    ' and editing the number moves the whole decision to the new number.
                    clsEntity.So_QD_khen_thuong = txtSo_QD_khen_thuong.Text.Trim
                    ' Value.Date drops the time part, so only the calendar day is stored.
                    If dtpNgay_QD_khen_thuong.Checked Then clsEntity.Ngay_QD_khen_thuong = dtpNgay_QD_khen_thuong.Value.Date
                    clsEntity.Nguoi_ky_QD_khen_thuong = txtNguoi_ky_QD_khen_thuong.Text.Trim
                    clsEntity.Co_quan_QD_khen_thuong = txtCo_quan_QD_khen_thuong.Text.Trim
                    ' A level of 0 or less is left unset on the entity. CheckInputData has already
                    ' required a positive value.
                    If cmbCap_khen_thuong.SelectedValue > 0 Then clsEntity.ID_cap_khen_thuong = cmbCap_khen_thuong.SelectedValue
                    If cmbHinh_thuc_khen_thuong.SelectedValue > 0 Then clsEntity.ID_hinh_thuc_khen_thuong = cmbHinh_thuc_khen_thuong.SelectedValue
                    clsEntity.Ly_do_khen_thuong = txtLy_do_khen_thuong.Text.Trim
                    clsEntity.Ghi_chu_khen_thuong = txtGhi_chu_khen_thuong.Text.Trim
                    clsEntity.CreateUserName = gobjUser.UserName
                    clsEntity.ModifyUserName = gobjUser.UserName
                    'Update quá trình Khen thưởng
                    Dim dsID_can_bo As String = ""
                    'Insert lại quá trình khen thưởng
                    For i As Integer = 0 To dtvHoSo.Count - 1
                        ' The same entity is filed for every person. Only ID_can_bo changes
                        ' between inserts, so each person gets one record with the same decision
                        ' details.
                        DirectCast(clsEntity, HoSoChinh).ID_can_bo = dtvHoSo(i)("ID_can_bo")
                        ' Builds a list with a leading comma. For example, IDs 12 and 15 give
                        ' ",12,15", and Substring(1) below turns it into "12,15".
                        dsID_can_bo &= "," & clsEntity.ID_can_bo
                    Next
                    clsBll.Replace_KhenThuong_SoQD(mSo_quyet_dinh, clsEntity, dsID_can_bo.Substring(1))
                    ' Later saves must replace under the number just written, not the one first
                    ' loaded.
                    mSo_quyet_dinh = clsEntity.So_QD_khen_thuong
                    mChageData = True
                    ThongBao("Đã cập nhật quyết định thành công cho " & dtvHoSo.Count.ToString & " nhân sự !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Bạn phải chọn cán bộ!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            ' Exports the rows as shown in the grid. Rows deleted but not yet saved are already
            ' hidden from the view and are not exported.
            If grdViewDanhSachCanBo.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim mExcel As New ExportToExcel
            mExcel.ExportFromDataGridViewToExcel(grdViewDanhSachCanBo, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            If grdViewDanhSachCanBo.DataSource Is Nothing Then
                Exit Sub
            End If
            Dim dtvHoSo As DataView = grdViewDanhSachCanBo.DataSource
            ' Sets Chon on every visible row to match the check box. Unticking it therefore clears
            ' every row's selection as well.
            For i As Integer = 0 To dtvHoSo.Count - 1
                dtvHoSo(i)("Chon") = chkAll.Checked
            Next
            grdViewDanhSachCanBo.DataSource = dtvHoSo
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub


    Private Sub cmbCap_khen_thuong_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles cmbCap_khen_thuong.KeyDown
        Try
            ' The Delete key clears the level choice, so its SelectedValue no longer holds a level
            ' ID. Save then stops at the required-level check until a level is picked again.
            If e.KeyCode = Keys.Delete Then
                cmbCap_khen_thuong.SelectedIndex = -1
                cmbCap_khen_thuong.Text = ""
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbHinh_thuc_khen_thuong_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles cmbHinh_thuc_khen_thuong.KeyDown
        Try
            ' The Delete key clears the award form choice in the same way, and the required-form
            ' check then stops the save.
            If e.KeyCode = Keys.Delete Then
                cmbHinh_thuc_khen_thuong.SelectedIndex = -1
                cmbHinh_thuc_khen_thuong.Text = ""
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Lets the caller read or reset the flag kept in mChageData.
    ''' </summary>
    Public Property ChageData() As Boolean
        Get
            Return mChageData
        End Get
        Set(ByVal value As Boolean)
            mChageData = value
        End Set
    End Property


End Class

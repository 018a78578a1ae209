' Shows one staff member's recruitment record in text boxes, combos and checkable date pickers,
' and saves edits back through TuyenDung_BLL. Load_ThongTinTuyenDung stores the staff ID, fills
' the combos, reads the record, maps its first row with Converting and copies each field into a
' control. cmdSave_Click runs CheckInputData, builds a TuyenDung from the controls and then
' inserts or updates. mID_can_bo and mID_tuyen_dung are set by the load and read by the save, so
' the load must run before a save. The Delete-key handlers clear a combo's choice.
Imports GarviLin.Entity.Entity
Imports GarviLin.BLL.Business

Public Class ThongTinTuyenDung
    ''' <summary>
    ''' Staff ID passed to Load_ThongTinTuyenDung. Each saved record gets it, and it is the key for
    ''' the insert-or-update check. It stays 0 until the load runs.
    ''' </summary>
    Private mID_can_bo As Integer = 0
    ''' <summary>
    ''' ID of the record shown: taken from the loaded record, or replaced by the ID that
    ''' Insert_TuyenDung returns. Update_TuyenDung targets this ID.
    ''' </summary>
    Private mID_tuyen_dung As Integer = 0

    ''' <summary>
    ''' Passes each combo with a table name and two column names. It must run before the load sets
    ''' SelectedValue, because a value can only be selected once its item is in the list.
    ''' </summary>
    Private Sub Load_danh_muc()
        Danh_muc(cmbHinh_thuc_tuyen_dung, "hrHinhThucTuyenDung", "ID_hinh_thuc_tuyen_dung", "Hinh_thuc_tuyen_dung")
        Danh_muc(cmbChuc_vu_tuyen_dung, "hrChucVu", "ID_chuc_vu", "Ten_chuc_vu")
        Danh_muc(cmbID_phong_ban_tuyen_dung, "hrPhongBan", "ID_phong_ban", "Ten_phong_ban")
        Danh_muc(cmbID_doi_tuong_can_bo, "hrDoiTuongCanBo", "ID_doi_tuong_can_bo", "Ten_doi_tuong")
    End Sub

    Public Sub Load_ThongTinTuyenDung(ByVal ID_can_bo As Integer)
        Try
            SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)

            mID_can_bo = ID_can_bo
            Load_danh_muc()
            Dim bltuyendung As New TuyenDung_BLL
            ' Only the first row is used. Any further rows for this staff member are ignored.
            Dim dt As DataTable = bltuyendung.Load_TuyenDung(ID_can_bo)

            Dim dtuyendung As New TuyenDung
            ' With no row, the new TuyenDung's default values fill the controls, and
            ' mID_tuyen_dung takes its default ID.
            If dt.Rows.Count > 0 Then
                dtuyendung = Converting(dt.Rows(0))
            End If

            mID_tuyen_dung = dtuyendung.ID_tuyen_dung
            txtCong_viec_duoc_giao.Text = dtuyendung.Cong_viec_duoc_giao
            dtuyendung.CreateUserName = gobjUser.UserName
            txtDon_vi_tuyen_dung.Text = dtuyendung.Don_vi_tuyen_dung
            ' A combo is set only for a positive ID. For example, 0 or a null column, which
            ' Converting leaves at its default, keeps whatever selection Load_danh_muc left.
            If dtuyendung.ID_chuc_vu_tuyen_dung.ToString <> "" Then
                If dtuyendung.ID_chuc_vu_tuyen_dung > 0 Then
                    cmbChuc_vu_tuyen_dung.SelectedValue = dtuyendung.ID_chuc_vu_tuyen_dung
                End If
            End If
            If dtuyendung.ID_hinh_thuc_tuyen_dung.ToString <> "" Then
                If dtuyendung.ID_hinh_thuc_tuyen_dung > 0 Then
                    cmbHinh_thuc_tuyen_dung.SelectedValue = dtuyendung.ID_hinh_thuc_tuyen_dung
                End If
            End If
            If dtuyendung.ID_phong_ban_tuyen_dung.ToString <> "" Then
                If dtuyendung.ID_phong_ban_tuyen_dung > 0 Then

                    cmbID_phong_ban_tuyen_dung.SelectedValue = dtuyendung.ID_phong_ban_tuyen_dung
                End If
            End If
            txtLinh_vuc_theo_doi.Text = dtuyendung.Linh_vuc_theo_doi
            ' A Date compared with Nothing is compared with its default value, so an unset date
            ' unticks the picker.
            If dtuyendung.Ngay_bat_dau_lam_viec <> Nothing Then
                dtpNgay_bat_dau_lam_viec.Checked = True
                dtpNgay_bat_dau_lam_viec.Value = dtuyendung.Ngay_bat_dau_lam_viec.Date
            Else
                dtpNgay_bat_dau_lam_viec.Checked = False
            End If
            If dtuyendung.Ngay_tuyen_dung <> Nothing Then
                dtpNgay_tuyen_dung.Checked = True
                dtpNgay_tuyen_dung.Value = dtuyendung.Ngay_tuyen_dung.Date
            Else
                dtpNgay_tuyen_dung.Checked = False
            End If
            If dtuyendung.Ngay_vao_nganh <> Nothing Then
                dtpNgay_vao_nganh.Checked = True
                dtpNgay_vao_nganh.Value = dtuyendung.Ngay_vao_nganh.Date
            Else
                dtpNgay_vao_nganh.Checked = False
            End If
            txtNghe_nghiep_tuyen_dung.Text = dtuyendung.Nghe_nghiep_tuyen_dung
            If dtuyendung.ID_doi_tuong_can_bo.ToString <> "" Then
                If dtuyendung.ID_doi_tuong_can_bo > 0 Then
                    cmbID_doi_tuong_can_bo.SelectedValue = dtuyendung.ID_doi_tuong_can_bo
                End If
            End If
            lblThong_tin_nhan_su.Text = gThong_tin_nhan_su
            ' Called a second time, so whatever it sets on cmdSave applies after every control
            ' holds the loaded values.
            SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)
        Catch ex As Exception
            ' Any failure in the load is shown as a message. The controls filled before the
            ' failure keep their new values.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Stops before anything is written when a required combo has no choice.
            If CheckInputData() = False Then Exit Sub
            Dim dttd As New TuyenDung
            Dim bltd As New TuyenDung_BLL
            dttd.Cong_viec_duoc_giao = txtCong_viec_duoc_giao.Text
            dttd.ID_can_bo = mID_can_bo
            dttd.CreateUserName = gobjUser.UserName
            dttd.Don_vi_tuyen_dung = txtDon_vi_tuyen_dung.Text
            ' Only hình thức and phòng ban are checked by CheckInputData. Chức vụ here and đối
            ' tượng below can be saved with no choice.
            dttd.ID_chuc_vu_tuyen_dung = cmbChuc_vu_tuyen_dung.SelectedValue
            dttd.ID_hinh_thuc_tuyen_dung = cmbHinh_thuc_tuyen_dung.SelectedValue
            dttd.ID_phong_ban_tuyen_dung = cmbID_phong_ban_tuyen_dung.SelectedValue
            dttd.Linh_vuc_theo_doi = txtLinh_vuc_theo_doi.Text
            ' An unticked picker leaves the date unassigned, so it keeps TuyenDung's default. The
            ' load reads that default back as an unset date and unticks the picker.
            If dtpNgay_bat_dau_lam_viec.Checked = True Then
                dttd.Ngay_bat_dau_lam_viec = dtpNgay_bat_dau_lam_viec.Value
            End If
            If dtpNgay_tuyen_dung.Checked = True Then
                dttd.Ngay_tuyen_dung = dtpNgay_tuyen_dung.Value
            End If

            If dtpNgay_vao_nganh.Checked = True Then
                dttd.Ngay_vao_nganh = dtpNgay_vao_nganh.Value
            End If
            dttd.Nghe_nghiep_tuyen_dung = txtNghe_nghiep_tuyen_dung.Text
            dttd.ID_doi_tuong_can_bo = cmbID_doi_tuong_can_bo.SelectedValue

            ' Whether to insert or update is decided by the staff ID. The update is aimed at
            ' mID_tuyen_dung: the row Load_ThongTinTuyenDung read, or the one inserted on this visit.
            If bltd.CheckExist_hrTuyenDung(mID_can_bo) = False Then
                mID_tuyen_dung = bltd.Insert_TuyenDung(dttd)
            Else
                bltd.Update_TuyenDung(dttd, mID_tuyen_dung)
            End If
            ' Reached only when the insert or update returns without throwing. A failure shows its
            ' message from the catch below instead.
            Thongbao("Bạn đã cập nhật thành công thông tin tuyển dụng nhân sự !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a TuyenDung from one row. A null column gives "" from ToString and is skipped, so
    ''' that property keeps its default. Text columns are copied directly, with a null becoming "".
    ''' Numeric and date properties are assigned from the column's text by implicit conversion, for
    ''' example "15" becomes 15. A column missing from the row throws, and the exception goes to the
    ''' caller's catch.
    ''' </summary>
    Private Function Converting(ByVal drTuyenDung As DataRow) As TuyenDung
        Try
            Dim dtuyendung As New TuyenDung
            If drTuyenDung("ID_tuyen_dung").ToString <> "" Then dtuyendung.ID_tuyen_dung = drTuyenDung("ID_tuyen_dung").ToString
            If drTuyenDung("ID_can_bo").ToString <> "" Then dtuyendung.ID_can_bo = drTuyenDung("ID_can_bo").ToString
            If drTuyenDung("ID_hinh_thuc_tuyen_dung").ToString <> "" Then dtuyendung.ID_hinh_thuc_tuyen_dung = drTuyenDung("ID_hinh_thuc_tuyen_dung").ToString
            If drTuyenDung("Ngay_tuyen_dung").ToString <> "" Then dtuyendung.Ngay_tuyen_dung = drTuyenDung("Ngay_tuyen_dung").ToString
            If drTuyenDung("Ngay_vao_nganh").ToString <> "" Then dtuyendung.Ngay_vao_nganh = drTuyenDung("Ngay_vao_nganh").ToString
            If drTuyenDung("Ngay_bat_dau_lam_viec").ToString <> "" Then dtuyendung.Ngay_bat_dau_lam_viec = drTuyenDung("Ngay_bat_dau_lam_viec").ToString
            dtuyendung.Don_vi_tuyen_dung = drTuyenDung("Don_vi_tuyen_dung").ToString
            dtuyendung.Nghe_nghiep_tuyen_dung = drTuyenDung("Nghe_nghiep_tuyen_dung").ToString
            dtuyendung.Cong_viec_duoc_giao = drTuyenDung("Cong_viec_duoc_giao").ToString
            dtuyendung.Linh_vuc_theo_doi = drTuyenDung("Linh_vuc_theo_doi").ToString
            If drTuyenDung("ID_chuc_vu_tuyen_dung").ToString <> "" Then dtuyendung.ID_chuc_vu_tuyen_dung = drTuyenDung("ID_chuc_vu_tuyen_dung").ToString
            If drTuyenDung("ID_phong_ban_tuyen_dung").ToString <> "" Then dtuyendung.ID_phong_ban_tuyen_dung = drTuyenDung("ID_phong_ban_tuyen_dung").ToString
            If drTuyenDung("ID_doi_tuong_can_bo").ToString <> "" Then dtuyendung.ID_doi_tuong_can_bo = drTuyenDung("ID_doi_tuong_can_bo").ToString

            ' The audit columns are mapped for completeness. The form itself shows none of them.
            dtuyendung.CreateUserName = drTuyenDung("CreateUserName").ToString
            dtuyendung.ModifyUserName = drTuyenDung("ModifyUserName").ToString
            If drTuyenDung("CreateDate").ToString <> "" Then dtuyendung.CreateDate = drTuyenDung("CreateDate").ToString
            If drTuyenDung("ModifyDate").ToString <> "" Then dtuyendung.ModifyDate = drTuyenDung("ModifyDate").ToString

            Return dtuyendung
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns True when both required combos have a choice. Otherwise it marks every empty one,
    ''' beeps, shows a message and focuses the first one marked. For example, with both empty, both
    ''' get an error icon and focus goes to hình thức.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        ' Holds the first failing control, in check order. It stays Nothing when every check
        ' passes.
        Dim ctl As Control = Nothing
        If ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()
        ' A choice is flagged when none is made: an empty selection compares as 0.
        If cmbHinh_thuc_tuyen_dung.SelectedValue <= 0 Then
            SetErrPro(cmbHinh_thuc_tuyen_dung, ErrorProvider1, "Bạn hãy chọn hình thức tuyển dụng!", ErrorIconAlignment.MiddleLeft)
            ' Only the first failure is kept, so later checks add their icon without taking the
            ' focus.
            If ctl Is Nothing Then ctl = cmbHinh_thuc_tuyen_dung
        End If
        If cmbID_phong_ban_tuyen_dung.SelectedValue <= 0 Then
            SetErrPro(cmbID_phong_ban_tuyen_dung, ErrorProvider1, "Bạn hãy chọn phòng ban !", ErrorIconAlignment.MiddleLeft)
            If ctl Is Nothing Then ctl = cmbID_phong_ban_tuyen_dung
        End If
        ' Either branch sets the result: True is returned here, and the other path assigns False
        ' to the function name before focusing.
        If ctl Is Nothing Then
            Return True
        Else
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            CheckInputData = False
            ctl.Focus()
        End If
    End Function

    Private Sub cmbHinh_thuc_tuyen_dung_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbHinh_thuc_tuyen_dung.KeyDown
        Try
            ' Delete clears the choice. Setting SelectedIndex to -1 drops the selection (twice, as
            ' Clear_value_control: Mono's bound combo cleared from an item other than its first shows
            ' its first), and clearing Text removes any typed text that would otherwise remain in the
            ' editable box.
            If e.KeyCode = Keys.Delete Then
                cmbHinh_thuc_tuyen_dung.SelectedIndex = -1
                cmbHinh_thuc_tuyen_dung.SelectedIndex = -1
                cmbHinh_thuc_tuyen_dung.Text = ""
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Shared by the three optional-looking combos. Hình thức has its own handler with the same
    ''' steps, so the cast to ComboBox clears whichever of the three raised the key.
    ''' </summary>
    Private Sub cmbChuc_vu_tuyen_dung_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbChuc_vu_tuyen_dung.KeyDown, cmbID_phong_ban_tuyen_dung.KeyDown, cmbID_doi_tuong_can_bo.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                Dim cmb As ComboBox = DirectCast(sender, ComboBox)
                ' Twice, as Clear_value_control: Mono's bound combo cleared from an item other than its first shows its first.
                cmb.SelectedIndex = -1
                cmb.SelectedIndex = -1
                ' Clearing Text removes typed text the editable box would otherwise keep after
                ' losing its selection.
                cmb.Text = ""
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class

''' <summary>
''' Records a decision granting a seniority allowance to the employee in mID_can_bo, and the
''' allowance itself. On load, the form fills the title list, the current allowance, and the
''' position and over-frame amounts, then reads the title table and system parameters that
''' validation uses. Typing a coefficient recomputes the amount from the salary row and those two
''' amounts. Saving runs the allowance checks and then the decision checks. It then replaces the
''' allowance row and inserts the decision only when no matching one exists.
''' </summary>
Public Class frmQuyetDinhHuongPhuCapThamNienNghe

    ''' <summary>
    ''' Read by the load routines, by the years-held check and by both saved records, so the caller
    ''' must set it before the form loads. Left unset it is 0.
    ''' </summary>
    Public mID_can_bo As Integer
    Private Loader As Boolean = False
    Dim clsDM As New GarviLin.BLL.Business.DanhMuc_BLL
    ''' <summary>
    ''' Full hrChucDanh table, used only by the eligibility check in CheckInputDataPhuCapThamNien.
    ''' It stays Nothing if an earlier load step throws, and that check is then skipped.
    ''' </summary>
    Dim dtChucDanh As DataTable
    Private He_so_bat_dau_huong_tham_nien As Double = 0
    ''' <summary>
    ''' Minimum full years in the current title before the allowance is allowed. It stays 0 if
    ''' loading fails before it is read, and then any tenure passes.
    ''' </summary>
    Private Sau_x_nam_huong_tham_nien As Integer = 0

    ''' <summary>
    ''' Load_PhuCap_ThamNien runs before Load_PhuCap_ChucVu_VuotKhung, so the recompute triggered
    ''' while the coefficient is filled sees those amount boxes still unfilled. The stored amount
    ''' then overwrites the recomputed one anyway.
    ''' </summary>
    Private Sub frmQuyetDinhHuongPhuCapThamNienNghe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Load_danh_muc()
            Load_PhuCap_ThamNien()
            Load_PhuCap_ChucVu_VuotKhung()

            dtChucDanh = clsDM.LoadDanhMuc("select * from hrChucDanh")
            Dim clThamSoHeThong As New GarviLin.BLL.Business.ThamSoHeThong_BLL
            ' Doc_tham_so's result is converted implicitly to Double here and to Integer on the
            ' next line.
            He_so_bat_dau_huong_tham_nien = clThamSoHeThong.Doc_tham_so("He_so_bat_dau_huong_tham_nien")
            Sau_x_nam_huong_tham_nien = clThamSoHeThong.Doc_tham_so("Sau_x_nam_huong_tham_nien")

            Loader = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' The allowance is replaced before the decision is inserted. If the decision step throws,
        ' the new allowance row is already saved, and only the error message is shown.
        Try
            ' Them moi , hoac sua 1 quyet dinh
            ' Buoc 1 : Kiem tra du lieu nhap vao 
            If Not CheckInputDataPhuCapThamNien() Then Exit Sub
            'Buoc 2.1 : Kiem tra du lieu nhap vao 
            If Not CheckInputData() Then Exit Sub
            'Buoc 2 : Them moi , hoac sua 1 phu cap tham nien
            Dim objPhuCapThamNien As New GarviLin.Entity.Entity.PhuCapThamNien
            Dim objPhuCapThamNien_BLL As New GarviLin.BLL.Business.PhuCapThamNien_BLL
            ' Text values go straight into the entity properties and are converted implicitly. The
            ' amount text carries the "###,###" separators from the formatting.
            objPhuCapThamNien.He_so_phu_cap_tham_nien = txtHe_so_phu_cap_tham_nien.Text
            objPhuCapThamNien.ID_can_bo = mID_can_bo
            objPhuCapThamNien.ID_chuc_danh = cmbChucDanhHienTai.SelectedValue
            objPhuCapThamNien.Ngay_huong_phu_cap_tham_nien = dtpNgay_huong_phu_cap.Value
            objPhuCapThamNien.So_tien_phu_cap_tham_nien = txtSo_tien_phu_cap_tham_nien.Text
            objPhuCapThamNien.CreateUserName = gobjUser.UserName
            ' The employee's existing allowance rows are replaced by the new one in one statement,
            ' so only one row per employee remains, and a failed save keeps the old one.
            objPhuCapThamNien_BLL.Replace_PhuCapThamNien(objPhuCapThamNien)

            'Buoc 2 : Them moi , hoac sua 1 quyet dinh

            Dim objQuyetdinh_BLL As New GarviLin.BLL.Business.QuyetDinh_BLL
            Dim objQuyetdinh As New GarviLin.Entity.Entity.QuyetDinh
            objQuyetdinh.CreateUserName = gobjUser.UserName
            objQuyetdinh.Ghi_chu = txtGhi_chu_huong_phu_cap.Text
            objQuyetdinh.ID_can_bo = mID_can_bo
            ' Fixed decision type code written for every decision saved from this form.
            objQuyetdinh.Loai_quyet_dinh = 7
            objQuyetdinh.Ngay_quyet_dinh = dtpNgay_quyet_dinh_huong_phu_cap_nghe.Value
            objQuyetdinh.Nguoi_ky_quyet_dinh = txtNguoi_ky_quyet_dinh.Text
            objQuyetdinh.Noi_dung_quyet_dinh = txtLy_do_huong.Text
            objQuyetdinh.So_quyet_dinh = txtSo_quyet_dinh_huong_phu_cap_tham_nien_nghe.Text
            objQuyetdinh.CreateUserName = gobjUser.UserName
            objQuyetdinh.ModifyUserName = gobjUser.UserName
            Dim lngRecordID As Integer = 0
            ' When CheckExist_hrQuyetDinh finds a matching decision, nothing is inserted. The
            ' success message below still appears and the allowance has already been replaced.
            ' lngRecordID keeps 0 in that case.
            If Not objQuyetdinh_BLL.CheckExist_hrQuyetDinh(objQuyetdinh) Then
                lngRecordID = objQuyetdinh_BLL.Insert_QuyetDinh(objQuyetdinh)
            End If
            Thongbao("Bạn đã nhập quyết định hưởng phụ cấp thâm niên nghề thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the decision number and both date pickers. It marks every failing control, focuses
    ''' the first one and returns True only when none failed.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim ctl As Control = Nothing
        If Not (ErrorProvider1 Is Nothing) Then
            ' Both check functions start by disposing ErrorProvider1. Because this one runs only
            ' after CheckInputDataPhuCapThamNien returns True, it never discards marks from a
            ' failed allowance check.
            ErrorProvider1.Dispose()
        End If
        'Kiểm tra mã 
        If txtSo_quyet_dinh_huong_phu_cap_tham_nien_nghe.Text = "" Then
            SetErrPro(txtSo_quyet_dinh_huong_phu_cap_tham_nien_nghe, ErrorProvider1, "Bạn hãy nhập số quyết định xét lên lương !", ErrorIconAlignment.MiddleLeft)
            ' Only the first failing control is kept, so focus goes to the topmost error while
            ' every error still gets its mark.
            If ctl Is Nothing Then ctl = txtSo_quyet_dinh_huong_phu_cap_tham_nien_nghe
        End If
        If dtpNgay_quyet_dinh_huong_phu_cap_nghe.Checked = False Then
            SetErrPro(dtpNgay_quyet_dinh_huong_phu_cap_nghe, ErrorProvider1, "Bạn hãy nhập vào ngày quyết định xét lên lương !", ErrorIconAlignment.MiddleLeft)
            If ctl Is Nothing Then ctl = dtpNgay_quyet_dinh_huong_phu_cap_nghe
        End If
        If dtpNgay_huong_phu_cap.Checked = False Then
            SetErrPro(dtpNgay_huong_phu_cap, ErrorProvider1, "Bạn hãy nhập vào ngày hưởng lương mới !", ErrorIconAlignment.MiddleLeft)
            If ctl Is Nothing Then ctl = dtpNgay_huong_phu_cap
        End If
        If ctl Is Nothing Then
            Return True
        Else
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            ' Assigning to the function name sets the return value, so the function returns False
            ' after focusing the control.
            CheckInputData = False
            ctl.Focus()
        End If
    End Function

    ''' <summary>
    ''' Validates the allowance part: coefficient and amount not blank, start date checked, title
    ''' eligible, and enough full years in the current title. It returns False and focuses the first
    ''' failing control otherwise.
    ''' </summary>
    Private Function CheckInputDataPhuCapThamNien() As Boolean
        Dim ctl As Control = Nothing
        If Not (ErrorProvider1 Is Nothing) Then
            ErrorProvider1.Dispose()
        End If
        ' 2 . Hop Phu Cap Tham Nien
        '--------------------------
        'Kiểm tra Hệ số phụ cấp thâm niên
        If txtHe_so_phu_cap_tham_nien.Text = "" Then
            SetErrPro(txtHe_so_phu_cap_tham_nien, ErrorProvider1, "Bạn hãy nhập hệ số phụ cấp thâm niên nghề !", ErrorIconAlignment.MiddleLeft)
            If ctl Is Nothing Then ctl = txtHe_so_phu_cap_tham_nien
        End If
        'Kiểm tra Thành tiền
        If txtSo_tien_phu_cap_tham_nien.Text = "" Then
            SetErrPro(txtSo_tien_phu_cap_tham_nien, ErrorProvider1, "Bạn hãy nhập số tiền phụ cấp thâm niên nghề !", ErrorIconAlignment.MiddleLeft)
            If ctl Is Nothing Then ctl = txtSo_tien_phu_cap_tham_nien
        End If

        'Kiểm tra Ngày hướng
        If dtpNgay_huong_phu_cap.Checked = False Then
            SetErrPro(dtpNgay_huong_phu_cap, ErrorProvider1, "Bạn hãy nhập ngày hưởng phụ cấp thâm niên nghề !", ErrorIconAlignment.MiddleLeft)
            If ctl Is Nothing Then ctl = dtpNgay_huong_phu_cap
        End If
        ' The eligibility test runs only when the title table loaded and a title with a positive
        ' ID is selected. With no match in the table, no error is raised.
        If Not dtChucDanh Is Nothing AndAlso dtChucDanh.Rows.Count > 0 Then
            If Not cmbChucDanhHienTai.SelectedValue Is Nothing AndAlso cmbChucDanhHienTai.SelectedValue > 0 Then
                ' The filter stays on dtChucDanh.DefaultView after this call. The next check
                ' replaces it.
                dtChucDanh.DefaultView.RowFilter = "ID_chuc_danh=" & cmbChucDanhHienTai.SelectedValue
                If dtChucDanh.DefaultView.Count > 0 Then
                    ' IIf evaluates both branches. A blank flag counts as 0, so a title whose
                    ' Huong_phu_cap_tham_nien is blank or 0 is rejected.
                    If IIf(dtChucDanh.DefaultView.Item(0)("Huong_phu_cap_tham_nien").ToString = "", 0, dtChucDanh.DefaultView.Item(0)("Huong_phu_cap_tham_nien")) = 0 Then
                        SetErrPro(cmbChucDanhHienTai, ErrorProvider1, "Chức danh này không được hưởng phụ cấp thâm niên nghề !", ErrorIconAlignment.MiddleLeft)
                        If ctl Is Nothing Then ctl = cmbChucDanhHienTai
                    End If
                End If
            End If
        End If

        Dim clsHoSoChinhTri As New GarviLin.BLL.Business.HoSoChinhTri_BLL
        ' The appointment date comes from the employee's first political-record row. With no row
        ' at all, the years-held check is skipped.
        Dim dtHoSoChinhTri As DataTable = clsHoSoChinhTri.Load_HoSoChinhTri(mID_can_bo)
        If dtHoSoChinhTri.Rows.Count > 0 Then
            Dim Ngay_bo_nhiem_chuc_danh As Date = Date.MinValue
            ' The date is taken only when the column text is not blank. Otherwise Date.MinValue
            ' remains, which is replaced by the server date below.
            If dtHoSoChinhTri.Rows(0)("Ngay_bo_nhiem_chuc_danh").ToString <> "" AndAlso dtHoSoChinhTri.Rows(0)("Ngay_bo_nhiem_chuc_danh") <> Nothing Then
                Ngay_bo_nhiem_chuc_danh = dtHoSoChinhTri.Rows(0)("Ngay_bo_nhiem_chuc_danh")
            End If
            Dim dtServer As Date = clsDM.GetDateServer
            If Ngay_bo_nhiem_chuc_danh = Date.MinValue Then Ngay_bo_nhiem_chuc_danh = dtServer
            ' Full years held: DateDiff by year counts calendar year boundaries, so one is taken off
            ' while this year's anniversary of the appointment is still ahead. With no
            ' appointment date the title counts as held from the server date, for 0 years.
            Dim Len_luong_thoi_gian As Integer = DateDiff(DateInterval.Year, Ngay_bo_nhiem_chuc_danh, dtServer)
            If Ngay_bo_nhiem_chuc_danh.AddYears(Len_luong_thoi_gian) > dtServer Then Len_luong_thoi_gian -= 1
            ' For example, if the parameter is 3 and the title has been held 2 full years, the
            ' title box is marked with a message quoting the 2 years.
            If Len_luong_thoi_gian < Sau_x_nam_huong_tham_nien Then
                SetErrPro(cmbChucDanhHienTai, ErrorProvider1, "Bạn chưa đủ năm giữ chức danh để được hưởng phụ cấp thâm niên nghề, bạn mới giữ chức danh hiện tại được " & Len_luong_thoi_gian & " năm !", ErrorIconAlignment.MiddleLeft)
                If ctl Is Nothing Then ctl = cmbChucDanhHienTai
            End If
        End If

        If ctl Is Nothing Then
            Return True
        Else
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            CheckInputDataPhuCapThamNien = False
            ctl.Focus()
        End If
    End Function

    ''' <summary>
    ''' Fills the title and allowance fields from stored data. Setting the coefficient text fires
    ''' the TextChanged recompute, so the stored amount is assigned on the next line to overwrite
    ''' it.
    ''' </summary>
    Private Sub Load_PhuCap_ThamNien()
        Try
            Dim clsHoSoChinhTri As New GarviLin.BLL.Business.HoSoChinhTri_BLL
            Dim dtHoSoChinhTri As DataTable = clsHoSoChinhTri.Load_HoSoChinhTri(mID_can_bo)
            If dtHoSoChinhTri.Rows.Count > 0 Then
                ' Preselects the title recorded on the political record. A blank ID becomes 0.
                cmbChucDanhHienTai.SelectedValue = IIf(dtHoSoChinhTri.Rows(0)("ID_chuc_danh").ToString = "", 0, dtHoSoChinhTri.Rows(0)("ID_chuc_danh"))
            End If
            Dim clsPhuCapThamNien As New GarviLin.BLL.Business.PhuCapThamNien_BLL
            Dim dtPhuCapThamNien As DataTable = clsPhuCapThamNien.Load_PhuCapThamNien(mID_can_bo)
            If dtPhuCapThamNien.Rows.Count > 0 Then
                txtHe_so_phu_cap_tham_nien.Text = dtPhuCapThamNien.Rows(0)("He_so_phu_cap_tham_nien")
                ' A stored amount of 0 shows as an empty box under "###,###", and saving is then
                ' refused until an amount is entered.
                txtSo_tien_phu_cap_tham_nien.Text = Format(dtPhuCapThamNien.Rows(0)("So_tien_phu_cap_tham_nien"), "###,###")
                dtpNgay_huong_phu_cap.Value = dtPhuCapThamNien.Rows(0)("Ngay_huong_phu_cap_tham_nien")
                dtpNgay_huong_phu_cap.Checked = True
                ' Overrides the preselection above with the title name stored on the allowance
                ' row, when one exists.
                cmbChucDanhHienTai.Text = dtPhuCapThamNien.Rows(0)("Ten_chuc_danh").ToString
            Else
                ' Clearing the coefficient fires TextChanged, which does nothing for empty text.
                ' The date is unchecked so validation demands a new one.
                txtHe_so_phu_cap_tham_nien.Text = ""
                txtSo_tien_phu_cap_tham_nien.Text = ""
                dtpNgay_huong_phu_cap.Checked = False
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the two amounts that the coefficient recompute adds to the salary. Each box is left as
    ''' it was when no row with that code exists.
    ''' </summary>
    Private Sub Load_PhuCap_ChucVu_VuotKhung()
        Try
            Dim clsPhuCap As New GarviLin.BLL.Business.PhuCap_BLL
            Dim dtPhuCap As DataTable = clsPhuCap.Load_PhuCap(mID_can_bo)
            ' Only the first row with code 'CV' is used, for the position-allowance box.
            dtPhuCap.DefaultView.RowFilter = "Ma_phu_cap='CV'"
            If dtPhuCap.DefaultView.Count > 0 Then
                txtSo_tien_phu_cap_chuc_vu.Text = dtPhuCap.DefaultView(0)("So_tien_phu_cap")
            End If
            ' Changing RowFilter on the same view replaces the 'CV' filter. The first 'TN' row
            ' goes into txtSo_tien_vuot_khung.
            dtPhuCap.DefaultView.RowFilter = "Ma_phu_cap='TN'"
            If dtPhuCap.DefaultView.Count > 0 Then
                txtSo_tien_vuot_khung.Text = dtPhuCap.DefaultView(0)("So_tien_phu_cap")
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub Load_danh_muc()
        ' The title list is bound from hrChucDanh with ID_chuc_danh as value and Ten_chuc_danh as
        ' display text, passing Huong_phu_cap_tham_nien and 1 as the last two arguments.
        Danh_muc_co_dieu_kien(cmbChucDanhHienTai, "hrChucDanh", "ID_chuc_danh", "Ten_chuc_danh", "Huong_phu_cap_tham_nien", 1)
    End Sub

    ''' <summary>
    ''' Maps one allowance DataRow to an entity. Any exception is rethrown to the caller.
    ''' </summary>
    Private Function ConvertingPhuCapThamNien(ByVal drPhuCapThamNien As DataRow) As GarviLin.Entity.Entity.PhuCapThamNien
        Dim objPhuCapThamNien As GarviLin.Entity.Entity.PhuCapThamNien
        Try
            objPhuCapThamNien = New GarviLin.Entity.Entity.PhuCapThamNien
            ' Blank or DBNull columns are skipped, so those properties keep the entity's defaults.
            ' The string values are converted implicitly to the property types.
            If drPhuCapThamNien("ID_phu_cap_tham_nien").ToString <> "" Then objPhuCapThamNien.ID_phu_cap_tham_nien = drPhuCapThamNien("ID_phu_cap_tham_nien").ToString
            If drPhuCapThamNien("ID_can_bo").ToString <> "" Then objPhuCapThamNien.ID_can_bo = drPhuCapThamNien("ID_can_bo").ToString
            If drPhuCapThamNien("ID_chuc_danh").ToString <> "" Then objPhuCapThamNien.ID_chuc_danh = drPhuCapThamNien("ID_chuc_danh").ToString
            If drPhuCapThamNien("He_so_phu_cap_tham_nien").ToString <> "" Then objPhuCapThamNien.He_so_phu_cap_tham_nien = drPhuCapThamNien("He_so_phu_cap_tham_nien").ToString
            If drPhuCapThamNien("Ngay_huong_phu_cap_tham_nien").ToString <> "" Then objPhuCapThamNien.Ngay_huong_phu_cap_tham_nien = drPhuCapThamNien("Ngay_huong_phu_cap_tham_nien").ToString
            If drPhuCapThamNien("So_tien_phu_cap_tham_nien").ToString <> "" Then objPhuCapThamNien.So_tien_phu_cap_tham_nien = drPhuCapThamNien("So_tien_phu_cap_tham_nien").ToString
            ' The user names are copied unconditionally, so a DBNull column becomes an empty
            ' string.
            objPhuCapThamNien.CreateUserName = drPhuCapThamNien("CreateUserName").ToString
            objPhuCapThamNien.ModifyUserName = drPhuCapThamNien("ModifyUserName").ToString
            If drPhuCapThamNien("CreateDate").ToString <> "" Then objPhuCapThamNien.CreateDate = drPhuCapThamNien("CreateDate").ToString
            If drPhuCapThamNien("ModifyDate").ToString <> "" Then objPhuCapThamNien.ModifyDate = drPhuCapThamNien("ModifyDate").ToString
            Return objPhuCapThamNien
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Private Sub txtHe_so_phu_cap_tham_nien_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHe_so_phu_cap_tham_nien.TextChanged
        Try
            ' Runs on every edit, including the assignments in Load_PhuCap_ThamNien. Non-numeric
            ' or empty text leaves the amount untouched.
            If txtHe_so_phu_cap_tham_nien.Text <> "" AndAlso IsNumeric(txtHe_so_phu_cap_tham_nien.Text) Then
                Dim objLuong_BLL As New GarviLin.BLL.Business.Luong_BLL
                Dim dtLuong As DataTable = objLuong_BLL.Load_Luong(mID_can_bo)
                ' Only the first salary row is used. With no salary row the amount box keeps
                ' whatever it held.
                If dtLuong.Rows.Count > 0 Then
                    Dim So_tien_phu_cap_chuc_vu As Double = 0
                    Dim So_tien_vuot_khung As Double = 0
                    ' A blank or non-numeric position or over-frame box counts as 0 in the total.
                    If txtSo_tien_phu_cap_chuc_vu.Text <> "" And IsNumeric(txtSo_tien_phu_cap_chuc_vu.Text) Then
                        So_tien_phu_cap_chuc_vu = txtSo_tien_phu_cap_chuc_vu.Text
                    End If
                    If txtSo_tien_vuot_khung.Text <> "" And IsNumeric(txtSo_tien_vuot_khung.Text) Then
                        So_tien_vuot_khung = txtSo_tien_vuot_khung.Text
                    End If
                    ' Amount = (salary + position allowance + over-frame amount) × coefficient
                    ' / 100, e.g. (5,000,000 + 1,000,000 + 0) × 5 / 100 = 300,000, shown as
                    ' "300,000". A total of 0 formats as an empty string under "###,###", so the
                    ' empty-amount check then rejects it.
                    txtSo_tien_phu_cap_tham_nien.Text = Format(((dtLuong.Rows(0)("So_tien_luong") + So_tien_phu_cap_chuc_vu + So_tien_vuot_khung) * txtHe_so_phu_cap_tham_nien.Text / 100), "###,###")
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class

' Shows and edits one staff member's main record. Load_ThongTinChinh fills the lookup lists, the
' photo and every field from the row for an ID, and records that ID in mID_can_bo. cmdSave_Click
' rebuilds an entity from the controls, then inserts it when mID_can_bo is zero or less and
' updates it otherwise; cmdDelete_Click removes the record under that ID. The Loader flag stops
' the province and district handlers from re-filtering lists while Load_ThongTinChinh is filling
' the form, and the caller must set ID_phong_ban before a new record can be saved.
Imports System.Windows.Forms
Imports System.IO
Imports ThienAn.Entity
Imports ThienAn.Entity.Entity
Imports ThienAn.BLL
Imports ThienAn.BLL.Business
Imports ThienAn.UniLibrary
Public Class ThongTinChinh
    ''' <summary>
    ''' The department the record belongs to, set through the ID_phong_ban property or from a loaded
    ''' row. Save copies it into the entity and refuses to insert a new record while it is zero or
    ''' less.
    ''' </summary>
    Dim mID_phong_ban As Integer = 0
    ''' <summary>
    ''' Zero or less means a new record, so Save inserts and then holds the new record's ID; any
    ''' other value makes Save update and Delete remove this ID.
    ''' </summary>
    Dim mID_can_bo As Integer = 0
    ''' <summary>
    ''' The photo picked for a new record, which has no ID yet; Save stores it once it has inserted
    ''' the record.
    ''' </summary>
    Dim mFile_anh As String = ""
    ''' <summary>
    ''' The work status carried from the loaded row into Save, since no control on the form edits
    ''' it; an insert sets it to 1 and copies that back here.
    ''' </summary>
    Dim mID_trang_thai_lam_viec As Integer = 0
    ''' <summary>
    ''' The entity built from the last row found by Load_ThongTinChinh, exposed through the
    ''' HoSoChinh property. Save builds its own entity and does not refresh this one.
    ''' </summary>
    Dim mHoSoChinh As New ThienAn.Entity.Entity.HoSoChinh
    ''' <summary>
    ''' Stays False while the lists and stored values are being filled, so the province and district
    ''' handlers ignore those programmatic changes. Load_ThongTinChinh sets it False when it starts and
    ''' True at its end.
    ''' </summary>
    Dim Loader As Boolean = False

    ''' <summary>
    ''' Fills the fifteen lookup combo boxes through Danh_muc, each from one table with an ID column
    ''' and a name column. The four district lists get the whole hrHuyen table, not filtered by
    ''' province, so any stored district ID can be selected while Loader is False.
    ''' </summary>
    Private Sub Load_danh_muc()
        Call Danh_muc(cmbTinh_noi_sinh, "hrTinh", "ID_tinh", "Ten_tinh")
        Call Danh_muc(cmbTinh_thuong_tru, "hrTinh", "ID_tinh", "Ten_tinh")
        Call Danh_muc(cmbTinh_noi_o, "hrTinh", "ID_tinh", "Ten_tinh")
        Call Danh_muc(cmbTinh_que_quan, "hrTinh", "ID_tinh", "Ten_tinh")
        Call Danh_muc(cmbHuyen_noi_sinh, "hrHuyen", "ID_huyen", "Ten_huyen")
        Call Danh_muc(cmbHuyen_thuong_tru, "hrHuyen", "ID_huyen", "Ten_huyen")
        Call Danh_muc(cmbHuyen_noi_o, "hrHuyen", "ID_huyen", "Ten_huyen")
        Call Danh_muc(cmbHuyen_que_quan, "hrHuyen", "ID_huyen", "Ten_huyen")
        Call Danh_muc(cmbTon_giao, "hrTonGiao", "ID_ton_giao", "Ton_giao")
        Call Danh_muc(cmbDan_toc, "hrDanToc", "ID_dan_toc", "Ten_dan_toc")
        Call Danh_muc(cmbQuoc_tich, "hrQuocGia", "ID_quoc_gia", "Ten_quoc_gia")
        Call Danh_muc(cmbTinh_trang_hon_nhan, "hrTinhTrangHonNhan", "ID_tinh_trang_hon_nhan", "Tinh_trang_hon_nhan")
        Call Danh_muc(cmbThanh_phan_ban_than, "hrThanhPhanBanThan", "ID_thanh_phan_ban_than", "Thanh_phan_ban_than")
        Call Danh_muc(cmbThanh_phan_gia_dinh, "hrThanhPhanGiaDinh", "ID_thanh_phan_gia_dinh", "Thanh_phan_gia_dinh")
        Call Danh_muc(cmbGioi_tinh, "hrGioiTinh", "ID_gioi_tinh", "Gioi_tinh")
    End Sub

    ''' <summary>
    ''' Shows the stored photo for ID_can_bo, or the built-in placeholder image when the download
    ''' leaves the byte array as Nothing.
    ''' </summary>
    Private Sub Load_Anh(ByVal ID_can_bo As Integer)
        Try
            Dim oldImage As Image = picAnh.Image
            Dim objRpt As New ThienAn.hrUniLibrary.Reports
            Dim sFileName As String = ""
            Dim array() As Byte = Nothing

            ' sFileName and array are checked after this call, so the call is relied on to fill
            ' them.
            objRpt.DownloadFile_HoSoAnh(ID_can_bo, sFileName, array)
            If Not array Is Nothing Then
                ' The stream is not disposed, because Image.FromStream needs its stream to stay
                ' open while the image is in use.
                Dim memstream As New MemoryStream(array)
                With picAnh
                    .Image = Image.FromStream(memstream)
                    .SizeMode = PictureBoxSizeMode.StretchImage
                End With

                memstream = Nothing
            Else
                picAnh.Image = My.Resources.user_blue_big
            End If
            ' The old image is disposed only after the new one is in place, so the PictureBox
            ' never shows a disposed image.
            If oldImage IsNot Nothing Then oldImage.Dispose()
        Catch ex As Exception
            Call ThienAn.UniLibrary.mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Maps one HoSoChinh row to the entity. A numeric or date column is copied only when its text
    ''' is not empty, so a DBNull value, whose ToString is empty, leaves the entity's default of 0
    ''' or an empty Date. For example, a null Ngay_sinh stays Nothing, and Load_ThongTinChinh then
    ''' unticks the birth-date picker. Text columns are copied directly, so DBNull becomes an empty
    ''' string.
    ''' </summary>
    Private Function Converting(ByVal drHoSoChinh As System.Data.DataRow) As Entity.HoSoChinh
        Try
            Dim objHoSoChinh As New Entity.HoSoChinh
            If drHoSoChinh("ID_can_bo").ToString <> "" Then objHoSoChinh.ID_can_bo = CInt(drHoSoChinh("ID_can_bo").ToString)
            If drHoSoChinh("ID_phong_ban").ToString <> "" Then objHoSoChinh.ID_phong_ban = CInt(drHoSoChinh("ID_phong_ban").ToString)
            If drHoSoChinh("ID_trang_thai_lam_viec").ToString <> "" Then objHoSoChinh.ID_trang_thai_lam_viec = CInt(drHoSoChinh("ID_trang_thai_lam_viec").ToString)
            If drHoSoChinh("Trang_thai_lam_viec").ToString <> "" Then objHoSoChinh.Trang_thai_lam_viec = CStr(drHoSoChinh("Trang_thai_lam_viec").ToString)
            objHoSoChinh.url_anh = CStr(drHoSoChinh("url_anh").ToString)
            objHoSoChinh.Ma_can_bo = CStr(drHoSoChinh("Ma_can_bo").ToString)
            objHoSoChinh.Ho_ten = CStr(drHoSoChinh("Ho_ten").ToString)
            If drHoSoChinh("ID_gioi_tinh").ToString <> "" Then objHoSoChinh.ID_gioi_tinh = CInt(drHoSoChinh("ID_gioi_tinh").ToString)
            objHoSoChinh.Ten_goi_khac = CStr(drHoSoChinh("Ten_goi_khac").ToString)
            objHoSoChinh.Bi_danh = CStr(drHoSoChinh("Bi_danh").ToString)
            If drHoSoChinh("Ngay_sinh").ToString <> "" Then objHoSoChinh.Ngay_sinh = CDate(drHoSoChinh("Ngay_sinh").ToString)
            objHoSoChinh.Dia_chi_noi_sinh = CStr(drHoSoChinh("Dia_chi_noi_sinh").ToString)
            If drHoSoChinh("ID_tinh_noi_sinh").ToString <> "" Then objHoSoChinh.ID_tinh_noi_sinh = CInt(drHoSoChinh("ID_tinh_noi_sinh").ToString)
            If drHoSoChinh("ID_huyen_noi_sinh").ToString <> "" Then objHoSoChinh.ID_huyen_noi_sinh = CInt(drHoSoChinh("ID_huyen_noi_sinh").ToString)
            objHoSoChinh.Dia_chi_que_quan = CStr(drHoSoChinh("Dia_chi_que_quan").ToString)
            If drHoSoChinh("ID_tinh_que_quan").ToString <> "" Then objHoSoChinh.ID_tinh_que_quan = CInt(drHoSoChinh("ID_tinh_que_quan").ToString)
            If drHoSoChinh("ID_huyen_que_quan").ToString <> "" Then objHoSoChinh.ID_huyen_que_quan = CInt(drHoSoChinh("ID_huyen_que_quan").ToString)
            If drHoSoChinh("Dia_chi_thuong_tru").ToString <> "" Then objHoSoChinh.Dia_chi_thuong_tru = CStr(drHoSoChinh("Dia_chi_thuong_tru").ToString)
            If drHoSoChinh("ID_tinh_thuong_tru").ToString <> "" Then objHoSoChinh.ID_tinh_thuong_tru = CInt(drHoSoChinh("ID_tinh_thuong_tru").ToString)
            If drHoSoChinh("ID_huyen_thuong_tru").ToString <> "" Then objHoSoChinh.ID_huyen_thuong_tru = CInt(drHoSoChinh("ID_huyen_thuong_tru").ToString)
            objHoSoChinh.Dia_chi_noi_o = CStr(drHoSoChinh("Dia_chi_noi_o").ToString)
            If drHoSoChinh("ID_tinh_noi_o").ToString <> "" Then objHoSoChinh.ID_tinh_noi_o = CInt(drHoSoChinh("ID_tinh_noi_o").ToString)
            If drHoSoChinh("ID_huyen_noi_o").ToString <> "" Then objHoSoChinh.ID_huyen_noi_o = CInt(drHoSoChinh("ID_huyen_noi_o").ToString)
            If drHoSoChinh("ID_ton_giao").ToString <> "" Then objHoSoChinh.ID_ton_giao = CInt(drHoSoChinh("ID_ton_giao").ToString)
            If drHoSoChinh("ID_dan_toc").ToString <> "" Then objHoSoChinh.ID_dan_toc = CInt(drHoSoChinh("ID_dan_toc").ToString)
            If drHoSoChinh("ID_quoc_tich").ToString <> "" Then objHoSoChinh.ID_quoc_tich = CInt(drHoSoChinh("ID_quoc_tich").ToString)
            If drHoSoChinh("ID_tinh_trang_hon_nhan").ToString <> "" Then objHoSoChinh.ID_tinh_trang_hon_nhan = CInt(drHoSoChinh("ID_tinh_trang_hon_nhan").ToString)
            If drHoSoChinh("ID_thanh_phan_gia_dinh").ToString <> "" Then objHoSoChinh.ID_thanh_phan_gia_dinh = CInt(drHoSoChinh("ID_thanh_phan_gia_dinh").ToString)
            If drHoSoChinh("ID_thanh_phan_ban_than").ToString <> "" Then objHoSoChinh.ID_thanh_phan_ban_than = CInt(drHoSoChinh("ID_thanh_phan_ban_than").ToString)
            objHoSoChinh.So_CMND = CStr(drHoSoChinh("So_CMND").ToString)
            If drHoSoChinh("Ngay_cap_CMND").ToString <> "" Then objHoSoChinh.Ngay_cap_CMND = CDate(drHoSoChinh("Ngay_cap_CMND").ToString)
            objHoSoChinh.Noi_cap_CMND = CStr(drHoSoChinh("Noi_cap_CMND").ToString)
            objHoSoChinh.Dien_thoai_di_dong = CStr(drHoSoChinh("Dien_thoai_di_dong").ToString)
            objHoSoChinh.Dien_thoai_nha_rieng = CStr(drHoSoChinh("Dien_thoai_nha_rieng").ToString)
            objHoSoChinh.Dien_thoai_co_quan = CStr(drHoSoChinh("Dien_thoai_co_quan").ToString)
            objHoSoChinh.Email = CStr(drHoSoChinh("Email").ToString)
            objHoSoChinh.So_tai_khoan_ngan_hang = CStr(drHoSoChinh("So_tai_khoan_ngan_hang").ToString)
            objHoSoChinh.Ten_ngan_hang = CStr(drHoSoChinh("Ten_ngan_hang").ToString)
            objHoSoChinh.Chi_nhanh_ngan_hang = CStr(drHoSoChinh("Chi_nhanh_ngan_hang").ToString)
            objHoSoChinh.So_so_BHXH = CStr(drHoSoChinh("So_so_BHXH").ToString)
            objHoSoChinh.Noi_cap_so_BHXH = CStr(drHoSoChinh("Noi_cap_so_BHXH").ToString)
            If drHoSoChinh("Ngay_cap_so_BHXH").ToString <> "" Then objHoSoChinh.Ngay_cap_so_BHXH = CDate(drHoSoChinh("Ngay_cap_so_BHXH").ToString)
            ' This flag and Tham_gia_BHXH go through CBool without the empty check, so their
            ' columns must hold text that CBool accepts, such as True or False. An empty value
            ' raises an error, which the Catch passes on.
            objHoSoChinh.Co_so_BHXH_khong = CBool(drHoSoChinh("Co_so_BHXH_khong").ToString)
            If drHoSoChinh("Ngay_tham_gia_BHXH").ToString <> "" Then objHoSoChinh.Ngay_tham_gia_BHXH = CDate(drHoSoChinh("Ngay_tham_gia_BHXH").ToString)
            objHoSoChinh.Tham_gia_BHXH = CBool(drHoSoChinh("Tham_gia_BHXH").ToString)
            objHoSoChinh.Ghi_chu_BHXH = CStr(drHoSoChinh("Ghi_chu_BHXH").ToString)
            objHoSoChinh.Ma_so_tcn = CStr(drHoSoChinh("Ma_so_tcn").ToString)
            If drHoSoChinh("Ngay_cap_tcn").ToString <> "" Then objHoSoChinh.Ngay_cap_tcn = CDate(drHoSoChinh("Ngay_cap_tcn").ToString)
            objHoSoChinh.Don_vi_quan_ly_tcn = CStr(drHoSoChinh("Don_vi_quan_ly_tcn").ToString)
            Return objHoSoChinh
        Catch ex As Exception
            ' The error reaches the Catch in Load_ThongTinChinh, which shows its message and
            ' leaves Loader False.
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Marks each invalid control with an error icon and gives focus to the first one found. For
    ''' example, with an empty name and an unticked birth date, both are marked and txtHo_ten gets
    ''' focus. Save stops when this returns False.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim ControlSetFocus As Control = Nothing

        If Not Me.ErrorProvider1 Is Nothing Then Me.ErrorProvider1.Dispose()

        If (txtHo_ten.Text = "") Then
            SetErrPro(txtHo_ten, ErrorProvider1, "Bạn hãy nhập mã cán bộ !", ErrorIconAlignment.MiddleLeft)
            ' ControlSetFocus is set only while still Nothing, so the earliest failing check
            ' decides where focus goes.
            If ControlSetFocus Is Nothing Then ControlSetFocus = txtHo_ten
        End If

        If Not (dtpNgay_sinh.Checked) Then
            SetErrPro(dtpNgay_sinh, ErrorProvider1, "Bạn hãy nhập vào ngày sinh !", ErrorIconAlignment.MiddleLeft)
            If ControlSetFocus Is Nothing Then ControlSetFocus = dtpNgay_sinh
        End If

        'Check control set focus
        If Not ControlSetFocus Is Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            Call ControlSetFocus.Focus()
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Fills the form for ID_can_bo. The lookup lists must be loaded before any SelectedValue is
    ''' set, because a combo box can select a value only from the items bound to it. When no row
    ''' comes back, the controls keep what they showed before, yet mID_can_bo still takes ID_can_bo,
    ''' so passing 0 makes the next Save insert.
    ''' </summary>
    Public Sub Load_ThongTinChinh(ByVal ID_can_bo As Integer)
        Try
            ' While Loader is False, the SelectedValue assignments below do not trigger the
            ' province and district handlers.
            Loader = False
            SetQuyenTruyCap(cmdSave, Nothing, Nothing, cmdDelete)
            Dim objHoSoChinh As New HoSoChinh_BLL
            Dim dtHoSoChinh As System.Data.DataTable = objHoSoChinh.Load_HoSoChinh(ID_can_bo)
            Dim objEntityHoSoChinh As New Entity.HoSoChinh()

            Call Load_danh_muc()
            ' The photo is loaded whether or not a row exists, so a new record shows the
            ' placeholder.
            Call Load_Anh(ID_can_bo)

            If dtHoSoChinh.Rows.Count > 0 Then
                objEntityHoSoChinh = Converting(dtHoSoChinh.Rows(0))
                mHoSoChinh = objEntityHoSoChinh
                txtMa_can_bo.Text = objEntityHoSoChinh.Ma_can_bo
                mID_trang_thai_lam_viec = objEntityHoSoChinh.ID_trang_thai_lam_viec
                txtHo_ten.Text = objEntityHoSoChinh.Ho_ten
                txtTen_goi_khac.Text = objEntityHoSoChinh.Ten_goi_khac
                ' An empty date column left the Date at its default, and comparing with Nothing
                ' tests for that default.
                If objEntityHoSoChinh.Ngay_sinh <> Nothing Then
                    dtpNgay_sinh.Checked = True
                    dtpNgay_sinh.Value = objEntityHoSoChinh.Ngay_sinh
                Else
                    dtpNgay_sinh.Checked = False
                End If

                cmbGioi_tinh.SelectedValue = objEntityHoSoChinh.ID_gioi_tinh
                txtBi_danh.Text = objEntityHoSoChinh.Bi_danh

                txtDia_chi_noi_sinh.Text = objEntityHoSoChinh.Dia_chi_noi_sinh
                ' The district is set before its province. With Loader False, the province change
                ' does not re-filter the district list and so does not undo this selection. The
                ' same order is used for the other three address groups.
                cmbHuyen_noi_sinh.SelectedValue = objEntityHoSoChinh.ID_huyen_noi_sinh
                cmbTinh_noi_sinh.SelectedValue = objEntityHoSoChinh.ID_tinh_noi_sinh

                txtDia_chi_que_quan.Text = objEntityHoSoChinh.Dia_chi_que_quan
                cmbHuyen_que_quan.SelectedValue = objEntityHoSoChinh.ID_huyen_que_quan
                cmbTinh_que_quan.SelectedValue = objEntityHoSoChinh.ID_tinh_que_quan

                txtDia_chi_thuong_tru.Text = objEntityHoSoChinh.Dia_chi_thuong_tru
                cmbHuyen_thuong_tru.SelectedValue = objEntityHoSoChinh.ID_huyen_thuong_tru
                cmbTinh_thuong_tru.SelectedValue = objEntityHoSoChinh.ID_tinh_thuong_tru

                txtDia_chi_noi_o.Text = objEntityHoSoChinh.Dia_chi_noi_o
                cmbHuyen_noi_o.SelectedValue = objEntityHoSoChinh.ID_huyen_noi_o
                cmbTinh_noi_o.SelectedValue = objEntityHoSoChinh.ID_tinh_noi_o

                cmbTon_giao.SelectedValue = objEntityHoSoChinh.ID_ton_giao
                cmbDan_toc.SelectedValue = objEntityHoSoChinh.ID_dan_toc
                cmbQuoc_tich.SelectedValue = objEntityHoSoChinh.ID_quoc_tich

                cmbTinh_trang_hon_nhan.SelectedValue = objEntityHoSoChinh.ID_tinh_trang_hon_nhan
                cmbThanh_phan_ban_than.SelectedValue = objEntityHoSoChinh.ID_thanh_phan_ban_than
                cmbThanh_phan_gia_dinh.SelectedValue = objEntityHoSoChinh.ID_thanh_phan_gia_dinh

                txtSo_cmnd.Text = objEntityHoSoChinh.So_CMND
                If objEntityHoSoChinh.Ngay_cap_CMND <> Nothing Then
                    dtpNgay_cap_cmnd.Checked = True
                    dtpNgay_cap_cmnd.Value = objEntityHoSoChinh.Ngay_cap_CMND
                Else
                    dtpNgay_cap_cmnd.Checked = False
                End If

                txtNoi_cap_cmnd.Text = objEntityHoSoChinh.Noi_cap_CMND
                txtDien_thoai_di_dong.Text = objEntityHoSoChinh.Dien_thoai_di_dong
                txtDien_thoai_nha_rieng.Text = objEntityHoSoChinh.Dien_thoai_nha_rieng
                txtDien_thoai_co_quan.Text = objEntityHoSoChinh.Dien_thoai_co_quan
                txtEmail.Text = objEntityHoSoChinh.Email
                txtSo_tai_khoan_ngan_hang.Text = objEntityHoSoChinh.So_tai_khoan_ngan_hang
                txtTen_ngan_hang.Text = objEntityHoSoChinh.Ten_ngan_hang
                txtChi_nhanh_ngan_hang.Text = objEntityHoSoChinh.Chi_nhanh_ngan_hang
                txtSo_so_bhxh.Text = objEntityHoSoChinh.So_so_BHXH
                txtNoi_cap_bhxh.Text = objEntityHoSoChinh.Noi_cap_so_BHXH

                If objEntityHoSoChinh.Ngay_cap_so_BHXH <> Nothing Then
                    dtpNgay_cap_BHXH.Checked = True
                    dtpNgay_cap_BHXH.Value = objEntityHoSoChinh.Ngay_cap_so_BHXH
                Else
                    dtpNgay_cap_BHXH.Checked = False
                End If

                chkCo_so_bhxh_khong.Checked = objEntityHoSoChinh.Co_so_BHXH_khong

                If objEntityHoSoChinh.Ngay_tham_gia_BHXH <> Nothing Then
                    dtpNgay_tham_gia_bhxh.Checked = True
                    dtpNgay_tham_gia_bhxh.Value = objEntityHoSoChinh.Ngay_tham_gia_BHXH
                Else
                    dtpNgay_tham_gia_bhxh.Checked = False
                End If

                chkTham_gia_bhxh.Checked = objEntityHoSoChinh.Tham_gia_BHXH
                txtGhi_chu_bhxh.Text = objEntityHoSoChinh.Ghi_chu_BHXH
                txtMa_so_tcn.Text = objEntityHoSoChinh.Ma_so_tcn

                ' Checked is set before Value so a stored date appears ticked. When no date is
                ' stored, the picker is unticked.
                If objEntityHoSoChinh.Ngay_cap_tcn <> Nothing Then
                    dtp_Ngay_cap_tcn.Checked = True
                    dtp_Ngay_cap_tcn.Value = objEntityHoSoChinh.Ngay_cap_tcn
                Else
                    dtp_Ngay_cap_tcn.Checked = False
                End If

                txtDon_vi_quan_ly_tcn.Text = objEntityHoSoChinh.Don_vi_quan_ly_tcn
                mID_phong_ban = objEntityHoSoChinh.ID_phong_ban
            End If
            ' From here on, Save and Delete act on this ID, and picAnh_Click stores a new photo
            ' straight under it when it is above zero.
            mID_can_bo = ID_can_bo
            ' Only now do user changes to the province and district lists re-filter and sync each
            ' other. If an error occurs earlier, Loader stays False and they do not.
            Loader = True
            SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)
        Catch ex As Exception
            Call ThienAn.UniLibrary.mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The chosen file is stored at once under the current mID_can_bo, independent of Save; a new
    ''' record's waits for Save.
    ''' FilterIndex is 1-based, so 3 preselects JPEGs.
    ''' </summary>
    Private Sub picAnh_Click(sender As System.Object, e As System.EventArgs) Handles picAnh.Click
        Try
            With dlgOpenFile
                .InitialDirectory = Application.StartupPath
                .Filter = "Bitmaps|*.bmp|GIFs|*.gif|JPEGs|*.jpg"
                ' The picked file type filter decides which files the dialog lists, not how the
                ' file is stored.
                .FilterIndex = 3
            End With
            If dlgOpenFile.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim objRpt As New ThienAn.hrUniLibrary.Reports
                If mID_can_bo > 0 Then objRpt.StoreFile_HoSoAnh(dlgOpenFile.FileName, mID_can_bo, gobjUser.UserName) Else mFile_anh = dlgOpenFile.FileName

                With picAnh
                    Dim oldImage As Image = .Image
                    ' Reading the bytes into memory first means the picture does not keep the
                    ' chosen file open on disk.
                    .Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(dlgOpenFile.FileName)))
                    .SizeMode = PictureBoxSizeMode.StretchImage
                    If oldImage IsNot Nothing Then oldImage.Dispose()
                End With
            End If
        Catch ex As Exception
            Call ThienAn.UniLibrary.mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Validates the input, copies every control into a new entity, checks that a non-empty staff
    ''' code is unique, then inserts or updates depending on mID_can_bo. A new record needs
    ''' mID_phong_ban above zero and gets any photo waiting in mFile_anh stored after the insert.
    ''' </summary>
    Private Sub cmdSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdSave.Click
        Try
            If Not CheckInputData() Then Exit Sub
            Dim objHoSoChinh As New Entity.HoSoChinh
            Dim objHoSoChinhBLL As New HoSoChinh_BLL

            ' These two values have no control on the form, so they come from the state set by
            ' loading or by the ID_phong_ban property.
            objHoSoChinh.ID_phong_ban = mID_phong_ban
            objHoSoChinh.ID_trang_thai_lam_viec = mID_trang_thai_lam_viec

            objHoSoChinh.Ma_can_bo = txtMa_can_bo.Text
            objHoSoChinh.Ho_ten = txtHo_ten.Text
            objHoSoChinh.Ten_goi_khac = txtTen_goi_khac.Text
            ' An unticked picker leaves the entity's date at its default, the same value that
            ' Converting gives a null column.
            If dtpNgay_sinh.Checked Then objHoSoChinh.Ngay_sinh = dtpNgay_sinh.Value
            ' When no item is selected, SelectedValue is Nothing and CInt gives 0, so an empty
            ' lookup is saved as ID 0.
            objHoSoChinh.ID_gioi_tinh = CInt(cmbGioi_tinh.SelectedValue)
            objHoSoChinh.Bi_danh = txtBi_danh.Text

            objHoSoChinh.Dia_chi_noi_sinh = txtDia_chi_noi_sinh.Text
            objHoSoChinh.ID_huyen_noi_sinh = CInt(cmbHuyen_noi_sinh.SelectedValue)
            objHoSoChinh.ID_tinh_noi_sinh = CInt(cmbTinh_noi_sinh.SelectedValue)

            objHoSoChinh.Dia_chi_que_quan = txtDia_chi_que_quan.Text
            objHoSoChinh.ID_huyen_que_quan = CInt(cmbHuyen_que_quan.SelectedValue)
            objHoSoChinh.ID_tinh_que_quan = CInt(cmbTinh_que_quan.SelectedValue)

            objHoSoChinh.Dia_chi_thuong_tru = txtDia_chi_thuong_tru.Text
            objHoSoChinh.ID_huyen_thuong_tru = CInt(cmbHuyen_thuong_tru.SelectedValue)
            objHoSoChinh.ID_tinh_thuong_tru = CInt(cmbTinh_thuong_tru.SelectedValue)

            objHoSoChinh.Dia_chi_noi_o = txtDia_chi_noi_o.Text
            objHoSoChinh.ID_huyen_noi_o = CInt(cmbHuyen_noi_o.SelectedValue)
            objHoSoChinh.ID_tinh_noi_o = CInt(cmbTinh_noi_o.SelectedValue)

            objHoSoChinh.ID_ton_giao = CInt(cmbTon_giao.SelectedValue)
            objHoSoChinh.ID_dan_toc = CInt(cmbDan_toc.SelectedValue)
            objHoSoChinh.ID_quoc_tich = CInt(cmbQuoc_tich.SelectedValue)

            objHoSoChinh.ID_tinh_trang_hon_nhan = CInt(cmbTinh_trang_hon_nhan.SelectedValue)
            objHoSoChinh.ID_thanh_phan_ban_than = CInt(cmbThanh_phan_ban_than.SelectedValue)
            objHoSoChinh.ID_thanh_phan_gia_dinh = CInt(cmbThanh_phan_gia_dinh.SelectedValue)

            objHoSoChinh.So_CMND = txtSo_cmnd.Text
            If dtpNgay_cap_cmnd.Checked Then objHoSoChinh.Ngay_cap_CMND = dtpNgay_cap_cmnd.Value
            objHoSoChinh.Noi_cap_CMND = txtNoi_cap_cmnd.Text
            objHoSoChinh.Dien_thoai_di_dong = txtDien_thoai_di_dong.Text
            objHoSoChinh.Dien_thoai_nha_rieng = txtDien_thoai_nha_rieng.Text
            objHoSoChinh.Dien_thoai_co_quan = txtDien_thoai_co_quan.Text
            objHoSoChinh.Email = txtEmail.Text
            objHoSoChinh.So_tai_khoan_ngan_hang = txtSo_tai_khoan_ngan_hang.Text
            objHoSoChinh.Ten_ngan_hang = txtTen_ngan_hang.Text
            objHoSoChinh.Chi_nhanh_ngan_hang = txtChi_nhanh_ngan_hang.Text

            objHoSoChinh.So_so_BHXH = txtSo_so_bhxh.Text
            objHoSoChinh.Noi_cap_so_BHXH = txtNoi_cap_bhxh.Text
            If dtpNgay_cap_BHXH.Checked Then objHoSoChinh.Ngay_cap_so_BHXH = dtpNgay_cap_BHXH.Value
            objHoSoChinh.Co_so_BHXH_khong = chkCo_so_bhxh_khong.Checked
            If dtpNgay_tham_gia_bhxh.Checked Then objHoSoChinh.Ngay_tham_gia_BHXH = dtpNgay_tham_gia_bhxh.Value
            objHoSoChinh.Tham_gia_BHXH = chkTham_gia_bhxh.Checked
            objHoSoChinh.Ghi_chu_BHXH = txtGhi_chu_bhxh.Text

            objHoSoChinh.Ma_so_tcn = txtMa_so_tcn.Text
            If dtpNgay_cap_BHXH.Checked Then objHoSoChinh.Ngay_cap_so_BHXH = dtpNgay_cap_BHXH.Value
            objHoSoChinh.Don_vi_quan_ly_tcn = txtDon_vi_quan_ly_tcn.Text
            ' Date drops the time part for this field, while the other pickers pass their full
            ' Value.
            If dtp_Ngay_cap_tcn.Checked Then objHoSoChinh.Ngay_cap_tcn = dtp_Ngay_cap_tcn.Value.Date

            ' Both user names are filled on every save; the same entity goes to Insert or Update.
            objHoSoChinh.CreateUserName = gobjUser.UserName
            objHoSoChinh.ModifyUserName = gobjUser.UserName

            ' An empty code skips the uniqueness rule. Or evaluates both sides, so
            ' CheckExist_MaCanBo still runs with the code and mID_can_bo, but an empty code passes
            ' either way.
            If objHoSoChinh.Ma_can_bo = "" Or (Not objHoSoChinhBLL.CheckExist_MaCanBo(objHoSoChinh.Ma_can_bo, mID_can_bo)) Then
                If mID_can_bo <= 0 Then
                    ' A new record cannot be inserted without a department. The user is told to
                    ' choose one and nothing is saved.
                    If mID_phong_ban <= 0 Then
                        Thongbao("Bạn hãy chọn phòng ban để thêm mới cán bộ !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                    objHoSoChinh.ID_trang_thai_lam_viec = 1 '---- Trạng thái đang làm việc
                    ' The returned key becomes mID_can_bo, so later saves on this form update this
                    ' record and photo picks are stored at once.
                    mID_can_bo = objHoSoChinhBLL.Insert_HoSoChinh(objHoSoChinh)
                    mID_trang_thai_lam_viec = objHoSoChinh.ID_trang_thai_lam_viec
                    ' The photo picked before the insert could not be stored without an ID, so it
                    ' is stored here under the new key.
                    If mFile_anh <> "" Then Call New ThienAn.hrUniLibrary.Reports().StoreFile_HoSoAnh(mFile_anh, mID_can_bo, gobjUser.UserName)
                Else
                    ' Updates the row under mID_can_bo. The status sent is the one loaded earlier,
                    ' not a new value.
                    objHoSoChinhBLL.Update_HoSoChinh(objHoSoChinh, mID_can_bo)
                End If
                Thongbao("Bạn đã cập nhật thành công thông tin nhân sự !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                ' A duplicate code saves nothing and puts focus back on the code box for
                ' correction.
                Thongbao("Mã cán bộ " & objHoSoChinh.Ma_can_bo & " đã tồn tại, bạn hãy nhập mã khác !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                txtMa_can_bo.Focus()
            End If
        Catch ex As Exception
            Call ThienAn.UniLibrary.mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' After the user confirms, removes the record under mID_can_bo. mID_can_bo and the fields are
    ''' left as they were afterwards.
    ''' </summary>
    Private Sub cmdDelete_Click(sender As System.Object, e As System.EventArgs) Handles cmdDelete.Click
        Try
            Dim objHoSoChinhBLL As New HoSoChinh_BLL
            ' Cancel returns before the delete; any other answer from the box goes on to delete.
            If Thongbao("Bạn có chắc chắn xóa hồ sơ cán bộ không ?", MsgBoxStyle.OkCancel, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Cancel Then Exit Sub
            objHoSoChinhBLL.Delete_HoSoChinh(mID_can_bo)
            Thongbao("Bạn đã xóa thành công cán bộ !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Call ThienAn.UniLibrary.mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' One handler for the four district lists selects the matching province when the user picks a
    ''' district. For example, picking district 12 in cmbHuyen_noi_o filters hrHuyen with
    ''' "ID_huyen=12", and that row's ID_tinh is put into cmbTinh_noi_o. Setting the province can in
    ''' turn raise that province's own change handlers.
    ''' </summary>
    Private Sub cmbHuyen_noi_sinh_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles _
        cmbHuyen_noi_sinh.SelectedIndexChanged, _
        cmbHuyen_que_quan.SelectedIndexChanged, _
        cmbHuyen_thuong_tru.SelectedIndexChanged, _
        cmbHuyen_noi_o.SelectedIndexChanged
        Try
            ' Skipped while the form is loading, when the stored province is set directly.
            If Not Loader Then Exit Sub
            Dim objDanhMuc As New DanhMuc_BLL
            Dim dt As DataTable = objDanhMuc.DanhMuc_Load("hrHuyen")
            ' A district ID of zero or less has no row to look up, so the province is left
            ' unchanged.
            If CType(sender, ComboBox).SelectedValue > 0 Then
                dt.DefaultView.RowFilter = CStr("ID_huyen=" & CType(sender, ComboBox).SelectedValue)
                If dt.DefaultView.Count > 0 Then
                    ' The sender's Name decides which province list follows, so renaming a
                    ' district combo breaks this link.
                    If CType(sender, ComboBox).Name = "cmbHuyen_noi_o" Then cmbTinh_noi_o.SelectedValue = dt.DefaultView(0)("ID_tinh")
                    If CType(sender, ComboBox).Name = "cmbHuyen_noi_sinh" Then cmbTinh_noi_sinh.SelectedValue = dt.DefaultView(0)("ID_tinh")
                    If CType(sender, ComboBox).Name = "cmbHuyen_que_quan" Then cmbTinh_que_quan.SelectedValue = dt.DefaultView(0)("ID_tinh")
                    If CType(sender, ComboBox).Name = "cmbHuyen_thuong_tru" Then cmbTinh_thuong_tru.SelectedValue = dt.DefaultView(0)("ID_tinh")
                End If
            End If
        Catch ex As Exception
            Call ThienAn.UniLibrary.mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' The department for this form. The caller must set it above zero before saving a new record,
    ''' and Load_ThongTinChinh overwrites it when a row is found.
    ''' </summary>
    Public Property ID_phong_ban() As Integer
        Get
            Return mID_phong_ban
        End Get
        Set(ByVal value As Integer)
            mID_phong_ban = value
        End Set
    End Property

    ''' <summary>
    ''' The entity from the last successful load. Assigning it changes only this field, not the
    ''' controls.
    ''' </summary>
    Public Property HoSoChinh() As HoSoChinh
        Get
            Return mHoSoChinh
        End Get
        Set(ByVal value As HoSoChinh)
            mHoSoChinh = value
        End Set
    End Property
    ''' <summary>
    ''' When the user changes the birth-place province, the district list is refilled with hrHuyen
    ''' rows whose ID_tinh equals the selected province. Its SelectedValueChanged handler below does
    ''' the same, so one change can refill the list twice.
    ''' </summary>
    Private Sub cmbTinh_noi_sinh_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTinh_noi_sinh.SelectedIndexChanged
        Try
            If Loader Then Call Danh_muc_co_dieu_kien(cmbHuyen_noi_sinh, "hrHuyen", "ID_huyen", "Ten_huyen", "ID_tinh", CStr(cmbTinh_noi_sinh.SelectedValue))
        Catch ex As Exception
            Call ThienAn.UniLibrary.mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Refills the home-town district list for the newly selected province once loading has
    ''' finished.
    ''' </summary>
    Private Sub cmbTinh_que_quan_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTinh_que_quan.SelectedIndexChanged
        Try
            If Loader Then Call Danh_muc_co_dieu_kien(cmbHuyen_que_quan, "hrHuyen", "ID_huyen", "Ten_huyen", "ID_tinh", CStr(cmbTinh_que_quan.SelectedValue))
        Catch ex As Exception
            Call ThienAn.UniLibrary.mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Refills the permanent-address district list for the newly selected province once loading has
    ''' finished.
    ''' </summary>
    Private Sub cmbTinh_thuong_tru_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTinh_thuong_tru.SelectedIndexChanged
        Try
            If Loader Then Call Danh_muc_co_dieu_kien(cmbHuyen_thuong_tru, "hrHuyen", "ID_huyen", "Ten_huyen", "ID_tinh", CStr(cmbTinh_thuong_tru.SelectedValue))
        Catch ex As Exception
            Call ThienAn.UniLibrary.mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Refills the current-address district list for the new province. This province list has no
    ''' SelectedValueChanged handler, so this handler is its only path.
    ''' </summary>
    Private Sub cmbTinh_noi_o_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTinh_noi_o.SelectedIndexChanged
        Try
            If Loader Then Call Danh_muc_co_dieu_kien(cmbHuyen_noi_o, "hrHuyen", "ID_huyen", "Ten_huyen", "ID_tinh", CStr(cmbTinh_noi_o.SelectedValue))
        Catch ex As Exception
            Call ThienAn.UniLibrary.mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Runs alongside the birth-place SelectedIndexChanged handler with the same filter on the same
    ''' district list.
    ''' </summary>
    Private Sub cmbTinh_noi_sinh_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbTinh_noi_sinh.SelectedValueChanged
        Try
            If Loader Then Call Danh_muc_co_dieu_kien(cmbHuyen_noi_sinh, "hrHuyen", "ID_huyen", "Ten_huyen", "ID_tinh", CStr(cmbTinh_noi_sinh.SelectedValue))
        Catch ex As Exception
            Call ThienAn.UniLibrary.mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Runs alongside the home-town SelectedIndexChanged handler with the same filter on the same
    ''' district list.
    ''' </summary>
    Private Sub cmbTinh_que_quan_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbTinh_que_quan.SelectedValueChanged
        Try
            If Loader Then Call Danh_muc_co_dieu_kien(cmbHuyen_que_quan, "hrHuyen", "ID_huyen", "Ten_huyen", "ID_tinh", CStr(cmbTinh_que_quan.SelectedValue))
        Catch ex As Exception
            Call ThienAn.UniLibrary.mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Runs alongside the permanent-address SelectedIndexChanged handler with the same filter on
    ''' the same district list.
    ''' </summary>
    Private Sub cmbTinh_thuong_tru_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbTinh_thuong_tru.SelectedValueChanged
        Try
            If Loader Then Call Danh_muc_co_dieu_kien(cmbHuyen_thuong_tru, "hrHuyen", "ID_huyen", "Ten_huyen", "ID_tinh", CStr(cmbTinh_thuong_tru.SelectedValue))
        Catch ex As Exception
            Call ThienAn.UniLibrary.mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class

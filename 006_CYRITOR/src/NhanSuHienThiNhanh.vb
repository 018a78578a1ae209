' Shows one staff member's details, taken from a row of a DataView, in the form's controls, along
' with their photo, and lets a click on the photo upload a replacement. A caller first runs
' Load_Thongtin_Hienthi with a view and a row index. It fills the two lookup combo boxes, copies
' each field into its control, remembers the staff ID in mID_can_bo and then loads the photo
' through Load_Anh. picAnh_Click uses that remembered ID, so it stores the picture against 0 if no
' row was loaded first.
Imports GarviLin.hrUniLibrary
Public Class NhanSuHienThiNhanh
    ''' <summary>
    ''' Staff ID of the row last loaded; picAnh_Click stores new photos under it.
    ''' </summary>
    Dim mID_can_bo As Integer

    Private Sub Load_danh_muc()
        mdlDanhMuc.Danh_muc(cmbGioi_tinh, "hrGioiTinh", "ID_gioi_tinh", "Gioi_tinh")
        mdlDanhMuc.Danh_muc(cmbLoai_hop_dong, "hrLoaiHopDong", "ID_loai_hop_dong", "Loai_hop_dong")
    End Sub
    Private Sub Load_Anh(ByVal ID_can_bo As Integer)
        Try
            ' The replaced image is kept so it can be disposed once the new one is showing.
            Dim oldImage As Image = picAnh.Image
            Dim objReport As New Reports
            Dim objContentType As String = ""
            Dim objObject As Byte() = Nothing
            objReport.DownloadFile_HoSoAnh(ID_can_bo, objContentType, objObject)
            If Not objObject Is Nothing Then
                ' The stream is left open because Image.FromStream needs its stream for as long as
                ' the image is used.
                Dim _objMemoryStream As New System.IO.MemoryStream(objObject)
                With picAnh
                    .Image = Image.FromStream(_objMemoryStream)
                    .SizeMode = PictureBoxSizeMode.StretchImage
                End With
                _objMemoryStream = Nothing
            Else
                ' Shows the default user icon when objObject is still Nothing after the download
                ' call.
                picAnh.Image = My.Resources.user_blue_big
            End If
            ' Disposed only after the swap, so the control never shows a disposed image.
            If oldImage IsNot Nothing Then oldImage.Dispose()

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Public Sub Load_Thongtin_Hienthi(ByVal dv As DataView, ByVal idx As Integer)
        Try
            ' Lookups are filled first so the SelectedValue assignments below can match items.
            Load_danh_muc()
            ' An empty ID makes CInt throw; the Catch then shows the message and leaves the later
            ' fields unfilled.
            mID_can_bo = CInt(dv.Item(idx)("ID_can_bo").ToString)

            txtMa_cb.Text = dv.Item(idx)("Ma_can_bo").ToString
            txtHo_ten.Text = dv.Item(idx)("Ho_ten").ToString
            ' A null date gives "" from ToString, so the picker is unchecked instead of left at
            ' its old value.
            If Not dv.Item(idx)("Ngay_sinh").ToString = "" Then
                dtmNgay_sinh.Checked = True
                dtmNgay_sinh.Value = CDate(dv.Item(idx)("Ngay_sinh"))
            Else
                dtmNgay_sinh.Checked = False
            End If

            ' AndAlso skips the numeric test on an empty value; a stored -1 clears the selection.
            If Not dv.Item(idx)("ID_gioi_tinh").ToString = "" AndAlso dv.Item(idx)("ID_gioi_tinh") >= 0 Then
                cmbGioi_tinh.SelectedValue = dv.Item(idx)("ID_gioi_tinh")
            Else
                cmbGioi_tinh.SelectedIndex = -1
            End If
            txtDien_thoai_di_dong.Text = dv.Item(idx)("Dien_thoai_di_dong").ToString
            txtDien_thoai_nha_rieng.Text = dv.Item(idx)("Dien_thoai_nha_rieng").ToString
            txtDien_thoai_co_quan.Text = dv.Item(idx)("Dien_thoai_co_quan").ToString
            txtEmail.Text = dv.Item(idx)("Email").ToString


            If Not dv.Item(idx)("ID_loai_hop_dong").ToString = "" AndAlso dv.Item(idx)("ID_loai_hop_dong") >= 0 Then
                cmbLoai_hop_dong.SelectedValue = dv.Item(idx)("ID_loai_hop_dong")
            Else
                cmbLoai_hop_dong.SelectedIndex = -1
            End If

            If Not dv.Item(idx)("Ngay_bat_dau_hop_dong").ToString = "" Then
                dtpNgay_bat_dau_hop_dong.Checked = True
                dtpNgay_bat_dau_hop_dong.Value = CDate(dv.Item(idx)("Ngay_bat_dau_hop_dong"))
            Else
                dtpNgay_bat_dau_hop_dong.Checked = False
            End If
            If Not dv.Item(idx)("Hieu_luc_hop_dong").ToString = "" Then
                ' CBool accepts text such as "True" or "False"; other text throws and is reported
                ' by the Catch.
                chkHieu_luc_hop_dong.Checked = CBool(dv.Item(idx)("Hieu_luc_hop_dong").ToString)
            Else
                chkHieu_luc_hop_dong.Checked = False
            End If
            Load_Anh(mID_can_bo)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub picAnh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picAnh.Click
        Try
            With dlgOpenFile
                .InitialDirectory = Application.StartupPath
                .Filter = "Bitmaps|*.bmp|GIFs|*.gif|JPEGs|*.jpg"
                ' FilterIndex is 1-based, so 3 selects the JPEG filter.
                .FilterIndex = 3
            End With

            If dlgOpenFile.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim objReport As New Reports
                ' The file is stored first; if that throws, the picture on screen is left
                ' unchanged.
                objReport.StoreFile_HoSoAnh(dlgOpenFile.FileName, mID_can_bo, gobjUser.UserName)
                With picAnh
                    Dim oldImage As Image = .Image
                    ' Reading the bytes into memory means the image does not hold the chosen file
                    ' open.
                    .Image = Image.FromStream(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(dlgOpenFile.FileName)))
                    .SizeMode = PictureBoxSizeMode.StretchImage
                    If oldImage IsNot Nothing Then oldImage.Dispose()
                End With
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class

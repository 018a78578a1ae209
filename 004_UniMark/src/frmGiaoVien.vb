' A dialog form for one GiangVien record. It fills its lookup combo boxes from the BLL lists,
' copies a record into the controls with setValueToUI, and builds a new record from the controls
' with getValueFromUI. The Thoat property tells the caller how the form was closed. False means
' the add button passed validation and the values should be read. True means the form was
' cancelled.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Public Class frmGiaoVien
    Dim mThoat As Boolean
    ''' <summary>
    ''' Ensures LoadCombox fetches the lists only once, even though both Load and setValueToUI call
    ''' it. The flag is set only after every fill succeeds, so a failed fill is retried on the next
    ''' call.
    ''' </summary>
    Dim LoaderCombobox As Boolean = False
    Public Property Thoat() As Boolean
        Get
            Return mThoat
        End Get
        Set(ByVal value As Boolean)
            mThoat = value
        End Set
    End Property
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' When validation fails, the form stays open with the error icon and focus on the
        ' offending box, and Thoat keeps its previous value.
        If ValidForm() = False Then Exit Sub
        lblBoMon.Focus()
        Thoat = False
        Me.Close()
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Thoat = True
        Me.Close()
    End Sub

    Private Sub frmGiaoVien_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            mdlCommon.HandleCombo_Delkey(Me)
        End If
    End Sub

    Private Sub frmGiaoVien_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadCombox()
    End Sub
    Public Function getValueFromUI() As GiangVien
        Dim vObjGiaovien As New GiangVien
        Try
            vObjGiaovien.Ma_cb = txtMaCanBo.Text.Trim()
            vObjGiaovien.Ho_ten = txtHoTen.Text.Trim()
            ' Gender is stored as 0 when rdbNam is checked and 1 otherwise, which includes the
            ' case where neither radio button is checked.
            If rdbNam.Checked() Then
                vObjGiaovien.ID_gioi_tinh = 0
            Else
                vObjGiaovien.ID_gioi_tinh = 1
            End If
            ' An unchecked date picker stores an empty string. setValueToUI reads an empty string
            ' back as unchecked, so the round trip keeps the date missing.
            If dtpNgaySinh.Checked() Then
                vObjGiaovien.Ngay_sinh = dtpNgaySinh.Value.Date
            Else
                vObjGiaovien.Ngay_sinh = ""
            End If
            ' CInt(Nothing) is 0 in VB, so an empty combo selection becomes ID 0. If a conversion
            ' throws, the catch shows the message and the record is returned with only the fields
            ' set so far.
            vObjGiaovien.ID_khoa = CInt(cmbKhoa.SelectedValue)
            vObjGiaovien.ID_hoc_ham = CInt(cmbHocHam.SelectedValue)
            vObjGiaovien.ID_hoc_vi = CInt(cmbHocVi.SelectedValue)
            vObjGiaovien.ID_chuc_danh = CInt(cmbChucDanh.SelectedValue)
            vObjGiaovien.ID_chuc_vu = CInt(cmbChucVu.SelectedValue)
            vObjGiaovien.So_dien_thoai = txtSo_dien_thoai.Text
            vObjGiaovien.Dia_chi_lien_he = txtDia_chi_lien_he.Text
            vObjGiaovien.Email = txtEmail.Text
            vObjGiaovien.Co_huu = chkCo_huu.Checked
            vObjGiaovien.Thinh_giang = chkThinh_giang.Checked
            vObjGiaovien.Kiem_giang = chkKiem_giang.Checked
            vObjGiaovien.Not_active = chkNot_active.Checked
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Return vObjGiaovien
    End Function
    Public Sub setValueToUI(ByVal objGiangVien As GiangVien)
        Try
            ' The lists must be bound before SelectedValue is assigned below, otherwise no
            ' matching item exists to select.
            LoadCombox()
            txtMaCanBo.Text = objGiangVien.Ma_cb
            txtHoTen.Text = objGiangVien.Ho_ten
            If objGiangVien.ID_gioi_tinh = 0 Then
                rdbNam.Checked = True
            Else
                rdbNu.Checked = True
            End If
            ' Any value other than an empty string goes through CDate. A value that cannot be
            ' parsed throws, and every field after this one is left as it was.
            If (objGiangVien.Ngay_sinh.ToString() = "") Then
                dtpNgaySinh.Checked = False
            Else
                dtpNgaySinh.Value = CDate(objGiangVien.Ngay_sinh)
                dtpNgaySinh.Checked = True
            End If
            cmbKhoa.SelectedValue = objGiangVien.ID_khoa
            cmbHocHam.SelectedValue = objGiangVien.ID_hoc_ham
            cmbHocVi.SelectedValue = objGiangVien.ID_hoc_vi
            cmbChucDanh.SelectedValue = objGiangVien.ID_chuc_danh
            cmbChucVu.SelectedValue = objGiangVien.ID_chuc_vu
            txtSo_dien_thoai.Text = objGiangVien.So_dien_thoai
            txtDia_chi_lien_he.Text = objGiangVien.Dia_chi_lien_he
            txtEmail.Text = objGiangVien.Email
            chkCo_huu.Checked = objGiangVien.Co_huu
            chkKiem_giang.Checked = objGiangVien.Kiem_giang
            chkThinh_giang.Checked = objGiangVien.Thinh_giang
            chkNot_active.Checked = objGiangVien.Not_active
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Public Sub LoadCombox()
        ' Repeat calls return here without reloading the lists.
        If LoaderCombobox Then Return
        Dim objKhoaBLL As New Khoa_BLL
        FillCombo(cmbKhoa, objKhoaBLL.DanhMucKhoa(), "ID_khoa", "Ten_khoa")
        Dim objChucDanhCanBo_BLL As New ChucDanhCanBo_BLL
        FillCombo(cmbChucDanh, objChucDanhCanBo_BLL.Load_ChucDanhCanBo_List(), "ID_chuc_danh", "Chuc_danh")
        Dim objChucVu_BLL As New ChucVu_BLL
        FillCombo(cmbChucVu, objChucVu_BLL.DanhMucChucVu(), "ID_chuc_vu", "Chuc_vu")
        Dim objHocHam_BLL As New HocHam_BLL
        FillCombo(cmbHocHam, objHocHam_BLL.DanhMucHocHam(), "ID_hoc_ham", "Hoc_ham")
        Dim objHocVi_BLL As New HocVi_BLL
        FillCombo(cmbHocVi, objHocVi_BLL.DanhMucHocVi(), "ID_hoc_vi", "Hoc_vi")
        Dim objBoMonBLL As New BoMon_BLL
        FillCombo(cmbBoMon, objBoMonBLL.DanhMucBoMon(), "ID_bm", "Bo_mon")
        LoaderCombobox = True
    End Sub

    Private Function ValidForm() As Boolean
        Dim s As String = ""
        ' Despite its name, bIsError is True when the form is valid, and that is the value
        ' returned.
        Dim bIsError As Boolean = True
        ErrorProvider1.Dispose()
        ' Only the first empty required box, the code before the name, gets the error and focus.
        ' The text is not trimmed here, so spaces pass this check but become empty after
        ' getValueFromUI trims them.
        If txtMaCanBo.Text = "" Then
            ErrorProvider1.SetError(txtMaCanBo, "Bạn phải mã cán bộ !")
            txtMaCanBo.Focus()
            bIsError = False
        ElseIf txtHoTen.Text = "" Then
            ErrorProvider1.SetError(txtHoTen, "Phải nhập tên cán bộ !")
            txtHoTen.Focus()
            bIsError = False
        End If
        Return bIsError
    End Function
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LichSuBanThan
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LichSuBanThan))
        Me.txtDien_thoai_NR = New System.Windows.Forms.TextBox()
        Me.dtpNgay_cap_BHXH = New System.Windows.Forms.DateTimePicker()
        Me.Label155 = New System.Windows.Forms.Label()
        Me.txtDon_vi_cap_so_BHXH = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtSo_so_bhxh = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.dtpNgay_bo_nhiem = New System.Windows.Forms.DateTimePicker()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cmbID_chuc_vu = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cmbID_linh_vuc_hoat_dong = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cmbID_loai_can_bo = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cmbID_loai_hop_dong = New System.Windows.Forms.ComboBox()
        Me.txtThanh_phan_ban_than = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtThanh_phan_gia_dinh = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtTinh_trang_hon_nhan = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtNgan_hang = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtSo_tai_khoan = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox39 = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.lblDien_thoai_NR = New System.Windows.Forms.Label()
        Me.lblID_chuyen_nganh_nhap_hoc = New System.Windows.Forms.Label()
        Me.lblKhoa_hoc_nhap_hoc = New System.Windows.Forms.Label()
        Me.lblID_Khoa_nhap_hoc = New System.Windows.Forms.Label()
        Me.lblhe_nhap_hoc = New System.Windows.Forms.Label()
        Me.lblID_he_nhap_hoc = New System.Windows.Forms.Label()
        Me.txtNoiO_hiennay = New System.Windows.Forms.TextBox()
        Me.Label168 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label165 = New System.Windows.Forms.Label()
        Me.txtDienThoaiCaNhan = New System.Windows.Forms.TextBox()
        Me.Label164 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtLich_su_ban_than2 = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.txtLich_su_ban_than3 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.txtLich_su_ban_than1 = New System.Windows.Forms.TextBox()
        Me.lblThong_tin_nhan_su = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtDien_thoai_NR
        '
        Me.txtDien_thoai_NR.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDien_thoai_NR.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtDien_thoai_NR.ForeColor = System.Drawing.Color.Navy
        Me.txtDien_thoai_NR.Location = New System.Drawing.Point(210, 648)
        Me.txtDien_thoai_NR.MaxLength = 50
        Me.txtDien_thoai_NR.Name = "txtDien_thoai_NR"
        Me.txtDien_thoai_NR.Size = New System.Drawing.Size(216, 23)
        Me.txtDien_thoai_NR.TabIndex = 298
        '
        'dtpNgay_cap_BHXH
        '
        Me.dtpNgay_cap_BHXH.CalendarMonthBackground = System.Drawing.SystemColors.HighlightText
        Me.dtpNgay_cap_BHXH.CalendarTrailingForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.dtpNgay_cap_BHXH.CustomFormat = "dd/MM/yyyy"
        Me.dtpNgay_cap_BHXH.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.dtpNgay_cap_BHXH.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpNgay_cap_BHXH.Location = New System.Drawing.Point(1059, 832)
        Me.dtpNgay_cap_BHXH.Name = "dtpNgay_cap_BHXH"
        Me.dtpNgay_cap_BHXH.ShowCheckBox = True
        Me.dtpNgay_cap_BHXH.Size = New System.Drawing.Size(135, 23)
        Me.dtpNgay_cap_BHXH.TabIndex = 357
        Me.dtpNgay_cap_BHXH.Value = New Date(2016, 3, 3, 0, 0, 0, 0)
        '
        'Label155
        '
        Me.Label155.BackColor = System.Drawing.Color.Transparent
        Me.Label155.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label155.ForeColor = System.Drawing.Color.Black
        Me.Label155.Location = New System.Drawing.Point(888, 835)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(153, 29)
        Me.Label155.TabIndex = 358
        Me.Label155.Text = "Ngày cấp sổ BHXH"
        Me.Label155.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDon_vi_cap_so_BHXH
        '
        Me.txtDon_vi_cap_so_BHXH.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDon_vi_cap_so_BHXH.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtDon_vi_cap_so_BHXH.ForeColor = System.Drawing.Color.Navy
        Me.txtDon_vi_cap_so_BHXH.Location = New System.Drawing.Point(674, 831)
        Me.txtDon_vi_cap_so_BHXH.MaxLength = 200
        Me.txtDon_vi_cap_so_BHXH.Name = "txtDon_vi_cap_so_BHXH"
        Me.txtDon_vi_cap_so_BHXH.Size = New System.Drawing.Size(172, 23)
        Me.txtDon_vi_cap_so_BHXH.TabIndex = 355
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label53.ForeColor = System.Drawing.Color.Black
        Me.Label53.Location = New System.Drawing.Point(487, 832)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(182, 29)
        Me.Label53.TabIndex = 356
        Me.Label53.Text = "Đơn vị cấp sổ BHXH"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSo_so_bhxh
        '
        Me.txtSo_so_bhxh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSo_so_bhxh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtSo_so_bhxh.ForeColor = System.Drawing.Color.Navy
        Me.txtSo_so_bhxh.Location = New System.Drawing.Point(210, 831)
        Me.txtSo_so_bhxh.MaxLength = 50
        Me.txtSo_so_bhxh.Name = "txtSo_so_bhxh"
        Me.txtSo_so_bhxh.Size = New System.Drawing.Size(216, 23)
        Me.txtSo_so_bhxh.TabIndex = 353
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(49, 832)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(182, 29)
        Me.Label24.TabIndex = 354
        Me.Label24.Text = "Số sổ BHXH"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtpNgay_bo_nhiem
        '
        Me.dtpNgay_bo_nhiem.CalendarMonthBackground = System.Drawing.SystemColors.HighlightText
        Me.dtpNgay_bo_nhiem.CalendarTrailingForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.dtpNgay_bo_nhiem.CustomFormat = "dd/MM/yyyy"
        Me.dtpNgay_bo_nhiem.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.dtpNgay_bo_nhiem.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpNgay_bo_nhiem.Location = New System.Drawing.Point(1059, 794)
        Me.dtpNgay_bo_nhiem.Name = "dtpNgay_bo_nhiem"
        Me.dtpNgay_bo_nhiem.ShowCheckBox = True
        Me.dtpNgay_bo_nhiem.Size = New System.Drawing.Size(135, 23)
        Me.dtpNgay_bo_nhiem.TabIndex = 351
        Me.dtpNgay_bo_nhiem.Value = New Date(2016, 3, 3, 0, 0, 0, 0)
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(888, 796)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(125, 29)
        Me.Label22.TabIndex = 352
        Me.Label22.Text = "Ngày bổ nhiệm"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbID_chuc_vu
        '
        Me.cmbID_chuc_vu.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbID_chuc_vu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_chuc_vu.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbID_chuc_vu.ForeColor = System.Drawing.Color.Navy
        Me.cmbID_chuc_vu.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbID_chuc_vu.Location = New System.Drawing.Point(674, 795)
        Me.cmbID_chuc_vu.MaxDropDownItems = 5
        Me.cmbID_chuc_vu.MaxLength = 30
        Me.cmbID_chuc_vu.Name = "cmbID_chuc_vu"
        Me.cmbID_chuc_vu.Size = New System.Drawing.Size(172, 24)
        Me.cmbID_chuc_vu.TabIndex = 349
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(438, 796)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(182, 29)
        Me.Label21.TabIndex = 350
        Me.Label21.Text = "Chức vụ cán bộ"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbID_linh_vuc_hoat_dong
        '
        Me.cmbID_linh_vuc_hoat_dong.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbID_linh_vuc_hoat_dong.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_linh_vuc_hoat_dong.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbID_linh_vuc_hoat_dong.ForeColor = System.Drawing.Color.Navy
        Me.cmbID_linh_vuc_hoat_dong.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbID_linh_vuc_hoat_dong.Location = New System.Drawing.Point(210, 794)
        Me.cmbID_linh_vuc_hoat_dong.MaxDropDownItems = 5
        Me.cmbID_linh_vuc_hoat_dong.MaxLength = 30
        Me.cmbID_linh_vuc_hoat_dong.Name = "cmbID_linh_vuc_hoat_dong"
        Me.cmbID_linh_vuc_hoat_dong.Size = New System.Drawing.Size(216, 24)
        Me.cmbID_linh_vuc_hoat_dong.TabIndex = 347
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(49, 795)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(182, 29)
        Me.Label20.TabIndex = 348
        Me.Label20.Text = "Lĩnh vực hoạt động"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbID_loai_can_bo
        '
        Me.cmbID_loai_can_bo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbID_loai_can_bo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_loai_can_bo.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbID_loai_can_bo.ForeColor = System.Drawing.Color.Navy
        Me.cmbID_loai_can_bo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbID_loai_can_bo.Location = New System.Drawing.Point(674, 759)
        Me.cmbID_loai_can_bo.MaxDropDownItems = 5
        Me.cmbID_loai_can_bo.MaxLength = 30
        Me.cmbID_loai_can_bo.Name = "cmbID_loai_can_bo"
        Me.cmbID_loai_can_bo.Size = New System.Drawing.Size(523, 24)
        Me.cmbID_loai_can_bo.TabIndex = 345
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(438, 760)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(182, 29)
        Me.Label19.TabIndex = 346
        Me.Label19.Text = "Loại hợp cán bộ"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbID_loai_hop_dong
        '
        Me.cmbID_loai_hop_dong.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbID_loai_hop_dong.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_loai_hop_dong.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbID_loai_hop_dong.ForeColor = System.Drawing.Color.Navy
        Me.cmbID_loai_hop_dong.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbID_loai_hop_dong.Location = New System.Drawing.Point(210, 757)
        Me.cmbID_loai_hop_dong.MaxDropDownItems = 5
        Me.cmbID_loai_hop_dong.MaxLength = 30
        Me.cmbID_loai_hop_dong.Name = "cmbID_loai_hop_dong"
        Me.cmbID_loai_hop_dong.Size = New System.Drawing.Size(216, 24)
        Me.cmbID_loai_hop_dong.TabIndex = 343
        '
        'txtThanh_phan_ban_than
        '
        Me.txtThanh_phan_ban_than.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtThanh_phan_ban_than.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtThanh_phan_ban_than.ForeColor = System.Drawing.Color.Navy
        Me.txtThanh_phan_ban_than.Location = New System.Drawing.Point(1048, 716)
        Me.txtThanh_phan_ban_than.MaxLength = 200
        Me.txtThanh_phan_ban_than.Name = "txtThanh_phan_ban_than"
        Me.txtThanh_phan_ban_than.Size = New System.Drawing.Size(149, 23)
        Me.txtThanh_phan_ban_than.TabIndex = 341
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(882, 717)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(180, 29)
        Me.Label17.TabIndex = 342
        Me.Label17.Text = "Thành phần bản thân"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtThanh_phan_gia_dinh
        '
        Me.txtThanh_phan_gia_dinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtThanh_phan_gia_dinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtThanh_phan_gia_dinh.ForeColor = System.Drawing.Color.Navy
        Me.txtThanh_phan_gia_dinh.Location = New System.Drawing.Point(674, 716)
        Me.txtThanh_phan_gia_dinh.MaxLength = 200
        Me.txtThanh_phan_gia_dinh.Name = "txtThanh_phan_gia_dinh"
        Me.txtThanh_phan_gia_dinh.Size = New System.Drawing.Size(172, 23)
        Me.txtThanh_phan_gia_dinh.TabIndex = 339
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(438, 717)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(180, 29)
        Me.Label16.TabIndex = 340
        Me.Label16.Text = "Thành phần gia đình"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTinh_trang_hon_nhan
        '
        Me.txtTinh_trang_hon_nhan.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTinh_trang_hon_nhan.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtTinh_trang_hon_nhan.ForeColor = System.Drawing.Color.Navy
        Me.txtTinh_trang_hon_nhan.Location = New System.Drawing.Point(210, 716)
        Me.txtTinh_trang_hon_nhan.MaxLength = 50
        Me.txtTinh_trang_hon_nhan.Name = "txtTinh_trang_hon_nhan"
        Me.txtTinh_trang_hon_nhan.Size = New System.Drawing.Size(216, 23)
        Me.txtTinh_trang_hon_nhan.TabIndex = 337
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(49, 717)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(182, 29)
        Me.Label10.TabIndex = 338
        Me.Label10.Text = "Tình trạng hôn nhân"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNgan_hang
        '
        Me.txtNgan_hang.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNgan_hang.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtNgan_hang.ForeColor = System.Drawing.Color.Navy
        Me.txtNgan_hang.Location = New System.Drawing.Point(1048, 680)
        Me.txtNgan_hang.MaxLength = 50
        Me.txtNgan_hang.Name = "txtNgan_hang"
        Me.txtNgan_hang.Size = New System.Drawing.Size(149, 23)
        Me.txtNgan_hang.TabIndex = 335
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(882, 681)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(124, 29)
        Me.Label9.TabIndex = 336
        Me.Label9.Text = "Ngân hàng"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSo_tai_khoan
        '
        Me.txtSo_tai_khoan.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSo_tai_khoan.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtSo_tai_khoan.ForeColor = System.Drawing.Color.Navy
        Me.txtSo_tai_khoan.Location = New System.Drawing.Point(674, 681)
        Me.txtSo_tai_khoan.MaxLength = 50
        Me.txtSo_tai_khoan.Name = "txtSo_tai_khoan"
        Me.txtSo_tai_khoan.Size = New System.Drawing.Size(172, 23)
        Me.txtSo_tai_khoan.TabIndex = 333
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(438, 682)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(190, 29)
        Me.Label8.TabIndex = 334
        Me.Label8.Text = "Số tài khoản ngân hàng"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox39
        '
        Me.TextBox39.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextBox39.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.TextBox39.ForeColor = System.Drawing.Color.Navy
        Me.TextBox39.Location = New System.Drawing.Point(1048, 644)
        Me.TextBox39.MaxLength = 50
        Me.TextBox39.Name = "TextBox39"
        Me.TextBox39.Size = New System.Drawing.Size(149, 23)
        Me.TextBox39.TabIndex = 331
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label52.ForeColor = System.Drawing.Color.Black
        Me.Label52.Location = New System.Drawing.Point(882, 645)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(159, 29)
        Me.Label52.TabIndex = 332
        Me.Label52.Text = "Điện thoại nhà riêng"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDien_thoai_NR
        '
        Me.lblDien_thoai_NR.BackColor = System.Drawing.Color.Transparent
        Me.lblDien_thoai_NR.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblDien_thoai_NR.ForeColor = System.Drawing.Color.Black
        Me.lblDien_thoai_NR.Location = New System.Drawing.Point(52, 648)
        Me.lblDien_thoai_NR.Name = "lblDien_thoai_NR"
        Me.lblDien_thoai_NR.Size = New System.Drawing.Size(159, 29)
        Me.lblDien_thoai_NR.TabIndex = 306
        Me.lblDien_thoai_NR.Text = "Điện thoại cá nhân"
        Me.lblDien_thoai_NR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblID_chuyen_nganh_nhap_hoc
        '
        Me.lblID_chuyen_nganh_nhap_hoc.AutoSize = True
        Me.lblID_chuyen_nganh_nhap_hoc.Location = New System.Drawing.Point(1055, 321)
        Me.lblID_chuyen_nganh_nhap_hoc.Name = "lblID_chuyen_nganh_nhap_hoc"
        Me.lblID_chuyen_nganh_nhap_hoc.Size = New System.Drawing.Size(0, 16)
        Me.lblID_chuyen_nganh_nhap_hoc.TabIndex = 326
        Me.lblID_chuyen_nganh_nhap_hoc.Visible = False
        '
        'lblKhoa_hoc_nhap_hoc
        '
        Me.lblKhoa_hoc_nhap_hoc.AutoSize = True
        Me.lblKhoa_hoc_nhap_hoc.Location = New System.Drawing.Point(1055, 321)
        Me.lblKhoa_hoc_nhap_hoc.Name = "lblKhoa_hoc_nhap_hoc"
        Me.lblKhoa_hoc_nhap_hoc.Size = New System.Drawing.Size(0, 16)
        Me.lblKhoa_hoc_nhap_hoc.TabIndex = 323
        Me.lblKhoa_hoc_nhap_hoc.Visible = False
        '
        'lblID_Khoa_nhap_hoc
        '
        Me.lblID_Khoa_nhap_hoc.AutoSize = True
        Me.lblID_Khoa_nhap_hoc.Location = New System.Drawing.Point(1055, 321)
        Me.lblID_Khoa_nhap_hoc.Name = "lblID_Khoa_nhap_hoc"
        Me.lblID_Khoa_nhap_hoc.Size = New System.Drawing.Size(0, 16)
        Me.lblID_Khoa_nhap_hoc.TabIndex = 322
        Me.lblID_Khoa_nhap_hoc.Visible = False
        '
        'lblhe_nhap_hoc
        '
        Me.lblhe_nhap_hoc.AutoSize = True
        Me.lblhe_nhap_hoc.Location = New System.Drawing.Point(1055, 321)
        Me.lblhe_nhap_hoc.Name = "lblhe_nhap_hoc"
        Me.lblhe_nhap_hoc.Size = New System.Drawing.Size(0, 16)
        Me.lblhe_nhap_hoc.TabIndex = 318
        Me.lblhe_nhap_hoc.Visible = False
        '
        'lblID_he_nhap_hoc
        '
        Me.lblID_he_nhap_hoc.AutoSize = True
        Me.lblID_he_nhap_hoc.Location = New System.Drawing.Point(1055, 321)
        Me.lblID_he_nhap_hoc.Name = "lblID_he_nhap_hoc"
        Me.lblID_he_nhap_hoc.Size = New System.Drawing.Size(0, 16)
        Me.lblID_he_nhap_hoc.TabIndex = 317
        Me.lblID_he_nhap_hoc.Visible = False
        '
        'txtNoiO_hiennay
        '
        Me.txtNoiO_hiennay.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNoiO_hiennay.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtNoiO_hiennay.ForeColor = System.Drawing.Color.Navy
        Me.txtNoiO_hiennay.Location = New System.Drawing.Point(210, 609)
        Me.txtNoiO_hiennay.MaxLength = 200
        Me.txtNoiO_hiennay.Multiline = True
        Me.txtNoiO_hiennay.Name = "txtNoiO_hiennay"
        Me.txtNoiO_hiennay.Size = New System.Drawing.Size(986, 31)
        Me.txtNoiO_hiennay.TabIndex = 283
        '
        'Label168
        '
        Me.Label168.BackColor = System.Drawing.Color.Transparent
        Me.Label168.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label168.ForeColor = System.Drawing.Color.Black
        Me.Label168.Location = New System.Drawing.Point(52, 611)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(159, 32)
        Me.Label168.TabIndex = 313
        Me.Label168.Text = "Nơi ở hiện nay"
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtEmail.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtEmail.ForeColor = System.Drawing.Color.Navy
        Me.txtEmail.Location = New System.Drawing.Point(212, 681)
        Me.txtEmail.MaxLength = 50
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(216, 23)
        Me.txtEmail.TabIndex = 280
        '
        'Label165
        '
        Me.Label165.BackColor = System.Drawing.Color.Transparent
        Me.Label165.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label165.ForeColor = System.Drawing.Color.Black
        Me.Label165.Location = New System.Drawing.Point(52, 682)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(124, 29)
        Me.Label165.TabIndex = 315
        Me.Label165.Text = "Email"
        Me.Label165.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDienThoaiCaNhan
        '
        Me.txtDienThoaiCaNhan.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDienThoaiCaNhan.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtDienThoaiCaNhan.ForeColor = System.Drawing.Color.Navy
        Me.txtDienThoaiCaNhan.Location = New System.Drawing.Point(674, 645)
        Me.txtDienThoaiCaNhan.MaxLength = 50
        Me.txtDienThoaiCaNhan.Name = "txtDienThoaiCaNhan"
        Me.txtDienThoaiCaNhan.Size = New System.Drawing.Size(172, 23)
        Me.txtDienThoaiCaNhan.TabIndex = 279
        '
        'Label164
        '
        Me.Label164.BackColor = System.Drawing.Color.Transparent
        Me.Label164.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label164.ForeColor = System.Drawing.Color.Black
        Me.Label164.Location = New System.Drawing.Point(437, 647)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(159, 29)
        Me.Label164.TabIndex = 314
        Me.Label164.Text = "Điện thoại cơ quan"
        Me.Label164.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(49, 759)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(182, 29)
        Me.Label18.TabIndex = 344
        Me.Label18.Text = "Loại hợp đồng"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLich_su_ban_than2
        '
        Me.txtLich_su_ban_than2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtLich_su_ban_than2.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtLich_su_ban_than2.ForeColor = System.Drawing.Color.Navy
        Me.txtLich_su_ban_than2.Location = New System.Drawing.Point(210, 284)
        Me.txtLich_su_ban_than2.MaxLength = 2000
        Me.txtLich_su_ban_than2.Multiline = True
        Me.txtLich_su_ban_than2.Name = "txtLich_su_ban_than2"
        Me.txtLich_su_ban_than2.Size = New System.Drawing.Size(987, 79)
        Me.txtLich_su_ban_than2.TabIndex = 1
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(52, 211)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(1145, 70)
        Me.Label33.TabIndex = 366
        Me.Label33.Text = resources.GetString("Label33.Text")
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(52, 33)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(1145, 72)
        Me.Label32.TabIndex = 364
        Me.Label32.Text = resources.GetString("Label32.Text")
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Right
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave})
        Me.ToolStrip1.Location = New System.Drawing.Point(1276, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(24, 820)
        Me.ToolStrip1.TabIndex = 364
        Me.ToolStrip1.Text = "ToolStrip1"
        Me.ToolStrip1.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        '
        'cmdSave
        '
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdSave.Image = My.Resources.Resources.Save
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(21, 53)
        Me.cmdSave.Text = "Lưu"
        Me.cmdSave.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdSave.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        Me.cmdSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'txtLich_su_ban_than3
        '
        Me.txtLich_su_ban_than3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtLich_su_ban_than3.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtLich_su_ban_than3.ForeColor = System.Drawing.Color.Navy
        Me.txtLich_su_ban_than3.Location = New System.Drawing.Point(210, 439)
        Me.txtLich_su_ban_than3.MaxLength = 2000
        Me.txtLich_su_ban_than3.Multiline = True
        Me.txtLich_su_ban_than3.Name = "txtLich_su_ban_than3"
        Me.txtLich_su_ban_than3.Size = New System.Drawing.Size(987, 91)
        Me.txtLich_su_ban_than3.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(52, 367)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1145, 68)
        Me.Label1.TabIndex = 368
        Me.Label1.Text = resources.GetString("Label1.Text")
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'txtLich_su_ban_than1
        '
        Me.txtLich_su_ban_than1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtLich_su_ban_than1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtLich_su_ban_than1.ForeColor = System.Drawing.Color.Navy
        Me.txtLich_su_ban_than1.Location = New System.Drawing.Point(210, 107)
        Me.txtLich_su_ban_than1.MaxLength = 2000
        Me.txtLich_su_ban_than1.Multiline = True
        Me.txtLich_su_ban_than1.Name = "txtLich_su_ban_than1"
        Me.txtLich_su_ban_than1.Size = New System.Drawing.Size(987, 100)
        Me.txtLich_su_ban_than1.TabIndex = 0
        '
        'lblThong_tin_nhan_su
        '
        Me.lblThong_tin_nhan_su.BackColor = System.Drawing.Color.Transparent
        Me.lblThong_tin_nhan_su.Location = New System.Drawing.Point(6, 0)
        Me.lblThong_tin_nhan_su.Name = "lblThong_tin_nhan_su"
        Me.lblThong_tin_nhan_su.Size = New System.Drawing.Size(615, 24)
        Me.lblThong_tin_nhan_su.TabIndex = 369
        Me.lblThong_tin_nhan_su.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LichSuBanThan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblThong_tin_nhan_su)
        Me.Controls.Add(Me.txtLich_su_ban_than3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtLich_su_ban_than2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.txtLich_su_ban_than1)
        Me.Controls.Add(Me.txtDien_thoai_NR)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.dtpNgay_cap_BHXH)
        Me.Controls.Add(Me.Label155)
        Me.Controls.Add(Me.txtDon_vi_cap_so_BHXH)
        Me.Controls.Add(Me.Label53)
        Me.Controls.Add(Me.txtSo_so_bhxh)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.dtpNgay_bo_nhiem)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.cmbID_chuc_vu)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.cmbID_linh_vuc_hoat_dong)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.cmbID_loai_can_bo)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.cmbID_loai_hop_dong)
        Me.Controls.Add(Me.txtThanh_phan_ban_than)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtThanh_phan_gia_dinh)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txtTinh_trang_hon_nhan)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtNgan_hang)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtSo_tai_khoan)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TextBox39)
        Me.Controls.Add(Me.Label52)
        Me.Controls.Add(Me.lblDien_thoai_NR)
        Me.Controls.Add(Me.lblID_chuyen_nganh_nhap_hoc)
        Me.Controls.Add(Me.lblKhoa_hoc_nhap_hoc)
        Me.Controls.Add(Me.lblID_Khoa_nhap_hoc)
        Me.Controls.Add(Me.lblhe_nhap_hoc)
        Me.Controls.Add(Me.lblID_he_nhap_hoc)
        Me.Controls.Add(Me.txtNoiO_hiennay)
        Me.Controls.Add(Me.Label168)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.Label165)
        Me.Controls.Add(Me.txtDienThoaiCaNhan)
        Me.Controls.Add(Me.Label164)
        Me.Controls.Add(Me.Label18)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "LichSuBanThan"
        Me.Size = New System.Drawing.Size(1300, 820)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDien_thoai_NR As TextBox
    Public WithEvents dtpNgay_cap_BHXH As DateTimePicker
    Friend WithEvents Label155 As Label
    Friend WithEvents txtDon_vi_cap_so_BHXH As TextBox
    Friend WithEvents Label53 As Label
    Friend WithEvents txtSo_so_bhxh As TextBox
    Friend WithEvents Label24 As Label
    Public WithEvents dtpNgay_bo_nhiem As DateTimePicker
    Friend WithEvents Label22 As Label
    Friend WithEvents cmbID_chuc_vu As ComboBox
    Friend WithEvents Label21 As Label
    Friend WithEvents cmbID_linh_vuc_hoat_dong As ComboBox
    Friend WithEvents Label20 As Label
    Friend WithEvents cmbID_loai_can_bo As ComboBox
    Friend WithEvents Label19 As Label
    Friend WithEvents cmbID_loai_hop_dong As ComboBox
    Friend WithEvents txtThanh_phan_ban_than As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents txtThanh_phan_gia_dinh As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents txtTinh_trang_hon_nhan As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents txtNgan_hang As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents txtSo_tai_khoan As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents TextBox39 As TextBox
    Friend WithEvents Label52 As Label
    Friend WithEvents lblDien_thoai_NR As Label
    Friend WithEvents lblID_chuyen_nganh_nhap_hoc As Label
    Friend WithEvents lblKhoa_hoc_nhap_hoc As Label
    Friend WithEvents lblID_Khoa_nhap_hoc As Label
    Friend WithEvents lblhe_nhap_hoc As Label
    Friend WithEvents lblID_he_nhap_hoc As Label
    Friend WithEvents txtNoiO_hiennay As TextBox
    Friend WithEvents Label168 As Label
    Friend WithEvents txtEmail As TextBox
    Friend WithEvents Label165 As Label
    Friend WithEvents txtDienThoaiCaNhan As TextBox
    Friend WithEvents Label164 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents ToolStrip1 As ToolStrip
    Public WithEvents cmdSave As ToolStripButton
    Friend WithEvents txtLich_su_ban_than2 As TextBox
    Friend WithEvents Label33 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents txtLich_su_ban_than3 As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents txtLich_su_ban_than1 As TextBox
    Friend WithEvents lblThong_tin_nhan_su As Label
End Class

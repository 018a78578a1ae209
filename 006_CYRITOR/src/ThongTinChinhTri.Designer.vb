<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ThongTinChinhTri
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
    Me.components = New System.ComponentModel.Container
    Me.dtpNgay_cap_BHXH = New System.Windows.Forms.DateTimePicker
    Me.Label155 = New System.Windows.Forms.Label
    Me.txtDon_vi_cap_so_BHXH = New System.Windows.Forms.TextBox
    Me.Label53 = New System.Windows.Forms.Label
    Me.txtSo_so_bhxh = New System.Windows.Forms.TextBox
    Me.Label24 = New System.Windows.Forms.Label
    Me.dtpNgay_vao_dang = New System.Windows.Forms.DateTimePicker
    Me.lblNoi_sinh = New System.Windows.Forms.Label
    Me.lblNgay_sinh = New System.Windows.Forms.Label
    Me.lblID_chuyen_nganh_nhap_hoc = New System.Windows.Forms.Label
    Me.lblKhoa_hoc_nhap_hoc = New System.Windows.Forms.Label
    Me.lblID_Khoa_nhap_hoc = New System.Windows.Forms.Label
    Me.lblhe_nhap_hoc = New System.Windows.Forms.Label
    Me.lblID_he_nhap_hoc = New System.Windows.Forms.Label
    Me.GroupBox_DangVien = New System.Windows.Forms.GroupBox
    Me.txtNoi_ket_nap_dang = New System.Windows.Forms.TextBox
    Me.dtpNgay_vao_dang_chinh_thuc = New System.Windows.Forms.DateTimePicker
    Me.Label13 = New System.Windows.Forms.Label
    Me.Label6 = New System.Windows.Forms.Label
    Me.chkDang_vien = New System.Windows.Forms.CheckBox
    Me.txtSo_the_dang_vien = New System.Windows.Forms.TextBox
    Me.GroupBox2 = New System.Windows.Forms.GroupBox
    Me.txtDanh_hieu_phong_tang = New System.Windows.Forms.TextBox
    Me.Label33 = New System.Windows.Forms.Label
    Me.txtTham_gia_to_chuc_chinh_tri_xa_hoi = New System.Windows.Forms.TextBox
    Me.Label32 = New System.Windows.Forms.Label
    Me.GroupBox_SucKhoe = New System.Windows.Forms.GroupBox
    Me.cmbNhom_mau = New System.Windows.Forms.ComboBox
    Me.Label30 = New System.Windows.Forms.Label
    Me.txtTinh_trang_suc_khoe = New System.Windows.Forms.TextBox
    Me.Label28 = New System.Windows.Forms.Label
    Me.Can_nang = New System.Windows.Forms.TextBox
    Me.Label23 = New System.Windows.Forms.Label
    Me.Chieu_cao = New System.Windows.Forms.TextBox
    Me.Label15 = New System.Windows.Forms.Label
    Me.GroupBox4 = New System.Windows.Forms.GroupBox
    Me.cboTrinh_do_tin_hoc = New System.Windows.Forms.ComboBox
    Me.cboTrinh_do_ly_luan_chinh_tri = New System.Windows.Forms.ComboBox
    Me.dtpNgay_bo_nhiem_chuc_danh = New System.Windows.Forms.DateTimePicker
    Me.txtSo_truong_cong_tac = New System.Windows.Forms.TextBox
    Me.Label31 = New System.Windows.Forms.Label
    Me.Label45 = New System.Windows.Forms.Label
    Me.Label40 = New System.Windows.Forms.Label
    Me.Label37 = New System.Windows.Forms.Label
    Me.Label36 = New System.Windows.Forms.Label
    Me.Label35 = New System.Windows.Forms.Label
    Me.cboTieng_dan_toc = New System.Windows.Forms.ComboBox
    Me.Label44 = New System.Windows.Forms.Label
    Me.Label29 = New System.Windows.Forms.Label
    Me.cboLinh_vuc_cong_tac = New System.Windows.Forms.ComboBox
    Me.cboHang_vien_chuc = New System.Windows.Forms.ComboBox
    Me.cboTrinh_do_ngoai_ngu = New System.Windows.Forms.ComboBox
    Me.cboTrinh_do_quan_ly_nha_nuoc = New System.Windows.Forms.ComboBox
    Me.cmbChuc_danh = New System.Windows.Forms.ComboBox
    Me.txtNam_phong_tang_hoc_ham = New System.Windows.Forms.TextBox
    Me.Label27 = New System.Windows.Forms.Label
    Me.Label26 = New System.Windows.Forms.Label
    Me.Label25 = New System.Windows.Forms.Label
    Me.cmbHoc_vi = New System.Windows.Forms.ComboBox
    Me.cmbHoc_ham = New System.Windows.Forms.ComboBox
    Me.txtKien_thuc_an_ninh_quoc_phong = New System.Windows.Forms.TextBox
    Me.Label12 = New System.Windows.Forms.Label
    Me.Label39 = New System.Windows.Forms.Label
    Me.txtTrinh_do_giao_duc_pho_thong = New System.Windows.Forms.TextBox
    Me.Label11 = New System.Windows.Forms.Label
    Me.Label34 = New System.Windows.Forms.Label
    Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
    Me.cmdSave = New System.Windows.Forms.ToolStripButton
    Me.chkDoan_vien = New System.Windows.Forms.CheckBox
    Me.dtpNgay_vao_doan = New System.Windows.Forms.DateTimePicker
    Me.Label1 = New System.Windows.Forms.Label
    Me.txtNoi_vao_doan = New System.Windows.Forms.TextBox
    Me.Label2 = New System.Windows.Forms.Label
    Me.GroupBox_Doan_vien = New System.Windows.Forms.GroupBox
    Me.GroupBox6 = New System.Windows.Forms.GroupBox
    Me.txtPhan_tram_thuong_tat = New System.Windows.Forms.TextBox
    Me.Label43 = New System.Windows.Forms.Label
    Me.txtMuc_do_thuong_tat = New System.Windows.Forms.TextBox
    Me.Label42 = New System.Windows.Forms.Label
    Me.chkGia_dinh_liet_si = New System.Windows.Forms.CheckBox
    Me.chkThuong_tat = New System.Windows.Forms.CheckBox
    Me.dtpNgay_xuat_ngu = New System.Windows.Forms.DateTimePicker
    Me.Label41 = New System.Windows.Forms.Label
    Me.txtHuan_huy_chuong = New System.Windows.Forms.TextBox
    Me.Label38 = New System.Windows.Forms.Label
    Me.txtLy_do_xuat_ngu = New System.Windows.Forms.TextBox
    Me.Label14 = New System.Windows.Forms.Label
    Me.txtCap_bac_quan_doi = New System.Windows.Forms.TextBox
    Me.dtpNgay_tham_gia_CM = New System.Windows.Forms.DateTimePicker
    Me.Label3 = New System.Windows.Forms.Label
    Me.Label4 = New System.Windows.Forms.Label
    Me.chkTham_gia_quan_doi = New System.Windows.Forms.CheckBox
    Me.dtpNgay_nhap_ngu = New System.Windows.Forms.DateTimePicker
    Me.Label5 = New System.Windows.Forms.Label
    Me.txtChuc_vu_quan_doi = New System.Windows.Forms.TextBox
    Me.Label7 = New System.Windows.Forms.Label
    Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
    Me.GroupBox_DangVien.SuspendLayout()
    Me.GroupBox2.SuspendLayout()
    Me.GroupBox_SucKhoe.SuspendLayout()
    Me.GroupBox4.SuspendLayout()
    Me.ToolStrip1.SuspendLayout()
    Me.GroupBox_Doan_vien.SuspendLayout()
    Me.GroupBox6.SuspendLayout()
    CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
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
    'dtpNgay_vao_dang
    '
    Me.dtpNgay_vao_dang.CalendarMonthBackground = System.Drawing.SystemColors.HighlightText
    Me.dtpNgay_vao_dang.CalendarTrailingForeColor = System.Drawing.SystemColors.ActiveCaptionText
    Me.dtpNgay_vao_dang.Checked = False
    Me.dtpNgay_vao_dang.CustomFormat = "dd/MM/yyyy"
    Me.dtpNgay_vao_dang.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.dtpNgay_vao_dang.Format = System.Windows.Forms.DateTimePickerFormat.Custom
    Me.dtpNgay_vao_dang.Location = New System.Drawing.Point(192, 39)
    Me.dtpNgay_vao_dang.Name = "dtpNgay_vao_dang"
    Me.dtpNgay_vao_dang.ShowCheckBox = True
    Me.dtpNgay_vao_dang.Size = New System.Drawing.Size(123, 23)
    Me.dtpNgay_vao_dang.TabIndex = 2
    '
    'lblNoi_sinh
    '
    Me.lblNoi_sinh.BackColor = System.Drawing.Color.Transparent
    Me.lblNoi_sinh.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.lblNoi_sinh.ForeColor = System.Drawing.Color.Black
    Me.lblNoi_sinh.Location = New System.Drawing.Point(122, 15)
    Me.lblNoi_sinh.Name = "lblNoi_sinh"
    Me.lblNoi_sinh.Size = New System.Drawing.Size(64, 23)
    Me.lblNoi_sinh.TabIndex = 291
    Me.lblNoi_sinh.Text = "Số thẻ:"
    Me.lblNoi_sinh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'lblNgay_sinh
    '
    Me.lblNgay_sinh.BackColor = System.Drawing.Color.Transparent
    Me.lblNgay_sinh.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.lblNgay_sinh.ForeColor = System.Drawing.Color.Black
    Me.lblNgay_sinh.Location = New System.Drawing.Point(106, 41)
    Me.lblNgay_sinh.Name = "lblNgay_sinh"
    Me.lblNgay_sinh.Size = New System.Drawing.Size(80, 23)
    Me.lblNgay_sinh.TabIndex = 299
    Me.lblNgay_sinh.Text = "Ngày vào:"
    Me.lblNgay_sinh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
    'GroupBox_DangVien
    '
    Me.GroupBox_DangVien.Controls.Add(Me.txtNoi_ket_nap_dang)
    Me.GroupBox_DangVien.Controls.Add(Me.dtpNgay_vao_dang_chinh_thuc)
    Me.GroupBox_DangVien.Controls.Add(Me.Label13)
    Me.GroupBox_DangVien.Controls.Add(Me.Label6)
    Me.GroupBox_DangVien.Controls.Add(Me.chkDang_vien)
    Me.GroupBox_DangVien.Controls.Add(Me.dtpNgay_vao_dang)
    Me.GroupBox_DangVien.Controls.Add(Me.lblNgay_sinh)
    Me.GroupBox_DangVien.Controls.Add(Me.txtSo_the_dang_vien)
    Me.GroupBox_DangVien.Controls.Add(Me.lblNoi_sinh)
    Me.GroupBox_DangVien.ForeColor = System.Drawing.Color.DarkRed
    Me.GroupBox_DangVien.Location = New System.Drawing.Point(4, 0)
    Me.GroupBox_DangVien.Name = "GroupBox_DangVien"
    Me.GroupBox_DangVien.Size = New System.Drawing.Size(405, 115)
    Me.GroupBox_DangVien.TabIndex = 0
    Me.GroupBox_DangVien.TabStop = False
    Me.GroupBox_DangVien.Text = "Đảng"
    '
    'txtNoi_ket_nap_dang
    '
    Me.txtNoi_ket_nap_dang.BackColor = System.Drawing.SystemColors.ControlLightLight
    Me.txtNoi_ket_nap_dang.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.txtNoi_ket_nap_dang.ForeColor = System.Drawing.Color.Navy
    Me.txtNoi_ket_nap_dang.Location = New System.Drawing.Point(192, 88)
    Me.txtNoi_ket_nap_dang.MaxLength = 1000
    Me.txtNoi_ket_nap_dang.Name = "txtNoi_ket_nap_dang"
    Me.txtNoi_ket_nap_dang.Size = New System.Drawing.Size(203, 23)
    Me.txtNoi_ket_nap_dang.TabIndex = 4
    '
    'dtpNgay_vao_dang_chinh_thuc
    '
    Me.dtpNgay_vao_dang_chinh_thuc.CalendarMonthBackground = System.Drawing.SystemColors.HighlightText
    Me.dtpNgay_vao_dang_chinh_thuc.CalendarTrailingForeColor = System.Drawing.SystemColors.ActiveCaptionText
    Me.dtpNgay_vao_dang_chinh_thuc.Checked = False
    Me.dtpNgay_vao_dang_chinh_thuc.CustomFormat = "dd/MM/yyyy"
    Me.dtpNgay_vao_dang_chinh_thuc.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.dtpNgay_vao_dang_chinh_thuc.Format = System.Windows.Forms.DateTimePickerFormat.Custom
    Me.dtpNgay_vao_dang_chinh_thuc.Location = New System.Drawing.Point(192, 63)
    Me.dtpNgay_vao_dang_chinh_thuc.Name = "dtpNgay_vao_dang_chinh_thuc"
    Me.dtpNgay_vao_dang_chinh_thuc.ShowCheckBox = True
    Me.dtpNgay_vao_dang_chinh_thuc.Size = New System.Drawing.Size(123, 23)
    Me.dtpNgay_vao_dang_chinh_thuc.TabIndex = 3
    '
    'Label13
    '
    Me.Label13.BackColor = System.Drawing.Color.Transparent
    Me.Label13.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Label13.ForeColor = System.Drawing.Color.Black
    Me.Label13.Location = New System.Drawing.Point(89, 88)
    Me.Label13.Name = "Label13"
    Me.Label13.Size = New System.Drawing.Size(97, 23)
    Me.Label13.TabIndex = 348
    Me.Label13.Text = "Nơi kết nạp:"
    Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label6
    '
    Me.Label6.BackColor = System.Drawing.Color.Transparent
    Me.Label6.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Label6.ForeColor = System.Drawing.Color.Black
    Me.Label6.Location = New System.Drawing.Point(96, 65)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(90, 23)
    Me.Label6.TabIndex = 347
    Me.Label6.Text = "Chính thức:"
    Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'chkDang_vien
    '
    Me.chkDang_vien.AutoSize = True
    Me.chkDang_vien.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.chkDang_vien.ForeColor = System.Drawing.Color.Black
    Me.chkDang_vien.Location = New System.Drawing.Point(23, 16)
    Me.chkDang_vien.Name = "chkDang_vien"
    Me.chkDang_vien.Size = New System.Drawing.Size(95, 20)
    Me.chkDang_vien.TabIndex = 0
    Me.chkDang_vien.Text = "Đảng viên:"
    Me.chkDang_vien.UseVisualStyleBackColor = True
    '
    'txtSo_the_dang_vien
    '
    Me.txtSo_the_dang_vien.BackColor = System.Drawing.SystemColors.ControlLightLight
    Me.txtSo_the_dang_vien.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.txtSo_the_dang_vien.ForeColor = System.Drawing.Color.Navy
    Me.txtSo_the_dang_vien.Location = New System.Drawing.Point(192, 15)
    Me.txtSo_the_dang_vien.MaxLength = 30
    Me.txtSo_the_dang_vien.Name = "txtSo_the_dang_vien"
    Me.txtSo_the_dang_vien.Size = New System.Drawing.Size(203, 23)
    Me.txtSo_the_dang_vien.TabIndex = 1
    '
    'GroupBox2
    '
    Me.GroupBox2.Controls.Add(Me.txtDanh_hieu_phong_tang)
    Me.GroupBox2.Controls.Add(Me.Label33)
    Me.GroupBox2.Controls.Add(Me.txtTham_gia_to_chuc_chinh_tri_xa_hoi)
    Me.GroupBox2.Controls.Add(Me.Label32)
    Me.GroupBox2.ForeColor = System.Drawing.Color.DarkRed
    Me.GroupBox2.Location = New System.Drawing.Point(4, 443)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.Size = New System.Drawing.Size(1193, 124)
    Me.GroupBox2.TabIndex = 5
    Me.GroupBox2.TabStop = False
    Me.GroupBox2.Text = "Tham gia tổ chức"
    '
    'txtDanh_hieu_phong_tang
    '
    Me.txtDanh_hieu_phong_tang.BackColor = System.Drawing.SystemColors.ControlLightLight
    Me.txtDanh_hieu_phong_tang.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.txtDanh_hieu_phong_tang.ForeColor = System.Drawing.Color.Navy
    Me.txtDanh_hieu_phong_tang.Location = New System.Drawing.Point(13, 95)
    Me.txtDanh_hieu_phong_tang.MaxLength = 1000
    Me.txtDanh_hieu_phong_tang.Name = "txtDanh_hieu_phong_tang"
    Me.txtDanh_hieu_phong_tang.Size = New System.Drawing.Size(1160, 23)
    Me.txtDanh_hieu_phong_tang.TabIndex = 367
    '
    'Label33
    '
    Me.Label33.BackColor = System.Drawing.Color.Transparent
    Me.Label33.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Label33.ForeColor = System.Drawing.Color.Black
    Me.Label33.Location = New System.Drawing.Point(13, 59)
    Me.Label33.Name = "Label33"
    Me.Label33.Size = New System.Drawing.Size(766, 34)
    Me.Label33.TabIndex = 366
    Me.Label33.Text = "Danh hiệu được phong tặng cao nhất (Anh hùng lao động, anh hùng lực lượng vũ tran" & _
        "g; nhà giáo, thày thuốc, nghệ sĩ nhân dân và ưu tú, …)"
    Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'txtTham_gia_to_chuc_chinh_tri_xa_hoi
    '
    Me.txtTham_gia_to_chuc_chinh_tri_xa_hoi.BackColor = System.Drawing.SystemColors.ControlLightLight
    Me.txtTham_gia_to_chuc_chinh_tri_xa_hoi.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.txtTham_gia_to_chuc_chinh_tri_xa_hoi.ForeColor = System.Drawing.Color.Navy
    Me.txtTham_gia_to_chuc_chinh_tri_xa_hoi.Location = New System.Drawing.Point(13, 34)
    Me.txtTham_gia_to_chuc_chinh_tri_xa_hoi.MaxLength = 1000
    Me.txtTham_gia_to_chuc_chinh_tri_xa_hoi.Name = "txtTham_gia_to_chuc_chinh_tri_xa_hoi"
    Me.txtTham_gia_to_chuc_chinh_tri_xa_hoi.Size = New System.Drawing.Size(1160, 23)
    Me.txtTham_gia_to_chuc_chinh_tri_xa_hoi.TabIndex = 0
    '
    'Label32
    '
    Me.Label32.BackColor = System.Drawing.Color.Transparent
    Me.Label32.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Label32.ForeColor = System.Drawing.Color.Black
    Me.Label32.Location = New System.Drawing.Point(13, 12)
    Me.Label32.Name = "Label32"
    Me.Label32.Size = New System.Drawing.Size(766, 23)
    Me.Label32.TabIndex = 364
    Me.Label32.Text = "Tham gia tổ chức chính trị - xã hội (Ngày tham gia tổ chức: Đoàn, Hội,..... và là" & _
        "m việc gì trong tổ chức đó)"
    Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'GroupBox_SucKhoe
    '
    Me.GroupBox_SucKhoe.Controls.Add(Me.cmbNhom_mau)
    Me.GroupBox_SucKhoe.Controls.Add(Me.Label30)
    Me.GroupBox_SucKhoe.Controls.Add(Me.txtTinh_trang_suc_khoe)
    Me.GroupBox_SucKhoe.Controls.Add(Me.Label28)
    Me.GroupBox_SucKhoe.Controls.Add(Me.Can_nang)
    Me.GroupBox_SucKhoe.Controls.Add(Me.Label23)
    Me.GroupBox_SucKhoe.Controls.Add(Me.Chieu_cao)
    Me.GroupBox_SucKhoe.Controls.Add(Me.Label15)
    Me.GroupBox_SucKhoe.ForeColor = System.Drawing.Color.DarkRed
    Me.GroupBox_SucKhoe.Location = New System.Drawing.Point(788, 1)
    Me.GroupBox_SucKhoe.Name = "GroupBox_SucKhoe"
    Me.GroupBox_SucKhoe.Size = New System.Drawing.Size(409, 115)
    Me.GroupBox_SucKhoe.TabIndex = 2
    Me.GroupBox_SucKhoe.TabStop = False
    Me.GroupBox_SucKhoe.Text = "Sức khỏe"
    '
    'cmbNhom_mau
    '
    Me.cmbNhom_mau.BackColor = System.Drawing.SystemColors.ControlLightLight
    Me.cmbNhom_mau.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.cmbNhom_mau.ForeColor = System.Drawing.Color.Navy
    Me.cmbNhom_mau.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.cmbNhom_mau.Items.AddRange(New Object() {"O", "A", "B", "AB"})
    Me.cmbNhom_mau.Location = New System.Drawing.Point(102, 87)
    Me.cmbNhom_mau.MaxDropDownItems = 9
    Me.cmbNhom_mau.MaxLength = 30
    Me.cmbNhom_mau.Name = "cmbNhom_mau"
    Me.cmbNhom_mau.Size = New System.Drawing.Size(287, 24)
    Me.cmbNhom_mau.TabIndex = 3
    '
    'Label30
    '
    Me.Label30.BackColor = System.Drawing.Color.Transparent
    Me.Label30.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Label30.ForeColor = System.Drawing.Color.Black
    Me.Label30.Location = New System.Drawing.Point(14, 88)
    Me.Label30.Name = "Label30"
    Me.Label30.Size = New System.Drawing.Size(89, 23)
    Me.Label30.TabIndex = 345
    Me.Label30.Text = "Nhóm máu:"
    Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'txtTinh_trang_suc_khoe
    '
    Me.txtTinh_trang_suc_khoe.BackColor = System.Drawing.SystemColors.ControlLightLight
    Me.txtTinh_trang_suc_khoe.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.txtTinh_trang_suc_khoe.ForeColor = System.Drawing.Color.Navy
    Me.txtTinh_trang_suc_khoe.Location = New System.Drawing.Point(102, 15)
    Me.txtTinh_trang_suc_khoe.MaxLength = 200
    Me.txtTinh_trang_suc_khoe.Name = "txtTinh_trang_suc_khoe"
    Me.txtTinh_trang_suc_khoe.Size = New System.Drawing.Size(287, 23)
    Me.txtTinh_trang_suc_khoe.TabIndex = 0
    '
    'Label28
    '
    Me.Label28.BackColor = System.Drawing.Color.Transparent
    Me.Label28.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Label28.ForeColor = System.Drawing.Color.Black
    Me.Label28.Location = New System.Drawing.Point(14, 15)
    Me.Label28.Name = "Label28"
    Me.Label28.Size = New System.Drawing.Size(89, 23)
    Me.Label28.TabIndex = 341
    Me.Label28.Text = "Tình trạng:"
    Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Can_nang
    '
    Me.Can_nang.BackColor = System.Drawing.SystemColors.ControlLightLight
    Me.Can_nang.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Can_nang.ForeColor = System.Drawing.Color.Navy
    Me.Can_nang.Location = New System.Drawing.Point(102, 63)
    Me.Can_nang.MaxLength = 30
    Me.Can_nang.Name = "Can_nang"
    Me.Can_nang.Size = New System.Drawing.Size(287, 23)
    Me.Can_nang.TabIndex = 2
    '
    'Label23
    '
    Me.Label23.BackColor = System.Drawing.Color.Transparent
    Me.Label23.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Label23.ForeColor = System.Drawing.Color.Black
    Me.Label23.Location = New System.Drawing.Point(14, 63)
    Me.Label23.Name = "Label23"
    Me.Label23.Size = New System.Drawing.Size(89, 23)
    Me.Label23.TabIndex = 339
    Me.Label23.Text = "Cân nặng:"
    Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Chieu_cao
    '
    Me.Chieu_cao.BackColor = System.Drawing.SystemColors.ControlLightLight
    Me.Chieu_cao.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Chieu_cao.ForeColor = System.Drawing.Color.Navy
    Me.Chieu_cao.Location = New System.Drawing.Point(102, 39)
    Me.Chieu_cao.MaxLength = 30
    Me.Chieu_cao.Name = "Chieu_cao"
    Me.Chieu_cao.Size = New System.Drawing.Size(287, 23)
    Me.Chieu_cao.TabIndex = 1
    '
    'Label15
    '
    Me.Label15.BackColor = System.Drawing.Color.Transparent
    Me.Label15.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Label15.ForeColor = System.Drawing.Color.Black
    Me.Label15.Location = New System.Drawing.Point(-5, 39)
    Me.Label15.Name = "Label15"
    Me.Label15.Size = New System.Drawing.Size(108, 23)
    Me.Label15.TabIndex = 337
    Me.Label15.Text = "Chiều cao (m):"
    Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'GroupBox4
    '
    Me.GroupBox4.Controls.Add(Me.cboTrinh_do_tin_hoc)
    Me.GroupBox4.Controls.Add(Me.cboTrinh_do_ly_luan_chinh_tri)
    Me.GroupBox4.Controls.Add(Me.dtpNgay_bo_nhiem_chuc_danh)
    Me.GroupBox4.Controls.Add(Me.txtSo_truong_cong_tac)
    Me.GroupBox4.Controls.Add(Me.Label31)
    Me.GroupBox4.Controls.Add(Me.Label45)
    Me.GroupBox4.Controls.Add(Me.Label40)
    Me.GroupBox4.Controls.Add(Me.Label37)
    Me.GroupBox4.Controls.Add(Me.Label36)
    Me.GroupBox4.Controls.Add(Me.Label35)
    Me.GroupBox4.Controls.Add(Me.cboTieng_dan_toc)
    Me.GroupBox4.Controls.Add(Me.Label44)
    Me.GroupBox4.Controls.Add(Me.Label29)
    Me.GroupBox4.Controls.Add(Me.cboLinh_vuc_cong_tac)
    Me.GroupBox4.Controls.Add(Me.cboHang_vien_chuc)
    Me.GroupBox4.Controls.Add(Me.cboTrinh_do_ngoai_ngu)
    Me.GroupBox4.Controls.Add(Me.cboTrinh_do_quan_ly_nha_nuoc)
    Me.GroupBox4.Controls.Add(Me.cmbChuc_danh)
    Me.GroupBox4.Controls.Add(Me.txtNam_phong_tang_hoc_ham)
    Me.GroupBox4.Controls.Add(Me.Label27)
    Me.GroupBox4.Controls.Add(Me.Label26)
    Me.GroupBox4.Controls.Add(Me.Label25)
    Me.GroupBox4.Controls.Add(Me.cmbHoc_vi)
    Me.GroupBox4.Controls.Add(Me.cmbHoc_ham)
    Me.GroupBox4.Controls.Add(Me.txtKien_thuc_an_ninh_quoc_phong)
    Me.GroupBox4.Controls.Add(Me.Label12)
    Me.GroupBox4.Controls.Add(Me.Label39)
    Me.GroupBox4.Controls.Add(Me.txtTrinh_do_giao_duc_pho_thong)
    Me.GroupBox4.Controls.Add(Me.Label11)
    Me.GroupBox4.Controls.Add(Me.Label34)
    Me.GroupBox4.ForeColor = System.Drawing.Color.DarkRed
    Me.GroupBox4.Location = New System.Drawing.Point(4, 246)
    Me.GroupBox4.Name = "GroupBox4"
    Me.GroupBox4.Size = New System.Drawing.Size(1193, 191)
    Me.GroupBox4.TabIndex = 4
    Me.GroupBox4.TabStop = False
    Me.GroupBox4.Text = "Chức danh, đào tạo, bồi dưỡng"
    '
    'cboTrinh_do_tin_hoc
    '
    Me.cboTrinh_do_tin_hoc.BackColor = System.Drawing.SystemColors.ControlLightLight
    Me.cboTrinh_do_tin_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboTrinh_do_tin_hoc.DropDownWidth = 200
    Me.cboTrinh_do_tin_hoc.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.cboTrinh_do_tin_hoc.ForeColor = System.Drawing.Color.Navy
    Me.cboTrinh_do_tin_hoc.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.cboTrinh_do_tin_hoc.Items.AddRange(New Object() {"", "Trung cấp trở lên", "Chứng chỉ"})
    Me.cboTrinh_do_tin_hoc.Location = New System.Drawing.Point(519, 129)
    Me.cboTrinh_do_tin_hoc.MaxDropDownItems = 9
    Me.cboTrinh_do_tin_hoc.MaxLength = 30
    Me.cboTrinh_do_tin_hoc.Name = "cboTrinh_do_tin_hoc"
    Me.cboTrinh_do_tin_hoc.Size = New System.Drawing.Size(244, 24)
    Me.cboTrinh_do_tin_hoc.TabIndex = 12
    '
    'cboTrinh_do_ly_luan_chinh_tri
    '
    Me.cboTrinh_do_ly_luan_chinh_tri.BackColor = System.Drawing.SystemColors.ControlLightLight
    Me.cboTrinh_do_ly_luan_chinh_tri.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboTrinh_do_ly_luan_chinh_tri.DropDownWidth = 200
    Me.cboTrinh_do_ly_luan_chinh_tri.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.cboTrinh_do_ly_luan_chinh_tri.ForeColor = System.Drawing.Color.Navy
    Me.cboTrinh_do_ly_luan_chinh_tri.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.cboTrinh_do_ly_luan_chinh_tri.Items.AddRange(New Object() {"", "Cử nhân", "Cao cấp", "Trung cấp", "Sơ cấp", "Khác"})
    Me.cboTrinh_do_ly_luan_chinh_tri.Location = New System.Drawing.Point(519, 100)
    Me.cboTrinh_do_ly_luan_chinh_tri.MaxDropDownItems = 9
    Me.cboTrinh_do_ly_luan_chinh_tri.MaxLength = 30
    Me.cboTrinh_do_ly_luan_chinh_tri.Name = "cboTrinh_do_ly_luan_chinh_tri"
    Me.cboTrinh_do_ly_luan_chinh_tri.Size = New System.Drawing.Size(244, 24)
    Me.cboTrinh_do_ly_luan_chinh_tri.TabIndex = 9
    '
    'dtpNgay_bo_nhiem_chuc_danh
    '
    Me.dtpNgay_bo_nhiem_chuc_danh.CalendarMonthBackground = System.Drawing.SystemColors.HighlightText
    Me.dtpNgay_bo_nhiem_chuc_danh.CalendarTrailingForeColor = System.Drawing.SystemColors.ActiveCaptionText
    Me.dtpNgay_bo_nhiem_chuc_danh.Checked = False
    Me.dtpNgay_bo_nhiem_chuc_danh.CustomFormat = "dd/MM/yyyy"
    Me.dtpNgay_bo_nhiem_chuc_danh.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.dtpNgay_bo_nhiem_chuc_danh.Format = System.Windows.Forms.DateTimePickerFormat.Custom
    Me.dtpNgay_bo_nhiem_chuc_danh.Location = New System.Drawing.Point(519, 72)
    Me.dtpNgay_bo_nhiem_chuc_danh.Name = "dtpNgay_bo_nhiem_chuc_danh"
    Me.dtpNgay_bo_nhiem_chuc_danh.ShowCheckBox = True
    Me.dtpNgay_bo_nhiem_chuc_danh.Size = New System.Drawing.Size(109, 23)
    Me.dtpNgay_bo_nhiem_chuc_danh.TabIndex = 6
    '
    'txtSo_truong_cong_tac
    '
    Me.txtSo_truong_cong_tac.BackColor = System.Drawing.SystemColors.ControlLightLight
    Me.txtSo_truong_cong_tac.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.txtSo_truong_cong_tac.ForeColor = System.Drawing.Color.Navy
    Me.txtSo_truong_cong_tac.Location = New System.Drawing.Point(149, 160)
    Me.txtSo_truong_cong_tac.MaxLength = 1000
    Me.txtSo_truong_cong_tac.Name = "txtSo_truong_cong_tac"
    Me.txtSo_truong_cong_tac.Size = New System.Drawing.Size(1024, 23)
    Me.txtSo_truong_cong_tac.TabIndex = 14
    '
    'Label31
    '
    Me.Label31.BackColor = System.Drawing.Color.Transparent
    Me.Label31.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Label31.ForeColor = System.Drawing.Color.Black
    Me.Label31.Location = New System.Drawing.Point(2, 160)
    Me.Label31.Name = "Label31"
    Me.Label31.Size = New System.Drawing.Size(145, 23)
    Me.Label31.TabIndex = 362
    Me.Label31.Text = "Sở trường:"
    Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label45
    '
    Me.Label45.BackColor = System.Drawing.Color.Transparent
    Me.Label45.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Label45.ForeColor = System.Drawing.Color.Black
    Me.Label45.Location = New System.Drawing.Point(775, 134)
    Me.Label45.Name = "Label45"
    Me.Label45.Size = New System.Drawing.Size(108, 24)
    Me.Label45.TabIndex = 360
    Me.Label45.Text = "Tiếng dân tộc:"
    Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label40
    '
    Me.Label40.BackColor = System.Drawing.Color.Transparent
    Me.Label40.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Label40.ForeColor = System.Drawing.Color.Black
    Me.Label40.Location = New System.Drawing.Point(420, 129)
    Me.Label40.Name = "Label40"
    Me.Label40.Size = New System.Drawing.Size(95, 24)
    Me.Label40.TabIndex = 360
    Me.Label40.Text = "Tin học:"
    Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label37
    '
    Me.Label37.BackColor = System.Drawing.Color.Transparent
    Me.Label37.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Label37.ForeColor = System.Drawing.Color.Black
    Me.Label37.Location = New System.Drawing.Point(52, 130)
    Me.Label37.Name = "Label37"
    Me.Label37.Size = New System.Drawing.Size(95, 24)
    Me.Label37.TabIndex = 360
    Me.Label37.Text = "Ngoại ngữ"
    Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label36
    '
    Me.Label36.BackColor = System.Drawing.Color.Transparent
    Me.Label36.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Label36.ForeColor = System.Drawing.Color.Black
    Me.Label36.Location = New System.Drawing.Point(778, 105)
    Me.Label36.Name = "Label36"
    Me.Label36.Size = New System.Drawing.Size(105, 24)
    Me.Label36.TabIndex = 360
    Me.Label36.Text = "QL Nhà nước:"
    Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label35
    '
    Me.Label35.BackColor = System.Drawing.Color.Transparent
    Me.Label35.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Label35.ForeColor = System.Drawing.Color.Black
    Me.Label35.Location = New System.Drawing.Point(423, 100)
    Me.Label35.Name = "Label35"
    Me.Label35.Size = New System.Drawing.Size(92, 24)
    Me.Label35.TabIndex = 360
    Me.Label35.Text = "LL Chính trị:"
    Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'cboTieng_dan_toc
    '
    Me.cboTieng_dan_toc.BackColor = System.Drawing.SystemColors.ControlLightLight
    Me.cboTieng_dan_toc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboTieng_dan_toc.DropDownWidth = 200
    Me.cboTieng_dan_toc.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.cboTieng_dan_toc.ForeColor = System.Drawing.Color.Navy
    Me.cboTieng_dan_toc.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.cboTieng_dan_toc.Items.AddRange(New Object() {"", "Sử dụng giao tiếp được", "Có chứng chỉ"})
    Me.cboTieng_dan_toc.Location = New System.Drawing.Point(887, 134)
    Me.cboTieng_dan_toc.MaxDropDownItems = 9
    Me.cboTieng_dan_toc.MaxLength = 30
    Me.cboTieng_dan_toc.Name = "cboTieng_dan_toc"
    Me.cboTieng_dan_toc.Size = New System.Drawing.Size(286, 24)
    Me.cboTieng_dan_toc.TabIndex = 13
    '
    'Label44
    '
    Me.Label44.BackColor = System.Drawing.Color.Transparent
    Me.Label44.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Label44.ForeColor = System.Drawing.Color.Black
    Me.Label44.Location = New System.Drawing.Point(2, 100)
    Me.Label44.Name = "Label44"
    Me.Label44.Size = New System.Drawing.Size(145, 24)
    Me.Label44.TabIndex = 360
    Me.Label44.Text = "Lĩnh vực công tác:"
    Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label29
    '
    Me.Label29.BackColor = System.Drawing.Color.Transparent
    Me.Label29.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Label29.ForeColor = System.Drawing.Color.Black
    Me.Label29.Location = New System.Drawing.Point(2, 72)
    Me.Label29.Name = "Label29"
    Me.Label29.Size = New System.Drawing.Size(145, 24)
    Me.Label29.TabIndex = 360
    Me.Label29.Text = "Chức danh NN:"
    Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'cboLinh_vuc_cong_tac
    '
    Me.cboLinh_vuc_cong_tac.BackColor = System.Drawing.SystemColors.ControlLightLight
    Me.cboLinh_vuc_cong_tac.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboLinh_vuc_cong_tac.DropDownWidth = 250
    Me.cboLinh_vuc_cong_tac.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.cboLinh_vuc_cong_tac.ForeColor = System.Drawing.Color.Navy
    Me.cboLinh_vuc_cong_tac.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.cboLinh_vuc_cong_tac.Items.AddRange(New Object() {"          ", "Giáo dục", "Y tế", "Khoa học công nghệ", "Khoa học xã hội", "Văn hoá, thể thao và du lịch", "Lĩnh vực khác"})
    Me.cboLinh_vuc_cong_tac.Location = New System.Drawing.Point(149, 100)
    Me.cboLinh_vuc_cong_tac.MaxDropDownItems = 9
    Me.cboLinh_vuc_cong_tac.MaxLength = 100
    Me.cboLinh_vuc_cong_tac.Name = "cboLinh_vuc_cong_tac"
    Me.cboLinh_vuc_cong_tac.Size = New System.Drawing.Size(246, 24)
    Me.cboLinh_vuc_cong_tac.TabIndex = 8
    '
    'cboHang_vien_chuc
    '
    Me.cboHang_vien_chuc.BackColor = System.Drawing.SystemColors.ControlLightLight
    Me.cboHang_vien_chuc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboHang_vien_chuc.DropDownWidth = 250
    Me.cboHang_vien_chuc.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.cboHang_vien_chuc.ForeColor = System.Drawing.Color.Navy
    Me.cboHang_vien_chuc.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.cboHang_vien_chuc.Items.AddRange(New Object() {"          ", "Hạng I và tương đương", "Hạng II và tương đương", "Hạng III và tương đương", "Hạng IV và tương đương"})
    Me.cboHang_vien_chuc.Location = New System.Drawing.Point(887, 76)
    Me.cboHang_vien_chuc.MaxDropDownItems = 9
    Me.cboHang_vien_chuc.MaxLength = 100
    Me.cboHang_vien_chuc.Name = "cboHang_vien_chuc"
    Me.cboHang_vien_chuc.Size = New System.Drawing.Size(286, 24)
    Me.cboHang_vien_chuc.TabIndex = 7
    '
    'cboTrinh_do_ngoai_ngu
    '
    Me.cboTrinh_do_ngoai_ngu.BackColor = System.Drawing.SystemColors.ControlLightLight
    Me.cboTrinh_do_ngoai_ngu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboTrinh_do_ngoai_ngu.DropDownWidth = 200
    Me.cboTrinh_do_ngoai_ngu.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.cboTrinh_do_ngoai_ngu.ForeColor = System.Drawing.Color.Navy
    Me.cboTrinh_do_ngoai_ngu.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.cboTrinh_do_ngoai_ngu.Items.AddRange(New Object() {"          ", "Tiếng Anh - Đại học trở lên", "Tiếng Anh - Chứng chỉ", "Khác - Đại học trở lên", "Khác - Chứng chỉ"})
    Me.cboTrinh_do_ngoai_ngu.Location = New System.Drawing.Point(149, 130)
    Me.cboTrinh_do_ngoai_ngu.MaxDropDownItems = 9
    Me.cboTrinh_do_ngoai_ngu.MaxLength = 30
    Me.cboTrinh_do_ngoai_ngu.Name = "cboTrinh_do_ngoai_ngu"
    Me.cboTrinh_do_ngoai_ngu.Size = New System.Drawing.Size(247, 24)
    Me.cboTrinh_do_ngoai_ngu.TabIndex = 11
    '
    'cboTrinh_do_quan_ly_nha_nuoc
    '
    Me.cboTrinh_do_quan_ly_nha_nuoc.BackColor = System.Drawing.SystemColors.ControlLightLight
    Me.cboTrinh_do_quan_ly_nha_nuoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboTrinh_do_quan_ly_nha_nuoc.DropDownWidth = 200
    Me.cboTrinh_do_quan_ly_nha_nuoc.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.cboTrinh_do_quan_ly_nha_nuoc.ForeColor = System.Drawing.Color.Navy
    Me.cboTrinh_do_quan_ly_nha_nuoc.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.cboTrinh_do_quan_ly_nha_nuoc.Items.AddRange(New Object() {"", "Chuyên viên cao cấp", "Chuyên viên chính", "Chuyên viên"})
    Me.cboTrinh_do_quan_ly_nha_nuoc.Location = New System.Drawing.Point(888, 105)
    Me.cboTrinh_do_quan_ly_nha_nuoc.MaxDropDownItems = 9
    Me.cboTrinh_do_quan_ly_nha_nuoc.MaxLength = 30
    Me.cboTrinh_do_quan_ly_nha_nuoc.Name = "cboTrinh_do_quan_ly_nha_nuoc"
    Me.cboTrinh_do_quan_ly_nha_nuoc.Size = New System.Drawing.Size(285, 24)
    Me.cboTrinh_do_quan_ly_nha_nuoc.TabIndex = 10
    '
    'cmbChuc_danh
    '
    Me.cmbChuc_danh.BackColor = System.Drawing.SystemColors.ControlLightLight
    Me.cmbChuc_danh.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.cmbChuc_danh.ForeColor = System.Drawing.Color.Navy
    Me.cmbChuc_danh.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.cmbChuc_danh.Items.AddRange(New Object() {"Giảng viên chính", "Giảng viên", "Trợ giảng", "Chuyên viên cao cấp", "Chuyên viên chính", "Chuyên viên"})
    Me.cmbChuc_danh.Location = New System.Drawing.Point(149, 72)
    Me.cmbChuc_danh.MaxDropDownItems = 9
    Me.cmbChuc_danh.MaxLength = 30
    Me.cmbChuc_danh.Name = "cmbChuc_danh"
    Me.cmbChuc_danh.Size = New System.Drawing.Size(246, 24)
    Me.cmbChuc_danh.TabIndex = 5
    '
    'txtNam_phong_tang_hoc_ham
    '
    Me.txtNam_phong_tang_hoc_ham.BackColor = System.Drawing.SystemColors.ControlLightLight
    Me.txtNam_phong_tang_hoc_ham.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.txtNam_phong_tang_hoc_ham.ForeColor = System.Drawing.Color.Navy
    Me.txtNam_phong_tang_hoc_ham.Location = New System.Drawing.Point(519, 44)
    Me.txtNam_phong_tang_hoc_ham.MaxLength = 30
    Me.txtNam_phong_tang_hoc_ham.Name = "txtNam_phong_tang_hoc_ham"
    Me.txtNam_phong_tang_hoc_ham.Size = New System.Drawing.Size(244, 23)
    Me.txtNam_phong_tang_hoc_ham.TabIndex = 3
    '
    'Label27
    '
    Me.Label27.BackColor = System.Drawing.Color.Transparent
    Me.Label27.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Label27.ForeColor = System.Drawing.Color.Black
    Me.Label27.Location = New System.Drawing.Point(428, 44)
    Me.Label27.Name = "Label27"
    Me.Label27.Size = New System.Drawing.Size(87, 23)
    Me.Label27.TabIndex = 358
    Me.Label27.Text = "Năm phong:"
    Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label26
    '
    Me.Label26.BackColor = System.Drawing.Color.Transparent
    Me.Label26.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Label26.ForeColor = System.Drawing.Color.Black
    Me.Label26.Location = New System.Drawing.Point(824, 49)
    Me.Label26.Name = "Label26"
    Me.Label26.Size = New System.Drawing.Size(59, 23)
    Me.Label26.TabIndex = 356
    Me.Label26.Text = "Học vị:"
    Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label25
    '
    Me.Label25.BackColor = System.Drawing.Color.Transparent
    Me.Label25.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Label25.ForeColor = System.Drawing.Color.Black
    Me.Label25.Location = New System.Drawing.Point(2, 44)
    Me.Label25.Name = "Label25"
    Me.Label25.Size = New System.Drawing.Size(145, 24)
    Me.Label25.TabIndex = 354
    Me.Label25.Text = "Học hàm:"
    Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'cmbHoc_vi
    '
    Me.cmbHoc_vi.BackColor = System.Drawing.SystemColors.ControlLightLight
    Me.cmbHoc_vi.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.cmbHoc_vi.ForeColor = System.Drawing.Color.Navy
    Me.cmbHoc_vi.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.cmbHoc_vi.Items.AddRange(New Object() {"Tiến sĩ", "Phó tiến sĩ", "Tiến sĩ khoa học", "Thạc sĩ"})
    Me.cmbHoc_vi.Location = New System.Drawing.Point(887, 48)
    Me.cmbHoc_vi.MaxDropDownItems = 9
    Me.cmbHoc_vi.MaxLength = 30
    Me.cmbHoc_vi.Name = "cmbHoc_vi"
    Me.cmbHoc_vi.Size = New System.Drawing.Size(286, 24)
    Me.cmbHoc_vi.TabIndex = 4
    '
    'cmbHoc_ham
    '
    Me.cmbHoc_ham.BackColor = System.Drawing.SystemColors.ControlLightLight
    Me.cmbHoc_ham.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.cmbHoc_ham.ForeColor = System.Drawing.Color.Navy
    Me.cmbHoc_ham.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.cmbHoc_ham.Items.AddRange(New Object() {"Giáo sư", "Phó giáo sư"})
    Me.cmbHoc_ham.Location = New System.Drawing.Point(149, 44)
    Me.cmbHoc_ham.MaxDropDownItems = 9
    Me.cmbHoc_ham.MaxLength = 30
    Me.cmbHoc_ham.Name = "cmbHoc_ham"
    Me.cmbHoc_ham.Size = New System.Drawing.Size(246, 24)
    Me.cmbHoc_ham.TabIndex = 2
    '
    'txtKien_thuc_an_ninh_quoc_phong
    '
    Me.txtKien_thuc_an_ninh_quoc_phong.BackColor = System.Drawing.SystemColors.ControlLightLight
    Me.txtKien_thuc_an_ninh_quoc_phong.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.txtKien_thuc_an_ninh_quoc_phong.ForeColor = System.Drawing.Color.Navy
    Me.txtKien_thuc_an_ninh_quoc_phong.Location = New System.Drawing.Point(887, 22)
    Me.txtKien_thuc_an_ninh_quoc_phong.MaxLength = 1000
    Me.txtKien_thuc_an_ninh_quoc_phong.Name = "txtKien_thuc_an_ninh_quoc_phong"
    Me.txtKien_thuc_an_ninh_quoc_phong.Size = New System.Drawing.Size(286, 23)
    Me.txtKien_thuc_an_ninh_quoc_phong.TabIndex = 1
    '
    'Label12
    '
    Me.Label12.BackColor = System.Drawing.Color.Transparent
    Me.Label12.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Label12.ForeColor = System.Drawing.Color.Black
    Me.Label12.Location = New System.Drawing.Point(676, 22)
    Me.Label12.Name = "Label12"
    Me.Label12.Size = New System.Drawing.Size(207, 23)
    Me.Label12.TabIndex = 352
    Me.Label12.Text = "Kiến thức an ninh, quốc phòng:"
    Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label39
    '
    Me.Label39.BackColor = System.Drawing.Color.Transparent
    Me.Label39.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Label39.ForeColor = System.Drawing.Color.Black
    Me.Label39.Location = New System.Drawing.Point(738, 77)
    Me.Label39.Name = "Label39"
    Me.Label39.Size = New System.Drawing.Size(145, 23)
    Me.Label39.TabIndex = 350
    Me.Label39.Text = "Hạng viên chức:"
    Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'txtTrinh_do_giao_duc_pho_thong
    '
    Me.txtTrinh_do_giao_duc_pho_thong.BackColor = System.Drawing.SystemColors.ControlLightLight
    Me.txtTrinh_do_giao_duc_pho_thong.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.txtTrinh_do_giao_duc_pho_thong.ForeColor = System.Drawing.Color.Navy
    Me.txtTrinh_do_giao_duc_pho_thong.Location = New System.Drawing.Point(149, 18)
    Me.txtTrinh_do_giao_duc_pho_thong.MaxLength = 1000
    Me.txtTrinh_do_giao_duc_pho_thong.Name = "txtTrinh_do_giao_duc_pho_thong"
    Me.txtTrinh_do_giao_duc_pho_thong.Size = New System.Drawing.Size(246, 23)
    Me.txtTrinh_do_giao_duc_pho_thong.TabIndex = 0
    '
    'Label11
    '
    Me.Label11.BackColor = System.Drawing.Color.Transparent
    Me.Label11.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Label11.ForeColor = System.Drawing.Color.Black
    Me.Label11.Location = New System.Drawing.Point(2, 18)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(145, 23)
    Me.Label11.TabIndex = 350
    Me.Label11.Text = "Trình độ giáo dục PT:"
    Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label34
    '
    Me.Label34.BackColor = System.Drawing.Color.Transparent
    Me.Label34.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Label34.ForeColor = System.Drawing.Color.Black
    Me.Label34.Location = New System.Drawing.Point(401, 72)
    Me.Label34.Name = "Label34"
    Me.Label34.Size = New System.Drawing.Size(114, 23)
    Me.Label34.TabIndex = 364
    Me.Label34.Text = "Ngày bổ nhiệm:"
    Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
    Me.cmdSave.Image = Global.CYRITOR.My.Resources.Resources.Save
    Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.TopCenter
    Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.cmdSave.Name = "cmdSave"
    Me.cmdSave.Size = New System.Drawing.Size(21, 53)
    Me.cmdSave.Text = "Lưu"
    Me.cmdSave.TextAlign = System.Drawing.ContentAlignment.TopCenter
    Me.cmdSave.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
    Me.cmdSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    '
    'chkDoan_vien
    '
    Me.chkDoan_vien.AutoSize = True
    Me.chkDoan_vien.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.chkDoan_vien.ForeColor = System.Drawing.Color.Black
    Me.chkDoan_vien.Location = New System.Drawing.Point(26, 16)
    Me.chkDoan_vien.Name = "chkDoan_vien"
    Me.chkDoan_vien.Size = New System.Drawing.Size(95, 20)
    Me.chkDoan_vien.TabIndex = 0
    Me.chkDoan_vien.Text = "Đoàn viên:"
    Me.chkDoan_vien.UseVisualStyleBackColor = True
    '
    'dtpNgay_vao_doan
    '
    Me.dtpNgay_vao_doan.CalendarMonthBackground = System.Drawing.SystemColors.HighlightText
    Me.dtpNgay_vao_doan.CalendarTrailingForeColor = System.Drawing.SystemColors.ActiveCaptionText
    Me.dtpNgay_vao_doan.Checked = False
    Me.dtpNgay_vao_doan.CustomFormat = "dd/MM/yyyy"
    Me.dtpNgay_vao_doan.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.dtpNgay_vao_doan.Format = System.Windows.Forms.DateTimePickerFormat.Custom
    Me.dtpNgay_vao_doan.Location = New System.Drawing.Point(101, 39)
    Me.dtpNgay_vao_doan.Name = "dtpNgay_vao_doan"
    Me.dtpNgay_vao_doan.ShowCheckBox = True
    Me.dtpNgay_vao_doan.Size = New System.Drawing.Size(109, 23)
    Me.dtpNgay_vao_doan.TabIndex = 1
    '
    'Label1
    '
    Me.Label1.BackColor = System.Drawing.Color.Transparent
    Me.Label1.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Label1.ForeColor = System.Drawing.Color.Black
    Me.Label1.Location = New System.Drawing.Point(15, 39)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(80, 23)
    Me.Label1.TabIndex = 352
    Me.Label1.Text = "Ngày vào:"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'txtNoi_vao_doan
    '
    Me.txtNoi_vao_doan.BackColor = System.Drawing.SystemColors.ControlLightLight
    Me.txtNoi_vao_doan.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.txtNoi_vao_doan.ForeColor = System.Drawing.Color.Navy
    Me.txtNoi_vao_doan.Location = New System.Drawing.Point(101, 63)
    Me.txtNoi_vao_doan.MaxLength = 1000
    Me.txtNoi_vao_doan.Name = "txtNoi_vao_doan"
    Me.txtNoi_vao_doan.Size = New System.Drawing.Size(244, 23)
    Me.txtNoi_vao_doan.TabIndex = 2
    '
    'Label2
    '
    Me.Label2.BackColor = System.Drawing.Color.Transparent
    Me.Label2.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Label2.ForeColor = System.Drawing.Color.Black
    Me.Label2.Location = New System.Drawing.Point(6, 63)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(89, 23)
    Me.Label2.TabIndex = 353
    Me.Label2.Text = "Nơi kết nạp:"
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'GroupBox_Doan_vien
    '
    Me.GroupBox_Doan_vien.Controls.Add(Me.chkDoan_vien)
    Me.GroupBox_Doan_vien.Controls.Add(Me.txtNoi_vao_doan)
    Me.GroupBox_Doan_vien.Controls.Add(Me.dtpNgay_vao_doan)
    Me.GroupBox_Doan_vien.Controls.Add(Me.Label2)
    Me.GroupBox_Doan_vien.Controls.Add(Me.Label1)
    Me.GroupBox_Doan_vien.ForeColor = System.Drawing.Color.DarkRed
    Me.GroupBox_Doan_vien.Location = New System.Drawing.Point(422, 0)
    Me.GroupBox_Doan_vien.Name = "GroupBox_Doan_vien"
    Me.GroupBox_Doan_vien.Size = New System.Drawing.Size(351, 115)
    Me.GroupBox_Doan_vien.TabIndex = 1
    Me.GroupBox_Doan_vien.TabStop = False
    Me.GroupBox_Doan_vien.Text = "Đoàn"
    '
    'GroupBox6
    '
    Me.GroupBox6.Controls.Add(Me.txtPhan_tram_thuong_tat)
    Me.GroupBox6.Controls.Add(Me.Label43)
    Me.GroupBox6.Controls.Add(Me.txtMuc_do_thuong_tat)
    Me.GroupBox6.Controls.Add(Me.Label42)
    Me.GroupBox6.Controls.Add(Me.chkGia_dinh_liet_si)
    Me.GroupBox6.Controls.Add(Me.chkThuong_tat)
    Me.GroupBox6.Controls.Add(Me.dtpNgay_xuat_ngu)
    Me.GroupBox6.Controls.Add(Me.Label41)
    Me.GroupBox6.Controls.Add(Me.txtHuan_huy_chuong)
    Me.GroupBox6.Controls.Add(Me.Label38)
    Me.GroupBox6.Controls.Add(Me.txtLy_do_xuat_ngu)
    Me.GroupBox6.Controls.Add(Me.Label14)
    Me.GroupBox6.Controls.Add(Me.txtCap_bac_quan_doi)
    Me.GroupBox6.Controls.Add(Me.dtpNgay_tham_gia_CM)
    Me.GroupBox6.Controls.Add(Me.Label3)
    Me.GroupBox6.Controls.Add(Me.Label4)
    Me.GroupBox6.Controls.Add(Me.chkTham_gia_quan_doi)
    Me.GroupBox6.Controls.Add(Me.dtpNgay_nhap_ngu)
    Me.GroupBox6.Controls.Add(Me.Label5)
    Me.GroupBox6.Controls.Add(Me.txtChuc_vu_quan_doi)
    Me.GroupBox6.Controls.Add(Me.Label7)
    Me.GroupBox6.ForeColor = System.Drawing.Color.DarkRed
    Me.GroupBox6.Location = New System.Drawing.Point(4, 116)
    Me.GroupBox6.Name = "GroupBox6"
    Me.GroupBox6.Size = New System.Drawing.Size(1193, 124)
    Me.GroupBox6.TabIndex = 3
    Me.GroupBox6.TabStop = False
    Me.GroupBox6.Text = "Quân đội"
    '
    'txtPhan_tram_thuong_tat
    '
    Me.txtPhan_tram_thuong_tat.BackColor = System.Drawing.SystemColors.ControlLightLight
    Me.txtPhan_tram_thuong_tat.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.txtPhan_tram_thuong_tat.ForeColor = System.Drawing.Color.Navy
    Me.txtPhan_tram_thuong_tat.Location = New System.Drawing.Point(956, 65)
    Me.txtPhan_tram_thuong_tat.MaxLength = 30
    Me.txtPhan_tram_thuong_tat.Name = "txtPhan_tram_thuong_tat"
    Me.txtPhan_tram_thuong_tat.Size = New System.Drawing.Size(41, 23)
    Me.txtPhan_tram_thuong_tat.TabIndex = 9
    '
    'Label43
    '
    Me.Label43.BackColor = System.Drawing.Color.Transparent
    Me.Label43.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Label43.ForeColor = System.Drawing.Color.Black
    Me.Label43.Location = New System.Drawing.Point(854, 65)
    Me.Label43.Name = "Label43"
    Me.Label43.Size = New System.Drawing.Size(96, 23)
    Me.Label43.TabIndex = 357
    Me.Label43.Text = "% tổn thương"
    Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'txtMuc_do_thuong_tat
    '
    Me.txtMuc_do_thuong_tat.BackColor = System.Drawing.SystemColors.ControlLightLight
    Me.txtMuc_do_thuong_tat.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.txtMuc_do_thuong_tat.ForeColor = System.Drawing.Color.Navy
    Me.txtMuc_do_thuong_tat.Location = New System.Drawing.Point(773, 65)
    Me.txtMuc_do_thuong_tat.MaxLength = 30
    Me.txtMuc_do_thuong_tat.Name = "txtMuc_do_thuong_tat"
    Me.txtMuc_do_thuong_tat.Size = New System.Drawing.Size(75, 23)
    Me.txtMuc_do_thuong_tat.TabIndex = 8
    '
    'Label42
    '
    Me.Label42.BackColor = System.Drawing.Color.Transparent
    Me.Label42.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Label42.ForeColor = System.Drawing.Color.Black
    Me.Label42.Location = New System.Drawing.Point(641, 65)
    Me.Label42.Name = "Label42"
    Me.Label42.Size = New System.Drawing.Size(126, 23)
    Me.Label42.TabIndex = 355
    Me.Label42.Text = "Mức độ thương tật"
    Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'chkGia_dinh_liet_si
    '
    Me.chkGia_dinh_liet_si.AutoSize = True
    Me.chkGia_dinh_liet_si.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.chkGia_dinh_liet_si.ForeColor = System.Drawing.Color.Black
    Me.chkGia_dinh_liet_si.Location = New System.Drawing.Point(872, 94)
    Me.chkGia_dinh_liet_si.Name = "chkGia_dinh_liet_si"
    Me.chkGia_dinh_liet_si.Size = New System.Drawing.Size(125, 20)
    Me.chkGia_dinh_liet_si.TabIndex = 7
    Me.chkGia_dinh_liet_si.Text = "Gia đình liệt sĩ?"
    Me.chkGia_dinh_liet_si.UseVisualStyleBackColor = True
    '
    'chkThuong_tat
    '
    Me.chkThuong_tat.AutoSize = True
    Me.chkThuong_tat.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.chkThuong_tat.ForeColor = System.Drawing.Color.Black
    Me.chkThuong_tat.Location = New System.Drawing.Point(529, 66)
    Me.chkThuong_tat.Name = "chkThuong_tat"
    Me.chkThuong_tat.Size = New System.Drawing.Size(106, 20)
    Me.chkThuong_tat.TabIndex = 7
    Me.chkThuong_tat.Text = "Thương tật?"
    Me.chkThuong_tat.UseVisualStyleBackColor = True
    '
    'dtpNgay_xuat_ngu
    '
    Me.dtpNgay_xuat_ngu.CalendarMonthBackground = System.Drawing.SystemColors.HighlightText
    Me.dtpNgay_xuat_ngu.CalendarTrailingForeColor = System.Drawing.SystemColors.ActiveCaptionText
    Me.dtpNgay_xuat_ngu.Checked = False
    Me.dtpNgay_xuat_ngu.CustomFormat = "dd/MM/yyyy"
    Me.dtpNgay_xuat_ngu.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.dtpNgay_xuat_ngu.Format = System.Windows.Forms.DateTimePickerFormat.Custom
    Me.dtpNgay_xuat_ngu.Location = New System.Drawing.Point(887, 38)
    Me.dtpNgay_xuat_ngu.Name = "dtpNgay_xuat_ngu"
    Me.dtpNgay_xuat_ngu.ShowCheckBox = True
    Me.dtpNgay_xuat_ngu.Size = New System.Drawing.Size(109, 23)
    Me.dtpNgay_xuat_ngu.TabIndex = 5
    '
    'Label41
    '
    Me.Label41.BackColor = System.Drawing.Color.Transparent
    Me.Label41.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Label41.ForeColor = System.Drawing.Color.Black
    Me.Label41.Location = New System.Drawing.Point(775, 38)
    Me.Label41.Name = "Label41"
    Me.Label41.Size = New System.Drawing.Size(107, 23)
    Me.Label41.TabIndex = 353
    Me.Label41.Text = "Ngày xuất ngũ:"
    Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'txtHuan_huy_chuong
    '
    Me.txtHuan_huy_chuong.BackColor = System.Drawing.SystemColors.ControlLightLight
    Me.txtHuan_huy_chuong.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.txtHuan_huy_chuong.ForeColor = System.Drawing.Color.Navy
    Me.txtHuan_huy_chuong.Location = New System.Drawing.Point(149, 92)
    Me.txtHuan_huy_chuong.MaxLength = 1000
    Me.txtHuan_huy_chuong.Name = "txtHuan_huy_chuong"
    Me.txtHuan_huy_chuong.Size = New System.Drawing.Size(400, 23)
    Me.txtHuan_huy_chuong.TabIndex = 6
    '
    'Label38
    '
    Me.Label38.BackColor = System.Drawing.Color.Transparent
    Me.Label38.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Label38.ForeColor = System.Drawing.Color.Black
    Me.Label38.Location = New System.Drawing.Point(12, 92)
    Me.Label38.Name = "Label38"
    Me.Label38.Size = New System.Drawing.Size(134, 23)
    Me.Label38.TabIndex = 350
    Me.Label38.Text = "Huân, huy chương:"
    Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'txtLy_do_xuat_ngu
    '
    Me.txtLy_do_xuat_ngu.BackColor = System.Drawing.SystemColors.ControlLightLight
    Me.txtLy_do_xuat_ngu.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.txtLy_do_xuat_ngu.ForeColor = System.Drawing.Color.Navy
    Me.txtLy_do_xuat_ngu.Location = New System.Drawing.Point(149, 65)
    Me.txtLy_do_xuat_ngu.MaxLength = 1000
    Me.txtLy_do_xuat_ngu.Name = "txtLy_do_xuat_ngu"
    Me.txtLy_do_xuat_ngu.Size = New System.Drawing.Size(246, 23)
    Me.txtLy_do_xuat_ngu.TabIndex = 6
    '
    'Label14
    '
    Me.Label14.BackColor = System.Drawing.Color.Transparent
    Me.Label14.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Label14.ForeColor = System.Drawing.Color.Black
    Me.Label14.Location = New System.Drawing.Point(38, 65)
    Me.Label14.Name = "Label14"
    Me.Label14.Size = New System.Drawing.Size(108, 23)
    Me.Label14.TabIndex = 350
    Me.Label14.Text = "Lý do xuất ngũ:"
    Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'txtCap_bac_quan_doi
    '
    Me.txtCap_bac_quan_doi.BackColor = System.Drawing.SystemColors.ControlLightLight
    Me.txtCap_bac_quan_doi.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.txtCap_bac_quan_doi.ForeColor = System.Drawing.Color.Navy
    Me.txtCap_bac_quan_doi.Location = New System.Drawing.Point(149, 38)
    Me.txtCap_bac_quan_doi.MaxLength = 1000
    Me.txtCap_bac_quan_doi.Name = "txtCap_bac_quan_doi"
    Me.txtCap_bac_quan_doi.Size = New System.Drawing.Size(246, 23)
    Me.txtCap_bac_quan_doi.TabIndex = 3
    '
    'dtpNgay_tham_gia_CM
    '
    Me.dtpNgay_tham_gia_CM.CalendarMonthBackground = System.Drawing.SystemColors.HighlightText
    Me.dtpNgay_tham_gia_CM.CalendarTrailingForeColor = System.Drawing.SystemColors.ActiveCaptionText
    Me.dtpNgay_tham_gia_CM.Checked = False
    Me.dtpNgay_tham_gia_CM.CustomFormat = "dd/MM/yyyy"
    Me.dtpNgay_tham_gia_CM.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.dtpNgay_tham_gia_CM.Format = System.Windows.Forms.DateTimePickerFormat.Custom
    Me.dtpNgay_tham_gia_CM.Location = New System.Drawing.Point(887, 13)
    Me.dtpNgay_tham_gia_CM.Name = "dtpNgay_tham_gia_CM"
    Me.dtpNgay_tham_gia_CM.ShowCheckBox = True
    Me.dtpNgay_tham_gia_CM.Size = New System.Drawing.Size(109, 23)
    Me.dtpNgay_tham_gia_CM.TabIndex = 2
    '
    'Label3
    '
    Me.Label3.BackColor = System.Drawing.Color.Transparent
    Me.Label3.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Label3.ForeColor = System.Drawing.Color.Black
    Me.Label3.Location = New System.Drawing.Point(68, 38)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(78, 23)
    Me.Label3.TabIndex = 348
    Me.Label3.Text = "Cấp bậc:"
    Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label4
    '
    Me.Label4.BackColor = System.Drawing.Color.Transparent
    Me.Label4.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Label4.ForeColor = System.Drawing.Color.Black
    Me.Label4.Location = New System.Drawing.Point(745, 13)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(136, 23)
    Me.Label4.TabIndex = 347
    Me.Label4.Text = "Ngày tham gia CM:"
    Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'chkTham_gia_quan_doi
    '
    Me.chkTham_gia_quan_doi.AutoSize = True
    Me.chkTham_gia_quan_doi.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.chkTham_gia_quan_doi.ForeColor = System.Drawing.Color.Black
    Me.chkTham_gia_quan_doi.Location = New System.Drawing.Point(44, 14)
    Me.chkTham_gia_quan_doi.Name = "chkTham_gia_quan_doi"
    Me.chkTham_gia_quan_doi.Size = New System.Drawing.Size(119, 20)
    Me.chkTham_gia_quan_doi.TabIndex = 0
    Me.chkTham_gia_quan_doi.Text = "Tham gia QĐ?"
    Me.chkTham_gia_quan_doi.UseVisualStyleBackColor = True
    '
    'dtpNgay_nhap_ngu
    '
    Me.dtpNgay_nhap_ngu.CalendarMonthBackground = System.Drawing.SystemColors.HighlightText
    Me.dtpNgay_nhap_ngu.CalendarTrailingForeColor = System.Drawing.SystemColors.ActiveCaptionText
    Me.dtpNgay_nhap_ngu.Checked = False
    Me.dtpNgay_nhap_ngu.CustomFormat = "dd/MM/yyyy"
    Me.dtpNgay_nhap_ngu.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.dtpNgay_nhap_ngu.Format = System.Windows.Forms.DateTimePickerFormat.Custom
    Me.dtpNgay_nhap_ngu.Location = New System.Drawing.Point(519, 12)
    Me.dtpNgay_nhap_ngu.Name = "dtpNgay_nhap_ngu"
    Me.dtpNgay_nhap_ngu.ShowCheckBox = True
    Me.dtpNgay_nhap_ngu.Size = New System.Drawing.Size(109, 23)
    Me.dtpNgay_nhap_ngu.TabIndex = 1
    '
    'Label5
    '
    Me.Label5.BackColor = System.Drawing.Color.Transparent
    Me.Label5.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Label5.ForeColor = System.Drawing.Color.Black
    Me.Label5.Location = New System.Drawing.Point(403, 12)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(110, 23)
    Me.Label5.TabIndex = 299
    Me.Label5.Text = "Ngày nhập ngũ:"
    Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'txtChuc_vu_quan_doi
    '
    Me.txtChuc_vu_quan_doi.BackColor = System.Drawing.SystemColors.ControlLightLight
    Me.txtChuc_vu_quan_doi.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.txtChuc_vu_quan_doi.ForeColor = System.Drawing.Color.Navy
    Me.txtChuc_vu_quan_doi.Location = New System.Drawing.Point(519, 37)
    Me.txtChuc_vu_quan_doi.MaxLength = 1000
    Me.txtChuc_vu_quan_doi.Name = "txtChuc_vu_quan_doi"
    Me.txtChuc_vu_quan_doi.Size = New System.Drawing.Size(244, 23)
    Me.txtChuc_vu_quan_doi.TabIndex = 4
    '
    'Label7
    '
    Me.Label7.BackColor = System.Drawing.Color.Transparent
    Me.Label7.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.Label7.ForeColor = System.Drawing.Color.Black
    Me.Label7.Location = New System.Drawing.Point(428, 37)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(85, 23)
    Me.Label7.TabIndex = 291
    Me.Label7.Text = "Chức vụ:"
    Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'ErrorProvider1
    '
    Me.ErrorProvider1.ContainerControl = Me
    '
    'ThongTinChinhTri
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.Transparent
    Me.Controls.Add(Me.GroupBox6)
    Me.Controls.Add(Me.GroupBox_Doan_vien)
    Me.Controls.Add(Me.ToolStrip1)
    Me.Controls.Add(Me.GroupBox4)
    Me.Controls.Add(Me.GroupBox_SucKhoe)
    Me.Controls.Add(Me.GroupBox2)
    Me.Controls.Add(Me.GroupBox_DangVien)
    Me.Controls.Add(Me.dtpNgay_cap_BHXH)
    Me.Controls.Add(Me.Label155)
    Me.Controls.Add(Me.txtDon_vi_cap_so_BHXH)
    Me.Controls.Add(Me.Label53)
    Me.Controls.Add(Me.txtSo_so_bhxh)
    Me.Controls.Add(Me.Label24)
    Me.Controls.Add(Me.lblID_chuyen_nganh_nhap_hoc)
    Me.Controls.Add(Me.lblKhoa_hoc_nhap_hoc)
    Me.Controls.Add(Me.lblID_Khoa_nhap_hoc)
    Me.Controls.Add(Me.lblhe_nhap_hoc)
    Me.Controls.Add(Me.lblID_he_nhap_hoc)
    Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
    Me.Name = "ThongTinChinhTri"
    Me.Size = New System.Drawing.Size(1300, 820)
    Me.GroupBox_DangVien.ResumeLayout(False)
    Me.GroupBox_DangVien.PerformLayout()
    Me.GroupBox2.ResumeLayout(False)
    Me.GroupBox2.PerformLayout()
    Me.GroupBox_SucKhoe.ResumeLayout(False)
    Me.GroupBox_SucKhoe.PerformLayout()
    Me.GroupBox4.ResumeLayout(False)
    Me.GroupBox4.PerformLayout()
    Me.ToolStrip1.ResumeLayout(False)
    Me.ToolStrip1.PerformLayout()
    Me.GroupBox_Doan_vien.ResumeLayout(False)
    Me.GroupBox_Doan_vien.PerformLayout()
    Me.GroupBox6.ResumeLayout(False)
    Me.GroupBox6.PerformLayout()
    CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Public WithEvents dtpNgay_cap_BHXH As System.Windows.Forms.DateTimePicker
  Friend WithEvents Label155 As System.Windows.Forms.Label
  Friend WithEvents txtDon_vi_cap_so_BHXH As System.Windows.Forms.TextBox
  Friend WithEvents Label53 As System.Windows.Forms.Label
  Friend WithEvents txtSo_so_bhxh As System.Windows.Forms.TextBox
  Friend WithEvents Label24 As System.Windows.Forms.Label
  Public WithEvents dtpNgay_vao_dang As System.Windows.Forms.DateTimePicker
  Friend WithEvents lblNoi_sinh As System.Windows.Forms.Label
  Friend WithEvents lblNgay_sinh As System.Windows.Forms.Label
  Friend WithEvents lblID_chuyen_nganh_nhap_hoc As System.Windows.Forms.Label
  Friend WithEvents lblKhoa_hoc_nhap_hoc As System.Windows.Forms.Label
  Friend WithEvents lblID_Khoa_nhap_hoc As System.Windows.Forms.Label
  Friend WithEvents lblhe_nhap_hoc As System.Windows.Forms.Label
  Friend WithEvents lblID_he_nhap_hoc As System.Windows.Forms.Label
  Friend WithEvents GroupBox_DangVien As System.Windows.Forms.GroupBox
  Friend WithEvents txtSo_the_dang_vien As System.Windows.Forms.TextBox
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents GroupBox_SucKhoe As System.Windows.Forms.GroupBox
  Friend WithEvents Label30 As System.Windows.Forms.Label
  Friend WithEvents txtTinh_trang_suc_khoe As System.Windows.Forms.TextBox
  Friend WithEvents Label28 As System.Windows.Forms.Label
  Friend WithEvents Can_nang As System.Windows.Forms.TextBox
  Friend WithEvents Label23 As System.Windows.Forms.Label
  Friend WithEvents Chieu_cao As System.Windows.Forms.TextBox
  Friend WithEvents Label15 As System.Windows.Forms.Label
  Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
  Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
  Public WithEvents cmdSave As System.Windows.Forms.ToolStripButton
  Public WithEvents dtpNgay_vao_dang_chinh_thuc As System.Windows.Forms.DateTimePicker
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents chkDang_vien As System.Windows.Forms.CheckBox
  Friend WithEvents txtNoi_vao_doan As System.Windows.Forms.TextBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Public WithEvents dtpNgay_vao_doan As System.Windows.Forms.DateTimePicker
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents chkDoan_vien As System.Windows.Forms.CheckBox
  Friend WithEvents txtNoi_ket_nap_dang As System.Windows.Forms.TextBox
  Friend WithEvents Label13 As System.Windows.Forms.Label
  Friend WithEvents GroupBox_Doan_vien As System.Windows.Forms.GroupBox
  Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
  Friend WithEvents txtPhan_tram_thuong_tat As System.Windows.Forms.TextBox
  Friend WithEvents Label43 As System.Windows.Forms.Label
  Friend WithEvents txtMuc_do_thuong_tat As System.Windows.Forms.TextBox
  Friend WithEvents Label42 As System.Windows.Forms.Label
  Friend WithEvents chkThuong_tat As System.Windows.Forms.CheckBox
  Public WithEvents dtpNgay_xuat_ngu As System.Windows.Forms.DateTimePicker
  Friend WithEvents Label41 As System.Windows.Forms.Label
  Friend WithEvents txtLy_do_xuat_ngu As System.Windows.Forms.TextBox
  Friend WithEvents Label14 As System.Windows.Forms.Label
  Friend WithEvents txtCap_bac_quan_doi As System.Windows.Forms.TextBox
  Public WithEvents dtpNgay_tham_gia_CM As System.Windows.Forms.DateTimePicker
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents chkTham_gia_quan_doi As System.Windows.Forms.CheckBox
  Public WithEvents dtpNgay_nhap_ngu As System.Windows.Forms.DateTimePicker
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents txtChuc_vu_quan_doi As System.Windows.Forms.TextBox
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents txtKien_thuc_an_ninh_quoc_phong As System.Windows.Forms.TextBox
  Friend WithEvents Label12 As System.Windows.Forms.Label
  Friend WithEvents txtTrinh_do_giao_duc_pho_thong As System.Windows.Forms.TextBox
  Friend WithEvents Label11 As System.Windows.Forms.Label
  Friend WithEvents txtSo_truong_cong_tac As System.Windows.Forms.TextBox
  Friend WithEvents Label31 As System.Windows.Forms.Label
  Friend WithEvents Label29 As System.Windows.Forms.Label
  Friend WithEvents cmbChuc_danh As System.Windows.Forms.ComboBox
  Friend WithEvents txtNam_phong_tang_hoc_ham As System.Windows.Forms.TextBox
  Friend WithEvents Label27 As System.Windows.Forms.Label
  Friend WithEvents Label26 As System.Windows.Forms.Label
  Friend WithEvents Label25 As System.Windows.Forms.Label
  Friend WithEvents cmbHoc_ham As System.Windows.Forms.ComboBox
  Friend WithEvents Label33 As System.Windows.Forms.Label
  Friend WithEvents txtTham_gia_to_chuc_chinh_tri_xa_hoi As System.Windows.Forms.TextBox
  Friend WithEvents Label32 As System.Windows.Forms.Label
  Friend WithEvents cmbNhom_mau As System.Windows.Forms.ComboBox
  Friend WithEvents cmbHoc_vi As System.Windows.Forms.ComboBox
  Friend WithEvents txtDanh_hieu_phong_tang As System.Windows.Forms.TextBox
  Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
  Public WithEvents dtpNgay_bo_nhiem_chuc_danh As System.Windows.Forms.DateTimePicker
  Friend WithEvents Label34 As System.Windows.Forms.Label
  Friend WithEvents Label37 As System.Windows.Forms.Label
  Friend WithEvents Label36 As System.Windows.Forms.Label
  Friend WithEvents Label35 As System.Windows.Forms.Label
  Friend WithEvents cboTrinh_do_ngoai_ngu As System.Windows.Forms.ComboBox
  Friend WithEvents cboTrinh_do_quan_ly_nha_nuoc As System.Windows.Forms.ComboBox
  Friend WithEvents cboTrinh_do_ly_luan_chinh_tri As System.Windows.Forms.ComboBox
  Friend WithEvents txtHuan_huy_chuong As System.Windows.Forms.TextBox
  Friend WithEvents Label38 As System.Windows.Forms.Label
  Friend WithEvents chkGia_dinh_liet_si As System.Windows.Forms.CheckBox
  Friend WithEvents Label39 As System.Windows.Forms.Label
  Friend WithEvents Label40 As System.Windows.Forms.Label
  Friend WithEvents cboTrinh_do_tin_hoc As System.Windows.Forms.ComboBox
  Friend WithEvents cboHang_vien_chuc As System.Windows.Forms.ComboBox
  Friend WithEvents Label44 As System.Windows.Forms.Label
  Friend WithEvents cboLinh_vuc_cong_tac As System.Windows.Forms.ComboBox
  Friend WithEvents Label45 As System.Windows.Forms.Label
  Friend WithEvents cboTieng_dan_toc As System.Windows.Forms.ComboBox
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ThongTinChinh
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
        Me.txtHo_ten = New System.Windows.Forms.TextBox()
        Me.txtMa_can_bo = New System.Windows.Forms.TextBox()
        Me.lblDia_chi = New System.Windows.Forms.Label()
        Me.lblMa_sv = New System.Windows.Forms.Label()
        Me.txtDia_chi_thuong_tru = New System.Windows.Forms.TextBox()
        Me.cmbQuoc_tich = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblDan_toc = New System.Windows.Forms.Label()
        Me.dtpNgay_sinh = New System.Windows.Forms.DateTimePicker()
        Me.lblGioi_tinh = New System.Windows.Forms.Label()
        Me.lblNoi_sinh = New System.Windows.Forms.Label()
        Me.lblNgay_sinh = New System.Windows.Forms.Label()
        Me.cmbHuyen_noi_sinh = New System.Windows.Forms.ComboBox()
        Me.cmbDan_toc = New System.Windows.Forms.ComboBox()
        Me.txtBi_danh = New System.Windows.Forms.TextBox()
        Me.txtTen_goi_khac = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblKhoa_hoc_nhap_hoc = New System.Windows.Forms.Label()
        Me.lblID_Khoa_nhap_hoc = New System.Windows.Forms.Label()
        Me.lblhe_nhap_hoc = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblID_he_nhap_hoc = New System.Windows.Forms.Label()
        Me.txtNoi_cap_cmnd = New System.Windows.Forms.TextBox()
        Me.dtpNgay_cap_cmnd = New System.Windows.Forms.DateTimePicker()
        Me.txtSo_cmnd = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label171 = New System.Windows.Forms.Label()
        Me.lblQue_quan = New System.Windows.Forms.Label()
        Me.Label170 = New System.Windows.Forms.Label()
        Me.lblHo_ten = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupThongTinCaNhan = New System.Windows.Forms.GroupBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.cmbTinh_noi_o = New System.Windows.Forms.ComboBox()
        Me.cmbHuyen_noi_o = New System.Windows.Forms.ComboBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.cmbTinh_thuong_tru = New System.Windows.Forms.ComboBox()
        Me.cmbHuyen_thuong_tru = New System.Windows.Forms.ComboBox()
        Me.btnTao_ma_can_bo = New System.Windows.Forms.Button()
        Me.txtDia_chi_noi_o = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbTinh_que_quan = New System.Windows.Forms.ComboBox()
        Me.txtDia_chi_que_quan = New System.Windows.Forms.TextBox()
        Me.cmbHuyen_que_quan = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbTinh_noi_sinh = New System.Windows.Forms.ComboBox()
        Me.txtDia_chi_noi_sinh = New System.Windows.Forms.TextBox()
        Me.cmbGioi_tinh = New System.Windows.Forms.ComboBox()
        Me.GroupThanhPhanGiaDinh = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cmbTinh_trang_hon_nhan = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cmbThanh_phan_ban_than = New System.Windows.Forms.ComboBox()
        Me.cmbThanh_phan_gia_dinh = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbTon_giao = New System.Windows.Forms.ComboBox()
        Me.GroupThongTinLienLac = New System.Windows.Forms.GroupBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtDien_thoai_di_dong = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtDien_thoai_co_quan = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtDien_thoai_nha_rieng = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupTaiKhoanBHXH = New System.Windows.Forms.GroupBox()
        Me.txtDon_vi_quan_ly_tcn = New System.Windows.Forms.TextBox()
        Me.txtGhi_chu_bhxh = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.chkTham_gia_bhxh = New System.Windows.Forms.CheckBox()
        Me.chkCo_so_bhxh_khong = New System.Windows.Forms.CheckBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.dtp_Ngay_cap_tcn = New System.Windows.Forms.DateTimePicker()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtMa_so_tcn = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.dtpNgay_tham_gia_bhxh = New System.Windows.Forms.DateTimePicker()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtNoi_cap_bhxh = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.dtpNgay_cap_BHXH = New System.Windows.Forms.DateTimePicker()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtSo_so_bhxh = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtChi_nhanh_ngan_hang = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtTen_ngan_hang = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtSo_tai_khoan_ngan_hang = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.picAnh = New System.Windows.Forms.PictureBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.dlgOpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.GroupThongTinCaNhan.SuspendLayout()
        Me.GroupThanhPhanGiaDinh.SuspendLayout()
        Me.GroupThongTinLienLac.SuspendLayout()
        Me.GroupTaiKhoanBHXH.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.picAnh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtHo_ten
        '
        Me.txtHo_ten.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtHo_ten.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtHo_ten.ForeColor = System.Drawing.Color.Navy
        Me.txtHo_ten.Location = New System.Drawing.Point(517, 19)
        Me.txtHo_ten.MaxLength = 1000
        Me.txtHo_ten.Name = "txtHo_ten"
        Me.txtHo_ten.Size = New System.Drawing.Size(255, 23)
        Me.txtHo_ten.TabIndex = 2
        '
        'txtMa_can_bo
        '
        Me.txtMa_can_bo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtMa_can_bo.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtMa_can_bo.ForeColor = System.Drawing.Color.Navy
        Me.txtMa_can_bo.Location = New System.Drawing.Point(102, 19)
        Me.txtMa_can_bo.MaxLength = 30
        Me.txtMa_can_bo.Name = "txtMa_can_bo"
        Me.txtMa_can_bo.Size = New System.Drawing.Size(190, 23)
        Me.txtMa_can_bo.TabIndex = 0
        '
        'lblDia_chi
        '
        Me.lblDia_chi.BackColor = System.Drawing.Color.Transparent
        Me.lblDia_chi.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblDia_chi.ForeColor = System.Drawing.Color.Black
        Me.lblDia_chi.Location = New System.Drawing.Point(-7, 141)
        Me.lblDia_chi.Name = "lblDia_chi"
        Me.lblDia_chi.Size = New System.Drawing.Size(103, 19)
        Me.lblDia_chi.TabIndex = 307
        Me.lblDia_chi.Text = "HK thường trú:"
        Me.lblDia_chi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMa_sv
        '
        Me.lblMa_sv.BackColor = System.Drawing.Color.Transparent
        Me.lblMa_sv.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblMa_sv.ForeColor = System.Drawing.Color.Black
        Me.lblMa_sv.Location = New System.Drawing.Point(16, 19)
        Me.lblMa_sv.Name = "lblMa_sv"
        Me.lblMa_sv.Size = New System.Drawing.Size(80, 23)
        Me.lblMa_sv.TabIndex = 288
        Me.lblMa_sv.Text = "Mã cán bộ:"
        Me.lblMa_sv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDia_chi_thuong_tru
        '
        Me.txtDia_chi_thuong_tru.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDia_chi_thuong_tru.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtDia_chi_thuong_tru.ForeColor = System.Drawing.Color.Navy
        Me.txtDia_chi_thuong_tru.Location = New System.Drawing.Point(102, 139)
        Me.txtDia_chi_thuong_tru.MaxLength = 1000
        Me.txtDia_chi_thuong_tru.Name = "txtDia_chi_thuong_tru"
        Me.txtDia_chi_thuong_tru.Size = New System.Drawing.Size(237, 23)
        Me.txtDia_chi_thuong_tru.TabIndex = 13
        '
        'cmbQuoc_tich
        '
        Me.cmbQuoc_tich.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbQuoc_tich.DropDownWidth = 150
        Me.cmbQuoc_tich.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbQuoc_tich.ForeColor = System.Drawing.Color.Navy
        Me.cmbQuoc_tich.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbQuoc_tich.Items.AddRange(New Object() {"Việt nam", "Lào", "Thái lan"})
        Me.cmbQuoc_tich.Location = New System.Drawing.Point(101, 76)
        Me.cmbQuoc_tich.MaxDropDownItems = 9
        Me.cmbQuoc_tich.MaxLength = 30
        Me.cmbQuoc_tich.Name = "cmbQuoc_tich"
        Me.cmbQuoc_tich.Size = New System.Drawing.Size(238, 24)
        Me.cmbQuoc_tich.TabIndex = 4
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(16, 76)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 24)
        Me.Label11.TabIndex = 309
        Me.Label11.Text = "Quốc tịch:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDan_toc
        '
        Me.lblDan_toc.BackColor = System.Drawing.Color.Transparent
        Me.lblDan_toc.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblDan_toc.ForeColor = System.Drawing.Color.Black
        Me.lblDan_toc.Location = New System.Drawing.Point(16, 47)
        Me.lblDan_toc.Name = "lblDan_toc"
        Me.lblDan_toc.Size = New System.Drawing.Size(80, 24)
        Me.lblDan_toc.TabIndex = 302
        Me.lblDan_toc.Text = "Dân tộc:"
        Me.lblDan_toc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpNgay_sinh
        '
        Me.dtpNgay_sinh.CalendarMonthBackground = System.Drawing.SystemColors.HighlightText
        Me.dtpNgay_sinh.CalendarTrailingForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.dtpNgay_sinh.Checked = False
        Me.dtpNgay_sinh.CustomFormat = "dd/MM/yyyy"
        Me.dtpNgay_sinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.dtpNgay_sinh.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpNgay_sinh.Location = New System.Drawing.Point(102, 48)
        Me.dtpNgay_sinh.Name = "dtpNgay_sinh"
        Me.dtpNgay_sinh.ShowCheckBox = True
        Me.dtpNgay_sinh.Size = New System.Drawing.Size(109, 23)
        Me.dtpNgay_sinh.TabIndex = 4
        '
        'lblGioi_tinh
        '
        Me.lblGioi_tinh.BackColor = System.Drawing.Color.Transparent
        Me.lblGioi_tinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblGioi_tinh.ForeColor = System.Drawing.Color.Black
        Me.lblGioi_tinh.Location = New System.Drawing.Point(442, 48)
        Me.lblGioi_tinh.Name = "lblGioi_tinh"
        Me.lblGioi_tinh.Size = New System.Drawing.Size(70, 23)
        Me.lblGioi_tinh.TabIndex = 303
        Me.lblGioi_tinh.Text = "Giới tính:"
        Me.lblGioi_tinh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNoi_sinh
        '
        Me.lblNoi_sinh.BackColor = System.Drawing.Color.Transparent
        Me.lblNoi_sinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblNoi_sinh.ForeColor = System.Drawing.Color.Black
        Me.lblNoi_sinh.Location = New System.Drawing.Point(16, 80)
        Me.lblNoi_sinh.Name = "lblNoi_sinh"
        Me.lblNoi_sinh.Size = New System.Drawing.Size(80, 23)
        Me.lblNoi_sinh.TabIndex = 291
        Me.lblNoi_sinh.Text = "Nơi sinh:"
        Me.lblNoi_sinh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNgay_sinh
        '
        Me.lblNgay_sinh.BackColor = System.Drawing.Color.Transparent
        Me.lblNgay_sinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblNgay_sinh.ForeColor = System.Drawing.Color.Black
        Me.lblNgay_sinh.Location = New System.Drawing.Point(16, 48)
        Me.lblNgay_sinh.Name = "lblNgay_sinh"
        Me.lblNgay_sinh.Size = New System.Drawing.Size(80, 23)
        Me.lblNgay_sinh.TabIndex = 299
        Me.lblNgay_sinh.Text = "Ngày sinh:"
        Me.lblNgay_sinh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbHuyen_noi_sinh
        '
        Me.cmbHuyen_noi_sinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbHuyen_noi_sinh.DropDownWidth = 200
        Me.cmbHuyen_noi_sinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbHuyen_noi_sinh.ForeColor = System.Drawing.Color.Navy
        Me.cmbHuyen_noi_sinh.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbHuyen_noi_sinh.Location = New System.Drawing.Point(913, 79)
        Me.cmbHuyen_noi_sinh.MaxDropDownItems = 9
        Me.cmbHuyen_noi_sinh.Name = "cmbHuyen_noi_sinh"
        Me.cmbHuyen_noi_sinh.Size = New System.Drawing.Size(246, 24)
        Me.cmbHuyen_noi_sinh.TabIndex = 9
        '
        'cmbDan_toc
        '
        Me.cmbDan_toc.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbDan_toc.DropDownWidth = 150
        Me.cmbDan_toc.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbDan_toc.ForeColor = System.Drawing.Color.Navy
        Me.cmbDan_toc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbDan_toc.Items.AddRange(New Object() {"Kinh", "Ba na", "Ê đê"})
        Me.cmbDan_toc.Location = New System.Drawing.Point(102, 47)
        Me.cmbDan_toc.MaxDropDownItems = 9
        Me.cmbDan_toc.MaxLength = 30
        Me.cmbDan_toc.Name = "cmbDan_toc"
        Me.cmbDan_toc.Size = New System.Drawing.Size(238, 24)
        Me.cmbDan_toc.TabIndex = 2
        '
        'txtBi_danh
        '
        Me.txtBi_danh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtBi_danh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtBi_danh.ForeColor = System.Drawing.Color.Navy
        Me.txtBi_danh.Location = New System.Drawing.Point(913, 48)
        Me.txtBi_danh.MaxLength = 1000
        Me.txtBi_danh.Name = "txtBi_danh"
        Me.txtBi_danh.Size = New System.Drawing.Size(246, 23)
        Me.txtBi_danh.TabIndex = 6
        '
        'txtTen_goi_khac
        '
        Me.txtTen_goi_khac.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTen_goi_khac.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtTen_goi_khac.ForeColor = System.Drawing.Color.Navy
        Me.txtTen_goi_khac.Location = New System.Drawing.Point(913, 19)
        Me.txtTen_goi_khac.MaxLength = 1000
        Me.txtTen_goi_khac.Name = "txtTen_goi_khac"
        Me.txtTen_goi_khac.Size = New System.Drawing.Size(246, 23)
        Me.txtTen_goi_khac.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(786, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(109, 23)
        Me.Label6.TabIndex = 328
        Me.Label6.Text = "Tên gọi khác:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(774, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(33, 23)
        Me.Label13.TabIndex = 310
        Me.Label13.Text = "(*)"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'txtNoi_cap_cmnd
        '
        Me.txtNoi_cap_cmnd.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNoi_cap_cmnd.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtNoi_cap_cmnd.ForeColor = System.Drawing.Color.Navy
        Me.txtNoi_cap_cmnd.Location = New System.Drawing.Point(79, 77)
        Me.txtNoi_cap_cmnd.MaxLength = 30
        Me.txtNoi_cap_cmnd.Name = "txtNoi_cap_cmnd"
        Me.txtNoi_cap_cmnd.Size = New System.Drawing.Size(246, 23)
        Me.txtNoi_cap_cmnd.TabIndex = 2
        '
        'dtpNgay_cap_cmnd
        '
        Me.dtpNgay_cap_cmnd.CalendarMonthBackground = System.Drawing.SystemColors.HighlightText
        Me.dtpNgay_cap_cmnd.CalendarTrailingForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.dtpNgay_cap_cmnd.Checked = False
        Me.dtpNgay_cap_cmnd.CustomFormat = "dd/MM/yyyy"
        Me.dtpNgay_cap_cmnd.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.dtpNgay_cap_cmnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpNgay_cap_cmnd.Location = New System.Drawing.Point(79, 48)
        Me.dtpNgay_cap_cmnd.Name = "dtpNgay_cap_cmnd"
        Me.dtpNgay_cap_cmnd.ShowCheckBox = True
        Me.dtpNgay_cap_cmnd.Size = New System.Drawing.Size(119, 23)
        Me.dtpNgay_cap_cmnd.TabIndex = 1
        Me.dtpNgay_cap_cmnd.Value = New Date(2016, 3, 4, 0, 0, 0, 0)
        '
        'txtSo_cmnd
        '
        Me.txtSo_cmnd.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSo_cmnd.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtSo_cmnd.ForeColor = System.Drawing.Color.Navy
        Me.txtSo_cmnd.Location = New System.Drawing.Point(79, 20)
        Me.txtSo_cmnd.MaxLength = 30
        Me.txtSo_cmnd.Name = "txtSo_cmnd"
        Me.txtSo_cmnd.Size = New System.Drawing.Size(246, 23)
        Me.txtSo_cmnd.TabIndex = 0
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(-7, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(82, 23)
        Me.Label14.TabIndex = 312
        Me.Label14.Text = "Số CMND:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label171
        '
        Me.Label171.BackColor = System.Drawing.Color.Transparent
        Me.Label171.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label171.ForeColor = System.Drawing.Color.Black
        Me.Label171.Location = New System.Drawing.Point(-7, 48)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(82, 23)
        Me.Label171.TabIndex = 311
        Me.Label171.Text = "Ngày cấp:"
        Me.Label171.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblQue_quan
        '
        Me.lblQue_quan.BackColor = System.Drawing.Color.Transparent
        Me.lblQue_quan.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblQue_quan.ForeColor = System.Drawing.Color.Black
        Me.lblQue_quan.Location = New System.Drawing.Point(20, 110)
        Me.lblQue_quan.Name = "lblQue_quan"
        Me.lblQue_quan.Size = New System.Drawing.Size(76, 23)
        Me.lblQue_quan.TabIndex = 301
        Me.lblQue_quan.Text = "Quê quán:"
        Me.lblQue_quan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label170
        '
        Me.Label170.BackColor = System.Drawing.Color.Transparent
        Me.Label170.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label170.ForeColor = System.Drawing.Color.Black
        Me.Label170.Location = New System.Drawing.Point(-7, 77)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(82, 23)
        Me.Label170.TabIndex = 292
        Me.Label170.Text = "Nơi cấp:"
        Me.Label170.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHo_ten
        '
        Me.lblHo_ten.BackColor = System.Drawing.Color.Transparent
        Me.lblHo_ten.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblHo_ten.ForeColor = System.Drawing.Color.Black
        Me.lblHo_ten.Location = New System.Drawing.Point(442, 19)
        Me.lblHo_ten.Name = "lblHo_ten"
        Me.lblHo_ten.Size = New System.Drawing.Size(70, 23)
        Me.lblHo_ten.TabIndex = 300
        Me.lblHo_ten.Text = "Họ tên:"
        Me.lblHo_ten.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(815, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 23)
        Me.Label7.TabIndex = 330
        Me.Label7.Text = "Bí danh:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupThongTinCaNhan
        '
        Me.GroupThongTinCaNhan.Controls.Add(Me.Label45)
        Me.GroupThongTinCaNhan.Controls.Add(Me.Label46)
        Me.GroupThongTinCaNhan.Controls.Add(Me.cmbTinh_noi_o)
        Me.GroupThongTinCaNhan.Controls.Add(Me.cmbHuyen_noi_o)
        Me.GroupThongTinCaNhan.Controls.Add(Me.Label43)
        Me.GroupThongTinCaNhan.Controls.Add(Me.Label44)
        Me.GroupThongTinCaNhan.Controls.Add(Me.cmbTinh_thuong_tru)
        Me.GroupThongTinCaNhan.Controls.Add(Me.cmbHuyen_thuong_tru)
        Me.GroupThongTinCaNhan.Controls.Add(Me.btnTao_ma_can_bo)
        Me.GroupThongTinCaNhan.Controls.Add(Me.txtDia_chi_noi_o)
        Me.GroupThongTinCaNhan.Controls.Add(Me.Label5)
        Me.GroupThongTinCaNhan.Controls.Add(Me.Label3)
        Me.GroupThongTinCaNhan.Controls.Add(Me.Label4)
        Me.GroupThongTinCaNhan.Controls.Add(Me.cmbTinh_que_quan)
        Me.GroupThongTinCaNhan.Controls.Add(Me.txtDia_chi_thuong_tru)
        Me.GroupThongTinCaNhan.Controls.Add(Me.lblDia_chi)
        Me.GroupThongTinCaNhan.Controls.Add(Me.txtDia_chi_que_quan)
        Me.GroupThongTinCaNhan.Controls.Add(Me.cmbHuyen_que_quan)
        Me.GroupThongTinCaNhan.Controls.Add(Me.Label2)
        Me.GroupThongTinCaNhan.Controls.Add(Me.Label1)
        Me.GroupThongTinCaNhan.Controls.Add(Me.cmbTinh_noi_sinh)
        Me.GroupThongTinCaNhan.Controls.Add(Me.txtDia_chi_noi_sinh)
        Me.GroupThongTinCaNhan.Controls.Add(Me.cmbGioi_tinh)
        Me.GroupThongTinCaNhan.Controls.Add(Me.lblMa_sv)
        Me.GroupThongTinCaNhan.Controls.Add(Me.txtHo_ten)
        Me.GroupThongTinCaNhan.Controls.Add(Me.txtMa_can_bo)
        Me.GroupThongTinCaNhan.Controls.Add(Me.lblHo_ten)
        Me.GroupThongTinCaNhan.Controls.Add(Me.Label13)
        Me.GroupThongTinCaNhan.Controls.Add(Me.Label6)
        Me.GroupThongTinCaNhan.Controls.Add(Me.txtTen_goi_khac)
        Me.GroupThongTinCaNhan.Controls.Add(Me.dtpNgay_sinh)
        Me.GroupThongTinCaNhan.Controls.Add(Me.lblNgay_sinh)
        Me.GroupThongTinCaNhan.Controls.Add(Me.lblGioi_tinh)
        Me.GroupThongTinCaNhan.Controls.Add(Me.txtBi_danh)
        Me.GroupThongTinCaNhan.Controls.Add(Me.Label7)
        Me.GroupThongTinCaNhan.Controls.Add(Me.lblNoi_sinh)
        Me.GroupThongTinCaNhan.Controls.Add(Me.cmbHuyen_noi_sinh)
        Me.GroupThongTinCaNhan.Controls.Add(Me.lblQue_quan)
        Me.GroupThongTinCaNhan.ForeColor = System.Drawing.Color.DarkRed
        Me.GroupThongTinCaNhan.Location = New System.Drawing.Point(4, 0)
        Me.GroupThongTinCaNhan.Name = "GroupThongTinCaNhan"
        Me.GroupThongTinCaNhan.Size = New System.Drawing.Size(1175, 202)
        Me.GroupThongTinCaNhan.TabIndex = 0
        Me.GroupThongTinCaNhan.TabStop = False
        Me.GroupThongTinCaNhan.Text = "Thông tin cá nhân"
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(839, 168)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(56, 23)
        Me.Label45.TabIndex = 352
        Me.Label45.Text = "Huyện:"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(456, 168)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(56, 23)
        Me.Label46.TabIndex = 351
        Me.Label46.Text = "Tỉnh:"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTinh_noi_o
        '
        Me.cmbTinh_noi_o.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbTinh_noi_o.DropDownWidth = 250
        Me.cmbTinh_noi_o.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbTinh_noi_o.ForeColor = System.Drawing.Color.Navy
        Me.cmbTinh_noi_o.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbTinh_noi_o.Location = New System.Drawing.Point(518, 167)
        Me.cmbTinh_noi_o.MaxDropDownItems = 9
        Me.cmbTinh_noi_o.Name = "cmbTinh_noi_o"
        Me.cmbTinh_noi_o.Size = New System.Drawing.Size(255, 24)
        Me.cmbTinh_noi_o.TabIndex = 17
        '
        'cmbHuyen_noi_o
        '
        Me.cmbHuyen_noi_o.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbHuyen_noi_o.DropDownWidth = 200
        Me.cmbHuyen_noi_o.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbHuyen_noi_o.ForeColor = System.Drawing.Color.Navy
        Me.cmbHuyen_noi_o.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbHuyen_noi_o.Location = New System.Drawing.Point(913, 167)
        Me.cmbHuyen_noi_o.MaxDropDownItems = 9
        Me.cmbHuyen_noi_o.Name = "cmbHuyen_noi_o"
        Me.cmbHuyen_noi_o.Size = New System.Drawing.Size(246, 24)
        Me.cmbHuyen_noi_o.TabIndex = 18
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label43.ForeColor = System.Drawing.Color.Black
        Me.Label43.Location = New System.Drawing.Point(839, 139)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(56, 23)
        Me.Label43.TabIndex = 348
        Me.Label43.Text = "Huyện:"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Location = New System.Drawing.Point(456, 139)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(56, 23)
        Me.Label44.TabIndex = 347
        Me.Label44.Text = "Tỉnh:"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTinh_thuong_tru
        '
        Me.cmbTinh_thuong_tru.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbTinh_thuong_tru.DropDownWidth = 250
        Me.cmbTinh_thuong_tru.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbTinh_thuong_tru.ForeColor = System.Drawing.Color.Navy
        Me.cmbTinh_thuong_tru.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbTinh_thuong_tru.Location = New System.Drawing.Point(518, 138)
        Me.cmbTinh_thuong_tru.MaxDropDownItems = 9
        Me.cmbTinh_thuong_tru.Name = "cmbTinh_thuong_tru"
        Me.cmbTinh_thuong_tru.Size = New System.Drawing.Size(255, 24)
        Me.cmbTinh_thuong_tru.TabIndex = 14
        '
        'cmbHuyen_thuong_tru
        '
        Me.cmbHuyen_thuong_tru.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbHuyen_thuong_tru.DropDownWidth = 200
        Me.cmbHuyen_thuong_tru.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbHuyen_thuong_tru.ForeColor = System.Drawing.Color.Navy
        Me.cmbHuyen_thuong_tru.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbHuyen_thuong_tru.Location = New System.Drawing.Point(913, 138)
        Me.cmbHuyen_thuong_tru.MaxDropDownItems = 9
        Me.cmbHuyen_thuong_tru.Name = "cmbHuyen_thuong_tru"
        Me.cmbHuyen_thuong_tru.Size = New System.Drawing.Size(246, 24)
        Me.cmbHuyen_thuong_tru.TabIndex = 15
        '
        'btnTao_ma_can_bo
        '
        Me.btnTao_ma_can_bo.Image = My.Resources.Resources.Import
        Me.btnTao_ma_can_bo.Location = New System.Drawing.Point(298, 19)
        Me.btnTao_ma_can_bo.Name = "btnTao_ma_can_bo"
        Me.btnTao_ma_can_bo.Size = New System.Drawing.Size(41, 23)
        Me.btnTao_ma_can_bo.TabIndex = 1
        Me.btnTao_ma_can_bo.UseVisualStyleBackColor = True
        '
        'txtDia_chi_noi_o
        '
        Me.txtDia_chi_noi_o.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDia_chi_noi_o.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtDia_chi_noi_o.ForeColor = System.Drawing.Color.Navy
        Me.txtDia_chi_noi_o.Location = New System.Drawing.Point(102, 168)
        Me.txtDia_chi_noi_o.MaxLength = 1000
        Me.txtDia_chi_noi_o.Name = "txtDia_chi_noi_o"
        Me.txtDia_chi_noi_o.Size = New System.Drawing.Size(237, 23)
        Me.txtDia_chi_noi_o.TabIndex = 16
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(-4, 170)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 19)
        Me.Label5.TabIndex = 341
        Me.Label5.Text = "Nơi ở:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(839, 110)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 23)
        Me.Label3.TabIndex = 339
        Me.Label3.Text = "Huyện:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(458, 110)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 23)
        Me.Label4.TabIndex = 338
        Me.Label4.Text = "Tỉnh:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTinh_que_quan
        '
        Me.cmbTinh_que_quan.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbTinh_que_quan.DropDownWidth = 250
        Me.cmbTinh_que_quan.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbTinh_que_quan.ForeColor = System.Drawing.Color.Navy
        Me.cmbTinh_que_quan.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbTinh_que_quan.Location = New System.Drawing.Point(518, 109)
        Me.cmbTinh_que_quan.MaxDropDownItems = 9
        Me.cmbTinh_que_quan.Name = "cmbTinh_que_quan"
        Me.cmbTinh_que_quan.Size = New System.Drawing.Size(255, 24)
        Me.cmbTinh_que_quan.TabIndex = 11
        '
        'txtDia_chi_que_quan
        '
        Me.txtDia_chi_que_quan.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDia_chi_que_quan.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtDia_chi_que_quan.ForeColor = System.Drawing.Color.Navy
        Me.txtDia_chi_que_quan.Location = New System.Drawing.Point(102, 110)
        Me.txtDia_chi_que_quan.MaxLength = 1000
        Me.txtDia_chi_que_quan.Name = "txtDia_chi_que_quan"
        Me.txtDia_chi_que_quan.Size = New System.Drawing.Size(238, 23)
        Me.txtDia_chi_que_quan.TabIndex = 10
        '
        'cmbHuyen_que_quan
        '
        Me.cmbHuyen_que_quan.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbHuyen_que_quan.DropDownWidth = 200
        Me.cmbHuyen_que_quan.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbHuyen_que_quan.ForeColor = System.Drawing.Color.Navy
        Me.cmbHuyen_que_quan.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbHuyen_que_quan.Location = New System.Drawing.Point(913, 109)
        Me.cmbHuyen_que_quan.MaxDropDownItems = 9
        Me.cmbHuyen_que_quan.Name = "cmbHuyen_que_quan"
        Me.cmbHuyen_que_quan.Size = New System.Drawing.Size(246, 24)
        Me.cmbHuyen_que_quan.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(839, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 23)
        Me.Label2.TabIndex = 334
        Me.Label2.Text = "Huyện:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(458, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 23)
        Me.Label1.TabIndex = 333
        Me.Label1.Text = "Tỉnh:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTinh_noi_sinh
        '
        Me.cmbTinh_noi_sinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbTinh_noi_sinh.DropDownWidth = 250
        Me.cmbTinh_noi_sinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbTinh_noi_sinh.ForeColor = System.Drawing.Color.Navy
        Me.cmbTinh_noi_sinh.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbTinh_noi_sinh.Location = New System.Drawing.Point(517, 79)
        Me.cmbTinh_noi_sinh.MaxDropDownItems = 9
        Me.cmbTinh_noi_sinh.Name = "cmbTinh_noi_sinh"
        Me.cmbTinh_noi_sinh.Size = New System.Drawing.Size(255, 24)
        Me.cmbTinh_noi_sinh.TabIndex = 8
        '
        'txtDia_chi_noi_sinh
        '
        Me.txtDia_chi_noi_sinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDia_chi_noi_sinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtDia_chi_noi_sinh.ForeColor = System.Drawing.Color.Navy
        Me.txtDia_chi_noi_sinh.Location = New System.Drawing.Point(102, 80)
        Me.txtDia_chi_noi_sinh.MaxLength = 1000
        Me.txtDia_chi_noi_sinh.Name = "txtDia_chi_noi_sinh"
        Me.txtDia_chi_noi_sinh.Size = New System.Drawing.Size(237, 23)
        Me.txtDia_chi_noi_sinh.TabIndex = 7
        '
        'cmbGioi_tinh
        '
        Me.cmbGioi_tinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbGioi_tinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbGioi_tinh.ForeColor = System.Drawing.Color.Navy
        Me.cmbGioi_tinh.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbGioi_tinh.Items.AddRange(New Object() {"Nam", "Nữ"})
        Me.cmbGioi_tinh.Location = New System.Drawing.Point(517, 47)
        Me.cmbGioi_tinh.MaxDropDownItems = 9
        Me.cmbGioi_tinh.MaxLength = 30
        Me.cmbGioi_tinh.Name = "cmbGioi_tinh"
        Me.cmbGioi_tinh.Size = New System.Drawing.Size(183, 24)
        Me.cmbGioi_tinh.TabIndex = 5
        '
        'GroupThanhPhanGiaDinh
        '
        Me.GroupThanhPhanGiaDinh.Controls.Add(Me.Label25)
        Me.GroupThanhPhanGiaDinh.Controls.Add(Me.cmbTinh_trang_hon_nhan)
        Me.GroupThanhPhanGiaDinh.Controls.Add(Me.Label26)
        Me.GroupThanhPhanGiaDinh.Controls.Add(Me.cmbThanh_phan_ban_than)
        Me.GroupThanhPhanGiaDinh.Controls.Add(Me.cmbThanh_phan_gia_dinh)
        Me.GroupThanhPhanGiaDinh.Controls.Add(Me.Label27)
        Me.GroupThanhPhanGiaDinh.Controls.Add(Me.Label12)
        Me.GroupThanhPhanGiaDinh.Controls.Add(Me.cmbTon_giao)
        Me.GroupThanhPhanGiaDinh.Controls.Add(Me.lblDan_toc)
        Me.GroupThanhPhanGiaDinh.Controls.Add(Me.cmbDan_toc)
        Me.GroupThanhPhanGiaDinh.Controls.Add(Me.cmbQuoc_tich)
        Me.GroupThanhPhanGiaDinh.Controls.Add(Me.Label11)
        Me.GroupThanhPhanGiaDinh.ForeColor = System.Drawing.Color.DarkRed
        Me.GroupThanhPhanGiaDinh.Location = New System.Drawing.Point(4, 214)
        Me.GroupThanhPhanGiaDinh.Name = "GroupThanhPhanGiaDinh"
        Me.GroupThanhPhanGiaDinh.Size = New System.Drawing.Size(829, 114)
        Me.GroupThanhPhanGiaDinh.TabIndex = 1
        Me.GroupThanhPhanGiaDinh.TabStop = False
        Me.GroupThanhPhanGiaDinh.Text = "Thành phần bản thân"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(359, 23)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(153, 24)
        Me.Label25.TabIndex = 327
        Me.Label25.Text = "Tình trạng hôn nhân:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTinh_trang_hon_nhan
        '
        Me.cmbTinh_trang_hon_nhan.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbTinh_trang_hon_nhan.DropDownWidth = 200
        Me.cmbTinh_trang_hon_nhan.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbTinh_trang_hon_nhan.ForeColor = System.Drawing.Color.Navy
        Me.cmbTinh_trang_hon_nhan.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbTinh_trang_hon_nhan.Items.AddRange(New Object() {"Chưa có gia đình", "Đã kết hôn", "Đã ly dị"})
        Me.cmbTinh_trang_hon_nhan.Location = New System.Drawing.Point(517, 22)
        Me.cmbTinh_trang_hon_nhan.MaxDropDownItems = 9
        Me.cmbTinh_trang_hon_nhan.MaxLength = 30
        Me.cmbTinh_trang_hon_nhan.Name = "cmbTinh_trang_hon_nhan"
        Me.cmbTinh_trang_hon_nhan.Size = New System.Drawing.Size(256, 24)
        Me.cmbTinh_trang_hon_nhan.TabIndex = 1
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(359, 51)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(153, 24)
        Me.Label26.TabIndex = 324
        Me.Label26.Text = "Thành phần bản thân:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbThanh_phan_ban_than
        '
        Me.cmbThanh_phan_ban_than.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbThanh_phan_ban_than.DropDownWidth = 200
        Me.cmbThanh_phan_ban_than.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbThanh_phan_ban_than.ForeColor = System.Drawing.Color.Navy
        Me.cmbThanh_phan_ban_than.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbThanh_phan_ban_than.Items.AddRange(New Object() {"Công nhân", "Công chức", "Viên chức"})
        Me.cmbThanh_phan_ban_than.Location = New System.Drawing.Point(517, 50)
        Me.cmbThanh_phan_ban_than.MaxDropDownItems = 9
        Me.cmbThanh_phan_ban_than.MaxLength = 30
        Me.cmbThanh_phan_ban_than.Name = "cmbThanh_phan_ban_than"
        Me.cmbThanh_phan_ban_than.Size = New System.Drawing.Size(256, 24)
        Me.cmbThanh_phan_ban_than.TabIndex = 3
        '
        'cmbThanh_phan_gia_dinh
        '
        Me.cmbThanh_phan_gia_dinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbThanh_phan_gia_dinh.DropDownWidth = 200
        Me.cmbThanh_phan_gia_dinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbThanh_phan_gia_dinh.ForeColor = System.Drawing.Color.Navy
        Me.cmbThanh_phan_gia_dinh.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbThanh_phan_gia_dinh.Items.AddRange(New Object() {"Con thương binh", "Con liệt sĩ", "Người nhiễm chất độc da cam Dioxin"})
        Me.cmbThanh_phan_gia_dinh.Location = New System.Drawing.Point(517, 79)
        Me.cmbThanh_phan_gia_dinh.MaxDropDownItems = 9
        Me.cmbThanh_phan_gia_dinh.MaxLength = 30
        Me.cmbThanh_phan_gia_dinh.Name = "cmbThanh_phan_gia_dinh"
        Me.cmbThanh_phan_gia_dinh.Size = New System.Drawing.Size(256, 24)
        Me.cmbThanh_phan_gia_dinh.TabIndex = 5
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(359, 80)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(153, 24)
        Me.Label27.TabIndex = 325
        Me.Label27.Text = "Thành phần gia đình:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(16, 19)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 24)
        Me.Label12.TabIndex = 321
        Me.Label12.Text = "Tôn giáo:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTon_giao
        '
        Me.cmbTon_giao.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbTon_giao.DropDownWidth = 150
        Me.cmbTon_giao.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbTon_giao.ForeColor = System.Drawing.Color.Navy
        Me.cmbTon_giao.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbTon_giao.Items.AddRange(New Object() {"Thiên chúa giáo", "Phật giáo", "Không"})
        Me.cmbTon_giao.Location = New System.Drawing.Point(102, 19)
        Me.cmbTon_giao.MaxDropDownItems = 9
        Me.cmbTon_giao.MaxLength = 30
        Me.cmbTon_giao.Name = "cmbTon_giao"
        Me.cmbTon_giao.Size = New System.Drawing.Size(237, 24)
        Me.cmbTon_giao.TabIndex = 0
        '
        'GroupThongTinLienLac
        '
        Me.GroupThongTinLienLac.Controls.Add(Me.txtEmail)
        Me.GroupThongTinLienLac.Controls.Add(Me.Label30)
        Me.GroupThongTinLienLac.Controls.Add(Me.txtDien_thoai_di_dong)
        Me.GroupThongTinLienLac.Controls.Add(Me.Label28)
        Me.GroupThongTinLienLac.Controls.Add(Me.txtDien_thoai_co_quan)
        Me.GroupThongTinLienLac.Controls.Add(Me.Label23)
        Me.GroupThongTinLienLac.Controls.Add(Me.txtDien_thoai_nha_rieng)
        Me.GroupThongTinLienLac.Controls.Add(Me.Label15)
        Me.GroupThongTinLienLac.ForeColor = System.Drawing.Color.DarkRed
        Me.GroupThongTinLienLac.Location = New System.Drawing.Point(4, 333)
        Me.GroupThongTinLienLac.Name = "GroupThongTinLienLac"
        Me.GroupThongTinLienLac.Size = New System.Drawing.Size(1175, 53)
        Me.GroupThongTinLienLac.TabIndex = 3
        Me.GroupThongTinLienLac.TabStop = False
        Me.GroupThongTinLienLac.Text = "Thông tin liên lạc"
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtEmail.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtEmail.ForeColor = System.Drawing.Color.Navy
        Me.txtEmail.Location = New System.Drawing.Point(923, 19)
        Me.txtEmail.MaxLength = 1000
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(175, 23)
        Me.txtEmail.TabIndex = 3
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(874, 19)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(49, 23)
        Me.Label30.TabIndex = 345
        Me.Label30.Text = "Email:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDien_thoai_di_dong
        '
        Me.txtDien_thoai_di_dong.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDien_thoai_di_dong.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtDien_thoai_di_dong.ForeColor = System.Drawing.Color.Navy
        Me.txtDien_thoai_di_dong.Location = New System.Drawing.Point(102, 19)
        Me.txtDien_thoai_di_dong.MaxLength = 1000
        Me.txtDien_thoai_di_dong.Name = "txtDien_thoai_di_dong"
        Me.txtDien_thoai_di_dong.Size = New System.Drawing.Size(175, 23)
        Me.txtDien_thoai_di_dong.TabIndex = 0
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(7, 19)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(87, 23)
        Me.Label28.TabIndex = 341
        Me.Label28.Text = "ĐT di động:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDien_thoai_co_quan
        '
        Me.txtDien_thoai_co_quan.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDien_thoai_co_quan.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtDien_thoai_co_quan.ForeColor = System.Drawing.Color.Navy
        Me.txtDien_thoai_co_quan.Location = New System.Drawing.Point(662, 19)
        Me.txtDien_thoai_co_quan.MaxLength = 1000
        Me.txtDien_thoai_co_quan.Name = "txtDien_thoai_co_quan"
        Me.txtDien_thoai_co_quan.Size = New System.Drawing.Size(175, 23)
        Me.txtDien_thoai_co_quan.TabIndex = 2
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(586, 19)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(70, 23)
        Me.Label23.TabIndex = 339
        Me.Label23.Text = "Cơ quan:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDien_thoai_nha_rieng
        '
        Me.txtDien_thoai_nha_rieng.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDien_thoai_nha_rieng.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtDien_thoai_nha_rieng.ForeColor = System.Drawing.Color.Navy
        Me.txtDien_thoai_nha_rieng.Location = New System.Drawing.Point(362, 19)
        Me.txtDien_thoai_nha_rieng.MaxLength = 1000
        Me.txtDien_thoai_nha_rieng.Name = "txtDien_thoai_nha_rieng"
        Me.txtDien_thoai_nha_rieng.Size = New System.Drawing.Size(175, 23)
        Me.txtDien_thoai_nha_rieng.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(264, 19)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(98, 23)
        Me.Label15.TabIndex = 337
        Me.Label15.Text = "Nhà riêng:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupTaiKhoanBHXH
        '
        Me.GroupTaiKhoanBHXH.Controls.Add(Me.txtDon_vi_quan_ly_tcn)
        Me.GroupTaiKhoanBHXH.Controls.Add(Me.txtGhi_chu_bhxh)
        Me.GroupTaiKhoanBHXH.Controls.Add(Me.Label40)
        Me.GroupTaiKhoanBHXH.Controls.Add(Me.chkTham_gia_bhxh)
        Me.GroupTaiKhoanBHXH.Controls.Add(Me.chkCo_so_bhxh_khong)
        Me.GroupTaiKhoanBHXH.Controls.Add(Me.Label29)
        Me.GroupTaiKhoanBHXH.Controls.Add(Me.dtp_Ngay_cap_tcn)
        Me.GroupTaiKhoanBHXH.Controls.Add(Me.Label39)
        Me.GroupTaiKhoanBHXH.Controls.Add(Me.txtMa_so_tcn)
        Me.GroupTaiKhoanBHXH.Controls.Add(Me.Label38)
        Me.GroupTaiKhoanBHXH.Controls.Add(Me.dtpNgay_tham_gia_bhxh)
        Me.GroupTaiKhoanBHXH.Controls.Add(Me.Label37)
        Me.GroupTaiKhoanBHXH.Controls.Add(Me.txtNoi_cap_bhxh)
        Me.GroupTaiKhoanBHXH.Controls.Add(Me.Label36)
        Me.GroupTaiKhoanBHXH.Controls.Add(Me.dtpNgay_cap_BHXH)
        Me.GroupTaiKhoanBHXH.Controls.Add(Me.Label35)
        Me.GroupTaiKhoanBHXH.Controls.Add(Me.txtSo_so_bhxh)
        Me.GroupTaiKhoanBHXH.Controls.Add(Me.Label34)
        Me.GroupTaiKhoanBHXH.Controls.Add(Me.txtChi_nhanh_ngan_hang)
        Me.GroupTaiKhoanBHXH.Controls.Add(Me.Label33)
        Me.GroupTaiKhoanBHXH.Controls.Add(Me.txtTen_ngan_hang)
        Me.GroupTaiKhoanBHXH.Controls.Add(Me.Label32)
        Me.GroupTaiKhoanBHXH.Controls.Add(Me.txtSo_tai_khoan_ngan_hang)
        Me.GroupTaiKhoanBHXH.Controls.Add(Me.Label31)
        Me.GroupTaiKhoanBHXH.ForeColor = System.Drawing.Color.DarkRed
        Me.GroupTaiKhoanBHXH.Location = New System.Drawing.Point(4, 388)
        Me.GroupTaiKhoanBHXH.Name = "GroupTaiKhoanBHXH"
        Me.GroupTaiKhoanBHXH.Size = New System.Drawing.Size(1175, 150)
        Me.GroupTaiKhoanBHXH.TabIndex = 4
        Me.GroupTaiKhoanBHXH.TabStop = False
        Me.GroupTaiKhoanBHXH.Text = "Tài khoản - Sổ BHXH"
        '
        'txtDon_vi_quan_ly_tcn
        '
        Me.txtDon_vi_quan_ly_tcn.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDon_vi_quan_ly_tcn.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtDon_vi_quan_ly_tcn.ForeColor = System.Drawing.Color.Navy
        Me.txtDon_vi_quan_ly_tcn.Location = New System.Drawing.Point(913, 107)
        Me.txtDon_vi_quan_ly_tcn.MaxLength = 1000
        Me.txtDon_vi_quan_ly_tcn.Name = "txtDon_vi_quan_ly_tcn"
        Me.txtDon_vi_quan_ly_tcn.Size = New System.Drawing.Size(245, 23)
        Me.txtDon_vi_quan_ly_tcn.TabIndex = 12
        '
        'txtGhi_chu_bhxh
        '
        Me.txtGhi_chu_bhxh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtGhi_chu_bhxh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtGhi_chu_bhxh.ForeColor = System.Drawing.Color.Navy
        Me.txtGhi_chu_bhxh.Location = New System.Drawing.Point(913, 76)
        Me.txtGhi_chu_bhxh.MaxLength = 1000
        Me.txtGhi_chu_bhxh.Name = "txtGhi_chu_bhxh"
        Me.txtGhi_chu_bhxh.Size = New System.Drawing.Size(245, 23)
        Me.txtGhi_chu_bhxh.TabIndex = 9
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(815, 76)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(92, 23)
        Me.Label40.TabIndex = 365
        Me.Label40.Text = "Ghi chú:"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkTham_gia_bhxh
        '
        Me.chkTham_gia_bhxh.AutoSize = True
        Me.chkTham_gia_bhxh.ForeColor = System.Drawing.Color.Black
        Me.chkTham_gia_bhxh.Location = New System.Drawing.Point(517, 77)
        Me.chkTham_gia_bhxh.Name = "chkTham_gia_bhxh"
        Me.chkTham_gia_bhxh.Size = New System.Drawing.Size(103, 20)
        Me.chkTham_gia_bhxh.TabIndex = 8
        Me.chkTham_gia_bhxh.Text = "Có tham gia"
        Me.chkTham_gia_bhxh.UseVisualStyleBackColor = True
        '
        'chkCo_so_bhxh_khong
        '
        Me.chkCo_so_bhxh_khong.AutoSize = True
        Me.chkCo_so_bhxh_khong.ForeColor = System.Drawing.Color.Black
        Me.chkCo_so_bhxh_khong.Location = New System.Drawing.Point(1028, 48)
        Me.chkCo_so_bhxh_khong.Name = "chkCo_so_bhxh_khong"
        Me.chkCo_so_bhxh_khong.Size = New System.Drawing.Size(142, 20)
        Me.chkCo_so_bhxh_khong.TabIndex = 6
        Me.chkCo_so_bhxh_khong.Text = "Có sổ hay không?"
        Me.chkCo_so_bhxh_khong.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(822, 106)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(85, 24)
        Me.Label29.TabIndex = 361
        Me.Label29.Text = "ĐV quản lý:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtp_Ngay_cap_tcn
        '
        Me.dtp_Ngay_cap_tcn.CalendarMonthBackground = System.Drawing.SystemColors.HighlightText
        Me.dtp_Ngay_cap_tcn.CalendarTrailingForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.dtp_Ngay_cap_tcn.Checked = False
        Me.dtp_Ngay_cap_tcn.CustomFormat = "dd/MM/yyyy"
        Me.dtp_Ngay_cap_tcn.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.dtp_Ngay_cap_tcn.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_Ngay_cap_tcn.Location = New System.Drawing.Point(517, 107)
        Me.dtp_Ngay_cap_tcn.Name = "dtp_Ngay_cap_tcn"
        Me.dtp_Ngay_cap_tcn.ShowCheckBox = True
        Me.dtp_Ngay_cap_tcn.Size = New System.Drawing.Size(109, 23)
        Me.dtp_Ngay_cap_tcn.TabIndex = 11
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(438, 107)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(73, 23)
        Me.Label39.TabIndex = 360
        Me.Label39.Text = "Ngày cấp:"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMa_so_tcn
        '
        Me.txtMa_so_tcn.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtMa_so_tcn.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtMa_so_tcn.ForeColor = System.Drawing.Color.Navy
        Me.txtMa_so_tcn.Location = New System.Drawing.Point(100, 107)
        Me.txtMa_so_tcn.MaxLength = 1000
        Me.txtMa_so_tcn.Name = "txtMa_so_tcn"
        Me.txtMa_so_tcn.Size = New System.Drawing.Size(240, 23)
        Me.txtMa_so_tcn.TabIndex = 10
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(4, 107)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(92, 23)
        Me.Label38.TabIndex = 357
        Me.Label38.Text = "MS Thuế CN:"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpNgay_tham_gia_bhxh
        '
        Me.dtpNgay_tham_gia_bhxh.CalendarMonthBackground = System.Drawing.SystemColors.HighlightText
        Me.dtpNgay_tham_gia_bhxh.CalendarTrailingForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.dtpNgay_tham_gia_bhxh.Checked = False
        Me.dtpNgay_tham_gia_bhxh.CustomFormat = "dd/MM/yyyy"
        Me.dtpNgay_tham_gia_bhxh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.dtpNgay_tham_gia_bhxh.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpNgay_tham_gia_bhxh.Location = New System.Drawing.Point(101, 76)
        Me.dtpNgay_tham_gia_bhxh.Name = "dtpNgay_tham_gia_bhxh"
        Me.dtpNgay_tham_gia_bhxh.ShowCheckBox = True
        Me.dtpNgay_tham_gia_bhxh.Size = New System.Drawing.Size(121, 23)
        Me.dtpNgay_tham_gia_bhxh.TabIndex = 7
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(-6, 76)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(102, 23)
        Me.Label37.TabIndex = 356
        Me.Label37.Text = "Ngày tham gia:"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNoi_cap_bhxh
        '
        Me.txtNoi_cap_bhxh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNoi_cap_bhxh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtNoi_cap_bhxh.ForeColor = System.Drawing.Color.Navy
        Me.txtNoi_cap_bhxh.Location = New System.Drawing.Point(517, 47)
        Me.txtNoi_cap_bhxh.MaxLength = 1000
        Me.txtNoi_cap_bhxh.Name = "txtNoi_cap_bhxh"
        Me.txtNoi_cap_bhxh.Size = New System.Drawing.Size(255, 23)
        Me.txtNoi_cap_bhxh.TabIndex = 4
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(446, 47)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(65, 23)
        Me.Label36.TabIndex = 353
        Me.Label36.Text = "Nơi cấp:"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpNgay_cap_BHXH
        '
        Me.dtpNgay_cap_BHXH.CalendarMonthBackground = System.Drawing.SystemColors.HighlightText
        Me.dtpNgay_cap_BHXH.CalendarTrailingForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.dtpNgay_cap_BHXH.Checked = False
        Me.dtpNgay_cap_BHXH.CustomFormat = "dd/MM/yyyy"
        Me.dtpNgay_cap_BHXH.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.dtpNgay_cap_BHXH.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpNgay_cap_BHXH.Location = New System.Drawing.Point(913, 47)
        Me.dtpNgay_cap_BHXH.Name = "dtpNgay_cap_BHXH"
        Me.dtpNgay_cap_BHXH.ShowCheckBox = True
        Me.dtpNgay_cap_BHXH.Size = New System.Drawing.Size(109, 23)
        Me.dtpNgay_cap_BHXH.TabIndex = 5
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(827, 47)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(80, 23)
        Me.Label35.TabIndex = 352
        Me.Label35.Text = "Ngày cấp:"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSo_so_bhxh
        '
        Me.txtSo_so_bhxh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSo_so_bhxh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtSo_so_bhxh.ForeColor = System.Drawing.Color.Navy
        Me.txtSo_so_bhxh.Location = New System.Drawing.Point(101, 47)
        Me.txtSo_so_bhxh.MaxLength = 1000
        Me.txtSo_so_bhxh.Name = "txtSo_so_bhxh"
        Me.txtSo_so_bhxh.Size = New System.Drawing.Size(238, 23)
        Me.txtSo_so_bhxh.TabIndex = 3
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(4, 47)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(92, 23)
        Me.Label34.TabIndex = 349
        Me.Label34.Text = "Số sổ BHXH:"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtChi_nhanh_ngan_hang
        '
        Me.txtChi_nhanh_ngan_hang.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtChi_nhanh_ngan_hang.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtChi_nhanh_ngan_hang.ForeColor = System.Drawing.Color.Navy
        Me.txtChi_nhanh_ngan_hang.Location = New System.Drawing.Point(913, 19)
        Me.txtChi_nhanh_ngan_hang.MaxLength = 1000
        Me.txtChi_nhanh_ngan_hang.Name = "txtChi_nhanh_ngan_hang"
        Me.txtChi_nhanh_ngan_hang.Size = New System.Drawing.Size(245, 23)
        Me.txtChi_nhanh_ngan_hang.TabIndex = 2
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(828, 19)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(79, 23)
        Me.Label33.TabIndex = 347
        Me.Label33.Text = "Chi nhánh:"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTen_ngan_hang
        '
        Me.txtTen_ngan_hang.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTen_ngan_hang.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtTen_ngan_hang.ForeColor = System.Drawing.Color.Navy
        Me.txtTen_ngan_hang.Location = New System.Drawing.Point(517, 19)
        Me.txtTen_ngan_hang.MaxLength = 1000
        Me.txtTen_ngan_hang.Name = "txtTen_ngan_hang"
        Me.txtTen_ngan_hang.Size = New System.Drawing.Size(255, 23)
        Me.txtTen_ngan_hang.TabIndex = 1
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(429, 19)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(82, 23)
        Me.Label32.TabIndex = 345
        Me.Label32.Text = "Ngân hàng:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSo_tai_khoan_ngan_hang
        '
        Me.txtSo_tai_khoan_ngan_hang.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSo_tai_khoan_ngan_hang.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtSo_tai_khoan_ngan_hang.ForeColor = System.Drawing.Color.Navy
        Me.txtSo_tai_khoan_ngan_hang.Location = New System.Drawing.Point(102, 19)
        Me.txtSo_tai_khoan_ngan_hang.MaxLength = 1000
        Me.txtSo_tai_khoan_ngan_hang.Name = "txtSo_tai_khoan_ngan_hang"
        Me.txtSo_tai_khoan_ngan_hang.Size = New System.Drawing.Size(237, 23)
        Me.txtSo_tai_khoan_ngan_hang.TabIndex = 0
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(4, 19)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(92, 23)
        Me.Label31.TabIndex = 343
        Me.Label31.Text = "Số tài khoản:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtSo_cmnd)
        Me.GroupBox5.Controls.Add(Me.Label170)
        Me.GroupBox5.Controls.Add(Me.Label171)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.dtpNgay_cap_cmnd)
        Me.GroupBox5.Controls.Add(Me.txtNoi_cap_cmnd)
        Me.GroupBox5.ForeColor = System.Drawing.Color.DarkRed
        Me.GroupBox5.Location = New System.Drawing.Point(839, 214)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(340, 114)
        Me.GroupBox5.TabIndex = 2
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Chứng minh nhân dân"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Right
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdDelete})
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
        'cmdDelete
        '
        Me.cmdDelete.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdDelete.Image = My.Resources.Resources.Delete
        Me.cmdDelete.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(21, 52)
        Me.cmdDelete.Text = "Xóa"
        Me.cmdDelete.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdDelete.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        Me.cmdDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'picAnh
        '
        Me.picAnh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picAnh.Image = My.Resources.Resources.user_blue_big
        Me.picAnh.Location = New System.Drawing.Point(1185, 3)
        Me.picAnh.Name = "picAnh"
        Me.picAnh.Size = New System.Drawing.Size(88, 115)
        Me.picAnh.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picAnh.TabIndex = 365
        Me.picAnh.TabStop = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'ThongTinChinh
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.picAnh)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupTaiKhoanBHXH)
        Me.Controls.Add(Me.GroupThongTinLienLac)
        Me.Controls.Add(Me.GroupThanhPhanGiaDinh)
        Me.Controls.Add(Me.GroupThongTinCaNhan)
        Me.Controls.Add(Me.lblKhoa_hoc_nhap_hoc)
        Me.Controls.Add(Me.lblID_Khoa_nhap_hoc)
        Me.Controls.Add(Me.lblhe_nhap_hoc)
        Me.Controls.Add(Me.lblID_he_nhap_hoc)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "ThongTinChinh"
        Me.Size = New System.Drawing.Size(1300, 820)
        Me.GroupThongTinCaNhan.ResumeLayout(False)
        Me.GroupThongTinCaNhan.PerformLayout()
        Me.GroupThanhPhanGiaDinh.ResumeLayout(False)
        Me.GroupThongTinLienLac.ResumeLayout(False)
        Me.GroupThongTinLienLac.PerformLayout()
        Me.GroupTaiKhoanBHXH.ResumeLayout(False)
        Me.GroupTaiKhoanBHXH.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.picAnh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtHo_ten As System.Windows.Forms.TextBox
    Friend WithEvents txtMa_can_bo As System.Windows.Forms.TextBox
    Friend WithEvents lblDia_chi As System.Windows.Forms.Label
    Friend WithEvents lblMa_sv As System.Windows.Forms.Label
    Friend WithEvents txtDia_chi_thuong_tru As System.Windows.Forms.TextBox
    Friend WithEvents cmbQuoc_tich As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblDan_toc As System.Windows.Forms.Label
    Public WithEvents dtpNgay_sinh As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblGioi_tinh As System.Windows.Forms.Label
    Friend WithEvents lblNoi_sinh As System.Windows.Forms.Label
    Friend WithEvents lblNgay_sinh As System.Windows.Forms.Label
    Friend WithEvents cmbHuyen_noi_sinh As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDan_toc As System.Windows.Forms.ComboBox
    Friend WithEvents txtBi_danh As System.Windows.Forms.TextBox
    Friend WithEvents txtTen_goi_khac As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblKhoa_hoc_nhap_hoc As System.Windows.Forms.Label
    Friend WithEvents lblID_Khoa_nhap_hoc As System.Windows.Forms.Label
    Friend WithEvents lblhe_nhap_hoc As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblID_he_nhap_hoc As System.Windows.Forms.Label
    Friend WithEvents txtNoi_cap_cmnd As System.Windows.Forms.TextBox
    Public WithEvents dtpNgay_cap_cmnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtSo_cmnd As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label171 As System.Windows.Forms.Label
    Friend WithEvents lblQue_quan As System.Windows.Forms.Label
    Friend WithEvents Label170 As System.Windows.Forms.Label
    Friend WithEvents lblHo_ten As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupThongTinCaNhan As System.Windows.Forms.GroupBox
    Friend WithEvents cmbGioi_tinh As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbTinh_que_quan As System.Windows.Forms.ComboBox
    Friend WithEvents txtDia_chi_que_quan As System.Windows.Forms.TextBox
    Friend WithEvents cmbHuyen_que_quan As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbTinh_noi_sinh As System.Windows.Forms.ComboBox
    Friend WithEvents txtDia_chi_noi_sinh As System.Windows.Forms.TextBox
    Friend WithEvents txtDia_chi_noi_o As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupThanhPhanGiaDinh As System.Windows.Forms.GroupBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents cmbTinh_trang_hon_nhan As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cmbThanh_phan_ban_than As System.Windows.Forms.ComboBox
    Friend WithEvents cmbThanh_phan_gia_dinh As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbTon_giao As System.Windows.Forms.ComboBox
    Friend WithEvents GroupThongTinLienLac As System.Windows.Forms.GroupBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtDien_thoai_di_dong As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtDien_thoai_co_quan As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtDien_thoai_nha_rieng As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupTaiKhoanBHXH As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Public WithEvents dtp_Ngay_cap_tcn As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtMa_so_tcn As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Public WithEvents dtpNgay_tham_gia_bhxh As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtNoi_cap_bhxh As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Public WithEvents dtpNgay_cap_BHXH As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtSo_so_bhxh As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtChi_nhanh_ngan_hang As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtTen_ngan_hang As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtSo_tai_khoan_ngan_hang As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtGhi_chu_bhxh As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents chkTham_gia_bhxh As System.Windows.Forms.CheckBox
    Friend WithEvents chkCo_so_bhxh_khong As System.Windows.Forms.CheckBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents btnTao_ma_can_bo As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Public WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents picAnh As System.Windows.Forms.PictureBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents cmbTinh_noi_o As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHuyen_noi_o As System.Windows.Forms.ComboBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents cmbTinh_thuong_tru As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHuyen_thuong_tru As System.Windows.Forms.ComboBox
    Friend WithEvents txtDon_vi_quan_ly_tcn As System.Windows.Forms.TextBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents dlgOpenFile As System.Windows.Forms.OpenFileDialog
    Public WithEvents cmdDelete As System.Windows.Forms.ToolStripButton

End Class

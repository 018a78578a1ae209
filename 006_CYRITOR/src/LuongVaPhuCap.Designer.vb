Partial Class LuongVaPhuCap
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GroupLuongPhuCapHienTai = New System.Windows.Forms.GroupBox
        Me.chkPhuCapUuDai = New System.Windows.Forms.CheckBox
        Me.txtGhi_chu_luong_hien_tai = New System.Windows.Forms.TextBox
        Me.txtTien_phu_cap = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.dtpNgay_huong_phu_cap = New System.Windows.Forms.DateTimePicker
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.btnXoaPhuCap = New System.Windows.Forms.Button
        Me.btnThemPhuCap = New System.Windows.Forms.Button
        Me.txtPhan_tram_huong_phu_cap = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtHe_so_phu_cap = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbLoai_phu_cap = New System.Windows.Forms.ComboBox
        Me.cmbNgach_luong = New System.Windows.Forms.ComboBox
        Me.grdViewPhuCap = New System.Windows.Forms.DataGridView
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Ngay_huong_phu_cap = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_phu_cap = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.He_so_phu_cap = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Phan_tram_huong_phu_cap = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.So_tien_phu_cap = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.txtTien_luong = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtLuong_co_ban = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtHe_so_luong = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbBac_luong = New System.Windows.Forms.ComboBox
        Me.dtpNgay_huong_luong = New System.Windows.Forms.DateTimePicker
        Me.Label29 = New System.Windows.Forms.Label
        Me.dtpNgay_xet_luong_lan_sau = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtHe_so_chenh_lech_luong = New System.Windows.Forms.TextBox
        Me.txtPhan_tram_vuot_khung = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtPhan_tram_huong_luong = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.LuongPhuCapHienTai = New System.Windows.Forms.ToolStrip
        Me.cmbSaveLuongPhuCapHienTai = New System.Windows.Forms.ToolStripButton
        Me.GroupLuongQuaTrinh = New System.Windows.Forms.GroupBox
        Me.txtGhi_chu_luong_qua_trinh = New System.Windows.Forms.TextBox
        Me.txtPhan_tram_huong_luong_qua_trinh = New System.Windows.Forms.TextBox
        Me.txtSo_tien_luong_qua_trinh = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtPhan_tram_vuot_khung_qua_trinh = New System.Windows.Forms.TextBox
        Me.txtHe_so_luong_qua_trinh = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.cmbNgach_luong_qua_trinh = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.cmbBac_luong_qua_trinh = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.dtpDen_ngay_luong_qua_trinh = New System.Windows.Forms.DateTimePicker
        Me.Label14 = New System.Windows.Forms.Label
        Me.btnXoaLuongQuaTrinh = New System.Windows.Forms.Button
        Me.btnThemLuongQuaTrinh = New System.Windows.Forms.Button
        Me.dtpTu_ngay_luong_qua_trinh = New System.Windows.Forms.DateTimePicker
        Me.Label13 = New System.Windows.Forms.Label
        Me.grdViewLuongQuaTrinh = New System.Windows.Forms.DataGridView
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Tu_ngay_luong_qua_trinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Den_ngay_luong_qua_trinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_ngach_luong_qua_trinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Bac_luong_qua_trinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.He_so_luong_qua_trinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Phan_tram_vuot_khung_qua_trinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.So_tien_luong_qua_trinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ghi_chu_luong_qua_trinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupPhuCapQuaTrinh = New System.Windows.Forms.GroupBox
        Me.txtGhi_chu_phu_cap_qua_trinh = New System.Windows.Forms.TextBox
        Me.grdViewPhuCapQuaTrinh = New System.Windows.Forms.DataGridView
        Me.DataGridViewCheckBoxColumn3 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Tu_ngay_phu_cap_qua_trinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Den_ngay_phu_cap_qua_trinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_loai_phu_cap_qua_trinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.He_so_phu_cap_qua_trinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Phan_tram_huong_phu_cap_qua_trinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Thanh_tien_phu_cap_qua_trinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ghi_chu_phu_cap_qua_trinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.txtThanh_tien_phu_cap_qua_trinh = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtPhan_tram_phu_cap_qua_trinh = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtHe_so_phu_cap_qua_trinh = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.cmbLoai_phu_cap_qua_trinh = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.dtpDen_ngay_phu_cap_qua_trinh = New System.Windows.Forms.DateTimePicker
        Me.Label19 = New System.Windows.Forms.Label
        Me.dtpTu_ngay_phu_cap_qua_trinh = New System.Windows.Forms.DateTimePicker
        Me.Label20 = New System.Windows.Forms.Label
        Me.btnXoaPhuCapQuaTrinh = New System.Windows.Forms.Button
        Me.btnThemPhuCapQuaTrinh = New System.Windows.Forms.Button
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.lblThong_tin_nhan_su = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabLuong = New System.Windows.Forms.TabPage
        Me.TabFileDinhKem = New System.Windows.Forms.TabPage
        Me.FileUploadDocument1 = New GarviLin.hrUniLibrary.FileUploadDocument
        Me.GroupLuongPhuCapHienTai.SuspendLayout()
        CType(Me.grdViewPhuCap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LuongPhuCapHienTai.SuspendLayout()
        Me.GroupLuongQuaTrinh.SuspendLayout()
        CType(Me.grdViewLuongQuaTrinh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPhuCapQuaTrinh.SuspendLayout()
        CType(Me.grdViewPhuCapQuaTrinh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabLuong.SuspendLayout()
        Me.TabFileDinhKem.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupLuongPhuCapHienTai
        '
        Me.GroupLuongPhuCapHienTai.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.chkPhuCapUuDai)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.txtGhi_chu_luong_hien_tai)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.txtTien_phu_cap)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.Label12)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.dtpNgay_huong_phu_cap)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.Label11)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.Label28)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.btnXoaPhuCap)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.btnThemPhuCap)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.txtPhan_tram_huong_phu_cap)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.Label7)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.txtHe_so_phu_cap)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.Label4)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.Label3)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.cmbLoai_phu_cap)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.cmbNgach_luong)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.grdViewPhuCap)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.txtTien_luong)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.Label10)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.txtLuong_co_ban)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.Label9)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.txtHe_so_luong)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.Label8)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.Label6)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.cmbBac_luong)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.dtpNgay_huong_luong)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.Label29)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.dtpNgay_xet_luong_lan_sau)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.Label5)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.txtHe_so_chenh_lech_luong)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.txtPhan_tram_vuot_khung)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.Label32)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.txtPhan_tram_huong_luong)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.Label30)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.Label1)
        Me.GroupLuongPhuCapHienTai.Controls.Add(Me.Label2)
        Me.GroupLuongPhuCapHienTai.ForeColor = System.Drawing.Color.DarkRed
        Me.GroupLuongPhuCapHienTai.Location = New System.Drawing.Point(6, 6)
        Me.GroupLuongPhuCapHienTai.Name = "GroupLuongPhuCapHienTai"
        Me.GroupLuongPhuCapHienTai.Size = New System.Drawing.Size(1283, 233)
        Me.GroupLuongPhuCapHienTai.TabIndex = 0
        Me.GroupLuongPhuCapHienTai.TabStop = False
        Me.GroupLuongPhuCapHienTai.Text = "Lương và phụ cấp hiện tại"
        '
        'chkPhuCapUuDai
        '
        Me.chkPhuCapUuDai.AutoSize = True
        Me.chkPhuCapUuDai.ForeColor = System.Drawing.Color.Black
        Me.chkPhuCapUuDai.Location = New System.Drawing.Point(477, 75)
        Me.chkPhuCapUuDai.Name = "chkPhuCapUuDai"
        Me.chkPhuCapUuDai.Size = New System.Drawing.Size(207, 20)
        Me.chkPhuCapUuDai.TabIndex = 393
        Me.chkPhuCapUuDai.Text = "Được hưởng phụ cấp ưu đãi"
        Me.chkPhuCapUuDai.UseVisualStyleBackColor = True
        '
        'txtGhi_chu_luong_hien_tai
        '
        Me.txtGhi_chu_luong_hien_tai.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGhi_chu_luong_hien_tai.Location = New System.Drawing.Point(815, 74)
        Me.txtGhi_chu_luong_hien_tai.MaxLength = 200
        Me.txtGhi_chu_luong_hien_tai.Name = "txtGhi_chu_luong_hien_tai"
        Me.txtGhi_chu_luong_hien_tai.Size = New System.Drawing.Size(457, 23)
        Me.txtGhi_chu_luong_hien_tai.TabIndex = 9
        '
        'txtTien_phu_cap
        '
        Me.txtTien_phu_cap.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTien_phu_cap.Location = New System.Drawing.Point(140, 162)
        Me.txtTien_phu_cap.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtTien_phu_cap.MaxLength = 200
        Me.txtTien_phu_cap.Name = "txtTien_phu_cap"
        Me.txtTien_phu_cap.Size = New System.Drawing.Size(92, 23)
        Me.txtTien_phu_cap.TabIndex = 13
        Me.txtTien_phu_cap.Text = "0"
        Me.txtTien_phu_cap.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(-1, 165)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(135, 16)
        Me.Label12.TabIndex = 382
        Me.Label12.Text = "Thành tiền phụ cấp:"
        '
        'dtpNgay_huong_phu_cap
        '
        Me.dtpNgay_huong_phu_cap.Checked = False
        Me.dtpNgay_huong_phu_cap.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpNgay_huong_phu_cap.Location = New System.Drawing.Point(322, 162)
        Me.dtpNgay_huong_phu_cap.Name = "dtpNgay_huong_phu_cap"
        Me.dtpNgay_huong_phu_cap.ShowCheckBox = True
        Me.dtpNgay_huong_phu_cap.Size = New System.Drawing.Size(103, 23)
        Me.dtpNgay_huong_phu_cap.TabIndex = 14
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(234, 165)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(90, 16)
        Me.Label11.TabIndex = 380
        Me.Label11.Text = "Ngày hưởng:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(751, 77)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(61, 16)
        Me.Label28.TabIndex = 392
        Me.Label28.Text = "Ghi chú:"
        '
        'btnXoaPhuCap
        '
        Me.btnXoaPhuCap.Image = My.Resources.Resources.Delete
        Me.btnXoaPhuCap.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnXoaPhuCap.Location = New System.Drawing.Point(372, 131)
        Me.btnXoaPhuCap.Name = "btnXoaPhuCap"
        Me.btnXoaPhuCap.Size = New System.Drawing.Size(69, 24)
        Me.btnXoaPhuCap.TabIndex = 16
        Me.btnXoaPhuCap.Text = "Xóa"
        Me.btnXoaPhuCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnXoaPhuCap.UseVisualStyleBackColor = True
        '
        'btnThemPhuCap
        '
        Me.btnThemPhuCap.Image = My.Resources.Resources.Add
        Me.btnThemPhuCap.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnThemPhuCap.Location = New System.Drawing.Point(372, 102)
        Me.btnThemPhuCap.Name = "btnThemPhuCap"
        Me.btnThemPhuCap.Size = New System.Drawing.Size(69, 24)
        Me.btnThemPhuCap.TabIndex = 15
        Me.btnThemPhuCap.Text = "Lưu"
        Me.btnThemPhuCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnThemPhuCap.UseVisualStyleBackColor = True
        '
        'txtPhan_tram_huong_phu_cap
        '
        Me.txtPhan_tram_huong_phu_cap.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtPhan_tram_huong_phu_cap.Location = New System.Drawing.Point(278, 132)
        Me.txtPhan_tram_huong_phu_cap.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtPhan_tram_huong_phu_cap.MaxLength = 200
        Me.txtPhan_tram_huong_phu_cap.Name = "txtPhan_tram_huong_phu_cap"
        Me.txtPhan_tram_huong_phu_cap.Size = New System.Drawing.Size(88, 23)
        Me.txtPhan_tram_huong_phu_cap.TabIndex = 12
        Me.txtPhan_tram_huong_phu_cap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(202, 135)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 16)
        Me.Label7.TabIndex = 376
        Me.Label7.Text = "% hưởng:"
        '
        'txtHe_so_phu_cap
        '
        Me.txtHe_so_phu_cap.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtHe_so_phu_cap.Location = New System.Drawing.Point(140, 132)
        Me.txtHe_so_phu_cap.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtHe_so_phu_cap.MaxLength = 200
        Me.txtHe_so_phu_cap.Name = "txtHe_so_phu_cap"
        Me.txtHe_so_phu_cap.Size = New System.Drawing.Size(59, 23)
        Me.txtHe_so_phu_cap.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(31, 135)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(103, 16)
        Me.Label4.TabIndex = 374
        Me.Label4.Text = "Hệ số phụ cấp:"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(31, 102)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(103, 24)
        Me.Label3.TabIndex = 372
        Me.Label3.Text = "Loại phụ cấp:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbLoai_phu_cap
        '
        Me.cmbLoai_phu_cap.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbLoai_phu_cap.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbLoai_phu_cap.ForeColor = System.Drawing.Color.Navy
        Me.cmbLoai_phu_cap.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbLoai_phu_cap.Items.AddRange(New Object() {"Phụ cấp thâm niên", "Phụ cấp khu vực", "Phụ cấp trách nhiệm", "Phụ cấp khác"})
        Me.cmbLoai_phu_cap.Location = New System.Drawing.Point(140, 102)
        Me.cmbLoai_phu_cap.MaxDropDownItems = 9
        Me.cmbLoai_phu_cap.MaxLength = 30
        Me.cmbLoai_phu_cap.Name = "cmbLoai_phu_cap"
        Me.cmbLoai_phu_cap.Size = New System.Drawing.Size(226, 24)
        Me.cmbLoai_phu_cap.TabIndex = 10
        '
        'cmbNgach_luong
        '
        Me.cmbNgach_luong.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbNgach_luong.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbNgach_luong.ForeColor = System.Drawing.Color.Navy
        Me.cmbNgach_luong.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbNgach_luong.Items.AddRange(New Object() {"Chuyên viên cao cấp", "Kỹ sư cao cấp", "Chuyên viên chính", "Kỹ sư chính", "PGS Giảng viên chính"})
        Me.cmbNgach_luong.Location = New System.Drawing.Point(140, 17)
        Me.cmbNgach_luong.MaxDropDownItems = 9
        Me.cmbNgach_luong.MaxLength = 30
        Me.cmbNgach_luong.Name = "cmbNgach_luong"
        Me.cmbNgach_luong.Size = New System.Drawing.Size(171, 24)
        Me.cmbNgach_luong.TabIndex = 0
        '
        'grdViewPhuCap
        '
        Me.grdViewPhuCap.AllowUserToAddRows = False
        Me.grdViewPhuCap.AllowUserToDeleteRows = False
        Me.grdViewPhuCap.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewPhuCap.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewPhuCap.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.grdViewPhuCap.ColumnHeadersHeight = 25
        Me.grdViewPhuCap.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.Ngay_huong_phu_cap, Me.Ten_phu_cap, Me.He_so_phu_cap, Me.Phan_tram_huong_phu_cap, Me.So_tien_phu_cap})
        Me.grdViewPhuCap.Location = New System.Drawing.Point(445, 102)
        Me.grdViewPhuCap.Name = "grdViewPhuCap"
        Me.grdViewPhuCap.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewPhuCap.RowHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.grdViewPhuCap.RowHeadersWidth = 25
        Me.grdViewPhuCap.Size = New System.Drawing.Size(828, 125)
        Me.grdViewPhuCap.TabIndex = 269
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.DataPropertyName = "Chon"
        Me.DataGridViewCheckBoxColumn1.FalseValue = "0"
        Me.DataGridViewCheckBoxColumn1.Frozen = True
        Me.DataGridViewCheckBoxColumn1.HeaderText = "Chọn"
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn1.TrueValue = "1"
        Me.DataGridViewCheckBoxColumn1.Width = 45
        '
        'Ngay_huong_phu_cap
        '
        Me.Ngay_huong_phu_cap.DataPropertyName = "Ngay_huong_phu_cap"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle23.Format = "dd/MM/yyyy"
        Me.Ngay_huong_phu_cap.DefaultCellStyle = DataGridViewCellStyle23
        Me.Ngay_huong_phu_cap.Frozen = True
        Me.Ngay_huong_phu_cap.HeaderText = "Ngày hưởng"
        Me.Ngay_huong_phu_cap.MinimumWidth = 100
        Me.Ngay_huong_phu_cap.Name = "Ngay_huong_phu_cap"
        '
        'Ten_phu_cap
        '
        Me.Ten_phu_cap.DataPropertyName = "Ten_phu_cap"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ten_phu_cap.DefaultCellStyle = DataGridViewCellStyle24
        Me.Ten_phu_cap.Frozen = True
        Me.Ten_phu_cap.HeaderText = "Loại phụ cấp"
        Me.Ten_phu_cap.MinimumWidth = 160
        Me.Ten_phu_cap.Name = "Ten_phu_cap"
        Me.Ten_phu_cap.Width = 160
        '
        'He_so_phu_cap
        '
        Me.He_so_phu_cap.DataPropertyName = "He_so_phu_cap"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.He_so_phu_cap.DefaultCellStyle = DataGridViewCellStyle25
        Me.He_so_phu_cap.Frozen = True
        Me.He_so_phu_cap.HeaderText = "H.số"
        Me.He_so_phu_cap.MinimumWidth = 80
        Me.He_so_phu_cap.Name = "He_so_phu_cap"
        Me.He_so_phu_cap.Width = 80
        '
        'Phan_tram_huong_phu_cap
        '
        Me.Phan_tram_huong_phu_cap.DataPropertyName = "Phan_tram_huong_phu_cap"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Phan_tram_huong_phu_cap.DefaultCellStyle = DataGridViewCellStyle26
        Me.Phan_tram_huong_phu_cap.Frozen = True
        Me.Phan_tram_huong_phu_cap.HeaderText = "%"
        Me.Phan_tram_huong_phu_cap.MinimumWidth = 50
        Me.Phan_tram_huong_phu_cap.Name = "Phan_tram_huong_phu_cap"
        Me.Phan_tram_huong_phu_cap.Width = 50
        '
        'So_tien_phu_cap
        '
        Me.So_tien_phu_cap.DataPropertyName = "So_tien_phu_cap"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle27.Format = "###,###"
        Me.So_tien_phu_cap.DefaultCellStyle = DataGridViewCellStyle27
        Me.So_tien_phu_cap.Frozen = True
        Me.So_tien_phu_cap.HeaderText = "Thành tiền"
        Me.So_tien_phu_cap.MinimumWidth = 120
        Me.So_tien_phu_cap.Name = "So_tien_phu_cap"
        Me.So_tien_phu_cap.Width = 120
        '
        'txtTien_luong
        '
        Me.txtTien_luong.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTien_luong.Enabled = False
        Me.txtTien_luong.Location = New System.Drawing.Point(815, 46)
        Me.txtTien_luong.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtTien_luong.MaxLength = 200
        Me.txtTien_luong.Name = "txtTien_luong"
        Me.txtTien_luong.Size = New System.Drawing.Size(123, 23)
        Me.txtTien_luong.TabIndex = 7
        Me.txtTien_luong.Text = "0"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(691, 49)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(121, 16)
        Me.Label10.TabIndex = 370
        Me.Label10.Text = "Thành tiền lương:"
        '
        'txtLuong_co_ban
        '
        Me.txtLuong_co_ban.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtLuong_co_ban.Enabled = False
        Me.txtLuong_co_ban.Location = New System.Drawing.Point(566, 46)
        Me.txtLuong_co_ban.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtLuong_co_ban.MaxLength = 200
        Me.txtLuong_co_ban.Name = "txtLuong_co_ban"
        Me.txtLuong_co_ban.ReadOnly = True
        Me.txtLuong_co_ban.Size = New System.Drawing.Size(121, 23)
        Me.txtLuong_co_ban.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(459, 49)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(102, 16)
        Me.Label9.TabIndex = 368
        Me.Label9.Text = "Lương cơ bản:"
        '
        'txtHe_so_luong
        '
        Me.txtHe_so_luong.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtHe_so_luong.Enabled = False
        Me.txtHe_so_luong.Location = New System.Drawing.Point(386, 46)
        Me.txtHe_so_luong.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtHe_so_luong.MaxLength = 200
        Me.txtHe_so_luong.Name = "txtHe_so_luong"
        Me.txtHe_so_luong.ReadOnly = True
        Me.txtHe_so_luong.Size = New System.Drawing.Size(68, 23)
        Me.txtHe_so_luong.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(291, 49)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(89, 16)
        Me.Label8.TabIndex = 366
        Me.Label8.Text = "Hệ số lương:"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(339, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 24)
        Me.Label6.TabIndex = 364
        Me.Label6.Text = "Bậc:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbBac_luong
        '
        Me.cmbBac_luong.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbBac_luong.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbBac_luong.ForeColor = System.Drawing.Color.Navy
        Me.cmbBac_luong.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbBac_luong.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7"})
        Me.cmbBac_luong.Location = New System.Drawing.Point(386, 18)
        Me.cmbBac_luong.MaxDropDownItems = 9
        Me.cmbBac_luong.MaxLength = 30
        Me.cmbBac_luong.Name = "cmbBac_luong"
        Me.cmbBac_luong.Size = New System.Drawing.Size(68, 24)
        Me.cmbBac_luong.TabIndex = 1
        '
        'dtpNgay_huong_luong
        '
        Me.dtpNgay_huong_luong.Checked = False
        Me.dtpNgay_huong_luong.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpNgay_huong_luong.Location = New System.Drawing.Point(566, 18)
        Me.dtpNgay_huong_luong.Name = "dtpNgay_huong_luong"
        Me.dtpNgay_huong_luong.ShowCheckBox = True
        Me.dtpNgay_huong_luong.Size = New System.Drawing.Size(121, 23)
        Me.dtpNgay_huong_luong.TabIndex = 2
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(9, 17)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(125, 24)
        Me.Label29.TabIndex = 362
        Me.Label29.Text = "Ngạch:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpNgay_xet_luong_lan_sau
        '
        Me.dtpNgay_xet_luong_lan_sau.Checked = False
        Me.dtpNgay_xet_luong_lan_sau.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpNgay_xet_luong_lan_sau.Location = New System.Drawing.Point(815, 18)
        Me.dtpNgay_xet_luong_lan_sau.Name = "dtpNgay_xet_luong_lan_sau"
        Me.dtpNgay_xet_luong_lan_sau.ShowCheckBox = True
        Me.dtpNgay_xet_luong_lan_sau.Size = New System.Drawing.Size(123, 23)
        Me.dtpNgay_xet_luong_lan_sau.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(471, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 16)
        Me.Label5.TabIndex = 97
        Me.Label5.Text = "Ngày hưởng:"
        '
        'txtHe_so_chenh_lech_luong
        '
        Me.txtHe_so_chenh_lech_luong.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtHe_so_chenh_lech_luong.Location = New System.Drawing.Point(386, 74)
        Me.txtHe_so_chenh_lech_luong.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtHe_so_chenh_lech_luong.MaxLength = 200
        Me.txtHe_so_chenh_lech_luong.Name = "txtHe_so_chenh_lech_luong"
        Me.txtHe_so_chenh_lech_luong.Size = New System.Drawing.Size(68, 23)
        Me.txtHe_so_chenh_lech_luong.TabIndex = 8
        Me.txtHe_so_chenh_lech_luong.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPhan_tram_vuot_khung
        '
        Me.txtPhan_tram_vuot_khung.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtPhan_tram_vuot_khung.Location = New System.Drawing.Point(140, 74)
        Me.txtPhan_tram_vuot_khung.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtPhan_tram_vuot_khung.MaxLength = 200
        Me.txtPhan_tram_vuot_khung.Name = "txtPhan_tram_vuot_khung"
        Me.txtPhan_tram_vuot_khung.Size = New System.Drawing.Size(59, 23)
        Me.txtPhan_tram_vuot_khung.TabIndex = 8
        Me.txtPhan_tram_vuot_khung.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(218, 77)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(162, 16)
        Me.Label32.TabIndex = 99
        Me.Label32.Text = "Hệ số chênh lệch lương:"
        '
        'txtPhan_tram_huong_luong
        '
        Me.txtPhan_tram_huong_luong.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtPhan_tram_huong_luong.Location = New System.Drawing.Point(140, 46)
        Me.txtPhan_tram_huong_luong.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtPhan_tram_huong_luong.MaxLength = 200
        Me.txtPhan_tram_huong_luong.Name = "txtPhan_tram_huong_luong"
        Me.txtPhan_tram_huong_luong.Size = New System.Drawing.Size(59, 23)
        Me.txtPhan_tram_huong_luong.TabIndex = 4
        Me.txtPhan_tram_huong_luong.Text = "100"
        Me.txtPhan_tram_huong_luong.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(34, 77)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(100, 16)
        Me.Label30.TabIndex = 99
        Me.Label30.Text = "% vượt khung:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(696, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 16)
        Me.Label1.TabIndex = 98
        Me.Label1.Text = "Ngày xét lần sau:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(11, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(123, 16)
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "Phần trăm hưởng:"
        '
        'LuongPhuCapHienTai
        '
        Me.LuongPhuCapHienTai.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.LuongPhuCapHienTai.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.LuongPhuCapHienTai.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LuongPhuCapHienTai.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmbSaveLuongPhuCapHienTai})
        Me.LuongPhuCapHienTai.Location = New System.Drawing.Point(0, 0)
        Me.LuongPhuCapHienTai.Name = "LuongPhuCapHienTai"
        Me.LuongPhuCapHienTai.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.LuongPhuCapHienTai.Size = New System.Drawing.Size(1300, 27)
        Me.LuongPhuCapHienTai.TabIndex = 265
        Me.LuongPhuCapHienTai.Text = "ToolStrip1"
        '
        'cmbSaveLuongPhuCapHienTai
        '
        Me.cmbSaveLuongPhuCapHienTai.Image = My.Resources.Resources.Save
        Me.cmbSaveLuongPhuCapHienTai.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmbSaveLuongPhuCapHienTai.Name = "cmbSaveLuongPhuCapHienTai"
        Me.cmbSaveLuongPhuCapHienTai.Size = New System.Drawing.Size(207, 24)
        Me.cmbSaveLuongPhuCapHienTai.Text = "Lưu lương, phụ cấp hiện tại"
        '
        'GroupLuongQuaTrinh
        '
        Me.GroupLuongQuaTrinh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupLuongQuaTrinh.Controls.Add(Me.txtGhi_chu_luong_qua_trinh)
        Me.GroupLuongQuaTrinh.Controls.Add(Me.txtPhan_tram_huong_luong_qua_trinh)
        Me.GroupLuongQuaTrinh.Controls.Add(Me.txtSo_tien_luong_qua_trinh)
        Me.GroupLuongQuaTrinh.Controls.Add(Me.Label25)
        Me.GroupLuongQuaTrinh.Controls.Add(Me.txtPhan_tram_vuot_khung_qua_trinh)
        Me.GroupLuongQuaTrinh.Controls.Add(Me.txtHe_so_luong_qua_trinh)
        Me.GroupLuongQuaTrinh.Controls.Add(Me.Label27)
        Me.GroupLuongQuaTrinh.Controls.Add(Me.Label31)
        Me.GroupLuongQuaTrinh.Controls.Add(Me.Label18)
        Me.GroupLuongQuaTrinh.Controls.Add(Me.Label17)
        Me.GroupLuongQuaTrinh.Controls.Add(Me.cmbNgach_luong_qua_trinh)
        Me.GroupLuongQuaTrinh.Controls.Add(Me.Label15)
        Me.GroupLuongQuaTrinh.Controls.Add(Me.cmbBac_luong_qua_trinh)
        Me.GroupLuongQuaTrinh.Controls.Add(Me.Label16)
        Me.GroupLuongQuaTrinh.Controls.Add(Me.dtpDen_ngay_luong_qua_trinh)
        Me.GroupLuongQuaTrinh.Controls.Add(Me.Label14)
        Me.GroupLuongQuaTrinh.Controls.Add(Me.btnXoaLuongQuaTrinh)
        Me.GroupLuongQuaTrinh.Controls.Add(Me.btnThemLuongQuaTrinh)
        Me.GroupLuongQuaTrinh.Controls.Add(Me.dtpTu_ngay_luong_qua_trinh)
        Me.GroupLuongQuaTrinh.Controls.Add(Me.Label13)
        Me.GroupLuongQuaTrinh.Controls.Add(Me.grdViewLuongQuaTrinh)
        Me.GroupLuongQuaTrinh.ForeColor = System.Drawing.Color.DarkRed
        Me.GroupLuongQuaTrinh.Location = New System.Drawing.Point(0, 247)
        Me.GroupLuongQuaTrinh.Name = "GroupLuongQuaTrinh"
        Me.GroupLuongQuaTrinh.Size = New System.Drawing.Size(1289, 197)
        Me.GroupLuongQuaTrinh.TabIndex = 1
        Me.GroupLuongQuaTrinh.TabStop = False
        Me.GroupLuongQuaTrinh.Text = "Diễn biến lương"
        '
        'txtGhi_chu_luong_qua_trinh
        '
        Me.txtGhi_chu_luong_qua_trinh.Location = New System.Drawing.Point(71, 122)
        Me.txtGhi_chu_luong_qua_trinh.MaxLength = 200
        Me.txtGhi_chu_luong_qua_trinh.Name = "txtGhi_chu_luong_qua_trinh"
        Me.txtGhi_chu_luong_qua_trinh.Size = New System.Drawing.Size(368, 23)
        Me.txtGhi_chu_luong_qua_trinh.TabIndex = 7
        '
        'txtPhan_tram_huong_luong_qua_trinh
        '
        Me.txtPhan_tram_huong_luong_qua_trinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtPhan_tram_huong_luong_qua_trinh.Location = New System.Drawing.Point(71, 96)
        Me.txtPhan_tram_huong_luong_qua_trinh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtPhan_tram_huong_luong_qua_trinh.MaxLength = 200
        Me.txtPhan_tram_huong_luong_qua_trinh.Name = "txtPhan_tram_huong_luong_qua_trinh"
        Me.txtPhan_tram_huong_luong_qua_trinh.Size = New System.Drawing.Size(62, 23)
        Me.txtPhan_tram_huong_luong_qua_trinh.TabIndex = 5
        Me.txtPhan_tram_huong_luong_qua_trinh.Text = "100"
        Me.txtPhan_tram_huong_luong_qua_trinh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSo_tien_luong_qua_trinh
        '
        Me.txtSo_tien_luong_qua_trinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSo_tien_luong_qua_trinh.Location = New System.Drawing.Point(226, 96)
        Me.txtSo_tien_luong_qua_trinh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtSo_tien_luong_qua_trinh.MaxLength = 200
        Me.txtSo_tien_luong_qua_trinh.Name = "txtSo_tien_luong_qua_trinh"
        Me.txtSo_tien_luong_qua_trinh.Size = New System.Drawing.Size(114, 23)
        Me.txtSo_tien_luong_qua_trinh.TabIndex = 6
        Me.txtSo_tien_luong_qua_trinh.Text = "0"
        Me.txtSo_tien_luong_qua_trinh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(-2, 99)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(70, 16)
        Me.Label25.TabIndex = 388
        Me.Label25.Text = "% hưởng:"
        '
        'txtPhan_tram_vuot_khung_qua_trinh
        '
        Me.txtPhan_tram_vuot_khung_qua_trinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtPhan_tram_vuot_khung_qua_trinh.Location = New System.Drawing.Point(376, 70)
        Me.txtPhan_tram_vuot_khung_qua_trinh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtPhan_tram_vuot_khung_qua_trinh.MaxLength = 3
        Me.txtPhan_tram_vuot_khung_qua_trinh.Name = "txtPhan_tram_vuot_khung_qua_trinh"
        Me.txtPhan_tram_vuot_khung_qua_trinh.Size = New System.Drawing.Size(65, 23)
        Me.txtPhan_tram_vuot_khung_qua_trinh.TabIndex = 4
        Me.txtPhan_tram_vuot_khung_qua_trinh.Text = "0"
        Me.txtPhan_tram_vuot_khung_qua_trinh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtHe_so_luong_qua_trinh
        '
        Me.txtHe_so_luong_qua_trinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtHe_so_luong_qua_trinh.Location = New System.Drawing.Point(226, 70)
        Me.txtHe_so_luong_qua_trinh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtHe_so_luong_qua_trinh.MaxLength = 200
        Me.txtHe_so_luong_qua_trinh.Name = "txtHe_so_luong_qua_trinh"
        Me.txtHe_so_luong_qua_trinh.ReadOnly = True
        Me.txtHe_so_luong_qua_trinh.Size = New System.Drawing.Size(50, 23)
        Me.txtHe_so_luong_qua_trinh.TabIndex = 4
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(2, 125)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(61, 16)
        Me.Label27.TabIndex = 392
        Me.Label27.Text = "Ghi chú:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(279, 73)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(99, 16)
        Me.Label31.TabIndex = 388
        Me.Label31.Text = "Phần trăm VK:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(146, 99)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 16)
        Me.Label18.TabIndex = 388
        Me.Label18.Text = "Thành tiền:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(137, 73)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(89, 16)
        Me.Label17.TabIndex = 388
        Me.Label17.Text = "Hệ số lương:"
        '
        'cmbNgach_luong_qua_trinh
        '
        Me.cmbNgach_luong_qua_trinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbNgach_luong_qua_trinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbNgach_luong_qua_trinh.ForeColor = System.Drawing.Color.Navy
        Me.cmbNgach_luong_qua_trinh.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbNgach_luong_qua_trinh.Items.AddRange(New Object() {"Chuyên viên cao cấp", "Kỹ sư cao cấp", "Chuyên viên chính", "Kỹ sư chính", "PGS Giảng viên chính"})
        Me.cmbNgach_luong_qua_trinh.Location = New System.Drawing.Point(71, 44)
        Me.cmbNgach_luong_qua_trinh.MaxDropDownItems = 9
        Me.cmbNgach_luong_qua_trinh.MaxLength = 30
        Me.cmbNgach_luong_qua_trinh.Name = "cmbNgach_luong_qua_trinh"
        Me.cmbNgach_luong_qua_trinh.Size = New System.Drawing.Size(295, 24)
        Me.cmbNgach_luong_qua_trinh.TabIndex = 2
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(27, 69)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(41, 24)
        Me.Label15.TabIndex = 386
        Me.Label15.Text = "Bậc:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbBac_luong_qua_trinh
        '
        Me.cmbBac_luong_qua_trinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbBac_luong_qua_trinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbBac_luong_qua_trinh.ForeColor = System.Drawing.Color.Navy
        Me.cmbBac_luong_qua_trinh.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbBac_luong_qua_trinh.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8"})
        Me.cmbBac_luong_qua_trinh.Location = New System.Drawing.Point(71, 69)
        Me.cmbBac_luong_qua_trinh.MaxDropDownItems = 9
        Me.cmbBac_luong_qua_trinh.MaxLength = 30
        Me.cmbBac_luong_qua_trinh.Name = "cmbBac_luong_qua_trinh"
        Me.cmbBac_luong_qua_trinh.Size = New System.Drawing.Size(63, 24)
        Me.cmbBac_luong_qua_trinh.TabIndex = 3
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(16, 44)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(52, 24)
        Me.Label16.TabIndex = 384
        Me.Label16.Text = "Ngạch:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpDen_ngay_luong_qua_trinh
        '
        Me.dtpDen_ngay_luong_qua_trinh.Checked = False
        Me.dtpDen_ngay_luong_qua_trinh.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDen_ngay_luong_qua_trinh.Location = New System.Drawing.Point(259, 18)
        Me.dtpDen_ngay_luong_qua_trinh.Name = "dtpDen_ngay_luong_qua_trinh"
        Me.dtpDen_ngay_luong_qua_trinh.ShowCheckBox = True
        Me.dtpDen_ngay_luong_qua_trinh.Size = New System.Drawing.Size(107, 23)
        Me.dtpDen_ngay_luong_qua_trinh.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(182, 21)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(73, 16)
        Me.Label14.TabIndex = 382
        Me.Label14.Text = "Đến ngày:"
        '
        'btnXoaLuongQuaTrinh
        '
        Me.btnXoaLuongQuaTrinh.Image = My.Resources.Resources.Delete
        Me.btnXoaLuongQuaTrinh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnXoaLuongQuaTrinh.Location = New System.Drawing.Point(372, 44)
        Me.btnXoaLuongQuaTrinh.Name = "btnXoaLuongQuaTrinh"
        Me.btnXoaLuongQuaTrinh.Size = New System.Drawing.Size(69, 24)
        Me.btnXoaLuongQuaTrinh.TabIndex = 9
        Me.btnXoaLuongQuaTrinh.Text = "Xóa"
        Me.btnXoaLuongQuaTrinh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnXoaLuongQuaTrinh.UseVisualStyleBackColor = True
        '
        'btnThemLuongQuaTrinh
        '
        Me.btnThemLuongQuaTrinh.Image = My.Resources.Resources.Add
        Me.btnThemLuongQuaTrinh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnThemLuongQuaTrinh.Location = New System.Drawing.Point(372, 17)
        Me.btnThemLuongQuaTrinh.Name = "btnThemLuongQuaTrinh"
        Me.btnThemLuongQuaTrinh.Size = New System.Drawing.Size(69, 24)
        Me.btnThemLuongQuaTrinh.TabIndex = 8
        Me.btnThemLuongQuaTrinh.Text = "Lưu"
        Me.btnThemLuongQuaTrinh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnThemLuongQuaTrinh.UseVisualStyleBackColor = True
        '
        'dtpTu_ngay_luong_qua_trinh
        '
        Me.dtpTu_ngay_luong_qua_trinh.Checked = False
        Me.dtpTu_ngay_luong_qua_trinh.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTu_ngay_luong_qua_trinh.Location = New System.Drawing.Point(71, 18)
        Me.dtpTu_ngay_luong_qua_trinh.Name = "dtpTu_ngay_luong_qua_trinh"
        Me.dtpTu_ngay_luong_qua_trinh.ShowCheckBox = True
        Me.dtpTu_ngay_luong_qua_trinh.Size = New System.Drawing.Size(104, 23)
        Me.dtpTu_ngay_luong_qua_trinh.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(3, 21)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 16)
        Me.Label13.TabIndex = 272
        Me.Label13.Text = "Từ ngày:"
        '
        'grdViewLuongQuaTrinh
        '
        Me.grdViewLuongQuaTrinh.AllowUserToAddRows = False
        Me.grdViewLuongQuaTrinh.AllowUserToDeleteRows = False
        Me.grdViewLuongQuaTrinh.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewLuongQuaTrinh.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewLuongQuaTrinh.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle28
        Me.grdViewLuongQuaTrinh.ColumnHeadersHeight = 25
        Me.grdViewLuongQuaTrinh.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn2, Me.Tu_ngay_luong_qua_trinh, Me.Den_ngay_luong_qua_trinh, Me.Ten_ngach_luong_qua_trinh, Me.Bac_luong_qua_trinh, Me.He_so_luong_qua_trinh, Me.Phan_tram_vuot_khung_qua_trinh, Me.So_tien_luong_qua_trinh, Me.Ghi_chu_luong_qua_trinh})
        Me.grdViewLuongQuaTrinh.Location = New System.Drawing.Point(445, 19)
        Me.grdViewLuongQuaTrinh.Name = "grdViewLuongQuaTrinh"
        Me.grdViewLuongQuaTrinh.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle29.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewLuongQuaTrinh.RowHeadersDefaultCellStyle = DataGridViewCellStyle29
        Me.grdViewLuongQuaTrinh.RowHeadersWidth = 25
        Me.grdViewLuongQuaTrinh.Size = New System.Drawing.Size(834, 172)
        Me.grdViewLuongQuaTrinh.TabIndex = 270
        '
        'DataGridViewCheckBoxColumn2
        '
        Me.DataGridViewCheckBoxColumn2.DataPropertyName = "Chon"
        Me.DataGridViewCheckBoxColumn2.FalseValue = "0"
        Me.DataGridViewCheckBoxColumn2.HeaderText = "Chọn"
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        Me.DataGridViewCheckBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn2.TrueValue = "1"
        Me.DataGridViewCheckBoxColumn2.Width = 45
        '
        'Tu_ngay_luong_qua_trinh
        '
        Me.Tu_ngay_luong_qua_trinh.DataPropertyName = "Tu_ngay_luong_qua_trinh"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle30.Format = "dd/MM/yyyy"
        Me.Tu_ngay_luong_qua_trinh.DefaultCellStyle = DataGridViewCellStyle30
        Me.Tu_ngay_luong_qua_trinh.HeaderText = "Từ ngày"
        Me.Tu_ngay_luong_qua_trinh.MinimumWidth = 80
        Me.Tu_ngay_luong_qua_trinh.Name = "Tu_ngay_luong_qua_trinh"
        Me.Tu_ngay_luong_qua_trinh.Width = 80
        '
        'Den_ngay_luong_qua_trinh
        '
        Me.Den_ngay_luong_qua_trinh.DataPropertyName = "Den_ngay_luong_qua_trinh"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle31.Format = "dd/MM/yyyy"
        Me.Den_ngay_luong_qua_trinh.DefaultCellStyle = DataGridViewCellStyle31
        Me.Den_ngay_luong_qua_trinh.HeaderText = "Đến ngày"
        Me.Den_ngay_luong_qua_trinh.MinimumWidth = 80
        Me.Den_ngay_luong_qua_trinh.Name = "Den_ngay_luong_qua_trinh"
        Me.Den_ngay_luong_qua_trinh.Width = 80
        '
        'Ten_ngach_luong_qua_trinh
        '
        Me.Ten_ngach_luong_qua_trinh.DataPropertyName = "Ten_ngach_luong_qua_trinh"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ten_ngach_luong_qua_trinh.DefaultCellStyle = DataGridViewCellStyle32
        Me.Ten_ngach_luong_qua_trinh.HeaderText = "Ngạch"
        Me.Ten_ngach_luong_qua_trinh.MinimumWidth = 130
        Me.Ten_ngach_luong_qua_trinh.Name = "Ten_ngach_luong_qua_trinh"
        Me.Ten_ngach_luong_qua_trinh.Width = 130
        '
        'Bac_luong_qua_trinh
        '
        Me.Bac_luong_qua_trinh.DataPropertyName = "Bac_luong_qua_trinh"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Bac_luong_qua_trinh.DefaultCellStyle = DataGridViewCellStyle33
        Me.Bac_luong_qua_trinh.HeaderText = "Bậc"
        Me.Bac_luong_qua_trinh.MinimumWidth = 40
        Me.Bac_luong_qua_trinh.Name = "Bac_luong_qua_trinh"
        Me.Bac_luong_qua_trinh.Width = 40
        '
        'He_so_luong_qua_trinh
        '
        Me.He_so_luong_qua_trinh.DataPropertyName = "He_so_luong_qua_trinh"
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.He_so_luong_qua_trinh.DefaultCellStyle = DataGridViewCellStyle34
        Me.He_so_luong_qua_trinh.HeaderText = "H.số"
        Me.He_so_luong_qua_trinh.MinimumWidth = 40
        Me.He_so_luong_qua_trinh.Name = "He_so_luong_qua_trinh"
        Me.He_so_luong_qua_trinh.Width = 40
        '
        'Phan_tram_vuot_khung_qua_trinh
        '
        Me.Phan_tram_vuot_khung_qua_trinh.DataPropertyName = "Phan_tram_vuot_khung_qua_trinh"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Phan_tram_vuot_khung_qua_trinh.DefaultCellStyle = DataGridViewCellStyle35
        Me.Phan_tram_vuot_khung_qua_trinh.HeaderText = "% V.Khung"
        Me.Phan_tram_vuot_khung_qua_trinh.MinimumWidth = 90
        Me.Phan_tram_vuot_khung_qua_trinh.Name = "Phan_tram_vuot_khung_qua_trinh"
        Me.Phan_tram_vuot_khung_qua_trinh.ReadOnly = True
        Me.Phan_tram_vuot_khung_qua_trinh.Width = 90
        '
        'So_tien_luong_qua_trinh
        '
        Me.So_tien_luong_qua_trinh.DataPropertyName = "So_tien_luong_qua_trinh"
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle36.Format = "###,###"
        Me.So_tien_luong_qua_trinh.DefaultCellStyle = DataGridViewCellStyle36
        Me.So_tien_luong_qua_trinh.HeaderText = "Thành tiền"
        Me.So_tien_luong_qua_trinh.MinimumWidth = 100
        Me.So_tien_luong_qua_trinh.Name = "So_tien_luong_qua_trinh"
        Me.So_tien_luong_qua_trinh.ReadOnly = True
        '
        'Ghi_chu_luong_qua_trinh
        '
        Me.Ghi_chu_luong_qua_trinh.DataPropertyName = "Ghi_chu_luong_qua_trinh"
        Me.Ghi_chu_luong_qua_trinh.HeaderText = "Ghi chú"
        Me.Ghi_chu_luong_qua_trinh.MinimumWidth = 100
        Me.Ghi_chu_luong_qua_trinh.Name = "Ghi_chu_luong_qua_trinh"
        Me.Ghi_chu_luong_qua_trinh.ReadOnly = True
        '
        'GroupPhuCapQuaTrinh
        '
        Me.GroupPhuCapQuaTrinh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupPhuCapQuaTrinh.Controls.Add(Me.txtGhi_chu_phu_cap_qua_trinh)
        Me.GroupPhuCapQuaTrinh.Controls.Add(Me.grdViewPhuCapQuaTrinh)
        Me.GroupPhuCapQuaTrinh.Controls.Add(Me.txtThanh_tien_phu_cap_qua_trinh)
        Me.GroupPhuCapQuaTrinh.Controls.Add(Me.Label24)
        Me.GroupPhuCapQuaTrinh.Controls.Add(Me.txtPhan_tram_phu_cap_qua_trinh)
        Me.GroupPhuCapQuaTrinh.Controls.Add(Me.Label26)
        Me.GroupPhuCapQuaTrinh.Controls.Add(Me.Label23)
        Me.GroupPhuCapQuaTrinh.Controls.Add(Me.txtHe_so_phu_cap_qua_trinh)
        Me.GroupPhuCapQuaTrinh.Controls.Add(Me.Label22)
        Me.GroupPhuCapQuaTrinh.Controls.Add(Me.cmbLoai_phu_cap_qua_trinh)
        Me.GroupPhuCapQuaTrinh.Controls.Add(Me.Label21)
        Me.GroupPhuCapQuaTrinh.Controls.Add(Me.dtpDen_ngay_phu_cap_qua_trinh)
        Me.GroupPhuCapQuaTrinh.Controls.Add(Me.Label19)
        Me.GroupPhuCapQuaTrinh.Controls.Add(Me.dtpTu_ngay_phu_cap_qua_trinh)
        Me.GroupPhuCapQuaTrinh.Controls.Add(Me.Label20)
        Me.GroupPhuCapQuaTrinh.Controls.Add(Me.btnXoaPhuCapQuaTrinh)
        Me.GroupPhuCapQuaTrinh.Controls.Add(Me.btnThemPhuCapQuaTrinh)
        Me.GroupPhuCapQuaTrinh.ForeColor = System.Drawing.Color.DarkRed
        Me.GroupPhuCapQuaTrinh.Location = New System.Drawing.Point(1, 450)
        Me.GroupPhuCapQuaTrinh.Name = "GroupPhuCapQuaTrinh"
        Me.GroupPhuCapQuaTrinh.Size = New System.Drawing.Size(1289, 244)
        Me.GroupPhuCapQuaTrinh.TabIndex = 2
        Me.GroupPhuCapQuaTrinh.TabStop = False
        Me.GroupPhuCapQuaTrinh.Text = "Diễn biến phụ cấp"
        '
        'txtGhi_chu_phu_cap_qua_trinh
        '
        Me.txtGhi_chu_phu_cap_qua_trinh.Location = New System.Drawing.Point(85, 121)
        Me.txtGhi_chu_phu_cap_qua_trinh.MaxLength = 200
        Me.txtGhi_chu_phu_cap_qua_trinh.Name = "txtGhi_chu_phu_cap_qua_trinh"
        Me.txtGhi_chu_phu_cap_qua_trinh.Size = New System.Drawing.Size(340, 23)
        Me.txtGhi_chu_phu_cap_qua_trinh.TabIndex = 6
        '
        'grdViewPhuCapQuaTrinh
        '
        Me.grdViewPhuCapQuaTrinh.AllowUserToAddRows = False
        Me.grdViewPhuCapQuaTrinh.AllowUserToDeleteRows = False
        Me.grdViewPhuCapQuaTrinh.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewPhuCapQuaTrinh.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle37.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle37.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle37.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle37.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle37.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle37.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewPhuCapQuaTrinh.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle37
        Me.grdViewPhuCapQuaTrinh.ColumnHeadersHeight = 25
        Me.grdViewPhuCapQuaTrinh.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn3, Me.Tu_ngay_phu_cap_qua_trinh, Me.Den_ngay_phu_cap_qua_trinh, Me.Ten_loai_phu_cap_qua_trinh, Me.He_so_phu_cap_qua_trinh, Me.Phan_tram_huong_phu_cap_qua_trinh, Me.Thanh_tien_phu_cap_qua_trinh, Me.Ghi_chu_phu_cap_qua_trinh})
        Me.grdViewPhuCapQuaTrinh.Location = New System.Drawing.Point(445, 20)
        Me.grdViewPhuCapQuaTrinh.Name = "grdViewPhuCapQuaTrinh"
        Me.grdViewPhuCapQuaTrinh.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle38.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle38.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle38.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewPhuCapQuaTrinh.RowHeadersDefaultCellStyle = DataGridViewCellStyle38
        Me.grdViewPhuCapQuaTrinh.RowHeadersWidth = 25
        Me.grdViewPhuCapQuaTrinh.Size = New System.Drawing.Size(836, 218)
        Me.grdViewPhuCapQuaTrinh.TabIndex = 395
        '
        'DataGridViewCheckBoxColumn3
        '
        Me.DataGridViewCheckBoxColumn3.DataPropertyName = "Chon"
        Me.DataGridViewCheckBoxColumn3.FalseValue = "0"
        Me.DataGridViewCheckBoxColumn3.HeaderText = "Chọn"
        Me.DataGridViewCheckBoxColumn3.Name = "DataGridViewCheckBoxColumn3"
        Me.DataGridViewCheckBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn3.TrueValue = "1"
        Me.DataGridViewCheckBoxColumn3.Width = 45
        '
        'Tu_ngay_phu_cap_qua_trinh
        '
        Me.Tu_ngay_phu_cap_qua_trinh.DataPropertyName = "Tu_ngay_phu_cap_qua_trinh"
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle39.Format = "dd/MM/yyyy"
        Me.Tu_ngay_phu_cap_qua_trinh.DefaultCellStyle = DataGridViewCellStyle39
        Me.Tu_ngay_phu_cap_qua_trinh.HeaderText = "Từ ngày"
        Me.Tu_ngay_phu_cap_qua_trinh.MinimumWidth = 80
        Me.Tu_ngay_phu_cap_qua_trinh.Name = "Tu_ngay_phu_cap_qua_trinh"
        Me.Tu_ngay_phu_cap_qua_trinh.Width = 80
        '
        'Den_ngay_phu_cap_qua_trinh
        '
        Me.Den_ngay_phu_cap_qua_trinh.DataPropertyName = "Den_ngay_phu_cap_qua_trinh"
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle40.Format = "dd/MM/yyyy"
        Me.Den_ngay_phu_cap_qua_trinh.DefaultCellStyle = DataGridViewCellStyle40
        Me.Den_ngay_phu_cap_qua_trinh.HeaderText = "Đến ngày"
        Me.Den_ngay_phu_cap_qua_trinh.MinimumWidth = 80
        Me.Den_ngay_phu_cap_qua_trinh.Name = "Den_ngay_phu_cap_qua_trinh"
        Me.Den_ngay_phu_cap_qua_trinh.Width = 80
        '
        'Ten_loai_phu_cap_qua_trinh
        '
        Me.Ten_loai_phu_cap_qua_trinh.DataPropertyName = "Ten_loai_phu_cap_qua_trinh"
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ten_loai_phu_cap_qua_trinh.DefaultCellStyle = DataGridViewCellStyle41
        Me.Ten_loai_phu_cap_qua_trinh.HeaderText = "Loại phụ cấp"
        Me.Ten_loai_phu_cap_qua_trinh.MinimumWidth = 130
        Me.Ten_loai_phu_cap_qua_trinh.Name = "Ten_loai_phu_cap_qua_trinh"
        Me.Ten_loai_phu_cap_qua_trinh.Width = 130
        '
        'He_so_phu_cap_qua_trinh
        '
        Me.He_so_phu_cap_qua_trinh.DataPropertyName = "He_so_phu_cap_qua_trinh"
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.He_so_phu_cap_qua_trinh.DefaultCellStyle = DataGridViewCellStyle42
        Me.He_so_phu_cap_qua_trinh.HeaderText = "H.số"
        Me.He_so_phu_cap_qua_trinh.MinimumWidth = 40
        Me.He_so_phu_cap_qua_trinh.Name = "He_so_phu_cap_qua_trinh"
        Me.He_so_phu_cap_qua_trinh.Width = 40
        '
        'Phan_tram_huong_phu_cap_qua_trinh
        '
        Me.Phan_tram_huong_phu_cap_qua_trinh.DataPropertyName = "Phan_tram_huong_phu_cap_qua_trinh"
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Phan_tram_huong_phu_cap_qua_trinh.DefaultCellStyle = DataGridViewCellStyle43
        Me.Phan_tram_huong_phu_cap_qua_trinh.HeaderText = "%"
        Me.Phan_tram_huong_phu_cap_qua_trinh.MinimumWidth = 30
        Me.Phan_tram_huong_phu_cap_qua_trinh.Name = "Phan_tram_huong_phu_cap_qua_trinh"
        Me.Phan_tram_huong_phu_cap_qua_trinh.Width = 30
        '
        'Thanh_tien_phu_cap_qua_trinh
        '
        Me.Thanh_tien_phu_cap_qua_trinh.DataPropertyName = "Thanh_tien_phu_cap_qua_trinh"
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle44.Format = "###,###"
        Me.Thanh_tien_phu_cap_qua_trinh.DefaultCellStyle = DataGridViewCellStyle44
        Me.Thanh_tien_phu_cap_qua_trinh.HeaderText = "Thành tiền"
        Me.Thanh_tien_phu_cap_qua_trinh.MinimumWidth = 90
        Me.Thanh_tien_phu_cap_qua_trinh.Name = "Thanh_tien_phu_cap_qua_trinh"
        Me.Thanh_tien_phu_cap_qua_trinh.Width = 90
        '
        'Ghi_chu_phu_cap_qua_trinh
        '
        Me.Ghi_chu_phu_cap_qua_trinh.DataPropertyName = "Ghi_chu_phu_cap_qua_trinh"
        Me.Ghi_chu_phu_cap_qua_trinh.HeaderText = "Ghi chú"
        Me.Ghi_chu_phu_cap_qua_trinh.Name = "Ghi_chu_phu_cap_qua_trinh"
        Me.Ghi_chu_phu_cap_qua_trinh.ReadOnly = True
        '
        'txtThanh_tien_phu_cap_qua_trinh
        '
        Me.txtThanh_tien_phu_cap_qua_trinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtThanh_tien_phu_cap_qua_trinh.Location = New System.Drawing.Point(85, 96)
        Me.txtThanh_tien_phu_cap_qua_trinh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtThanh_tien_phu_cap_qua_trinh.MaxLength = 200
        Me.txtThanh_tien_phu_cap_qua_trinh.Name = "txtThanh_tien_phu_cap_qua_trinh"
        Me.txtThanh_tien_phu_cap_qua_trinh.Size = New System.Drawing.Size(264, 23)
        Me.txtThanh_tien_phu_cap_qua_trinh.TabIndex = 5
        Me.txtThanh_tien_phu_cap_qua_trinh.Text = "0"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(212, 73)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(70, 16)
        Me.Label24.TabIndex = 394
        Me.Label24.Text = "% hưởng:"
        '
        'txtPhan_tram_phu_cap_qua_trinh
        '
        Me.txtPhan_tram_phu_cap_qua_trinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtPhan_tram_phu_cap_qua_trinh.Location = New System.Drawing.Point(286, 70)
        Me.txtPhan_tram_phu_cap_qua_trinh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtPhan_tram_phu_cap_qua_trinh.MaxLength = 200
        Me.txtPhan_tram_phu_cap_qua_trinh.Name = "txtPhan_tram_phu_cap_qua_trinh"
        Me.txtPhan_tram_phu_cap_qua_trinh.Size = New System.Drawing.Size(63, 23)
        Me.txtPhan_tram_phu_cap_qua_trinh.TabIndex = 4
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(18, 124)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(61, 16)
        Me.Label26.TabIndex = 392
        Me.Label26.Text = "Ghi chú:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(-1, 99)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(80, 16)
        Me.Label23.TabIndex = 392
        Me.Label23.Text = "Thành tiền:"
        '
        'txtHe_so_phu_cap_qua_trinh
        '
        Me.txtHe_so_phu_cap_qua_trinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtHe_so_phu_cap_qua_trinh.Location = New System.Drawing.Point(85, 70)
        Me.txtHe_so_phu_cap_qua_trinh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtHe_so_phu_cap_qua_trinh.MaxLength = 200
        Me.txtHe_so_phu_cap_qua_trinh.Name = "txtHe_so_phu_cap_qua_trinh"
        Me.txtHe_so_phu_cap_qua_trinh.Size = New System.Drawing.Size(71, 23)
        Me.txtHe_so_phu_cap_qua_trinh.TabIndex = 3
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(31, 73)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(48, 16)
        Me.Label22.TabIndex = 390
        Me.Label22.Text = "Hệ số:"
        '
        'cmbLoai_phu_cap_qua_trinh
        '
        Me.cmbLoai_phu_cap_qua_trinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbLoai_phu_cap_qua_trinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbLoai_phu_cap_qua_trinh.ForeColor = System.Drawing.Color.Navy
        Me.cmbLoai_phu_cap_qua_trinh.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbLoai_phu_cap_qua_trinh.Items.AddRange(New Object() {"Phụ cấp thâm niên", "Phụ cấp khu vực", "Phụ cấp trách nhiệm", "Phụ cấp khác"})
        Me.cmbLoai_phu_cap_qua_trinh.Location = New System.Drawing.Point(85, 44)
        Me.cmbLoai_phu_cap_qua_trinh.MaxDropDownItems = 9
        Me.cmbLoai_phu_cap_qua_trinh.MaxLength = 30
        Me.cmbLoai_phu_cap_qua_trinh.Name = "cmbLoai_phu_cap_qua_trinh"
        Me.cmbLoai_phu_cap_qua_trinh.Size = New System.Drawing.Size(281, 24)
        Me.cmbLoai_phu_cap_qua_trinh.TabIndex = 2
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(40, 48)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(39, 16)
        Me.Label21.TabIndex = 388
        Me.Label21.Text = "Loại:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpDen_ngay_phu_cap_qua_trinh
        '
        Me.dtpDen_ngay_phu_cap_qua_trinh.Checked = False
        Me.dtpDen_ngay_phu_cap_qua_trinh.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDen_ngay_phu_cap_qua_trinh.Location = New System.Drawing.Point(259, 18)
        Me.dtpDen_ngay_phu_cap_qua_trinh.Name = "dtpDen_ngay_phu_cap_qua_trinh"
        Me.dtpDen_ngay_phu_cap_qua_trinh.ShowCheckBox = True
        Me.dtpDen_ngay_phu_cap_qua_trinh.Size = New System.Drawing.Size(106, 23)
        Me.dtpDen_ngay_phu_cap_qua_trinh.TabIndex = 1
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(183, 21)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(73, 16)
        Me.Label19.TabIndex = 386
        Me.Label19.Text = "Đến ngày:"
        '
        'dtpTu_ngay_phu_cap_qua_trinh
        '
        Me.dtpTu_ngay_phu_cap_qua_trinh.Checked = False
        Me.dtpTu_ngay_phu_cap_qua_trinh.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTu_ngay_phu_cap_qua_trinh.Location = New System.Drawing.Point(72, 18)
        Me.dtpTu_ngay_phu_cap_qua_trinh.Name = "dtpTu_ngay_phu_cap_qua_trinh"
        Me.dtpTu_ngay_phu_cap_qua_trinh.ShowCheckBox = True
        Me.dtpTu_ngay_phu_cap_qua_trinh.Size = New System.Drawing.Size(103, 23)
        Me.dtpTu_ngay_phu_cap_qua_trinh.TabIndex = 0
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(4, 21)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(65, 16)
        Me.Label20.TabIndex = 384
        Me.Label20.Text = "Từ ngày:"
        '
        'btnXoaPhuCapQuaTrinh
        '
        Me.btnXoaPhuCapQuaTrinh.Image = My.Resources.Resources.Delete
        Me.btnXoaPhuCapQuaTrinh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnXoaPhuCapQuaTrinh.Location = New System.Drawing.Point(371, 44)
        Me.btnXoaPhuCapQuaTrinh.Name = "btnXoaPhuCapQuaTrinh"
        Me.btnXoaPhuCapQuaTrinh.Size = New System.Drawing.Size(69, 24)
        Me.btnXoaPhuCapQuaTrinh.TabIndex = 8
        Me.btnXoaPhuCapQuaTrinh.Text = "Xóa"
        Me.btnXoaPhuCapQuaTrinh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnXoaPhuCapQuaTrinh.UseVisualStyleBackColor = True
        '
        'btnThemPhuCapQuaTrinh
        '
        Me.btnThemPhuCapQuaTrinh.Image = My.Resources.Resources.Add
        Me.btnThemPhuCapQuaTrinh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnThemPhuCapQuaTrinh.Location = New System.Drawing.Point(371, 17)
        Me.btnThemPhuCapQuaTrinh.Name = "btnThemPhuCapQuaTrinh"
        Me.btnThemPhuCapQuaTrinh.Size = New System.Drawing.Size(69, 24)
        Me.btnThemPhuCapQuaTrinh.TabIndex = 7
        Me.btnThemPhuCapQuaTrinh.Text = "Lưu"
        Me.btnThemPhuCapQuaTrinh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnThemPhuCapQuaTrinh.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'lblThong_tin_nhan_su
        '
        Me.lblThong_tin_nhan_su.BackColor = System.Drawing.Color.Transparent
        Me.lblThong_tin_nhan_su.Location = New System.Drawing.Point(264, 4)
        Me.lblThong_tin_nhan_su.Name = "lblThong_tin_nhan_su"
        Me.lblThong_tin_nhan_su.Size = New System.Drawing.Size(657, 24)
        Me.lblThong_tin_nhan_su.TabIndex = 270
        Me.lblThong_tin_nhan_su.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabLuong)
        Me.TabControl1.Controls.Add(Me.TabFileDinhKem)
        Me.TabControl1.Location = New System.Drawing.Point(3, 31)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1297, 729)
        Me.TabControl1.TabIndex = 397
        '
        'TabLuong
        '
        Me.TabLuong.Controls.Add(Me.GroupLuongPhuCapHienTai)
        Me.TabLuong.Controls.Add(Me.GroupLuongQuaTrinh)
        Me.TabLuong.Controls.Add(Me.GroupPhuCapQuaTrinh)
        Me.TabLuong.Location = New System.Drawing.Point(4, 25)
        Me.TabLuong.Name = "TabLuong"
        Me.TabLuong.Padding = New System.Windows.Forms.Padding(3)
        Me.TabLuong.Size = New System.Drawing.Size(1289, 700)
        Me.TabLuong.TabIndex = 0
        Me.TabLuong.Text = "Thông tin lương, phụ cấp"
        Me.TabLuong.UseVisualStyleBackColor = True
        '
        'TabFileDinhKem
        '
        Me.TabFileDinhKem.Controls.Add(Me.FileUploadDocument1)
        Me.TabFileDinhKem.Location = New System.Drawing.Point(4, 25)
        Me.TabFileDinhKem.Name = "TabFileDinhKem"
        Me.TabFileDinhKem.Padding = New System.Windows.Forms.Padding(3)
        Me.TabFileDinhKem.Size = New System.Drawing.Size(1289, 631)
        Me.TabFileDinhKem.TabIndex = 1
        Me.TabFileDinhKem.Text = "File đính kèm"
        Me.TabFileDinhKem.UseVisualStyleBackColor = True
        '
        'FileUploadDocument1
        '
        Me.FileUploadDocument1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FileUploadDocument1.Location = New System.Drawing.Point(3, 6)
        Me.FileUploadDocument1.Name = "FileUploadDocument1"
        Me.FileUploadDocument1.Size = New System.Drawing.Size(1023, 513)
        Me.FileUploadDocument1.TabIndex = 0
        '
        'LuongVaPhuCap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.lblThong_tin_nhan_su)
        Me.Controls.Add(Me.LuongPhuCapHienTai)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "LuongVaPhuCap"
        Me.Size = New System.Drawing.Size(1300, 760)
        Me.GroupLuongPhuCapHienTai.ResumeLayout(False)
        Me.GroupLuongPhuCapHienTai.PerformLayout()
        CType(Me.grdViewPhuCap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LuongPhuCapHienTai.ResumeLayout(False)
        Me.LuongPhuCapHienTai.PerformLayout()
        Me.GroupLuongQuaTrinh.ResumeLayout(False)
        Me.GroupLuongQuaTrinh.PerformLayout()
        CType(Me.grdViewLuongQuaTrinh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPhuCapQuaTrinh.ResumeLayout(False)
        Me.GroupPhuCapQuaTrinh.PerformLayout()
        CType(Me.grdViewPhuCapQuaTrinh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabLuong.ResumeLayout(False)
        Me.TabFileDinhKem.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NhanSuHienThiNhanh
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkHieu_luc_hop_dong = New System.Windows.Forms.CheckBox()
        Me.cmbLoai_hop_dong = New System.Windows.Forms.ComboBox()
        Me.dtpNgay_bat_dau_hop_dong = New System.Windows.Forms.DateTimePicker()
        Me.picAnh = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtDien_thoai_di_dong = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtDien_thoai_co_quan = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtDien_thoai_nha_rieng = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmbGioi_tinh = New System.Windows.Forms.ComboBox()
        Me.lblMa_sv = New System.Windows.Forms.Label()
        Me.txtHo_ten = New System.Windows.Forms.TextBox()
        Me.txtMa_cb = New System.Windows.Forms.TextBox()
        Me.lblHo_ten = New System.Windows.Forms.Label()
        Me.dtmNgay_sinh = New System.Windows.Forms.DateTimePicker()
        Me.lblNgay_sinh = New System.Windows.Forms.Label()
        Me.lblGioi_tinh = New System.Windows.Forms.Label()
        Me.dlgOpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox1.SuspendLayout()
        CType(Me.picAnh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.chkHieu_luc_hop_dong)
        Me.GroupBox1.Controls.Add(Me.cmbLoai_hop_dong)
        Me.GroupBox1.Controls.Add(Me.dtpNgay_bat_dau_hop_dong)
        Me.GroupBox1.Controls.Add(Me.picAnh)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtEmail)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.txtDien_thoai_di_dong)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.txtDien_thoai_co_quan)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.txtDien_thoai_nha_rieng)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.cmbGioi_tinh)
        Me.GroupBox1.Controls.Add(Me.lblMa_sv)
        Me.GroupBox1.Controls.Add(Me.txtHo_ten)
        Me.GroupBox1.Controls.Add(Me.txtMa_cb)
        Me.GroupBox1.Controls.Add(Me.lblHo_ten)
        Me.GroupBox1.Controls.Add(Me.dtmNgay_sinh)
        Me.GroupBox1.Controls.Add(Me.lblNgay_sinh)
        Me.GroupBox1.Controls.Add(Me.lblGioi_tinh)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(953, 111)
        Me.GroupBox1.TabIndex = 361
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Thông tin cá nhân"
        '
        'chkHieu_luc_hop_dong
        '
        Me.chkHieu_luc_hop_dong.AutoSize = True
        Me.chkHieu_luc_hop_dong.Enabled = False
        Me.chkHieu_luc_hop_dong.Location = New System.Drawing.Point(684, 76)
        Me.chkHieu_luc_hop_dong.Name = "chkHieu_luc_hop_dong"
        Me.chkHieu_luc_hop_dong.Size = New System.Drawing.Size(143, 20)
        Me.chkHieu_luc_hop_dong.TabIndex = 369
        Me.chkHieu_luc_hop_dong.Text = "Hiệu lực hợp đồng"
        Me.chkHieu_luc_hop_dong.UseVisualStyleBackColor = True
        '
        'cmbLoai_hop_dong
        '
        Me.cmbLoai_hop_dong.Enabled = False
        Me.cmbLoai_hop_dong.Items.AddRange(New Object() {"Biên chế", "Hợp đồng dài hạn", "Hợp đồng ngắn hạn"})
        Me.cmbLoai_hop_dong.Location = New System.Drawing.Point(112, 78)
        Me.cmbLoai_hop_dong.Name = "cmbLoai_hop_dong"
        Me.cmbLoai_hop_dong.Size = New System.Drawing.Size(135, 24)
        Me.cmbLoai_hop_dong.TabIndex = 368
        '
        'dtpNgay_bat_dau_hop_dong
        '
        Me.dtpNgay_bat_dau_hop_dong.CalendarMonthBackground = System.Drawing.SystemColors.HighlightText
        Me.dtpNgay_bat_dau_hop_dong.CalendarTrailingForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.dtpNgay_bat_dau_hop_dong.Checked = False
        Me.dtpNgay_bat_dau_hop_dong.CustomFormat = "dd/MM/yyyy"
        Me.dtpNgay_bat_dau_hop_dong.Enabled = False
        Me.dtpNgay_bat_dau_hop_dong.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.dtpNgay_bat_dau_hop_dong.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpNgay_bat_dau_hop_dong.Location = New System.Drawing.Point(518, 76)
        Me.dtpNgay_bat_dau_hop_dong.Name = "dtpNgay_bat_dau_hop_dong"
        Me.dtpNgay_bat_dau_hop_dong.ShowCheckBox = True
        Me.dtpNgay_bat_dau_hop_dong.Size = New System.Drawing.Size(109, 23)
        Me.dtpNgay_bat_dau_hop_dong.TabIndex = 367
        '
        'picAnh
        '
        Me.picAnh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picAnh.Image = My.Resources.Resources.user_blue_big
        Me.picAnh.Location = New System.Drawing.Point(850, 14)
        Me.picAnh.Name = "picAnh"
        Me.picAnh.Size = New System.Drawing.Size(88, 91)
        Me.picAnh.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picAnh.TabIndex = 366
        Me.picAnh.TabStop = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(1, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 23)
        Me.Label2.TabIndex = 359
        Me.Label2.Text = "Loại hợp đồng:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(414, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(98, 23)
        Me.Label4.TabIndex = 355
        Me.Label4.Text = "Ngày bắt đầu:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtEmail.Enabled = False
        Me.txtEmail.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtEmail.ForeColor = System.Drawing.Color.Navy
        Me.txtEmail.Location = New System.Drawing.Point(717, 48)
        Me.txtEmail.MaxLength = 30
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.ReadOnly = True
        Me.txtEmail.Size = New System.Drawing.Size(110, 23)
        Me.txtEmail.TabIndex = 354
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(662, 48)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(49, 23)
        Me.Label30.TabIndex = 353
        Me.Label30.Text = "Email:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDien_thoai_di_dong
        '
        Me.txtDien_thoai_di_dong.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDien_thoai_di_dong.Enabled = False
        Me.txtDien_thoai_di_dong.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtDien_thoai_di_dong.ForeColor = System.Drawing.Color.Navy
        Me.txtDien_thoai_di_dong.Location = New System.Drawing.Point(112, 49)
        Me.txtDien_thoai_di_dong.MaxLength = 30
        Me.txtDien_thoai_di_dong.Name = "txtDien_thoai_di_dong"
        Me.txtDien_thoai_di_dong.ReadOnly = True
        Me.txtDien_thoai_di_dong.Size = New System.Drawing.Size(103, 23)
        Me.txtDien_thoai_di_dong.TabIndex = 352
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(19, 49)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(87, 23)
        Me.Label28.TabIndex = 351
        Me.Label28.Text = "ĐT di động:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDien_thoai_co_quan
        '
        Me.txtDien_thoai_co_quan.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDien_thoai_co_quan.Enabled = False
        Me.txtDien_thoai_co_quan.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtDien_thoai_co_quan.ForeColor = System.Drawing.Color.Navy
        Me.txtDien_thoai_co_quan.Location = New System.Drawing.Point(518, 48)
        Me.txtDien_thoai_co_quan.MaxLength = 30
        Me.txtDien_thoai_co_quan.Name = "txtDien_thoai_co_quan"
        Me.txtDien_thoai_co_quan.ReadOnly = True
        Me.txtDien_thoai_co_quan.Size = New System.Drawing.Size(109, 23)
        Me.txtDien_thoai_co_quan.TabIndex = 350
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(442, 48)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(70, 23)
        Me.Label23.TabIndex = 349
        Me.Label23.Text = "Cơ quan:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDien_thoai_nha_rieng
        '
        Me.txtDien_thoai_nha_rieng.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDien_thoai_nha_rieng.Enabled = False
        Me.txtDien_thoai_nha_rieng.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtDien_thoai_nha_rieng.ForeColor = System.Drawing.Color.Navy
        Me.txtDien_thoai_nha_rieng.Location = New System.Drawing.Point(326, 48)
        Me.txtDien_thoai_nha_rieng.MaxLength = 30
        Me.txtDien_thoai_nha_rieng.Name = "txtDien_thoai_nha_rieng"
        Me.txtDien_thoai_nha_rieng.ReadOnly = True
        Me.txtDien_thoai_nha_rieng.Size = New System.Drawing.Size(103, 23)
        Me.txtDien_thoai_nha_rieng.TabIndex = 348
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(222, 49)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(98, 23)
        Me.Label15.TabIndex = 347
        Me.Label15.Text = "Nhà riêng:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbGioi_tinh
        '
        Me.cmbGioi_tinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbGioi_tinh.Enabled = False
        Me.cmbGioi_tinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbGioi_tinh.ForeColor = System.Drawing.Color.Navy
        Me.cmbGioi_tinh.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbGioi_tinh.Items.AddRange(New Object() {"Nam", "Nữ"})
        Me.cmbGioi_tinh.Location = New System.Drawing.Point(749, 18)
        Me.cmbGioi_tinh.MaxDropDownItems = 9
        Me.cmbGioi_tinh.MaxLength = 30
        Me.cmbGioi_tinh.Name = "cmbGioi_tinh"
        Me.cmbGioi_tinh.Size = New System.Drawing.Size(78, 24)
        Me.cmbGioi_tinh.TabIndex = 329
        '
        'lblMa_sv
        '
        Me.lblMa_sv.BackColor = System.Drawing.Color.Transparent
        Me.lblMa_sv.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblMa_sv.ForeColor = System.Drawing.Color.Black
        Me.lblMa_sv.Location = New System.Drawing.Point(26, 19)
        Me.lblMa_sv.Name = "lblMa_sv"
        Me.lblMa_sv.Size = New System.Drawing.Size(80, 23)
        Me.lblMa_sv.TabIndex = 288
        Me.lblMa_sv.Text = "Mã cán bộ:"
        Me.lblMa_sv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHo_ten
        '
        Me.txtHo_ten.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtHo_ten.Enabled = False
        Me.txtHo_ten.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtHo_ten.ForeColor = System.Drawing.Color.Navy
        Me.txtHo_ten.Location = New System.Drawing.Point(267, 20)
        Me.txtHo_ten.MaxLength = 50
        Me.txtHo_ten.Name = "txtHo_ten"
        Me.txtHo_ten.ReadOnly = True
        Me.txtHo_ten.Size = New System.Drawing.Size(162, 23)
        Me.txtHo_ten.TabIndex = 282
        '
        'txtMa_cb
        '
        Me.txtMa_cb.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtMa_cb.Enabled = False
        Me.txtMa_cb.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtMa_cb.ForeColor = System.Drawing.Color.Navy
        Me.txtMa_cb.Location = New System.Drawing.Point(112, 19)
        Me.txtMa_cb.MaxLength = 30
        Me.txtMa_cb.Name = "txtMa_cb"
        Me.txtMa_cb.ReadOnly = True
        Me.txtMa_cb.Size = New System.Drawing.Size(83, 23)
        Me.txtMa_cb.TabIndex = 281
        '
        'lblHo_ten
        '
        Me.lblHo_ten.BackColor = System.Drawing.Color.Transparent
        Me.lblHo_ten.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblHo_ten.ForeColor = System.Drawing.Color.Black
        Me.lblHo_ten.Location = New System.Drawing.Point(205, 20)
        Me.lblHo_ten.Name = "lblHo_ten"
        Me.lblHo_ten.Size = New System.Drawing.Size(55, 23)
        Me.lblHo_ten.TabIndex = 300
        Me.lblHo_ten.Text = "Họ tên:"
        Me.lblHo_ten.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtmNgay_sinh
        '
        Me.dtmNgay_sinh.CalendarMonthBackground = System.Drawing.SystemColors.HighlightText
        Me.dtmNgay_sinh.CalendarTrailingForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.dtmNgay_sinh.Checked = False
        Me.dtmNgay_sinh.CustomFormat = "dd/MM/yyyy"
        Me.dtmNgay_sinh.Enabled = False
        Me.dtmNgay_sinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.dtmNgay_sinh.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtmNgay_sinh.Location = New System.Drawing.Point(518, 18)
        Me.dtmNgay_sinh.Name = "dtmNgay_sinh"
        Me.dtmNgay_sinh.ShowCheckBox = True
        Me.dtmNgay_sinh.Size = New System.Drawing.Size(109, 23)
        Me.dtmNgay_sinh.TabIndex = 286
        '
        'lblNgay_sinh
        '
        Me.lblNgay_sinh.BackColor = System.Drawing.Color.Transparent
        Me.lblNgay_sinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblNgay_sinh.ForeColor = System.Drawing.Color.Black
        Me.lblNgay_sinh.Location = New System.Drawing.Point(435, 19)
        Me.lblNgay_sinh.Name = "lblNgay_sinh"
        Me.lblNgay_sinh.Size = New System.Drawing.Size(77, 23)
        Me.lblNgay_sinh.TabIndex = 299
        Me.lblNgay_sinh.Text = "Ngày sinh:"
        Me.lblNgay_sinh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblGioi_tinh
        '
        Me.lblGioi_tinh.BackColor = System.Drawing.Color.Transparent
        Me.lblGioi_tinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblGioi_tinh.ForeColor = System.Drawing.Color.Black
        Me.lblGioi_tinh.Location = New System.Drawing.Point(672, 19)
        Me.lblGioi_tinh.Name = "lblGioi_tinh"
        Me.lblGioi_tinh.Size = New System.Drawing.Size(70, 23)
        Me.lblGioi_tinh.TabIndex = 303
        Me.lblGioi_tinh.Text = "Giới tính:"
        Me.lblGioi_tinh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NhanSuHienThiNhanh
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "NhanSuHienThiNhanh"
        Me.Size = New System.Drawing.Size(966, 115)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.picAnh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents dtpNgay_bat_dau_hop_dong As System.Windows.Forms.DateTimePicker
    Friend WithEvents picAnh As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtDien_thoai_di_dong As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtDien_thoai_co_quan As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtDien_thoai_nha_rieng As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbGioi_tinh As System.Windows.Forms.ComboBox
    Friend WithEvents lblMa_sv As System.Windows.Forms.Label
    Friend WithEvents txtHo_ten As System.Windows.Forms.TextBox
    Friend WithEvents txtMa_cb As System.Windows.Forms.TextBox
    Friend WithEvents lblHo_ten As System.Windows.Forms.Label
    Public WithEvents dtmNgay_sinh As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblNgay_sinh As System.Windows.Forms.Label
    Friend WithEvents lblGioi_tinh As System.Windows.Forms.Label
    Friend WithEvents cmbLoai_hop_dong As System.Windows.Forms.ComboBox
    Friend WithEvents chkHieu_luc_hop_dong As System.Windows.Forms.CheckBox
    Friend WithEvents dlgOpenFile As System.Windows.Forms.OpenFileDialog

End Class

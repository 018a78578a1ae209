<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QuaTrinhKyLuat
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
Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
Me.grdViewQuaTrinhKyLuat = New System.Windows.Forms.DataGridView()
Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
Me.So_QD_ky_luat = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.Ngay_QD_ky_luat = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.Nguoi_ky_QD_ky_luat = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.Co_quan_QD_ky_luat = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.Ten_cap_ky_luat = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.Ten_hinh_thuc_ky_luat = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.Ly_do_ky_luat = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.So_thang_khong_nang_luong = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.Ghi_chu_ky_luat = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.GroupBox1 = New System.Windows.Forms.GroupBox()
Me.txtSo_thang_khong_nang_luong = New System.Windows.Forms.TextBox()
Me.Label11 = New System.Windows.Forms.Label()
Me.Label10 = New System.Windows.Forms.Label()
Me.Label12 = New System.Windows.Forms.Label()
Me.Label3 = New System.Windows.Forms.Label()
Me.Label13 = New System.Windows.Forms.Label()
Me.Label5 = New System.Windows.Forms.Label()
Me.Label1 = New System.Windows.Forms.Label()
Me.cmbHinh_thuc_ky_luat = New System.Windows.Forms.ComboBox()
Me.cmbCap_ky_luat = New System.Windows.Forms.ComboBox()
Me.dtpNgay_QD_ky_luat = New System.Windows.Forms.DateTimePicker()
Me.txtNguoi_ky_QD_ky_luat = New System.Windows.Forms.TextBox()
Me.txtSo_QD_ky_luat = New System.Windows.Forms.TextBox()
Me.txtCo_quan_QD_ky_luat = New System.Windows.Forms.TextBox()
Me.txtLy_do_ky_luat = New System.Windows.Forms.TextBox()
Me.txtGhi_chu_ky_luat = New System.Windows.Forms.TextBox()
Me.Label4 = New System.Windows.Forms.Label()
Me.Label8 = New System.Windows.Forms.Label()
Me.Label9 = New System.Windows.Forms.Label()
Me.Label6 = New System.Windows.Forms.Label()
Me.Label2 = New System.Windows.Forms.Label()
Me.Label7 = New System.Windows.Forms.Label()
Me.ToolStrip = New System.Windows.Forms.ToolStrip()
Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
Me.cmdEdit = New System.Windows.Forms.ToolStripButton()
Me.cmdSave = New System.Windows.Forms.ToolStripButton()
Me.cmdCancel = New System.Windows.Forms.ToolStripButton()
Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
Me.cmdExcel = New System.Windows.Forms.ToolStripButton()
Me.chkAll = New System.Windows.Forms.CheckBox()
Me.lblTong_so = New System.Windows.Forms.Label()
Me.Label0 = New System.Windows.Forms.Label()
Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
Me.lblThong_tin_nhan_su = New System.Windows.Forms.Label()
Me.TabControl1 = New System.Windows.Forms.TabControl()
Me.TabPage1 = New System.Windows.Forms.TabPage()
Me.TabPage2 = New System.Windows.Forms.TabPage()
Me.FileUploadDocument1 = New GarviLin.hrUniLibrary.FileUploadDocument()
CType(Me.grdViewQuaTrinhKyLuat, System.ComponentModel.ISupportInitialize).BeginInit()
Me.GroupBox1.SuspendLayout()
Me.ToolStrip.SuspendLayout()
CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
Me.TabControl1.SuspendLayout()
Me.TabPage1.SuspendLayout()
Me.TabPage2.SuspendLayout()
Me.SuspendLayout()
'
'grdViewQuaTrinhKyLuat
'
Me.grdViewQuaTrinhKyLuat.AllowUserToAddRows = False
Me.grdViewQuaTrinhKyLuat.AllowUserToDeleteRows = False
Me.grdViewQuaTrinhKyLuat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
Me.grdViewQuaTrinhKyLuat.BorderStyle = System.Windows.Forms.BorderStyle.None
DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
Me.grdViewQuaTrinhKyLuat.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
Me.grdViewQuaTrinhKyLuat.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
Me.grdViewQuaTrinhKyLuat.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.So_QD_ky_luat, Me.Ngay_QD_ky_luat, Me.Nguoi_ky_QD_ky_luat, Me.Co_quan_QD_ky_luat, Me.Ten_cap_ky_luat, Me.Ten_hinh_thuc_ky_luat, Me.Ly_do_ky_luat, Me.So_thang_khong_nang_luong, Me.Ghi_chu_ky_luat})
Me.grdViewQuaTrinhKyLuat.Location = New System.Drawing.Point(7, 54)
Me.grdViewQuaTrinhKyLuat.Name = "grdViewQuaTrinhKyLuat"
Me.grdViewQuaTrinhKyLuat.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
DataGridViewCellStyle2.BackColor = System.Drawing.Color.Red
DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
Me.grdViewQuaTrinhKyLuat.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
Me.grdViewQuaTrinhKyLuat.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
Me.grdViewQuaTrinhKyLuat.Size = New System.Drawing.Size(1289, 529)
Me.grdViewQuaTrinhKyLuat.TabIndex = 1
'
'Chon
'
Me.Chon.DataPropertyName = "Chon"
Me.Chon.FalseValue = "0"
Me.Chon.HeaderText = "Chọn"
Me.Chon.Name = "Chon"
Me.Chon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
Me.Chon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
Me.Chon.TrueValue = "1"
Me.Chon.Width = 50
'
'So_QD_ky_luat
'
Me.So_QD_ky_luat.DataPropertyName = "So_QD_ky_luat"
DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
Me.So_QD_ky_luat.DefaultCellStyle = DataGridViewCellStyle3
Me.So_QD_ky_luat.HeaderText = "Số QĐ"
Me.So_QD_ky_luat.Name = "So_QD_ky_luat"
Me.So_QD_ky_luat.ReadOnly = True
Me.So_QD_ky_luat.Width = 80
'
'Ngay_QD_ky_luat
'
Me.Ngay_QD_ky_luat.DataPropertyName = "Ngay_QD_ky_luat"
Me.Ngay_QD_ky_luat.HeaderText = "Ngày ký"
Me.Ngay_QD_ky_luat.Name = "Ngay_QD_ky_luat"
Me.Ngay_QD_ky_luat.ReadOnly = True
'
'Nguoi_ky_QD_ky_luat
'
Me.Nguoi_ky_QD_ky_luat.DataPropertyName = "Nguoi_ky_QD_ky_luat"
Me.Nguoi_ky_QD_ky_luat.HeaderText = "Người ký"
Me.Nguoi_ky_QD_ky_luat.Name = "Nguoi_ky_QD_ky_luat"
Me.Nguoi_ky_QD_ky_luat.ReadOnly = True
'
'Co_quan_QD_ky_luat
'
Me.Co_quan_QD_ky_luat.DataPropertyName = "Co_quan_QD_ky_luat"
Me.Co_quan_QD_ky_luat.HeaderText = "Cơ quan quyết định"
Me.Co_quan_QD_ky_luat.Name = "Co_quan_QD_ky_luat"
Me.Co_quan_QD_ky_luat.ReadOnly = True
Me.Co_quan_QD_ky_luat.Width = 120
'
'Ten_cap_ky_luat
'
Me.Ten_cap_ky_luat.DataPropertyName = "Ten_cap_ky_luat"
Me.Ten_cap_ky_luat.HeaderText = "Cấp kỷ luật"
Me.Ten_cap_ky_luat.Name = "Ten_cap_ky_luat"
Me.Ten_cap_ky_luat.ReadOnly = True
'
'Ten_hinh_thuc_ky_luat
'
Me.Ten_hinh_thuc_ky_luat.DataPropertyName = "Ten_hinh_thuc_ky_luat"
DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
Me.Ten_hinh_thuc_ky_luat.DefaultCellStyle = DataGridViewCellStyle4
Me.Ten_hinh_thuc_ky_luat.HeaderText = "Hình thức"
Me.Ten_hinh_thuc_ky_luat.Name = "Ten_hinh_thuc_ky_luat"
Me.Ten_hinh_thuc_ky_luat.ReadOnly = True
'
'Ly_do_ky_luat
'
Me.Ly_do_ky_luat.DataPropertyName = "Ly_do_ky_luat"
Me.Ly_do_ky_luat.HeaderText = "Lý do"
Me.Ly_do_ky_luat.Name = "Ly_do_ky_luat"
Me.Ly_do_ky_luat.ReadOnly = True
Me.Ly_do_ky_luat.Width = 200
'
'So_thang_khong_nang_luong
'
Me.So_thang_khong_nang_luong.DataPropertyName = "So_thang_khong_nang_luong"
DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
Me.So_thang_khong_nang_luong.DefaultCellStyle = DataGridViewCellStyle5
Me.So_thang_khong_nang_luong.HeaderText = "Số tháng không tăng lương"
Me.So_thang_khong_nang_luong.Name = "So_thang_khong_nang_luong"
Me.So_thang_khong_nang_luong.ReadOnly = True
'
'Ghi_chu_ky_luat
'
Me.Ghi_chu_ky_luat.DataPropertyName = "Ghi_chu_ky_luat"
Me.Ghi_chu_ky_luat.HeaderText = "Ghi chú"
Me.Ghi_chu_ky_luat.Name = "Ghi_chu_ky_luat"
Me.Ghi_chu_ky_luat.ReadOnly = True
'
'GroupBox1
'
Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
Me.GroupBox1.Controls.Add(Me.txtSo_thang_khong_nang_luong)
Me.GroupBox1.Controls.Add(Me.Label11)
Me.GroupBox1.Controls.Add(Me.Label10)
Me.GroupBox1.Controls.Add(Me.Label12)
Me.GroupBox1.Controls.Add(Me.Label3)
Me.GroupBox1.Controls.Add(Me.Label13)
Me.GroupBox1.Controls.Add(Me.Label5)
Me.GroupBox1.Controls.Add(Me.Label1)
Me.GroupBox1.Controls.Add(Me.cmbHinh_thuc_ky_luat)
Me.GroupBox1.Controls.Add(Me.cmbCap_ky_luat)
Me.GroupBox1.Controls.Add(Me.dtpNgay_QD_ky_luat)
Me.GroupBox1.Controls.Add(Me.txtNguoi_ky_QD_ky_luat)
Me.GroupBox1.Controls.Add(Me.txtSo_QD_ky_luat)
Me.GroupBox1.Controls.Add(Me.txtCo_quan_QD_ky_luat)
Me.GroupBox1.Controls.Add(Me.txtLy_do_ky_luat)
Me.GroupBox1.Controls.Add(Me.txtGhi_chu_ky_luat)
Me.GroupBox1.Controls.Add(Me.Label4)
Me.GroupBox1.Controls.Add(Me.Label8)
Me.GroupBox1.Controls.Add(Me.Label9)
Me.GroupBox1.Controls.Add(Me.Label6)
Me.GroupBox1.Controls.Add(Me.Label2)
Me.GroupBox1.Controls.Add(Me.Label7)
Me.GroupBox1.Location = New System.Drawing.Point(2, 6)
Me.GroupBox1.Name = "GroupBox1"
Me.GroupBox1.Size = New System.Drawing.Size(1280, 187)
Me.GroupBox1.TabIndex = 264
Me.GroupBox1.TabStop = False
'
'txtSo_thang_khong_nang_luong
'
Me.txtSo_thang_khong_nang_luong.BackColor = System.Drawing.SystemColors.ControlLightLight
Me.txtSo_thang_khong_nang_luong.Location = New System.Drawing.Point(731, 55)
Me.txtSo_thang_khong_nang_luong.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
Me.txtSo_thang_khong_nang_luong.MaxLength = 200
Me.txtSo_thang_khong_nang_luong.Name = "txtSo_thang_khong_nang_luong"
Me.txtSo_thang_khong_nang_luong.Size = New System.Drawing.Size(182, 23)
Me.txtSo_thang_khong_nang_luong.TabIndex = 352
Me.txtSo_thang_khong_nang_luong.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
'
'Label11
'
Me.Label11.AutoSize = True
Me.Label11.BackColor = System.Drawing.Color.Transparent
Me.Label11.Location = New System.Drawing.Point(503, 58)
Me.Label11.Name = "Label11"
Me.Label11.Size = New System.Drawing.Size(222, 16)
Me.Label11.TabIndex = 353
Me.Label11.Text = "Số tháng không được tăng lương:"
'
'Label10
'
Me.Label10.BackColor = System.Drawing.Color.Transparent
Me.Label10.Font = New System.Drawing.Font("Arial", 10.0!)
Me.Label10.ForeColor = System.Drawing.Color.Red
Me.Label10.Location = New System.Drawing.Point(602, 24)
Me.Label10.Name = "Label10"
Me.Label10.Size = New System.Drawing.Size(24, 23)
Me.Label10.TabIndex = 351
Me.Label10.Text = "(*)"
Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'Label12
'
Me.Label12.BackColor = System.Drawing.Color.Transparent
Me.Label12.Font = New System.Drawing.Font("Arial", 10.0!)
Me.Label12.ForeColor = System.Drawing.Color.Red
Me.Label12.Location = New System.Drawing.Point(319, 24)
Me.Label12.Name = "Label12"
Me.Label12.Size = New System.Drawing.Size(25, 23)
Me.Label12.TabIndex = 350
Me.Label12.Text = "(*)"
Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'Label3
'
Me.Label3.BackColor = System.Drawing.Color.Transparent
Me.Label3.Font = New System.Drawing.Font("Arial", 10.0!)
Me.Label3.ForeColor = System.Drawing.Color.Red
Me.Label3.Location = New System.Drawing.Point(891, 86)
Me.Label3.Name = "Label3"
Me.Label3.Size = New System.Drawing.Size(25, 23)
Me.Label3.TabIndex = 337
Me.Label3.Text = "(*)"
Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'Label13
'
Me.Label13.BackColor = System.Drawing.Color.Transparent
Me.Label13.Font = New System.Drawing.Font("Arial", 10.0!)
Me.Label13.ForeColor = System.Drawing.Color.Red
Me.Label13.Location = New System.Drawing.Point(429, 84)
Me.Label13.Name = "Label13"
Me.Label13.Size = New System.Drawing.Size(25, 23)
Me.Label13.TabIndex = 336
Me.Label13.Text = "(*)"
Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'Label5
'
Me.Label5.AutoSize = True
Me.Label5.BackColor = System.Drawing.Color.Transparent
Me.Label5.Location = New System.Drawing.Point(469, 90)
Me.Label5.Name = "Label5"
Me.Label5.Size = New System.Drawing.Size(118, 16)
Me.Label5.TabIndex = 335
Me.Label5.Text = "Hình thức kỷ luật:"
'
'Label1
'
Me.Label1.AutoSize = True
Me.Label1.BackColor = System.Drawing.Color.Transparent
Me.Label1.Location = New System.Drawing.Point(42, 90)
Me.Label1.Name = "Label1"
Me.Label1.Size = New System.Drawing.Size(83, 16)
Me.Label1.TabIndex = 335
Me.Label1.Text = "Cấp kỷ luật:"
'
'cmbHinh_thuc_ky_luat
'
Me.cmbHinh_thuc_ky_luat.BackColor = System.Drawing.SystemColors.ControlLightLight
Me.cmbHinh_thuc_ky_luat.Font = New System.Drawing.Font("Arial", 10.0!)
Me.cmbHinh_thuc_ky_luat.ForeColor = System.Drawing.Color.Navy
Me.cmbHinh_thuc_ky_luat.ImeMode = System.Windows.Forms.ImeMode.[NoControl]
Me.cmbHinh_thuc_ky_luat.Items.AddRange(New Object() {"Cảnh cáo", "Đình chỉ công tác", "Phạt tiền"})
Me.cmbHinh_thuc_ky_luat.Location = New System.Drawing.Point(593, 86)
Me.cmbHinh_thuc_ky_luat.MaxDropDownItems = 9
Me.cmbHinh_thuc_ky_luat.Name = "cmbHinh_thuc_ky_luat"
Me.cmbHinh_thuc_ky_luat.Size = New System.Drawing.Size(295, 24)
Me.cmbHinh_thuc_ky_luat.TabIndex = 7
'
'cmbCap_ky_luat
'
Me.cmbCap_ky_luat.BackColor = System.Drawing.SystemColors.ControlLightLight
Me.cmbCap_ky_luat.Font = New System.Drawing.Font("Arial", 10.0!)
Me.cmbCap_ky_luat.ForeColor = System.Drawing.Color.Navy
Me.cmbCap_ky_luat.ImeMode = System.Windows.Forms.ImeMode.[NoControl]
Me.cmbCap_ky_luat.Items.AddRange(New Object() {"Cấp cơ sở", "Cấp trường", "Cấp bộ"})
Me.cmbCap_ky_luat.Location = New System.Drawing.Point(131, 86)
Me.cmbCap_ky_luat.MaxDropDownItems = 9
Me.cmbCap_ky_luat.Name = "cmbCap_ky_luat"
Me.cmbCap_ky_luat.Size = New System.Drawing.Size(296, 24)
Me.cmbCap_ky_luat.TabIndex = 6
'
'dtpNgay_QD_ky_luat
'
Me.dtpNgay_QD_ky_luat.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
Me.dtpNgay_QD_ky_luat.Location = New System.Drawing.Point(474, 24)
Me.dtpNgay_QD_ky_luat.Name = "dtpNgay_QD_ky_luat"
Me.dtpNgay_QD_ky_luat.ShowCheckBox = True
Me.dtpNgay_QD_ky_luat.Size = New System.Drawing.Size(123, 23)
Me.dtpNgay_QD_ky_luat.TabIndex = 3
'
'txtNguoi_ky_QD_ky_luat
'
Me.txtNguoi_ky_QD_ky_luat.BackColor = System.Drawing.SystemColors.ControlLightLight
Me.txtNguoi_ky_QD_ky_luat.Location = New System.Drawing.Point(731, 24)
Me.txtNguoi_ky_QD_ky_luat.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
Me.txtNguoi_ky_QD_ky_luat.MaxLength = 200
Me.txtNguoi_ky_QD_ky_luat.Name = "txtNguoi_ky_QD_ky_luat"
Me.txtNguoi_ky_QD_ky_luat.Size = New System.Drawing.Size(182, 23)
Me.txtNguoi_ky_QD_ky_luat.TabIndex = 4
'
'txtSo_QD_ky_luat
'
Me.txtSo_QD_ky_luat.BackColor = System.Drawing.SystemColors.ControlLightLight
Me.txtSo_QD_ky_luat.Location = New System.Drawing.Point(131, 24)
Me.txtSo_QD_ky_luat.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
Me.txtSo_QD_ky_luat.MaxLength = 200
Me.txtSo_QD_ky_luat.Name = "txtSo_QD_ky_luat"
Me.txtSo_QD_ky_luat.Size = New System.Drawing.Size(182, 23)
Me.txtSo_QD_ky_luat.TabIndex = 2
'
'txtCo_quan_QD_ky_luat
'
Me.txtCo_quan_QD_ky_luat.BackColor = System.Drawing.SystemColors.ControlLightLight
Me.txtCo_quan_QD_ky_luat.Location = New System.Drawing.Point(131, 55)
Me.txtCo_quan_QD_ky_luat.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
Me.txtCo_quan_QD_ky_luat.MaxLength = 200
Me.txtCo_quan_QD_ky_luat.Name = "txtCo_quan_QD_ky_luat"
Me.txtCo_quan_QD_ky_luat.Size = New System.Drawing.Size(305, 23)
Me.txtCo_quan_QD_ky_luat.TabIndex = 5
'
'txtLy_do_ky_luat
'
Me.txtLy_do_ky_luat.BackColor = System.Drawing.SystemColors.ControlLightLight
Me.txtLy_do_ky_luat.Location = New System.Drawing.Point(131, 118)
Me.txtLy_do_ky_luat.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
Me.txtLy_do_ky_luat.MaxLength = 200
Me.txtLy_do_ky_luat.Name = "txtLy_do_ky_luat"
Me.txtLy_do_ky_luat.Size = New System.Drawing.Size(782, 23)
Me.txtLy_do_ky_luat.TabIndex = 8
'
'txtGhi_chu_ky_luat
'
Me.txtGhi_chu_ky_luat.BackColor = System.Drawing.SystemColors.ControlLightLight
Me.txtGhi_chu_ky_luat.Location = New System.Drawing.Point(131, 149)
Me.txtGhi_chu_ky_luat.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
Me.txtGhi_chu_ky_luat.MaxLength = 200
Me.txtGhi_chu_ky_luat.Name = "txtGhi_chu_ky_luat"
Me.txtGhi_chu_ky_luat.Size = New System.Drawing.Size(782, 23)
Me.txtGhi_chu_ky_luat.TabIndex = 9
'
'Label4
'
Me.Label4.AutoSize = True
Me.Label4.BackColor = System.Drawing.Color.Transparent
Me.Label4.Location = New System.Drawing.Point(632, 27)
Me.Label4.Name = "Label4"
Me.Label4.Size = New System.Drawing.Size(93, 16)
Me.Label4.TabIndex = 99
Me.Label4.Text = "Người ký QĐ:"
'
'Label8
'
Me.Label8.AutoSize = True
Me.Label8.BackColor = System.Drawing.Color.Transparent
Me.Label8.Location = New System.Drawing.Point(350, 27)
Me.Label8.Name = "Label8"
Me.Label8.Size = New System.Drawing.Size(118, 16)
Me.Label8.TabIndex = 98
Me.Label8.Text = "Ngày quyết định :"
'
'Label9
'
Me.Label9.AutoSize = True
Me.Label9.BackColor = System.Drawing.Color.Transparent
Me.Label9.Location = New System.Drawing.Point(33, 58)
Me.Label9.Name = "Label9"
Me.Label9.Size = New System.Drawing.Size(92, 16)
Me.Label9.TabIndex = 99
Me.Label9.Text = "Cơ quan QĐ:"
'
'Label6
'
Me.Label6.AutoSize = True
Me.Label6.BackColor = System.Drawing.Color.Transparent
Me.Label6.Location = New System.Drawing.Point(23, 27)
Me.Label6.Name = "Label6"
Me.Label6.Size = New System.Drawing.Size(99, 16)
Me.Label6.TabIndex = 99
Me.Label6.Text = "Số quyết định:"
'
'Label2
'
Me.Label2.AutoSize = True
Me.Label2.BackColor = System.Drawing.Color.Transparent
Me.Label2.Location = New System.Drawing.Point(33, 121)
Me.Label2.Name = "Label2"
Me.Label2.Size = New System.Drawing.Size(92, 16)
Me.Label2.TabIndex = 99
Me.Label2.Text = "Lý do kỷ luật:"
'
'Label7
'
Me.Label7.AutoSize = True
Me.Label7.BackColor = System.Drawing.Color.Transparent
Me.Label7.Location = New System.Drawing.Point(64, 152)
Me.Label7.Name = "Label7"
Me.Label7.Size = New System.Drawing.Size(61, 16)
Me.Label7.TabIndex = 102
Me.Label7.Text = "Ghi chú:"
'
'ToolStrip
'
Me.ToolStrip.Font = New System.Drawing.Font("Arial", 10.0!)
Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.[NoControl]
Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdEdit, Me.cmdSave, Me.cmdCancel, Me.cmdDelete, Me.cmdExcel})
Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
Me.ToolStrip.Name = "ToolStrip"
Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
Me.ToolStrip.Size = New System.Drawing.Size(1300, 25)
Me.ToolStrip.TabIndex = 265
Me.ToolStrip.Text = "ToolStrip1"
'
'cmdAdd
'
Me.cmdAdd.Image = My.Resources.Resources.Add
Me.cmdAdd.ImageTransparentColor = System.Drawing.Color.Magenta
Me.cmdAdd.Name = "cmdAdd"
Me.cmdAdd.Size = New System.Drawing.Size(64, 22)
Me.cmdAdd.Text = "Thêm"
'
'cmdEdit
'
Me.cmdEdit.Image = My.Resources.Resources.Edit
Me.cmdEdit.ImageTransparentColor = System.Drawing.Color.Magenta
Me.cmdEdit.Name = "cmdEdit"
Me.cmdEdit.Size = New System.Drawing.Size(54, 22)
Me.cmdEdit.Text = "Sửa"
'
'cmdSave
'
Me.cmdSave.Image = My.Resources.Resources.Save
Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
Me.cmdSave.Name = "cmdSave"
Me.cmdSave.Size = New System.Drawing.Size(53, 22)
Me.cmdSave.Text = "Lưu"
Me.cmdSave.Visible = False
'
'cmdCancel
'
Me.cmdCancel.Image = My.Resources.Resources.Cancel
Me.cmdCancel.ImageTransparentColor = System.Drawing.Color.Magenta
Me.cmdCancel.Name = "cmdCancel"
Me.cmdCancel.Size = New System.Drawing.Size(52, 22)
Me.cmdCancel.Text = "Hủy"
Me.cmdCancel.Visible = False
'
'cmdDelete
'
Me.cmdDelete.Image = My.Resources.Resources.Delete
Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
Me.cmdDelete.Name = "cmdDelete"
Me.cmdDelete.Size = New System.Drawing.Size(52, 22)
Me.cmdDelete.Text = "Xoá"
'
'cmdExcel
'
Me.cmdExcel.Image = My.Resources.Resources.Excel
Me.cmdExcel.ImageTransparentColor = System.Drawing.Color.Magenta
Me.cmdExcel.Name = "cmdExcel"
Me.cmdExcel.Size = New System.Drawing.Size(92, 22)
Me.cmdExcel.Text = "Xuất excel"
'
'chkAll
'
Me.chkAll.BackColor = System.Drawing.Color.Transparent
Me.chkAll.Location = New System.Drawing.Point(35, 28)
Me.chkAll.Name = "chkAll"
Me.chkAll.Size = New System.Drawing.Size(104, 24)
Me.chkAll.TabIndex = 0
Me.chkAll.Text = "Chọn tất cả"
Me.chkAll.UseVisualStyleBackColor = False
'
'lblTong_so
'
Me.lblTong_so.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.lblTong_so.BackColor = System.Drawing.Color.Transparent
Me.lblTong_so.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
Me.lblTong_so.ForeColor = System.Drawing.Color.Maroon
Me.lblTong_so.Location = New System.Drawing.Point(1260, 28)
Me.lblTong_so.Name = "lblTong_so"
Me.lblTong_so.Size = New System.Drawing.Size(37, 24)
Me.lblTong_so.TabIndex = 276
Me.lblTong_so.Text = "0"
Me.lblTong_so.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'Label0
'
Me.Label0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.Label0.BackColor = System.Drawing.Color.Transparent
Me.Label0.Font = New System.Drawing.Font("Arial", 10.0!)
Me.Label0.Location = New System.Drawing.Point(1183, 28)
Me.Label0.Name = "Label0"
Me.Label0.Size = New System.Drawing.Size(71, 24)
Me.Label0.TabIndex = 275
Me.Label0.Text = "Tổng số:"
Me.Label0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'ErrorProvider1
'
Me.ErrorProvider1.ContainerControl = Me
'
'lblThong_tin_nhan_su
'
Me.lblThong_tin_nhan_su.BackColor = System.Drawing.Color.Transparent
Me.lblThong_tin_nhan_su.Location = New System.Drawing.Point(162, 28)
Me.lblThong_tin_nhan_su.Name = "lblThong_tin_nhan_su"
Me.lblThong_tin_nhan_su.Size = New System.Drawing.Size(615, 24)
Me.lblThong_tin_nhan_su.TabIndex = 277
Me.lblThong_tin_nhan_su.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'TabControl1
'
Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.TabControl1.Controls.Add(Me.TabPage1)
Me.TabControl1.Controls.Add(Me.TabPage2)
Me.TabControl1.Location = New System.Drawing.Point(3, 591)
Me.TabControl1.Name = "TabControl1"
Me.TabControl1.SelectedIndex = 0
Me.TabControl1.Size = New System.Drawing.Size(1294, 229)
Me.TabControl1.TabIndex = 278
'
'TabPage1
'
Me.TabPage1.Controls.Add(Me.GroupBox1)
Me.TabPage1.Location = New System.Drawing.Point(4, 25)
Me.TabPage1.Name = "TabPage1"
Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
Me.TabPage1.Size = New System.Drawing.Size(1286, 200)
Me.TabPage1.TabIndex = 0
Me.TabPage1.Text = "Thông tin chi tiết"
Me.TabPage1.UseVisualStyleBackColor = True
'
'TabPage2
'
Me.TabPage2.Controls.Add(Me.FileUploadDocument1)
Me.TabPage2.Location = New System.Drawing.Point(4, 25)
Me.TabPage2.Name = "TabPage2"
Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
Me.TabPage2.Size = New System.Drawing.Size(925, 200)
Me.TabPage2.TabIndex = 1
Me.TabPage2.Text = "File đính kèm"
Me.TabPage2.UseVisualStyleBackColor = True
'
'FileUploadDocument1
'
Me.FileUploadDocument1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
Me.FileUploadDocument1.Location = New System.Drawing.Point(2, 4)
Me.FileUploadDocument1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
Me.FileUploadDocument1.Name = "FileUploadDocument1"
Me.FileUploadDocument1.Size = New System.Drawing.Size(920, 192)
Me.FileUploadDocument1.TabIndex = 0
'
'QuaTrinhKyLuat
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.Controls.Add(Me.TabControl1)
Me.Controls.Add(Me.lblThong_tin_nhan_su)
Me.Controls.Add(Me.lblTong_so)
Me.Controls.Add(Me.Label0)
Me.Controls.Add(Me.chkAll)
Me.Controls.Add(Me.ToolStrip)
Me.Controls.Add(Me.grdViewQuaTrinhKyLuat)
Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
Me.Name = "QuaTrinhKyLuat"
Me.Size = New System.Drawing.Size(1300, 850)
CType(Me.grdViewQuaTrinhKyLuat, System.ComponentModel.ISupportInitialize).EndInit()
Me.GroupBox1.ResumeLayout(False)
Me.GroupBox1.PerformLayout()
Me.ToolStrip.ResumeLayout(False)
Me.ToolStrip.PerformLayout()
CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
Me.TabControl1.ResumeLayout(False)
Me.TabPage1.ResumeLayout(False)
Me.TabPage2.ResumeLayout(False)
Me.ResumeLayout(False)
Me.PerformLayout()

End Sub
    Friend WithEvents grdViewQuaTrinhKyLuat As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtLy_do_ky_luat As System.Windows.Forms.TextBox
    Friend WithEvents txtGhi_chu_ky_luat As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents dtpNgay_QD_ky_luat As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtSo_QD_ky_luat As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbHinh_thuc_ky_luat As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCap_ky_luat As System.Windows.Forms.ComboBox
    Friend WithEvents txtNguoi_ky_QD_ky_luat As System.Windows.Forms.TextBox
    Friend WithEvents txtCo_quan_QD_ky_luat As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblTong_so As System.Windows.Forms.Label
    Friend WithEvents Label0 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtSo_thang_khong_nang_luong As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents So_QD_ky_luat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_QD_ky_luat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nguoi_ky_QD_ky_luat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Co_quan_QD_ky_luat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_cap_ky_luat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_hinh_thuc_ky_luat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ly_do_ky_luat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_thang_khong_nang_luong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu_ky_luat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblThong_tin_nhan_su As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents FileUploadDocument1 As GarviLin.hrUniLibrary.FileUploadDocument

End Class

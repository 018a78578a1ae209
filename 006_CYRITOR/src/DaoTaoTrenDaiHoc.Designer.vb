<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DaoTaoTrenDaiHoc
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
        Me.grdViewDaoTaoTrenDaiHoc = New System.Windows.Forms.DataGridView()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Tu_ngay_cong_tac_SDH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Den_ngay_cong_tac_SDH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_hoc_vien = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Bac_dao_tao_hoc_vien = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_de_tai_hoc_vien = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chuyen_nganh_hoc_vien = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chuc_danh_huong_dan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Co_so_dao_tao_SDH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_bao_ve_hoc_vien = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ghi_chu_cong_tac_SDH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.dtpNgay_bao_ve_hoc_vien = New System.Windows.Forms.DateTimePicker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtCo_so_dao_tao_SDH = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtBac_dao_tao_hoc_vien = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtGhi_chu_cong_tac_SDH = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dtpDen_ngay_cong_tac_SDH = New System.Windows.Forms.DateTimePicker()
        Me.dtpTu_ngay_cong_tac_SDH = New System.Windows.Forms.DateTimePicker()
        Me.txtTen_hoc_vien = New System.Windows.Forms.TextBox()
        Me.txtChuyen_nganh_hoc_vien = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTen_de_tai_hoc_vien = New System.Windows.Forms.TextBox()
        Me.txtChuc_danh_huong_dan = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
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
        CType(Me.grdViewDaoTaoTrenDaiHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdViewDaoTaoTrenDaiHoc
        '
        Me.grdViewDaoTaoTrenDaiHoc.AllowUserToAddRows = False
        Me.grdViewDaoTaoTrenDaiHoc.AllowUserToDeleteRows = False
        Me.grdViewDaoTaoTrenDaiHoc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewDaoTaoTrenDaiHoc.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDaoTaoTrenDaiHoc.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdViewDaoTaoTrenDaiHoc.ColumnHeadersHeight = 40
        Me.grdViewDaoTaoTrenDaiHoc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Tu_ngay_cong_tac_SDH, Me.Den_ngay_cong_tac_SDH, Me.Ten_hoc_vien, Me.Bac_dao_tao_hoc_vien, Me.Ten_de_tai_hoc_vien, Me.Chuyen_nganh_hoc_vien, Me.Chuc_danh_huong_dan, Me.Co_so_dao_tao_SDH, Me.Ngay_bao_ve_hoc_vien, Me.Ghi_chu_cong_tac_SDH})
        Me.grdViewDaoTaoTrenDaiHoc.Location = New System.Drawing.Point(7, 54)
        Me.grdViewDaoTaoTrenDaiHoc.Name = "grdViewDaoTaoTrenDaiHoc"
        Me.grdViewDaoTaoTrenDaiHoc.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDaoTaoTrenDaiHoc.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdViewDaoTaoTrenDaiHoc.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdViewDaoTaoTrenDaiHoc.Size = New System.Drawing.Size(1293, 544)
        Me.grdViewDaoTaoTrenDaiHoc.TabIndex = 1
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
        'Tu_ngay_cong_tac_SDH
        '
        Me.Tu_ngay_cong_tac_SDH.DataPropertyName = "Tu_ngay_cong_tac_SDH"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Tu_ngay_cong_tac_SDH.DefaultCellStyle = DataGridViewCellStyle3
        Me.Tu_ngay_cong_tac_SDH.HeaderText = "Từ ngày"
        Me.Tu_ngay_cong_tac_SDH.Name = "Tu_ngay_cong_tac_SDH"
        Me.Tu_ngay_cong_tac_SDH.ReadOnly = True
        Me.Tu_ngay_cong_tac_SDH.Width = 80
        '
        'Den_ngay_cong_tac_SDH
        '
        Me.Den_ngay_cong_tac_SDH.DataPropertyName = "Den_ngay_cong_tac_SDH"
        Me.Den_ngay_cong_tac_SDH.HeaderText = "Đến ngày"
        Me.Den_ngay_cong_tac_SDH.Name = "Den_ngay_cong_tac_SDH"
        Me.Den_ngay_cong_tac_SDH.ReadOnly = True
        Me.Den_ngay_cong_tac_SDH.Width = 80
        '
        'Ten_hoc_vien
        '
        Me.Ten_hoc_vien.DataPropertyName = "Ten_hoc_vien"
        Me.Ten_hoc_vien.HeaderText = "Tên học viên"
        Me.Ten_hoc_vien.MinimumWidth = 120
        Me.Ten_hoc_vien.Name = "Ten_hoc_vien"
        Me.Ten_hoc_vien.ReadOnly = True
        Me.Ten_hoc_vien.Width = 170
        '
        'Bac_dao_tao_hoc_vien
        '
        Me.Bac_dao_tao_hoc_vien.DataPropertyName = "Bac_dao_tao_hoc_vien"
        Me.Bac_dao_tao_hoc_vien.HeaderText = "Trình độ đào tạo"
        Me.Bac_dao_tao_hoc_vien.MinimumWidth = 120
        Me.Bac_dao_tao_hoc_vien.Name = "Bac_dao_tao_hoc_vien"
        Me.Bac_dao_tao_hoc_vien.ReadOnly = True
        Me.Bac_dao_tao_hoc_vien.Width = 150
        '
        'Ten_de_tai_hoc_vien
        '
        Me.Ten_de_tai_hoc_vien.DataPropertyName = "Ten_de_tai_hoc_vien"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ten_de_tai_hoc_vien.DefaultCellStyle = DataGridViewCellStyle4
        Me.Ten_de_tai_hoc_vien.HeaderText = "Tên đề tài"
        Me.Ten_de_tai_hoc_vien.MinimumWidth = 200
        Me.Ten_de_tai_hoc_vien.Name = "Ten_de_tai_hoc_vien"
        Me.Ten_de_tai_hoc_vien.ReadOnly = True
        Me.Ten_de_tai_hoc_vien.Width = 200
        '
        'Chuyen_nganh_hoc_vien
        '
        Me.Chuyen_nganh_hoc_vien.DataPropertyName = "Chuyen_nganh_hoc_vien"
        Me.Chuyen_nganh_hoc_vien.HeaderText = "Chuyên ngành"
        Me.Chuyen_nganh_hoc_vien.MinimumWidth = 150
        Me.Chuyen_nganh_hoc_vien.Name = "Chuyen_nganh_hoc_vien"
        Me.Chuyen_nganh_hoc_vien.ReadOnly = True
        Me.Chuyen_nganh_hoc_vien.Width = 150
        '
        'Chuc_danh_huong_dan
        '
        Me.Chuc_danh_huong_dan.DataPropertyName = "Chuc_danh_huong_dan"
        Me.Chuc_danh_huong_dan.HeaderText = "Chức danh hướng dân"
        Me.Chuc_danh_huong_dan.MinimumWidth = 200
        Me.Chuc_danh_huong_dan.Name = "Chuc_danh_huong_dan"
        Me.Chuc_danh_huong_dan.Width = 200
        '
        'Co_so_dao_tao_SDH
        '
        Me.Co_so_dao_tao_SDH.DataPropertyName = "Co_so_dao_tao_SDH"
        Me.Co_so_dao_tao_SDH.HeaderText = "Cơ sở đào tạo"
        Me.Co_so_dao_tao_SDH.MinimumWidth = 130
        Me.Co_so_dao_tao_SDH.Name = "Co_so_dao_tao_SDH"
        Me.Co_so_dao_tao_SDH.Width = 130
        '
        'Ngay_bao_ve_hoc_vien
        '
        Me.Ngay_bao_ve_hoc_vien.DataPropertyName = "Ngay_bao_ve_hoc_vien"
        Me.Ngay_bao_ve_hoc_vien.HeaderText = "Ngày bảo vệ"
        Me.Ngay_bao_ve_hoc_vien.MinimumWidth = 120
        Me.Ngay_bao_ve_hoc_vien.Name = "Ngay_bao_ve_hoc_vien"
        Me.Ngay_bao_ve_hoc_vien.Width = 120
        '
        'Ghi_chu_cong_tac_SDH
        '
        Me.Ghi_chu_cong_tac_SDH.DataPropertyName = "Ghi_chu_cong_tac_SDH"
        Me.Ghi_chu_cong_tac_SDH.HeaderText = "Ghi chú"
        Me.Ghi_chu_cong_tac_SDH.MinimumWidth = 150
        Me.Ghi_chu_cong_tac_SDH.Name = "Ghi_chu_cong_tac_SDH"
        Me.Ghi_chu_cong_tac_SDH.Width = 150
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.dtpNgay_bao_ve_hoc_vien)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtCo_so_dao_tao_SDH)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtBac_dao_tao_hoc_vien)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtGhi_chu_cong_tac_SDH)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.dtpDen_ngay_cong_tac_SDH)
        Me.GroupBox1.Controls.Add(Me.dtpTu_ngay_cong_tac_SDH)
        Me.GroupBox1.Controls.Add(Me.txtTen_hoc_vien)
        Me.GroupBox1.Controls.Add(Me.txtChuyen_nganh_hoc_vien)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtTen_de_tai_hoc_vien)
        Me.GroupBox1.Controls.Add(Me.txtChuc_danh_huong_dan)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 604)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1293, 207)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Thông tin chi tiết"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label15.ForeColor = System.Drawing.Color.Red
        Me.Label15.Location = New System.Drawing.Point(892, 112)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(25, 23)
        Me.Label15.TabIndex = 343
        Me.Label15.Text = "(*)"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Location = New System.Drawing.Point(892, 83)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(25, 23)
        Me.Label14.TabIndex = 342
        Me.Label14.Text = "(*)"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(480, 83)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(25, 23)
        Me.Label13.TabIndex = 341
        Me.Label13.Text = "(*)"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(892, 50)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(25, 23)
        Me.Label12.TabIndex = 340
        Me.Label12.Text = "(*)"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(511, 52)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(25, 23)
        Me.Label11.TabIndex = 339
        Me.Label11.Text = "(*)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtpNgay_bao_ve_hoc_vien
        '
        Me.dtpNgay_bao_ve_hoc_vien.Checked = False
        Me.dtpNgay_bao_ve_hoc_vien.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpNgay_bao_ve_hoc_vien.Location = New System.Drawing.Point(625, 22)
        Me.dtpNgay_bao_ve_hoc_vien.Name = "dtpNgay_bao_ve_hoc_vien"
        Me.dtpNgay_bao_ve_hoc_vien.ShowCheckBox = True
        Me.dtpNgay_bao_ve_hoc_vien.Size = New System.Drawing.Size(106, 23)
        Me.dtpNgay_bao_ve_hoc_vien.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(525, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(91, 16)
        Me.Label10.TabIndex = 110
        Me.Label10.Text = "Ngày bảo vệ:"
        '
        'txtCo_so_dao_tao_SDH
        '
        Me.txtCo_so_dao_tao_SDH.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCo_so_dao_tao_SDH.Location = New System.Drawing.Point(163, 146)
        Me.txtCo_so_dao_tao_SDH.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCo_so_dao_tao_SDH.MaxLength = 200
        Me.txtCo_so_dao_tao_SDH.Name = "txtCo_so_dao_tao_SDH"
        Me.txtCo_so_dao_tao_SDH.Size = New System.Drawing.Size(751, 23)
        Me.txtCo_so_dao_tao_SDH.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(51, 149)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(103, 16)
        Me.Label9.TabIndex = 108
        Me.Label9.Text = "Cơ sở đào tạo:"
        '
        'txtBac_dao_tao_hoc_vien
        '
        Me.txtBac_dao_tao_hoc_vien.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtBac_dao_tao_hoc_vien.Location = New System.Drawing.Point(625, 50)
        Me.txtBac_dao_tao_hoc_vien.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtBac_dao_tao_hoc_vien.MaxLength = 200
        Me.txtBac_dao_tao_hoc_vien.Name = "txtBac_dao_tao_hoc_vien"
        Me.txtBac_dao_tao_hoc_vien.Size = New System.Drawing.Size(265, 23)
        Me.txtBac_dao_tao_hoc_vien.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(551, 55)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 16)
        Me.Label8.TabIndex = 106
        Me.Label8.Text = "Trình độ:"
        '
        'txtGhi_chu_cong_tac_SDH
        '
        Me.txtGhi_chu_cong_tac_SDH.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtGhi_chu_cong_tac_SDH.Location = New System.Drawing.Point(163, 177)
        Me.txtGhi_chu_cong_tac_SDH.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtGhi_chu_cong_tac_SDH.MaxLength = 200
        Me.txtGhi_chu_cong_tac_SDH.Name = "txtGhi_chu_cong_tac_SDH"
        Me.txtGhi_chu_cong_tac_SDH.Size = New System.Drawing.Size(751, 23)
        Me.txtGhi_chu_cong_tac_SDH.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(93, 180)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 16)
        Me.Label6.TabIndex = 104
        Me.Label6.Text = "Ghi chú:"
        '
        'dtpDen_ngay_cong_tac_SDH
        '
        Me.dtpDen_ngay_cong_tac_SDH.Checked = False
        Me.dtpDen_ngay_cong_tac_SDH.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDen_ngay_cong_tac_SDH.Location = New System.Drawing.Point(387, 22)
        Me.dtpDen_ngay_cong_tac_SDH.Name = "dtpDen_ngay_cong_tac_SDH"
        Me.dtpDen_ngay_cong_tac_SDH.ShowCheckBox = True
        Me.dtpDen_ngay_cong_tac_SDH.Size = New System.Drawing.Size(104, 23)
        Me.dtpDen_ngay_cong_tac_SDH.TabIndex = 1
        '
        'dtpTu_ngay_cong_tac_SDH
        '
        Me.dtpTu_ngay_cong_tac_SDH.Checked = False
        Me.dtpTu_ngay_cong_tac_SDH.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTu_ngay_cong_tac_SDH.Location = New System.Drawing.Point(163, 22)
        Me.dtpTu_ngay_cong_tac_SDH.Name = "dtpTu_ngay_cong_tac_SDH"
        Me.dtpTu_ngay_cong_tac_SDH.ShowCheckBox = True
        Me.dtpTu_ngay_cong_tac_SDH.Size = New System.Drawing.Size(106, 23)
        Me.dtpTu_ngay_cong_tac_SDH.TabIndex = 0
        '
        'txtTen_hoc_vien
        '
        Me.txtTen_hoc_vien.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTen_hoc_vien.Location = New System.Drawing.Point(163, 52)
        Me.txtTen_hoc_vien.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtTen_hoc_vien.MaxLength = 200
        Me.txtTen_hoc_vien.Name = "txtTen_hoc_vien"
        Me.txtTen_hoc_vien.Size = New System.Drawing.Size(346, 23)
        Me.txtTen_hoc_vien.TabIndex = 3
        '
        'txtChuyen_nganh_hoc_vien
        '
        Me.txtChuyen_nganh_hoc_vien.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtChuyen_nganh_hoc_vien.Location = New System.Drawing.Point(625, 83)
        Me.txtChuyen_nganh_hoc_vien.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtChuyen_nganh_hoc_vien.MaxLength = 200
        Me.txtChuyen_nganh_hoc_vien.Name = "txtChuyen_nganh_hoc_vien"
        Me.txtChuyen_nganh_hoc_vien.Size = New System.Drawing.Size(265, 23)
        Me.txtChuyen_nganh_hoc_vien.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(308, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 16)
        Me.Label5.TabIndex = 97
        Me.Label5.Text = "Đến ngày:"
        '
        'txtTen_de_tai_hoc_vien
        '
        Me.txtTen_de_tai_hoc_vien.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTen_de_tai_hoc_vien.Location = New System.Drawing.Point(163, 83)
        Me.txtTen_de_tai_hoc_vien.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtTen_de_tai_hoc_vien.MaxLength = 200
        Me.txtTen_de_tai_hoc_vien.Name = "txtTen_de_tai_hoc_vien"
        Me.txtTen_de_tai_hoc_vien.Size = New System.Drawing.Size(312, 23)
        Me.txtTen_de_tai_hoc_vien.TabIndex = 5
        '
        'txtChuc_danh_huong_dan
        '
        Me.txtChuc_danh_huong_dan.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtChuc_danh_huong_dan.Location = New System.Drawing.Point(163, 114)
        Me.txtChuc_danh_huong_dan.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtChuc_danh_huong_dan.MaxLength = 200
        Me.txtChuc_danh_huong_dan.Name = "txtChuc_danh_huong_dan"
        Me.txtChuc_danh_huong_dan.Size = New System.Drawing.Size(727, 23)
        Me.txtChuc_danh_huong_dan.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(89, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 16)
        Me.Label1.TabIndex = 98
        Me.Label1.Text = "Từ ngày:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(56, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(98, 16)
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "Tên học viên: "
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(511, 86)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 16)
        Me.Label4.TabIndex = 100
        Me.Label4.Text = "Chuyên ngành:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(78, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 16)
        Me.Label3.TabIndex = 101
        Me.Label3.Text = "Tên đề tài:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(-2, 117)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(156, 16)
        Me.Label7.TabIndex = 102
        Me.Label7.Text = "Chức danh hướng dẫn:"
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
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
        Me.lblTong_so.Location = New System.Drawing.Point(1250, 27)
        Me.lblTong_so.Name = "lblTong_so"
        Me.lblTong_so.Size = New System.Drawing.Size(37, 24)
        Me.lblTong_so.TabIndex = 268
        Me.lblTong_so.Text = "0"
        Me.lblTong_so.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label0
        '
        Me.Label0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label0.BackColor = System.Drawing.Color.Transparent
        Me.Label0.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label0.Location = New System.Drawing.Point(1173, 28)
        Me.Label0.Name = "Label0"
        Me.Label0.Size = New System.Drawing.Size(71, 24)
        Me.Label0.TabIndex = 267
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
        Me.lblThong_tin_nhan_su.Location = New System.Drawing.Point(158, 28)
        Me.lblThong_tin_nhan_su.Name = "lblThong_tin_nhan_su"
        Me.lblThong_tin_nhan_su.Size = New System.Drawing.Size(615, 24)
        Me.lblThong_tin_nhan_su.TabIndex = 270
        Me.lblThong_tin_nhan_su.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DaoTaoTrenDaiHoc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblThong_tin_nhan_su)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.Label0)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grdViewDaoTaoTrenDaiHoc)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "DaoTaoTrenDaiHoc"
        Me.Size = New System.Drawing.Size(1300, 820)
        CType(Me.grdViewDaoTaoTrenDaiHoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdViewDaoTaoTrenDaiHoc As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDen_ngay_cong_tac_SDH As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTu_ngay_cong_tac_SDH As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtTen_hoc_vien As System.Windows.Forms.TextBox
    Friend WithEvents txtChuyen_nganh_hoc_vien As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTen_de_tai_hoc_vien As System.Windows.Forms.TextBox
    Friend WithEvents txtChuc_danh_huong_dan As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents lblTong_so As System.Windows.Forms.Label
    Friend WithEvents Label0 As System.Windows.Forms.Label
    Friend WithEvents txtGhi_chu_cong_tac_SDH As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dtpNgay_bao_ve_hoc_vien As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCo_so_dao_tao_SDH As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtBac_dao_tao_hoc_vien As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblThong_tin_nhan_su As System.Windows.Forms.Label
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Tu_ngay_cong_tac_SDH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Den_ngay_cong_tac_SDH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_hoc_vien As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Bac_dao_tao_hoc_vien As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_de_tai_hoc_vien As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chuyen_nganh_hoc_vien As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chuc_danh_huong_dan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Co_so_dao_tao_SDH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_bao_ve_hoc_vien As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu_cong_tac_SDH As System.Windows.Forms.DataGridViewTextBoxColumn

End Class

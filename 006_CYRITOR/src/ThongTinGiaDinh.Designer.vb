<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ThongTinGiaDinh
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.grdViewQuanHeGiaDinh = New System.Windows.Forms.DataGridView
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Ho_ten_gia_dinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Nam_sinh_gia_dinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Gioi_tinh_gia_dinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Quan_he = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Nghe_nghiep_gia_dinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Noi_lam_viec_gia_dinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Noi_o_hien_nay_gia_dinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.La_nguoi_phu_thuoc = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Ghi_chu_gia_dinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.chkLa_nguoi_phu_thuoc = New System.Windows.Forms.CheckBox
        Me.txtGhi_chu_gia_dinh = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtNoi_o_hien_nay_gia_dinh = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbGioi_tinh_gia_dinh = New System.Windows.Forms.ComboBox
        Me.lblGioi_tinh = New System.Windows.Forms.Label
        Me.cmbQuan_he = New System.Windows.Forms.ComboBox
        Me.txtHo_ten_gia_dinh = New System.Windows.Forms.TextBox
        Me.txtNghe_nghiep_gia_dinh = New System.Windows.Forms.TextBox
        Me.txtNam_sinh_gia_dinh = New System.Windows.Forms.TextBox
        Me.txtNoi_lam_viec_gia_dinh = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton
        Me.chkAll = New System.Windows.Forms.CheckBox
        Me.lblTong_so = New System.Windows.Forms.Label
        Me.Label0 = New System.Windows.Forms.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.lblThong_tin_nhan_su = New System.Windows.Forms.Label
        CType(Me.grdViewQuanHeGiaDinh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdViewQuanHeGiaDinh
        '
        Me.grdViewQuanHeGiaDinh.AllowUserToAddRows = False
        Me.grdViewQuanHeGiaDinh.AllowUserToDeleteRows = False
        Me.grdViewQuanHeGiaDinh.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewQuanHeGiaDinh.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewQuanHeGiaDinh.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdViewQuanHeGiaDinh.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewQuanHeGiaDinh.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ho_ten_gia_dinh, Me.Nam_sinh_gia_dinh, Me.Gioi_tinh_gia_dinh, Me.Quan_he, Me.Nghe_nghiep_gia_dinh, Me.Noi_lam_viec_gia_dinh, Me.Noi_o_hien_nay_gia_dinh, Me.La_nguoi_phu_thuoc, Me.Ghi_chu_gia_dinh})
        Me.grdViewQuanHeGiaDinh.Location = New System.Drawing.Point(5, 54)
        Me.grdViewQuanHeGiaDinh.Name = "grdViewQuanHeGiaDinh"
        Me.grdViewQuanHeGiaDinh.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewQuanHeGiaDinh.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdViewQuanHeGiaDinh.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdViewQuanHeGiaDinh.Size = New System.Drawing.Size(1293, 590)
        Me.grdViewQuanHeGiaDinh.TabIndex = 1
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
        'Ho_ten_gia_dinh
        '
        Me.Ho_ten_gia_dinh.DataPropertyName = "Ho_ten_gia_dinh"
        Me.Ho_ten_gia_dinh.HeaderText = "Họ và tên"
        Me.Ho_ten_gia_dinh.Name = "Ho_ten_gia_dinh"
        Me.Ho_ten_gia_dinh.ReadOnly = True
        Me.Ho_ten_gia_dinh.Width = 170
        '
        'Nam_sinh_gia_dinh
        '
        Me.Nam_sinh_gia_dinh.DataPropertyName = "Nam_sinh_gia_dinh"
        Me.Nam_sinh_gia_dinh.HeaderText = "Năm sinh"
        Me.Nam_sinh_gia_dinh.Name = "Nam_sinh_gia_dinh"
        Me.Nam_sinh_gia_dinh.ReadOnly = True
        Me.Nam_sinh_gia_dinh.Width = 60
        '
        'Gioi_tinh_gia_dinh
        '
        Me.Gioi_tinh_gia_dinh.DataPropertyName = "Gioi_tinh_gia_dinh"
        Me.Gioi_tinh_gia_dinh.HeaderText = "Giới tính"
        Me.Gioi_tinh_gia_dinh.Name = "Gioi_tinh_gia_dinh"
        Me.Gioi_tinh_gia_dinh.ReadOnly = True
        Me.Gioi_tinh_gia_dinh.Width = 60
        '
        'Quan_he
        '
        Me.Quan_he.DataPropertyName = "Quan_he"
        Me.Quan_he.HeaderText = "Quan hệ"
        Me.Quan_he.Name = "Quan_he"
        Me.Quan_he.ReadOnly = True
        Me.Quan_he.Width = 80
        '
        'Nghe_nghiep_gia_dinh
        '
        Me.Nghe_nghiep_gia_dinh.DataPropertyName = "Nghe_nghiep_gia_dinh"
        Me.Nghe_nghiep_gia_dinh.HeaderText = "Nghề nghiệp"
        Me.Nghe_nghiep_gia_dinh.Name = "Nghe_nghiep_gia_dinh"
        Me.Nghe_nghiep_gia_dinh.ReadOnly = True
        Me.Nghe_nghiep_gia_dinh.Width = 130
        '
        'Noi_lam_viec_gia_dinh
        '
        Me.Noi_lam_viec_gia_dinh.DataPropertyName = "Noi_lam_viec_gia_dinh"
        Me.Noi_lam_viec_gia_dinh.HeaderText = "Nơi làm việc"
        Me.Noi_lam_viec_gia_dinh.Name = "Noi_lam_viec_gia_dinh"
        Me.Noi_lam_viec_gia_dinh.ReadOnly = True
        Me.Noi_lam_viec_gia_dinh.Width = 130
        '
        'Noi_o_hien_nay_gia_dinh
        '
        Me.Noi_o_hien_nay_gia_dinh.DataPropertyName = "Noi_o_hien_nay_gia_dinh"
        Me.Noi_o_hien_nay_gia_dinh.HeaderText = "Nơi ở hiện nay"
        Me.Noi_o_hien_nay_gia_dinh.Name = "Noi_o_hien_nay_gia_dinh"
        Me.Noi_o_hien_nay_gia_dinh.ReadOnly = True
        Me.Noi_o_hien_nay_gia_dinh.Width = 130
        '
        'La_nguoi_phu_thuoc
        '
        Me.La_nguoi_phu_thuoc.DataPropertyName = "La_nguoi_phu_thuoc"
        Me.La_nguoi_phu_thuoc.HeaderText = "Phụ thuộc"
        Me.La_nguoi_phu_thuoc.Name = "La_nguoi_phu_thuoc"
        Me.La_nguoi_phu_thuoc.ReadOnly = True
        Me.La_nguoi_phu_thuoc.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.La_nguoi_phu_thuoc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Ghi_chu_gia_dinh
        '
        Me.Ghi_chu_gia_dinh.DataPropertyName = "Ghi_chu_gia_dinh"
        Me.Ghi_chu_gia_dinh.HeaderText = "Ghi chú"
        Me.Ghi_chu_gia_dinh.Name = "Ghi_chu_gia_dinh"
        Me.Ghi_chu_gia_dinh.ReadOnly = True
        Me.Ghi_chu_gia_dinh.Width = 60
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.chkLa_nguoi_phu_thuoc)
        Me.GroupBox1.Controls.Add(Me.txtGhi_chu_gia_dinh)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtNoi_o_hien_nay_gia_dinh)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cmbGioi_tinh_gia_dinh)
        Me.GroupBox1.Controls.Add(Me.lblGioi_tinh)
        Me.GroupBox1.Controls.Add(Me.cmbQuan_he)
        Me.GroupBox1.Controls.Add(Me.txtHo_ten_gia_dinh)
        Me.GroupBox1.Controls.Add(Me.txtNghe_nghiep_gia_dinh)
        Me.GroupBox1.Controls.Add(Me.txtNam_sinh_gia_dinh)
        Me.GroupBox1.Controls.Add(Me.txtNoi_lam_viec_gia_dinh)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 649)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1293, 175)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Thông tin chi tiết"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(621, 18)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(25, 23)
        Me.Label9.TabIndex = 367
        Me.Label9.Text = "(*)"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(889, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(25, 23)
        Me.Label8.TabIndex = 367
        Me.Label8.Text = "(*)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Location = New System.Drawing.Point(253, 18)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(25, 23)
        Me.Label14.TabIndex = 366
        Me.Label14.Text = "(*)"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkLa_nguoi_phu_thuoc
        '
        Me.chkLa_nguoi_phu_thuoc.AutoSize = True
        Me.chkLa_nguoi_phu_thuoc.Location = New System.Drawing.Point(763, 144)
        Me.chkLa_nguoi_phu_thuoc.Name = "chkLa_nguoi_phu_thuoc"
        Me.chkLa_nguoi_phu_thuoc.Size = New System.Drawing.Size(151, 20)
        Me.chkLa_nguoi_phu_thuoc.TabIndex = 9
        Me.chkLa_nguoi_phu_thuoc.Text = "Là người phụ thuộc"
        Me.chkLa_nguoi_phu_thuoc.UseVisualStyleBackColor = True
        '
        'txtGhi_chu_gia_dinh
        '
        Me.txtGhi_chu_gia_dinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtGhi_chu_gia_dinh.Location = New System.Drawing.Point(122, 143)
        Me.txtGhi_chu_gia_dinh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtGhi_chu_gia_dinh.MaxLength = 200
        Me.txtGhi_chu_gia_dinh.Name = "txtGhi_chu_gia_dinh"
        Me.txtGhi_chu_gia_dinh.Size = New System.Drawing.Size(623, 23)
        Me.txtGhi_chu_gia_dinh.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(55, 146)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 16)
        Me.Label6.TabIndex = 339
        Me.Label6.Text = "Ghi chú:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNoi_o_hien_nay_gia_dinh
        '
        Me.txtNoi_o_hien_nay_gia_dinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNoi_o_hien_nay_gia_dinh.Location = New System.Drawing.Point(122, 112)
        Me.txtNoi_o_hien_nay_gia_dinh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNoi_o_hien_nay_gia_dinh.MaxLength = 200
        Me.txtNoi_o_hien_nay_gia_dinh.Name = "txtNoi_o_hien_nay_gia_dinh"
        Me.txtNoi_o_hien_nay_gia_dinh.Size = New System.Drawing.Size(792, 23)
        Me.txtNoi_o_hien_nay_gia_dinh.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(12, 115)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 16)
        Me.Label5.TabIndex = 339
        Me.Label5.Text = "Nơi ở hiện nay:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(659, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 23)
        Me.Label1.TabIndex = 337
        Me.Label1.Text = "Quan hệ:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbGioi_tinh_gia_dinh
        '
        Me.cmbGioi_tinh_gia_dinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbGioi_tinh_gia_dinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbGioi_tinh_gia_dinh.ForeColor = System.Drawing.Color.Navy
        Me.cmbGioi_tinh_gia_dinh.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbGioi_tinh_gia_dinh.Items.AddRange(New Object() {"Nam", "Nữ"})
        Me.cmbGioi_tinh_gia_dinh.Location = New System.Drawing.Point(539, 18)
        Me.cmbGioi_tinh_gia_dinh.MaxDropDownItems = 9
        Me.cmbGioi_tinh_gia_dinh.MaxLength = 30
        Me.cmbGioi_tinh_gia_dinh.Name = "cmbGioi_tinh_gia_dinh"
        Me.cmbGioi_tinh_gia_dinh.Size = New System.Drawing.Size(78, 24)
        Me.cmbGioi_tinh_gia_dinh.TabIndex = 3
        '
        'lblGioi_tinh
        '
        Me.lblGioi_tinh.BackColor = System.Drawing.Color.Transparent
        Me.lblGioi_tinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblGioi_tinh.ForeColor = System.Drawing.Color.Black
        Me.lblGioi_tinh.Location = New System.Drawing.Point(462, 19)
        Me.lblGioi_tinh.Name = "lblGioi_tinh"
        Me.lblGioi_tinh.Size = New System.Drawing.Size(70, 23)
        Me.lblGioi_tinh.TabIndex = 335
        Me.lblGioi_tinh.Text = "Giới tính:"
        Me.lblGioi_tinh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbQuan_he
        '
        Me.cmbQuan_he.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbQuan_he.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbQuan_he.ForeColor = System.Drawing.Color.Navy
        Me.cmbQuan_he.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbQuan_he.Items.AddRange(New Object() {"Bố đẻ", "Mẹ đẻ", "Bố vợ", "Mẹ vợ", "Chị gái", "Anh trai", "Em gái", "Em trai", "Em gái vợ", "Em trai vợ", "Con gái", "Con trai"})
        Me.cmbQuan_he.Location = New System.Drawing.Point(735, 18)
        Me.cmbQuan_he.MaxDropDownItems = 9
        Me.cmbQuan_he.Name = "cmbQuan_he"
        Me.cmbQuan_he.Size = New System.Drawing.Size(150, 24)
        Me.cmbQuan_he.TabIndex = 4
        '
        'txtHo_ten_gia_dinh
        '
        Me.txtHo_ten_gia_dinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtHo_ten_gia_dinh.Location = New System.Drawing.Point(122, 19)
        Me.txtHo_ten_gia_dinh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtHo_ten_gia_dinh.MaxLength = 200
        Me.txtHo_ten_gia_dinh.Name = "txtHo_ten_gia_dinh"
        Me.txtHo_ten_gia_dinh.Size = New System.Drawing.Size(128, 23)
        Me.txtHo_ten_gia_dinh.TabIndex = 1
        '
        'txtNghe_nghiep_gia_dinh
        '
        Me.txtNghe_nghiep_gia_dinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNghe_nghiep_gia_dinh.Location = New System.Drawing.Point(122, 50)
        Me.txtNghe_nghiep_gia_dinh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNghe_nghiep_gia_dinh.MaxLength = 200
        Me.txtNghe_nghiep_gia_dinh.Name = "txtNghe_nghiep_gia_dinh"
        Me.txtNghe_nghiep_gia_dinh.Size = New System.Drawing.Size(792, 23)
        Me.txtNghe_nghiep_gia_dinh.TabIndex = 5
        '
        'txtNam_sinh_gia_dinh
        '
        Me.txtNam_sinh_gia_dinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNam_sinh_gia_dinh.Location = New System.Drawing.Point(360, 19)
        Me.txtNam_sinh_gia_dinh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNam_sinh_gia_dinh.MaxLength = 200
        Me.txtNam_sinh_gia_dinh.Name = "txtNam_sinh_gia_dinh"
        Me.txtNam_sinh_gia_dinh.Size = New System.Drawing.Size(92, 23)
        Me.txtNam_sinh_gia_dinh.TabIndex = 2
        '
        'txtNoi_lam_viec_gia_dinh
        '
        Me.txtNoi_lam_viec_gia_dinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNoi_lam_viec_gia_dinh.Location = New System.Drawing.Point(122, 81)
        Me.txtNoi_lam_viec_gia_dinh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNoi_lam_viec_gia_dinh.MaxLength = 200
        Me.txtNoi_lam_viec_gia_dinh.Name = "txtNoi_lam_viec_gia_dinh"
        Me.txtNoi_lam_viec_gia_dinh.Size = New System.Drawing.Size(792, 23)
        Me.txtNoi_lam_viec_gia_dinh.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(44, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "Họ và tên:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(24, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(92, 16)
        Me.Label4.TabIndex = 100
        Me.Label4.Text = "Nghề nghiệp:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(284, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 16)
        Me.Label3.TabIndex = 101
        Me.Label3.Text = "Năm sinh:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(28, 84)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 16)
        Me.Label7.TabIndex = 102
        Me.Label7.Text = "Nơi làm việc:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'ThongTinGiaDinh
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblThong_tin_nhan_su)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.Label0)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grdViewQuanHeGiaDinh)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "ThongTinGiaDinh"
        Me.Size = New System.Drawing.Size(1300, 850)
        CType(Me.grdViewQuanHeGiaDinh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdViewQuanHeGiaDinh As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtHo_ten_gia_dinh As System.Windows.Forms.TextBox
    Friend WithEvents txtNghe_nghiep_gia_dinh As System.Windows.Forms.TextBox
    Friend WithEvents txtNam_sinh_gia_dinh As System.Windows.Forms.TextBox
    Friend WithEvents txtNoi_lam_viec_gia_dinh As System.Windows.Forms.TextBox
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbGioi_tinh_gia_dinh As System.Windows.Forms.ComboBox
    Friend WithEvents lblGioi_tinh As System.Windows.Forms.Label
    Friend WithEvents cmbQuan_he As System.Windows.Forms.ComboBox
    Friend WithEvents txtNoi_o_hien_nay_gia_dinh As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkLa_nguoi_phu_thuoc As System.Windows.Forms.CheckBox
    Friend WithEvents txtGhi_chu_gia_dinh As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ho_ten_gia_dinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nam_sinh_gia_dinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gioi_tinh_gia_dinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Quan_he As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nghe_nghiep_gia_dinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Noi_lam_viec_gia_dinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Noi_o_hien_nay_gia_dinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents La_nguoi_phu_thuoc As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ghi_chu_gia_dinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblThong_tin_nhan_su As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label

End Class

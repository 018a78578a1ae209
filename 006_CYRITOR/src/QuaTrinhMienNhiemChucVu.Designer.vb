<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QuaTrinhMienNhiemChucVu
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grdViewQuaTrinhMienNhiemChucVu = New System.Windows.Forms.DataGridView()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Ten_chuc_vu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HinhThuc_MienNhiem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_quyet_dinh_mien_nhiem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_quyet_dinh_mien_nhiem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nguoi_quyet_dinh_mien_nhiem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Co_quan_quyet_dinh_mien_nhiem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ly_do_mien_nhiem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ghi_chu_mien_nhiem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtGhi_chu_mien_nhiem = New System.Windows.Forms.TextBox()
        Me.cmbHinh_thuc_mien_nhiem = New System.Windows.Forms.ComboBox()
        Me.cmbChuc_vu = New System.Windows.Forms.ComboBox()
        Me.txtNguoi_quyet_dinh_mien_nhiem = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtSo_quyet_dinh_mien_nhiem = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dtpNgay_quyet_dinh_mien_nhiem = New System.Windows.Forms.DateTimePicker()
        Me.txtCo_quan_quyet_dinh_mien_nhiem = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtLy_do_mien_nhiem = New System.Windows.Forms.TextBox()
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
        CType(Me.grdViewQuaTrinhMienNhiemChucVu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdViewQuaTrinhMienNhiemChucVu
        '
        Me.grdViewQuaTrinhMienNhiemChucVu.AllowUserToAddRows = False
        Me.grdViewQuaTrinhMienNhiemChucVu.AllowUserToDeleteRows = False
        Me.grdViewQuaTrinhMienNhiemChucVu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdViewQuaTrinhMienNhiemChucVu.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewQuaTrinhMienNhiemChucVu.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdViewQuaTrinhMienNhiemChucVu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewQuaTrinhMienNhiemChucVu.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ten_chuc_vu, Me.HinhThuc_MienNhiem, Me.So_quyet_dinh_mien_nhiem, Me.Ngay_quyet_dinh_mien_nhiem, Me.Nguoi_quyet_dinh_mien_nhiem, Me.Co_quan_quyet_dinh_mien_nhiem, Me.Ly_do_mien_nhiem, Me.Ghi_chu_mien_nhiem})
        Me.grdViewQuaTrinhMienNhiemChucVu.Location = New System.Drawing.Point(3, 54)
        Me.grdViewQuaTrinhMienNhiemChucVu.Name = "grdViewQuaTrinhMienNhiemChucVu"
        Me.grdViewQuaTrinhMienNhiemChucVu.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewQuaTrinhMienNhiemChucVu.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.grdViewQuaTrinhMienNhiemChucVu.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdViewQuaTrinhMienNhiemChucVu.Size = New System.Drawing.Size(1293, 603)
        Me.grdViewQuaTrinhMienNhiemChucVu.TabIndex = 1
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        Me.Chon.FalseValue = "0"
        Me.Chon.Frozen = True
        Me.Chon.HeaderText = "Chọn"
        Me.Chon.Name = "Chon"
        Me.Chon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Chon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Chon.TrueValue = "1"
        Me.Chon.Width = 50
        '
        'Ten_chuc_vu
        '
        Me.Ten_chuc_vu.DataPropertyName = "Ten_chuc_vu"
        Me.Ten_chuc_vu.Frozen = True
        Me.Ten_chuc_vu.HeaderText = "Chức vụ"
        Me.Ten_chuc_vu.MinimumWidth = 150
        Me.Ten_chuc_vu.Name = "Ten_chuc_vu"
        Me.Ten_chuc_vu.ReadOnly = True
        Me.Ten_chuc_vu.Width = 150
        '
        'HinhThuc_MienNhiem
        '
        Me.HinhThuc_MienNhiem.DataPropertyName = "HinhThuc_MienNhiem"
        Me.HinhThuc_MienNhiem.HeaderText = "Hình thức miễn nhiệm"
        Me.HinhThuc_MienNhiem.MinimumWidth = 130
        Me.HinhThuc_MienNhiem.Name = "HinhThuc_MienNhiem"
        Me.HinhThuc_MienNhiem.ReadOnly = True
        Me.HinhThuc_MienNhiem.Width = 130
        '
        'So_quyet_dinh_mien_nhiem
        '
        Me.So_quyet_dinh_mien_nhiem.DataPropertyName = "So_quyet_dinh_mien_nhiem"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_quyet_dinh_mien_nhiem.DefaultCellStyle = DataGridViewCellStyle6
        Me.So_quyet_dinh_mien_nhiem.HeaderText = "Số quyết định"
        Me.So_quyet_dinh_mien_nhiem.MinimumWidth = 100
        Me.So_quyet_dinh_mien_nhiem.Name = "So_quyet_dinh_mien_nhiem"
        Me.So_quyet_dinh_mien_nhiem.ReadOnly = True
        '
        'Ngay_quyet_dinh_mien_nhiem
        '
        Me.Ngay_quyet_dinh_mien_nhiem.DataPropertyName = "Ngay_quyet_dinh_mien_nhiem"
        Me.Ngay_quyet_dinh_mien_nhiem.HeaderText = "Ngày quyết định"
        Me.Ngay_quyet_dinh_mien_nhiem.Name = "Ngay_quyet_dinh_mien_nhiem"
        Me.Ngay_quyet_dinh_mien_nhiem.ReadOnly = True
        '
        'Nguoi_quyet_dinh_mien_nhiem
        '
        Me.Nguoi_quyet_dinh_mien_nhiem.DataPropertyName = "Nguoi_quyet_dinh_mien_nhiem"
        Me.Nguoi_quyet_dinh_mien_nhiem.HeaderText = "Người ký"
        Me.Nguoi_quyet_dinh_mien_nhiem.Name = "Nguoi_quyet_dinh_mien_nhiem"
        Me.Nguoi_quyet_dinh_mien_nhiem.ReadOnly = True
        '
        'Co_quan_quyet_dinh_mien_nhiem
        '
        Me.Co_quan_quyet_dinh_mien_nhiem.DataPropertyName = "Co_quan_quyet_dinh_mien_nhiem"
        Me.Co_quan_quyet_dinh_mien_nhiem.HeaderText = "Cơ quan miễn nhiệm"
        Me.Co_quan_quyet_dinh_mien_nhiem.Name = "Co_quan_quyet_dinh_mien_nhiem"
        Me.Co_quan_quyet_dinh_mien_nhiem.ReadOnly = True
        '
        'Ly_do_mien_nhiem
        '
        Me.Ly_do_mien_nhiem.DataPropertyName = "Ly_do_mien_nhiem"
        Me.Ly_do_mien_nhiem.HeaderText = "Lý do miễn nhiệm"
        Me.Ly_do_mien_nhiem.MinimumWidth = 150
        Me.Ly_do_mien_nhiem.Name = "Ly_do_mien_nhiem"
        Me.Ly_do_mien_nhiem.ReadOnly = True
        Me.Ly_do_mien_nhiem.Width = 150
        '
        'Ghi_chu_mien_nhiem
        '
        Me.Ghi_chu_mien_nhiem.DataPropertyName = "Ghi_chu_mien_nhiem"
        Me.Ghi_chu_mien_nhiem.HeaderText = "Ghi chú"
        Me.Ghi_chu_mien_nhiem.Name = "Ghi_chu_mien_nhiem"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtGhi_chu_mien_nhiem)
        Me.GroupBox1.Controls.Add(Me.cmbHinh_thuc_mien_nhiem)
        Me.GroupBox1.Controls.Add(Me.cmbChuc_vu)
        Me.GroupBox1.Controls.Add(Me.txtNguoi_quyet_dinh_mien_nhiem)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtSo_quyet_dinh_mien_nhiem)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.dtpNgay_quyet_dinh_mien_nhiem)
        Me.GroupBox1.Controls.Add(Me.txtCo_quan_quyet_dinh_mien_nhiem)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtLy_do_mien_nhiem)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 663)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1293, 184)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Thông tin chi tiết"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(889, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(25, 23)
        Me.Label2.TabIndex = 352
        Me.Label2.Text = "(*)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(386, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(25, 23)
        Me.Label12.TabIndex = 351
        Me.Label12.Text = "(*)"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(83, 152)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 16)
        Me.Label1.TabIndex = 106
        Me.Label1.Text = "Ghi chú:"
        '
        'txtGhi_chu_mien_nhiem
        '
        Me.txtGhi_chu_mien_nhiem.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtGhi_chu_mien_nhiem.Location = New System.Drawing.Point(150, 149)
        Me.txtGhi_chu_mien_nhiem.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtGhi_chu_mien_nhiem.MaxLength = 200
        Me.txtGhi_chu_mien_nhiem.Name = "txtGhi_chu_mien_nhiem"
        Me.txtGhi_chu_mien_nhiem.Size = New System.Drawing.Size(764, 23)
        Me.txtGhi_chu_mien_nhiem.TabIndex = 105
        '
        'cmbHinh_thuc_mien_nhiem
        '
        Me.cmbHinh_thuc_mien_nhiem.FormattingEnabled = True
        Me.cmbHinh_thuc_mien_nhiem.Items.AddRange(New Object() {"Từ chức", "Miễn nhiệm"})
        Me.cmbHinh_thuc_mien_nhiem.Location = New System.Drawing.Point(680, 22)
        Me.cmbHinh_thuc_mien_nhiem.Name = "cmbHinh_thuc_mien_nhiem"
        Me.cmbHinh_thuc_mien_nhiem.Size = New System.Drawing.Size(206, 24)
        Me.cmbHinh_thuc_mien_nhiem.TabIndex = 5
        '
        'cmbChuc_vu
        '
        Me.cmbChuc_vu.FormattingEnabled = True
        Me.cmbChuc_vu.Items.AddRange(New Object() {"Hiệu trưởng", "Hiệu phó", "Trưởng phòng", "Phó phòng"})
        Me.cmbChuc_vu.Location = New System.Drawing.Point(150, 21)
        Me.cmbChuc_vu.Name = "cmbChuc_vu"
        Me.cmbChuc_vu.Size = New System.Drawing.Size(230, 24)
        Me.cmbChuc_vu.TabIndex = 4
        '
        'txtNguoi_quyet_dinh_mien_nhiem
        '
        Me.txtNguoi_quyet_dinh_mien_nhiem.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNguoi_quyet_dinh_mien_nhiem.Location = New System.Drawing.Point(680, 55)
        Me.txtNguoi_quyet_dinh_mien_nhiem.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNguoi_quyet_dinh_mien_nhiem.MaxLength = 200
        Me.txtNguoi_quyet_dinh_mien_nhiem.Name = "txtNguoi_quyet_dinh_mien_nhiem"
        Me.txtNguoi_quyet_dinh_mien_nhiem.Size = New System.Drawing.Size(234, 23)
        Me.txtNguoi_quyet_dinh_mien_nhiem.TabIndex = 9
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(606, 58)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(68, 16)
        Me.Label9.TabIndex = 104
        Me.Label9.Text = "Người ký:"
        '
        'txtSo_quyet_dinh_mien_nhiem
        '
        Me.txtSo_quyet_dinh_mien_nhiem.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSo_quyet_dinh_mien_nhiem.Location = New System.Drawing.Point(150, 55)
        Me.txtSo_quyet_dinh_mien_nhiem.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtSo_quyet_dinh_mien_nhiem.MaxLength = 200
        Me.txtSo_quyet_dinh_mien_nhiem.Name = "txtSo_quyet_dinh_mien_nhiem"
        Me.txtSo_quyet_dinh_mien_nhiem.Size = New System.Drawing.Size(230, 23)
        Me.txtSo_quyet_dinh_mien_nhiem.TabIndex = 7
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(21, 120)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(127, 16)
        Me.Label11.TabIndex = 104
        Me.Label11.Text = "Lý do miễn nhiệm: "
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(7, 89)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(137, 16)
        Me.Label10.TabIndex = 104
        Me.Label10.Text = "Cơ quan quyết định:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(45, 58)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(99, 16)
        Me.Label6.TabIndex = 104
        Me.Label6.Text = "Số quyết định:"
        '
        'dtpNgay_quyet_dinh_mien_nhiem
        '
        Me.dtpNgay_quyet_dinh_mien_nhiem.Checked = False
        Me.dtpNgay_quyet_dinh_mien_nhiem.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpNgay_quyet_dinh_mien_nhiem.Location = New System.Drawing.Point(461, 55)
        Me.dtpNgay_quyet_dinh_mien_nhiem.Name = "dtpNgay_quyet_dinh_mien_nhiem"
        Me.dtpNgay_quyet_dinh_mien_nhiem.ShowCheckBox = True
        Me.dtpNgay_quyet_dinh_mien_nhiem.Size = New System.Drawing.Size(126, 23)
        Me.dtpNgay_quyet_dinh_mien_nhiem.TabIndex = 8
        '
        'txtCo_quan_quyet_dinh_mien_nhiem
        '
        Me.txtCo_quan_quyet_dinh_mien_nhiem.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCo_quan_quyet_dinh_mien_nhiem.Location = New System.Drawing.Point(150, 86)
        Me.txtCo_quan_quyet_dinh_mien_nhiem.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCo_quan_quyet_dinh_mien_nhiem.MaxLength = 200
        Me.txtCo_quan_quyet_dinh_mien_nhiem.Name = "txtCo_quan_quyet_dinh_mien_nhiem"
        Me.txtCo_quan_quyet_dinh_mien_nhiem.Size = New System.Drawing.Size(764, 23)
        Me.txtCo_quan_quyet_dinh_mien_nhiem.TabIndex = 10
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(386, 58)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(69, 16)
        Me.Label8.TabIndex = 98
        Me.Label8.Text = "Ngày QĐ:"
        '
        'txtLy_do_mien_nhiem
        '
        Me.txtLy_do_mien_nhiem.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtLy_do_mien_nhiem.Location = New System.Drawing.Point(150, 118)
        Me.txtLy_do_mien_nhiem.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtLy_do_mien_nhiem.MaxLength = 200
        Me.txtLy_do_mien_nhiem.Name = "txtLy_do_mien_nhiem"
        Me.txtLy_do_mien_nhiem.Size = New System.Drawing.Size(764, 23)
        Me.txtLy_do_mien_nhiem.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(79, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 16)
        Me.Label3.TabIndex = 101
        Me.Label3.Text = "Chức vụ:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(524, 26)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(149, 16)
        Me.Label7.TabIndex = 102
        Me.Label7.Text = "Hình thức miễn nhiệm:"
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
        Me.lblThong_tin_nhan_su.TabIndex = 271
        Me.lblThong_tin_nhan_su.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'QuaTrinhMienNhiemChucVu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblThong_tin_nhan_su)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.Label0)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grdViewQuaTrinhMienNhiemChucVu)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "QuaTrinhMienNhiemChucVu"
        Me.Size = New System.Drawing.Size(1300, 850)
        CType(Me.grdViewQuaTrinhMienNhiemChucVu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdViewQuaTrinhMienNhiemChucVu As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCo_quan_quyet_dinh_mien_nhiem As System.Windows.Forms.TextBox
    Friend WithEvents txtLy_do_mien_nhiem As System.Windows.Forms.TextBox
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
    Friend WithEvents txtSo_quyet_dinh_mien_nhiem As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbHinh_thuc_mien_nhiem As System.Windows.Forms.ComboBox
    Friend WithEvents cmbChuc_vu As System.Windows.Forms.ComboBox
    Friend WithEvents txtNguoi_quyet_dinh_mien_nhiem As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents dtpNgay_quyet_dinh_mien_nhiem As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtGhi_chu_mien_nhiem As System.Windows.Forms.TextBox
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ten_chuc_vu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HinhThuc_MienNhiem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_quyet_dinh_mien_nhiem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_quyet_dinh_mien_nhiem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nguoi_quyet_dinh_mien_nhiem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Co_quan_quyet_dinh_mien_nhiem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ly_do_mien_nhiem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu_mien_nhiem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblThong_tin_nhan_su As System.Windows.Forms.Label

End Class

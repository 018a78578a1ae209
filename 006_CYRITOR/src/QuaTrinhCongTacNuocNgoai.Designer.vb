<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QuaTrinhCongTacNuocNgoai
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
        Me.grdViewQuaTrinhCongTacNuocNgoai = New System.Windows.Forms.DataGridView()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Tu_ngay_cong_tac_NN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Den_ngay_cong_tac_NN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_quoc_gia_cong_tac_NN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ly_do_cong_tac_NN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Co_quan_quyet_dinh_cong_tac_NN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nguon_kinh_phi_cong_tac_NN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ghi_chu_cong_tac_NN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbQuoc_gia_cong_tac_NN = New System.Windows.Forms.ComboBox()
        Me.txtGhi_chu_cong_tac_NN = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dtpDen_ngay_cong_tac_NN = New System.Windows.Forms.DateTimePicker()
        Me.dtpTu_ngay_cong_tac_NN = New System.Windows.Forms.DateTimePicker()
        Me.txtCo_quan_quyet_dinh_cong_tac_NN = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtLy_do_cong_tac_NN = New System.Windows.Forms.TextBox()
        Me.txtNguon_kinh_phi_cong_tac_NN = New System.Windows.Forms.TextBox()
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
        CType(Me.grdViewQuaTrinhCongTacNuocNgoai, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdViewQuaTrinhCongTacNuocNgoai
        '
        Me.grdViewQuaTrinhCongTacNuocNgoai.AllowUserToAddRows = False
        Me.grdViewQuaTrinhCongTacNuocNgoai.AllowUserToDeleteRows = False
        Me.grdViewQuaTrinhCongTacNuocNgoai.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdViewQuaTrinhCongTacNuocNgoai.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewQuaTrinhCongTacNuocNgoai.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdViewQuaTrinhCongTacNuocNgoai.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewQuaTrinhCongTacNuocNgoai.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Tu_ngay_cong_tac_NN, Me.Den_ngay_cong_tac_NN, Me.Ten_quoc_gia_cong_tac_NN, Me.Ly_do_cong_tac_NN, Me.Co_quan_quyet_dinh_cong_tac_NN, Me.Nguon_kinh_phi_cong_tac_NN, Me.Ghi_chu_cong_tac_NN})
        Me.grdViewQuaTrinhCongTacNuocNgoai.Location = New System.Drawing.Point(7, 54)
        Me.grdViewQuaTrinhCongTacNuocNgoai.Name = "grdViewQuaTrinhCongTacNuocNgoai"
        Me.grdViewQuaTrinhCongTacNuocNgoai.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewQuaTrinhCongTacNuocNgoai.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdViewQuaTrinhCongTacNuocNgoai.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdViewQuaTrinhCongTacNuocNgoai.Size = New System.Drawing.Size(1293, 555)
        Me.grdViewQuaTrinhCongTacNuocNgoai.TabIndex = 1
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
        'Tu_ngay_cong_tac_NN
        '
        Me.Tu_ngay_cong_tac_NN.DataPropertyName = "Tu_ngay_cong_tac_NN"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Tu_ngay_cong_tac_NN.DefaultCellStyle = DataGridViewCellStyle3
        Me.Tu_ngay_cong_tac_NN.HeaderText = "Từ ngày"
        Me.Tu_ngay_cong_tac_NN.Name = "Tu_ngay_cong_tac_NN"
        Me.Tu_ngay_cong_tac_NN.ReadOnly = True
        Me.Tu_ngay_cong_tac_NN.Width = 95
        '
        'Den_ngay_cong_tac_NN
        '
        Me.Den_ngay_cong_tac_NN.DataPropertyName = "Den_ngay_cong_tac_NN"
        Me.Den_ngay_cong_tac_NN.HeaderText = "Đến ngày"
        Me.Den_ngay_cong_tac_NN.Name = "Den_ngay_cong_tac_NN"
        Me.Den_ngay_cong_tac_NN.ReadOnly = True
        Me.Den_ngay_cong_tac_NN.Width = 95
        '
        'Ten_quoc_gia_cong_tac_NN
        '
        Me.Ten_quoc_gia_cong_tac_NN.DataPropertyName = "Ten_quoc_gia_cong_tac_NN"
        Me.Ten_quoc_gia_cong_tac_NN.HeaderText = "Quốc gia"
        Me.Ten_quoc_gia_cong_tac_NN.Name = "Ten_quoc_gia_cong_tac_NN"
        Me.Ten_quoc_gia_cong_tac_NN.ReadOnly = True
        Me.Ten_quoc_gia_cong_tac_NN.Width = 170
        '
        'Ly_do_cong_tac_NN
        '
        Me.Ly_do_cong_tac_NN.DataPropertyName = "Ly_do_cong_tac_NN"
        Me.Ly_do_cong_tac_NN.HeaderText = "Lý do"
        Me.Ly_do_cong_tac_NN.MinimumWidth = 150
        Me.Ly_do_cong_tac_NN.Name = "Ly_do_cong_tac_NN"
        Me.Ly_do_cong_tac_NN.ReadOnly = True
        Me.Ly_do_cong_tac_NN.Width = 150
        '
        'Co_quan_quyet_dinh_cong_tac_NN
        '
        Me.Co_quan_quyet_dinh_cong_tac_NN.DataPropertyName = "Co_quan_quyet_dinh_cong_tac_NN"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Co_quan_quyet_dinh_cong_tac_NN.DefaultCellStyle = DataGridViewCellStyle4
        Me.Co_quan_quyet_dinh_cong_tac_NN.HeaderText = "Cơ quan quyết định"
        Me.Co_quan_quyet_dinh_cong_tac_NN.MinimumWidth = 200
        Me.Co_quan_quyet_dinh_cong_tac_NN.Name = "Co_quan_quyet_dinh_cong_tac_NN"
        Me.Co_quan_quyet_dinh_cong_tac_NN.ReadOnly = True
        Me.Co_quan_quyet_dinh_cong_tac_NN.Width = 200
        '
        'Nguon_kinh_phi_cong_tac_NN
        '
        Me.Nguon_kinh_phi_cong_tac_NN.DataPropertyName = "Nguon_kinh_phi_cong_tac_NN"
        Me.Nguon_kinh_phi_cong_tac_NN.HeaderText = "Nguồn kinh phí"
        Me.Nguon_kinh_phi_cong_tac_NN.MinimumWidth = 150
        Me.Nguon_kinh_phi_cong_tac_NN.Name = "Nguon_kinh_phi_cong_tac_NN"
        Me.Nguon_kinh_phi_cong_tac_NN.ReadOnly = True
        Me.Nguon_kinh_phi_cong_tac_NN.Width = 150
        '
        'Ghi_chu_cong_tac_NN
        '
        Me.Ghi_chu_cong_tac_NN.DataPropertyName = "Ghi_chu_cong_tac_NN"
        Me.Ghi_chu_cong_tac_NN.HeaderText = "Ghi chú"
        Me.Ghi_chu_cong_tac_NN.Name = "Ghi_chu_cong_tac_NN"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.cmbQuoc_gia_cong_tac_NN)
        Me.GroupBox1.Controls.Add(Me.txtGhi_chu_cong_tac_NN)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.dtpDen_ngay_cong_tac_NN)
        Me.GroupBox1.Controls.Add(Me.dtpTu_ngay_cong_tac_NN)
        Me.GroupBox1.Controls.Add(Me.txtCo_quan_quyet_dinh_cong_tac_NN)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtLy_do_cong_tac_NN)
        Me.GroupBox1.Controls.Add(Me.txtNguon_kinh_phi_cong_tac_NN)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 618)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1293, 207)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Thông tin chi tiết"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(515, 52)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(25, 23)
        Me.Label9.TabIndex = 343
        Me.Label9.Text = "(*)"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(515, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(25, 23)
        Me.Label8.TabIndex = 342
        Me.Label8.Text = "(*)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(264, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(25, 23)
        Me.Label10.TabIndex = 341
        Me.Label10.Text = "(*)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbQuoc_gia_cong_tac_NN
        '
        Me.cmbQuoc_gia_cong_tac_NN.FormattingEnabled = True
        Me.cmbQuoc_gia_cong_tac_NN.Location = New System.Drawing.Point(141, 51)
        Me.cmbQuoc_gia_cong_tac_NN.Name = "cmbQuoc_gia_cong_tac_NN"
        Me.cmbQuoc_gia_cong_tac_NN.Size = New System.Drawing.Size(369, 24)
        Me.cmbQuoc_gia_cong_tac_NN.TabIndex = 105
        '
        'txtGhi_chu_cong_tac_NN
        '
        Me.txtGhi_chu_cong_tac_NN.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtGhi_chu_cong_tac_NN.Location = New System.Drawing.Point(141, 177)
        Me.txtGhi_chu_cong_tac_NN.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtGhi_chu_cong_tac_NN.MaxLength = 200
        Me.txtGhi_chu_cong_tac_NN.Name = "txtGhi_chu_cong_tac_NN"
        Me.txtGhi_chu_cong_tac_NN.Size = New System.Drawing.Size(774, 23)
        Me.txtGhi_chu_cong_tac_NN.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(75, 179)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 16)
        Me.Label6.TabIndex = 104
        Me.Label6.Text = "Ghi chú:"
        '
        'dtpDen_ngay_cong_tac_NN
        '
        Me.dtpDen_ngay_cong_tac_NN.Checked = False
        Me.dtpDen_ngay_cong_tac_NN.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDen_ngay_cong_tac_NN.Location = New System.Drawing.Point(383, 22)
        Me.dtpDen_ngay_cong_tac_NN.Name = "dtpDen_ngay_cong_tac_NN"
        Me.dtpDen_ngay_cong_tac_NN.ShowCheckBox = True
        Me.dtpDen_ngay_cong_tac_NN.Size = New System.Drawing.Size(126, 23)
        Me.dtpDen_ngay_cong_tac_NN.TabIndex = 2
        '
        'dtpTu_ngay_cong_tac_NN
        '
        Me.dtpTu_ngay_cong_tac_NN.Checked = False
        Me.dtpTu_ngay_cong_tac_NN.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTu_ngay_cong_tac_NN.Location = New System.Drawing.Point(141, 22)
        Me.dtpTu_ngay_cong_tac_NN.Name = "dtpTu_ngay_cong_tac_NN"
        Me.dtpTu_ngay_cong_tac_NN.ShowCheckBox = True
        Me.dtpTu_ngay_cong_tac_NN.Size = New System.Drawing.Size(123, 23)
        Me.dtpTu_ngay_cong_tac_NN.TabIndex = 1
        '
        'txtCo_quan_quyet_dinh_cong_tac_NN
        '
        Me.txtCo_quan_quyet_dinh_cong_tac_NN.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCo_quan_quyet_dinh_cong_tac_NN.Location = New System.Drawing.Point(141, 114)
        Me.txtCo_quan_quyet_dinh_cong_tac_NN.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCo_quan_quyet_dinh_cong_tac_NN.MaxLength = 200
        Me.txtCo_quan_quyet_dinh_cong_tac_NN.Name = "txtCo_quan_quyet_dinh_cong_tac_NN"
        Me.txtCo_quan_quyet_dinh_cong_tac_NN.Size = New System.Drawing.Size(774, 23)
        Me.txtCo_quan_quyet_dinh_cong_tac_NN.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(306, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 16)
        Me.Label5.TabIndex = 97
        Me.Label5.Text = "Đến ngày:"
        '
        'txtLy_do_cong_tac_NN
        '
        Me.txtLy_do_cong_tac_NN.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtLy_do_cong_tac_NN.Location = New System.Drawing.Point(141, 83)
        Me.txtLy_do_cong_tac_NN.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtLy_do_cong_tac_NN.MaxLength = 200
        Me.txtLy_do_cong_tac_NN.Name = "txtLy_do_cong_tac_NN"
        Me.txtLy_do_cong_tac_NN.Size = New System.Drawing.Size(774, 23)
        Me.txtLy_do_cong_tac_NN.TabIndex = 4
        '
        'txtNguon_kinh_phi_cong_tac_NN
        '
        Me.txtNguon_kinh_phi_cong_tac_NN.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNguon_kinh_phi_cong_tac_NN.Location = New System.Drawing.Point(141, 145)
        Me.txtNguon_kinh_phi_cong_tac_NN.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNguon_kinh_phi_cong_tac_NN.MaxLength = 200
        Me.txtNguon_kinh_phi_cong_tac_NN.Name = "txtNguon_kinh_phi_cong_tac_NN"
        Me.txtNguon_kinh_phi_cong_tac_NN.Size = New System.Drawing.Size(774, 23)
        Me.txtNguon_kinh_phi_cong_tac_NN.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(71, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 16)
        Me.Label1.TabIndex = 98
        Me.Label1.Text = "Từ ngày:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(67, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 16)
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "Quốc gia:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(-1, 118)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(137, 16)
        Me.Label4.TabIndex = 100
        Me.Label4.Text = "Cơ quan quyết định:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(89, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 16)
        Me.Label3.TabIndex = 101
        Me.Label3.Text = "Lý do:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(29, 147)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(107, 16)
        Me.Label7.TabIndex = 102
        Me.Label7.Text = "Nguồn kinh phí:"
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
        'QuaTrinhCongTacNuocNgoai
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblThong_tin_nhan_su)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.Label0)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grdViewQuaTrinhCongTacNuocNgoai)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "QuaTrinhCongTacNuocNgoai"
        Me.Size = New System.Drawing.Size(1300, 850)
        CType(Me.grdViewQuaTrinhCongTacNuocNgoai, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdViewQuaTrinhCongTacNuocNgoai As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDen_ngay_cong_tac_NN As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTu_ngay_cong_tac_NN As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtCo_quan_quyet_dinh_cong_tac_NN As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtLy_do_cong_tac_NN As System.Windows.Forms.TextBox
    Friend WithEvents txtNguon_kinh_phi_cong_tac_NN As System.Windows.Forms.TextBox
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
    Friend WithEvents txtGhi_chu_cong_tac_NN As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbQuoc_gia_cong_tac_NN As System.Windows.Forms.ComboBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Tu_ngay_cong_tac_NN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Den_ngay_cong_tac_NN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_quoc_gia_cong_tac_NN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ly_do_cong_tac_NN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Co_quan_quyet_dinh_cong_tac_NN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nguon_kinh_phi_cong_tac_NN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu_cong_tac_NN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblThong_tin_nhan_su As System.Windows.Forms.Label

End Class

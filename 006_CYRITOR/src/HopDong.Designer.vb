<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HopDong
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
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.grdViewHopDong = New System.Windows.Forms.DataGridView
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Ngay_bat_dau_hop_dong = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay_ket_thuc_hop_dong = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.So_quyet_dinh_hop_dong = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay_quyet_dinh_hop_dong = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Loai_hop_dong = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Co_quan_quyet_dinh_hop_dong = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ghi_chu_hop_dong = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Hieu_luc_hop_dong = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtThoi_han_hop_dong = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.cmbLoai_hop_dong = New System.Windows.Forms.ComboBox
        Me.chkHieu_luc_hop_dong = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.dtpNgay_quyet_dinh_hop_dong = New System.Windows.Forms.DateTimePicker
        Me.dtpNgay_ket_thuc_hop_dong = New System.Windows.Forms.DateTimePicker
        Me.dtpNgay_bat_dau_hop_dong = New System.Windows.Forms.DateTimePicker
        Me.txtSo_quyet_dinh_hop_dong = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtCo_quan_quyet_dinh_hop_dong = New System.Windows.Forms.TextBox
        Me.txtGhi_chu_hop_dong = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton
        Me.cmdPrint = New System.Windows.Forms.ToolStripButton
        Me.cmdStoreFileView = New System.Windows.Forms.ToolStripButton
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton
        Me.chkAll = New System.Windows.Forms.CheckBox
        Me.lblTong_so = New System.Windows.Forms.Label
        Me.Label0 = New System.Windows.Forms.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.lblThong_tin_nhan_su = New System.Windows.Forms.Label
        CType(Me.grdViewHopDong, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdViewHopDong
        '
        Me.grdViewHopDong.AllowUserToAddRows = False
        Me.grdViewHopDong.AllowUserToDeleteRows = False
        Me.grdViewHopDong.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewHopDong.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewHopDong.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.grdViewHopDong.ColumnHeadersHeight = 40
        Me.grdViewHopDong.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ngay_bat_dau_hop_dong, Me.Ngay_ket_thuc_hop_dong, Me.So_quyet_dinh_hop_dong, Me.Ngay_quyet_dinh_hop_dong, Me.Loai_hop_dong, Me.Co_quan_quyet_dinh_hop_dong, Me.Ghi_chu_hop_dong, Me.Hieu_luc_hop_dong})
        Me.grdViewHopDong.Location = New System.Drawing.Point(7, 54)
        Me.grdViewHopDong.Name = "grdViewHopDong"
        Me.grdViewHopDong.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewHopDong.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.grdViewHopDong.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdViewHopDong.Size = New System.Drawing.Size(1293, 538)
        Me.grdViewHopDong.TabIndex = 1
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
        'Ngay_bat_dau_hop_dong
        '
        Me.Ngay_bat_dau_hop_dong.DataPropertyName = "Ngay_bat_dau_hop_dong"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ngay_bat_dau_hop_dong.DefaultCellStyle = DataGridViewCellStyle16
        Me.Ngay_bat_dau_hop_dong.HeaderText = "Ngày bắt đầu"
        Me.Ngay_bat_dau_hop_dong.MinimumWidth = 80
        Me.Ngay_bat_dau_hop_dong.Name = "Ngay_bat_dau_hop_dong"
        Me.Ngay_bat_dau_hop_dong.ReadOnly = True
        Me.Ngay_bat_dau_hop_dong.Width = 80
        '
        'Ngay_ket_thuc_hop_dong
        '
        Me.Ngay_ket_thuc_hop_dong.DataPropertyName = "Ngay_ket_thuc_hop_dong"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ngay_ket_thuc_hop_dong.DefaultCellStyle = DataGridViewCellStyle17
        Me.Ngay_ket_thuc_hop_dong.HeaderText = "Ngày kết thúc"
        Me.Ngay_ket_thuc_hop_dong.MinimumWidth = 80
        Me.Ngay_ket_thuc_hop_dong.Name = "Ngay_ket_thuc_hop_dong"
        Me.Ngay_ket_thuc_hop_dong.ReadOnly = True
        Me.Ngay_ket_thuc_hop_dong.Width = 80
        '
        'So_quyet_dinh_hop_dong
        '
        Me.So_quyet_dinh_hop_dong.DataPropertyName = "So_quyet_dinh_hop_dong"
        Me.So_quyet_dinh_hop_dong.HeaderText = "Số QĐ"
        Me.So_quyet_dinh_hop_dong.MinimumWidth = 80
        Me.So_quyet_dinh_hop_dong.Name = "So_quyet_dinh_hop_dong"
        Me.So_quyet_dinh_hop_dong.Width = 80
        '
        'Ngay_quyet_dinh_hop_dong
        '
        Me.Ngay_quyet_dinh_hop_dong.DataPropertyName = "Ngay_quyet_dinh_hop_dong"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ngay_quyet_dinh_hop_dong.DefaultCellStyle = DataGridViewCellStyle18
        Me.Ngay_quyet_dinh_hop_dong.HeaderText = "Ngày QĐ"
        Me.Ngay_quyet_dinh_hop_dong.MinimumWidth = 80
        Me.Ngay_quyet_dinh_hop_dong.Name = "Ngay_quyet_dinh_hop_dong"
        Me.Ngay_quyet_dinh_hop_dong.Width = 80
        '
        'Loai_hop_dong
        '
        Me.Loai_hop_dong.DataPropertyName = "Loai_hop_dong"
        Me.Loai_hop_dong.HeaderText = "Loại hợp đồng"
        Me.Loai_hop_dong.MinimumWidth = 120
        Me.Loai_hop_dong.Name = "Loai_hop_dong"
        Me.Loai_hop_dong.ReadOnly = True
        Me.Loai_hop_dong.Width = 120
        '
        'Co_quan_quyet_dinh_hop_dong
        '
        Me.Co_quan_quyet_dinh_hop_dong.DataPropertyName = "Co_quan_quyet_dinh_hop_dong"
        Me.Co_quan_quyet_dinh_hop_dong.HeaderText = "Cơ quan QĐ"
        Me.Co_quan_quyet_dinh_hop_dong.Name = "Co_quan_quyet_dinh_hop_dong"
        Me.Co_quan_quyet_dinh_hop_dong.ReadOnly = True
        Me.Co_quan_quyet_dinh_hop_dong.Width = 150
        '
        'Ghi_chu_hop_dong
        '
        Me.Ghi_chu_hop_dong.DataPropertyName = "Ghi_chu_hop_dong"
        Me.Ghi_chu_hop_dong.HeaderText = "Ghi chú"
        Me.Ghi_chu_hop_dong.Name = "Ghi_chu_hop_dong"
        Me.Ghi_chu_hop_dong.Width = 190
        '
        'Hieu_luc_hop_dong
        '
        Me.Hieu_luc_hop_dong.DataPropertyName = "Hieu_luc_hop_dong"
        Me.Hieu_luc_hop_dong.HeaderText = "Hiệu lực"
        Me.Hieu_luc_hop_dong.Name = "Hieu_luc_hop_dong"
        Me.Hieu_luc_hop_dong.Width = 50
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtThoi_han_hop_dong)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.cmbLoai_hop_dong)
        Me.GroupBox1.Controls.Add(Me.chkHieu_luc_hop_dong)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.dtpNgay_quyet_dinh_hop_dong)
        Me.GroupBox1.Controls.Add(Me.dtpNgay_ket_thuc_hop_dong)
        Me.GroupBox1.Controls.Add(Me.dtpNgay_bat_dau_hop_dong)
        Me.GroupBox1.Controls.Add(Me.txtSo_quyet_dinh_hop_dong)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtCo_quan_quyet_dinh_hop_dong)
        Me.GroupBox1.Controls.Add(Me.txtGhi_chu_hop_dong)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 598)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1293, 203)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Thông tin chi tiết"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Location = New System.Drawing.Point(560, 85)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(25, 23)
        Me.Label14.TabIndex = 365
        Me.Label14.Text = "(*)"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(529, 54)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(25, 23)
        Me.Label13.TabIndex = 364
        Me.Label13.Text = "(*)"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label13.Visible = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(312, 85)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(25, 23)
        Me.Label12.TabIndex = 363
        Me.Label12.Text = "(*)"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(312, 54)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(25, 23)
        Me.Label9.TabIndex = 361
        Me.Label9.Text = "(*)"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Visible = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(495, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(25, 23)
        Me.Label11.TabIndex = 360
        Me.Label11.Text = "(*)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(475, 57)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(54, 16)
        Me.Label8.TabIndex = 359
        Me.Label8.Text = "(tháng)"
        '
        'txtThoi_han_hop_dong
        '
        Me.txtThoi_han_hop_dong.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtThoi_han_hop_dong.Location = New System.Drawing.Point(412, 54)
        Me.txtThoi_han_hop_dong.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtThoi_han_hop_dong.MaxLength = 200
        Me.txtThoi_han_hop_dong.Name = "txtThoi_han_hop_dong"
        Me.txtThoi_han_hop_dong.Size = New System.Drawing.Size(60, 23)
        Me.txtThoi_han_hop_dong.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(337, 57)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 16)
        Me.Label6.TabIndex = 358
        Me.Label6.Text = "Thời hạn:"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(6, 22)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(171, 24)
        Me.Label25.TabIndex = 356
        Me.Label25.Text = "Loại hợp đồng, biên chế:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbLoai_hop_dong
        '
        Me.cmbLoai_hop_dong.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbLoai_hop_dong.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbLoai_hop_dong.ForeColor = System.Drawing.Color.Navy
        Me.cmbLoai_hop_dong.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbLoai_hop_dong.Items.AddRange(New Object() {"Hợp đồng dài hạn", "Hợp đồng ngắn hạn", "Biên chế"})
        Me.cmbLoai_hop_dong.Location = New System.Drawing.Point(183, 22)
        Me.cmbLoai_hop_dong.MaxDropDownItems = 9
        Me.cmbLoai_hop_dong.MaxLength = 30
        Me.cmbLoai_hop_dong.Name = "cmbLoai_hop_dong"
        Me.cmbLoai_hop_dong.Size = New System.Drawing.Size(306, 24)
        Me.cmbLoai_hop_dong.TabIndex = 1
        '
        'chkHieu_luc_hop_dong
        '
        Me.chkHieu_luc_hop_dong.AutoSize = True
        Me.chkHieu_luc_hop_dong.Location = New System.Drawing.Point(647, 117)
        Me.chkHieu_luc_hop_dong.Name = "chkHieu_luc_hop_dong"
        Me.chkHieu_luc_hop_dong.Size = New System.Drawing.Size(143, 20)
        Me.chkHieu_luc_hop_dong.TabIndex = 8
        Me.chkHieu_luc_hop_dong.Text = "Hiệu lực hợp đồng"
        Me.chkHieu_luc_hop_dong.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(354, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 16)
        Me.Label4.TabIndex = 104
        Me.Label4.Text = "Ngày QĐ:"
        '
        'dtpNgay_quyet_dinh_hop_dong
        '
        Me.dtpNgay_quyet_dinh_hop_dong.Checked = False
        Me.dtpNgay_quyet_dinh_hop_dong.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpNgay_quyet_dinh_hop_dong.Location = New System.Drawing.Point(429, 85)
        Me.dtpNgay_quyet_dinh_hop_dong.Name = "dtpNgay_quyet_dinh_hop_dong"
        Me.dtpNgay_quyet_dinh_hop_dong.ShowCheckBox = True
        Me.dtpNgay_quyet_dinh_hop_dong.Size = New System.Drawing.Size(126, 23)
        Me.dtpNgay_quyet_dinh_hop_dong.TabIndex = 6
        '
        'dtpNgay_ket_thuc_hop_dong
        '
        Me.dtpNgay_ket_thuc_hop_dong.Checked = False
        Me.dtpNgay_ket_thuc_hop_dong.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpNgay_ket_thuc_hop_dong.Location = New System.Drawing.Point(664, 54)
        Me.dtpNgay_ket_thuc_hop_dong.Name = "dtpNgay_ket_thuc_hop_dong"
        Me.dtpNgay_ket_thuc_hop_dong.ShowCheckBox = True
        Me.dtpNgay_ket_thuc_hop_dong.Size = New System.Drawing.Size(126, 23)
        Me.dtpNgay_ket_thuc_hop_dong.TabIndex = 4
        '
        'dtpNgay_bat_dau_hop_dong
        '
        Me.dtpNgay_bat_dau_hop_dong.Checked = False
        Me.dtpNgay_bat_dau_hop_dong.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpNgay_bat_dau_hop_dong.Location = New System.Drawing.Point(183, 54)
        Me.dtpNgay_bat_dau_hop_dong.Name = "dtpNgay_bat_dau_hop_dong"
        Me.dtpNgay_bat_dau_hop_dong.ShowCheckBox = True
        Me.dtpNgay_bat_dau_hop_dong.Size = New System.Drawing.Size(123, 23)
        Me.dtpNgay_bat_dau_hop_dong.TabIndex = 2
        '
        'txtSo_quyet_dinh_hop_dong
        '
        Me.txtSo_quyet_dinh_hop_dong.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSo_quyet_dinh_hop_dong.Location = New System.Drawing.Point(183, 85)
        Me.txtSo_quyet_dinh_hop_dong.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtSo_quyet_dinh_hop_dong.MaxLength = 200
        Me.txtSo_quyet_dinh_hop_dong.Name = "txtSo_quyet_dinh_hop_dong"
        Me.txtSo_quyet_dinh_hop_dong.Size = New System.Drawing.Size(123, 23)
        Me.txtSo_quyet_dinh_hop_dong.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(560, 57)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(98, 16)
        Me.Label5.TabIndex = 97
        Me.Label5.Text = "Ngày kết thúc:"
        '
        'txtCo_quan_quyet_dinh_hop_dong
        '
        Me.txtCo_quan_quyet_dinh_hop_dong.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCo_quan_quyet_dinh_hop_dong.Location = New System.Drawing.Point(183, 116)
        Me.txtCo_quan_quyet_dinh_hop_dong.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCo_quan_quyet_dinh_hop_dong.MaxLength = 200
        Me.txtCo_quan_quyet_dinh_hop_dong.Name = "txtCo_quan_quyet_dinh_hop_dong"
        Me.txtCo_quan_quyet_dinh_hop_dong.Size = New System.Drawing.Size(444, 23)
        Me.txtCo_quan_quyet_dinh_hop_dong.TabIndex = 7
        '
        'txtGhi_chu_hop_dong
        '
        Me.txtGhi_chu_hop_dong.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtGhi_chu_hop_dong.Location = New System.Drawing.Point(183, 147)
        Me.txtGhi_chu_hop_dong.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtGhi_chu_hop_dong.MaxLength = 200
        Me.txtGhi_chu_hop_dong.Name = "txtGhi_chu_hop_dong"
        Me.txtGhi_chu_hop_dong.Size = New System.Drawing.Size(607, 23)
        Me.txtGhi_chu_hop_dong.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(81, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 98
        Me.Label1.Text = "Ngày bắt đầu:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(123, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 16)
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "Số QĐ:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(23, 119)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(154, 16)
        Me.Label3.TabIndex = 101
        Me.Label3.Text = "Cơ quan ra quyết định:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(112, 150)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 16)
        Me.Label7.TabIndex = 102
        Me.Label7.Text = "Ghi chú :"
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdEdit, Me.cmdSave, Me.cmdCancel, Me.cmdDelete, Me.cmdPrint, Me.cmdStoreFileView, Me.cmdExcel})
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
        'cmdPrint
        '
        Me.cmdPrint.Image = My.Resources.Resources.Print
        Me.cmdPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(104, 22)
        Me.cmdPrint.Text = "In hợp đồng"
        Me.cmdPrint.Visible = False
        '
        'cmdStoreFileView
        '
        Me.cmdStoreFileView.Image = My.Resources.Resources.folder
        Me.cmdStoreFileView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdStoreFileView.Name = "cmdStoreFileView"
        Me.cmdStoreFileView.Size = New System.Drawing.Size(99, 22)
        Me.cmdStoreFileView.Text = "Xem trữ file"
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
        Me.lblTong_so.Location = New System.Drawing.Point(1255, 27)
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
        Me.Label0.Location = New System.Drawing.Point(1178, 28)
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
        'HopDong
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblThong_tin_nhan_su)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.Label0)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grdViewHopDong)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "HopDong"
        Me.Size = New System.Drawing.Size(1300, 820)
        CType(Me.grdViewHopDong, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdViewHopDong As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpNgay_ket_thuc_hop_dong As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpNgay_bat_dau_hop_dong As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtSo_quyet_dinh_hop_dong As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCo_quan_quyet_dinh_hop_dong As System.Windows.Forms.TextBox
    Friend WithEvents txtGhi_chu_hop_dong As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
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
    Friend WithEvents chkHieu_luc_hop_dong As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtpNgay_quyet_dinh_hop_dong As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents cmbLoai_hop_dong As System.Windows.Forms.ComboBox
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtThoi_han_hop_dong As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblTong_so As System.Windows.Forms.Label
    Friend WithEvents Label0 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmdStoreFileView As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblThong_tin_nhan_su As System.Windows.Forms.Label
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ngay_bat_dau_hop_dong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_ket_thuc_hop_dong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_quyet_dinh_hop_dong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_quyet_dinh_hop_dong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Loai_hop_dong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Co_quan_quyet_dinh_hop_dong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu_hop_dong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hieu_luc_hop_dong As System.Windows.Forms.DataGridViewCheckBoxColumn

End Class

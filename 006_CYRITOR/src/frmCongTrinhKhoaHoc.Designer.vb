<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCongTrinhKhoaHoc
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCongTrinhKhoaHoc))
        Me.grdViewCongTrinhKhoaHoc = New System.Windows.Forms.DataGridView()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Ten_cong_trinh_khoa_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Noi_cong_bo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_cong_bo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nam_thuc_hien = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Can_bo_tham_gia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ghi_chu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dtpNgay_cong_bo = New System.Windows.Forms.DateTimePicker()
        Me.txtNam_thuc_hien = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtGhi_chu__ct_khoa_hoc = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCan_bo_tham_gia = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTen_cong_trinh_khoa_hoc = New System.Windows.Forms.TextBox()
        Me.txtNoi_cong_bo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.lblTong_so = New System.Windows.Forms.Label()
        Me.Label0 = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.lblThong_tin_nhan_su = New System.Windows.Forms.Label()
        CType(Me.grdViewCongTrinhKhoaHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdViewCongTrinhKhoaHoc
        '
        Me.grdViewCongTrinhKhoaHoc.AllowUserToAddRows = False
        Me.grdViewCongTrinhKhoaHoc.AllowUserToDeleteRows = False
        Me.grdViewCongTrinhKhoaHoc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewCongTrinhKhoaHoc.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewCongTrinhKhoaHoc.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdViewCongTrinhKhoaHoc.ColumnHeadersHeight = 40
        Me.grdViewCongTrinhKhoaHoc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ten_cong_trinh_khoa_hoc, Me.Noi_cong_bo, Me.Ngay_cong_bo, Me.Nam_thuc_hien, Me.Can_bo_tham_gia, Me.Ghi_chu})
        Me.grdViewCongTrinhKhoaHoc.Location = New System.Drawing.Point(5, 54)
        Me.grdViewCongTrinhKhoaHoc.Name = "grdViewCongTrinhKhoaHoc"
        Me.grdViewCongTrinhKhoaHoc.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewCongTrinhKhoaHoc.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdViewCongTrinhKhoaHoc.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdViewCongTrinhKhoaHoc.Size = New System.Drawing.Size(1293, 582)
        Me.grdViewCongTrinhKhoaHoc.TabIndex = 1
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
        'Ten_cong_trinh_khoa_hoc
        '
        Me.Ten_cong_trinh_khoa_hoc.DataPropertyName = "Ten_cong_trinh_khoa_hoc"
        Me.Ten_cong_trinh_khoa_hoc.HeaderText = "Công trình khoa học"
        Me.Ten_cong_trinh_khoa_hoc.MinimumWidth = 250
        Me.Ten_cong_trinh_khoa_hoc.Name = "Ten_cong_trinh_khoa_hoc"
        Me.Ten_cong_trinh_khoa_hoc.ReadOnly = True
        Me.Ten_cong_trinh_khoa_hoc.Width = 250
        '
        'Noi_cong_bo
        '
        Me.Noi_cong_bo.DataPropertyName = "Noi_cong_bo"
        Me.Noi_cong_bo.HeaderText = "Nơi công bố"
        Me.Noi_cong_bo.MinimumWidth = 120
        Me.Noi_cong_bo.Name = "Noi_cong_bo"
        Me.Noi_cong_bo.ReadOnly = True
        Me.Noi_cong_bo.Width = 120
        '
        'Ngay_cong_bo
        '
        Me.Ngay_cong_bo.DataPropertyName = "Ngay_cong_bo"
        Me.Ngay_cong_bo.HeaderText = "Ngày công bố"
        Me.Ngay_cong_bo.MinimumWidth = 80
        Me.Ngay_cong_bo.Name = "Ngay_cong_bo"
        Me.Ngay_cong_bo.ReadOnly = True
        Me.Ngay_cong_bo.Width = 80
        '
        'Nam_thuc_hien
        '
        Me.Nam_thuc_hien.DataPropertyName = "Nam_thuc_hien"
        Me.Nam_thuc_hien.HeaderText = "Năm thực hiện"
        Me.Nam_thuc_hien.MinimumWidth = 80
        Me.Nam_thuc_hien.Name = "Nam_thuc_hien"
        Me.Nam_thuc_hien.ReadOnly = True
        Me.Nam_thuc_hien.Width = 80
        '
        'Can_bo_tham_gia
        '
        Me.Can_bo_tham_gia.DataPropertyName = "Can_bo_tham_gia"
        Me.Can_bo_tham_gia.HeaderText = "Cán bộ tham gia"
        Me.Can_bo_tham_gia.MinimumWidth = 150
        Me.Can_bo_tham_gia.Name = "Can_bo_tham_gia"
        Me.Can_bo_tham_gia.ReadOnly = True
        Me.Can_bo_tham_gia.Width = 150
        '
        'Ghi_chu
        '
        Me.Ghi_chu.DataPropertyName = "Ghi_chu"
        Me.Ghi_chu.HeaderText = "Ghi chú"
        Me.Ghi_chu.MinimumWidth = 150
        Me.Ghi_chu.Name = "Ghi_chu"
        Me.Ghi_chu.ReadOnly = True
        Me.Ghi_chu.Width = 150
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.dtpNgay_cong_bo)
        Me.GroupBox1.Controls.Add(Me.txtNam_thuc_hien)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtGhi_chu__ct_khoa_hoc)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtCan_bo_tham_gia)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtTen_cong_trinh_khoa_hoc)
        Me.GroupBox1.Controls.Add(Me.txtNoi_cong_bo)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 642)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1293, 175)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Thông tin chi tiết"
        '
        'dtpNgay_cong_bo
        '
        Me.dtpNgay_cong_bo.Checked = False
        Me.dtpNgay_cong_bo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpNgay_cong_bo.Location = New System.Drawing.Point(170, 80)
        Me.dtpNgay_cong_bo.Name = "dtpNgay_cong_bo"
        Me.dtpNgay_cong_bo.ShowCheckBox = True
        Me.dtpNgay_cong_bo.Size = New System.Drawing.Size(104, 23)
        Me.dtpNgay_cong_bo.TabIndex = 3
        '
        'txtNam_thuc_hien
        '
        Me.txtNam_thuc_hien.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNam_thuc_hien.Location = New System.Drawing.Point(394, 81)
        Me.txtNam_thuc_hien.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNam_thuc_hien.MaxLength = 200
        Me.txtNam_thuc_hien.Name = "txtNam_thuc_hien"
        Me.txtNam_thuc_hien.Size = New System.Drawing.Size(520, 23)
        Me.txtNam_thuc_hien.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(291, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 16)
        Me.Label1.TabIndex = 368
        Me.Label1.Text = "Năm thực hiện: "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Location = New System.Drawing.Point(889, 19)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(25, 23)
        Me.Label14.TabIndex = 366
        Me.Label14.Text = "(*)"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtGhi_chu__ct_khoa_hoc
        '
        Me.txtGhi_chu__ct_khoa_hoc.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtGhi_chu__ct_khoa_hoc.Location = New System.Drawing.Point(170, 143)
        Me.txtGhi_chu__ct_khoa_hoc.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtGhi_chu__ct_khoa_hoc.MaxLength = 200
        Me.txtGhi_chu__ct_khoa_hoc.Name = "txtGhi_chu__ct_khoa_hoc"
        Me.txtGhi_chu__ct_khoa_hoc.Size = New System.Drawing.Size(744, 23)
        Me.txtGhi_chu__ct_khoa_hoc.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(108, 146)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 16)
        Me.Label6.TabIndex = 339
        Me.Label6.Text = "Ghi chú:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCan_bo_tham_gia
        '
        Me.txtCan_bo_tham_gia.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCan_bo_tham_gia.Location = New System.Drawing.Point(170, 112)
        Me.txtCan_bo_tham_gia.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCan_bo_tham_gia.MaxLength = 200
        Me.txtCan_bo_tham_gia.Name = "txtCan_bo_tham_gia"
        Me.txtCan_bo_tham_gia.Size = New System.Drawing.Size(744, 23)
        Me.txtCan_bo_tham_gia.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(53, 115)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(116, 16)
        Me.Label5.TabIndex = 339
        Me.Label5.Text = "Cán bộ tham gia:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTen_cong_trinh_khoa_hoc
        '
        Me.txtTen_cong_trinh_khoa_hoc.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTen_cong_trinh_khoa_hoc.Location = New System.Drawing.Point(170, 19)
        Me.txtTen_cong_trinh_khoa_hoc.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtTen_cong_trinh_khoa_hoc.MaxLength = 200
        Me.txtTen_cong_trinh_khoa_hoc.Name = "txtTen_cong_trinh_khoa_hoc"
        Me.txtTen_cong_trinh_khoa_hoc.Size = New System.Drawing.Size(713, 23)
        Me.txtTen_cong_trinh_khoa_hoc.TabIndex = 1
        '
        'txtNoi_cong_bo
        '
        Me.txtNoi_cong_bo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNoi_cong_bo.Location = New System.Drawing.Point(170, 50)
        Me.txtNoi_cong_bo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNoi_cong_bo.MaxLength = 200
        Me.txtNoi_cong_bo.Name = "txtNoi_cong_bo"
        Me.txtNoi_cong_bo.Size = New System.Drawing.Size(744, 23)
        Me.txtNoi_cong_bo.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(6, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(167, 16)
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "Tên công trình khoa học:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(81, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 16)
        Me.Label4.TabIndex = 100
        Me.Label4.Text = "Nơi công bố:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(70, 84)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(99, 16)
        Me.Label7.TabIndex = 102
        Me.Label7.Text = "Ngày công bố:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdEdit, Me.cmdSave, Me.cmdCancel, Me.cmdDelete, Me.cmdExcel, Me.ToolStripButton1})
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
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "ToolStripButton1"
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
        Me.lblThong_tin_nhan_su.Location = New System.Drawing.Point(182, 28)
        Me.lblThong_tin_nhan_su.Name = "lblThong_tin_nhan_su"
        Me.lblThong_tin_nhan_su.Size = New System.Drawing.Size(615, 24)
        Me.lblThong_tin_nhan_su.TabIndex = 269
        Me.lblThong_tin_nhan_su.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmCongTrinhKhoaHoc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblThong_tin_nhan_su)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.Label0)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grdViewCongTrinhKhoaHoc)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "frmCongTrinhKhoaHoc"
        Me.Size = New System.Drawing.Size(1300, 820)
        CType(Me.grdViewCongTrinhKhoaHoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdViewCongTrinhKhoaHoc As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTen_cong_trinh_khoa_hoc As System.Windows.Forms.TextBox
    Friend WithEvents txtNoi_cong_bo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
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
    Friend WithEvents txtCan_bo_tham_gia As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtGhi_chu__ct_khoa_hoc As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtNam_thuc_hien As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpNgay_cong_bo As System.Windows.Forms.DateTimePicker
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ten_cong_trinh_khoa_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Noi_cong_bo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_cong_bo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nam_thuc_hien As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Can_bo_tham_gia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblThong_tin_nhan_su As System.Windows.Forms.Label

End Class

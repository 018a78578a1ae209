<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DeTaiKhoaHoc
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
        Me.grdViewDeTaiKhoaHoc = New System.Windows.Forms.DataGridView()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Tu_ngay_thuc_hien = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Den_ngay_thuc_hien = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_de_tai = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cap_thuc_hien_de_tai = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nam_thuc_hien = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chu_nhiem_de_tai = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ung_dung_de_tai = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ghi_chu_de_tai = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dtpTu_ngay = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpDen_ngay = New System.Windows.Forms.DateTimePicker()
        Me.txtCan_bo_tham_gia = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtGhi_chu_de_tai = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtUng_dung_de_tai = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTen_de_tai = New System.Windows.Forms.TextBox()
        Me.txtChu_nhiem_de_tai = New System.Windows.Forms.TextBox()
        Me.txtCap_thuc_hien = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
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
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.lblTong_so = New System.Windows.Forms.Label()
        Me.Label0 = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.lblThong_tin_nhan_su = New System.Windows.Forms.Label()
        CType(Me.grdViewDeTaiKhoaHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdViewDeTaiKhoaHoc
        '
        Me.grdViewDeTaiKhoaHoc.AllowUserToAddRows = False
        Me.grdViewDeTaiKhoaHoc.AllowUserToDeleteRows = False
        Me.grdViewDeTaiKhoaHoc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewDeTaiKhoaHoc.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDeTaiKhoaHoc.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdViewDeTaiKhoaHoc.ColumnHeadersHeight = 40
        Me.grdViewDeTaiKhoaHoc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Tu_ngay_thuc_hien, Me.Den_ngay_thuc_hien, Me.Ten_de_tai, Me.Cap_thuc_hien_de_tai, Me.Nam_thuc_hien, Me.Chu_nhiem_de_tai, Me.Ung_dung_de_tai, Me.Ghi_chu_de_tai})
        Me.grdViewDeTaiKhoaHoc.Location = New System.Drawing.Point(5, 54)
        Me.grdViewDeTaiKhoaHoc.Name = "grdViewDeTaiKhoaHoc"
        Me.grdViewDeTaiKhoaHoc.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDeTaiKhoaHoc.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.grdViewDeTaiKhoaHoc.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdViewDeTaiKhoaHoc.Size = New System.Drawing.Size(1293, 556)
        Me.grdViewDeTaiKhoaHoc.TabIndex = 1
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
        'Tu_ngay_thuc_hien
        '
        Me.Tu_ngay_thuc_hien.DataPropertyName = "Tu_ngay_thuc_hien"
        Me.Tu_ngay_thuc_hien.HeaderText = "Từ ngày"
        Me.Tu_ngay_thuc_hien.MinimumWidth = 80
        Me.Tu_ngay_thuc_hien.Name = "Tu_ngay_thuc_hien"
        Me.Tu_ngay_thuc_hien.ReadOnly = True
        Me.Tu_ngay_thuc_hien.Width = 80
        '
        'Den_ngay_thuc_hien
        '
        Me.Den_ngay_thuc_hien.DataPropertyName = "Den_ngay_thuc_hien"
        Me.Den_ngay_thuc_hien.HeaderText = "Đến ngày"
        Me.Den_ngay_thuc_hien.MinimumWidth = 80
        Me.Den_ngay_thuc_hien.Name = "Den_ngay_thuc_hien"
        Me.Den_ngay_thuc_hien.ReadOnly = True
        Me.Den_ngay_thuc_hien.Width = 80
        '
        'Ten_de_tai
        '
        Me.Ten_de_tai.DataPropertyName = "Ten_de_tai"
        Me.Ten_de_tai.HeaderText = "Tên đề tài"
        Me.Ten_de_tai.MinimumWidth = 250
        Me.Ten_de_tai.Name = "Ten_de_tai"
        Me.Ten_de_tai.ReadOnly = True
        Me.Ten_de_tai.Width = 250
        '
        'Cap_thuc_hien_de_tai
        '
        Me.Cap_thuc_hien_de_tai.DataPropertyName = "Cap_thuc_hien_de_tai"
        Me.Cap_thuc_hien_de_tai.HeaderText = "Cấp thực hiện đề tài"
        Me.Cap_thuc_hien_de_tai.MinimumWidth = 120
        Me.Cap_thuc_hien_de_tai.Name = "Cap_thuc_hien_de_tai"
        Me.Cap_thuc_hien_de_tai.ReadOnly = True
        Me.Cap_thuc_hien_de_tai.Width = 120
        '
        'Nam_thuc_hien
        '
        Me.Nam_thuc_hien.DataPropertyName = "Nam_thuc_hien"
        Me.Nam_thuc_hien.HeaderText = "Cán bộ tham gia"
        Me.Nam_thuc_hien.MinimumWidth = 120
        Me.Nam_thuc_hien.Name = "Nam_thuc_hien"
        Me.Nam_thuc_hien.ReadOnly = True
        Me.Nam_thuc_hien.Width = 120
        '
        'Chu_nhiem_de_tai
        '
        Me.Chu_nhiem_de_tai.DataPropertyName = "Chu_nhiem_de_tai"
        Me.Chu_nhiem_de_tai.HeaderText = "Chủ nhiệm đề tài"
        Me.Chu_nhiem_de_tai.MinimumWidth = 100
        Me.Chu_nhiem_de_tai.Name = "Chu_nhiem_de_tai"
        Me.Chu_nhiem_de_tai.ReadOnly = True
        '
        'Ung_dung_de_tai
        '
        Me.Ung_dung_de_tai.DataPropertyName = "Ung_dung_de_tai"
        Me.Ung_dung_de_tai.HeaderText = "Ứng dụng đề tài"
        Me.Ung_dung_de_tai.Name = "Ung_dung_de_tai"
        Me.Ung_dung_de_tai.ReadOnly = True
        '
        'Ghi_chu_de_tai
        '
        Me.Ghi_chu_de_tai.DataPropertyName = "Ghi_chu_de_tai"
        Me.Ghi_chu_de_tai.HeaderText = "Ghi chú"
        Me.Ghi_chu_de_tai.MinimumWidth = 150
        Me.Ghi_chu_de_tai.Name = "Ghi_chu_de_tai"
        Me.Ghi_chu_de_tai.ReadOnly = True
        Me.Ghi_chu_de_tai.Width = 150
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.dtpTu_ngay)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.dtpDen_ngay)
        Me.GroupBox1.Controls.Add(Me.txtCan_bo_tham_gia)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtGhi_chu_de_tai)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtUng_dung_de_tai)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtTen_de_tai)
        Me.GroupBox1.Controls.Add(Me.txtChu_nhiem_de_tai)
        Me.GroupBox1.Controls.Add(Me.txtCap_thuc_hien)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 616)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1293, 201)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Thông tin chi tiết"
        '
        'dtpTu_ngay
        '
        Me.dtpTu_ngay.Checked = False
        Me.dtpTu_ngay.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTu_ngay.Location = New System.Drawing.Point(625, 109)
        Me.dtpTu_ngay.Name = "dtpTu_ngay"
        Me.dtpTu_ngay.ShowCheckBox = True
        Me.dtpTu_ngay.Size = New System.Drawing.Size(104, 23)
        Me.dtpTu_ngay.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(25, 142)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(119, 16)
        Me.Label3.TabIndex = 370
        Me.Label3.Text = "Ứng dụng đề tài: "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpDen_ngay
        '
        Me.dtpDen_ngay.Checked = False
        Me.dtpDen_ngay.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDen_ngay.Location = New System.Drawing.Point(810, 109)
        Me.dtpDen_ngay.Name = "dtpDen_ngay"
        Me.dtpDen_ngay.ShowCheckBox = True
        Me.dtpDen_ngay.Size = New System.Drawing.Size(104, 23)
        Me.dtpDen_ngay.TabIndex = 5
        '
        'txtCan_bo_tham_gia
        '
        Me.txtCan_bo_tham_gia.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCan_bo_tham_gia.Location = New System.Drawing.Point(150, 108)
        Me.txtCan_bo_tham_gia.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCan_bo_tham_gia.MaxLength = 200
        Me.txtCan_bo_tham_gia.Name = "txtCan_bo_tham_gia"
        Me.txtCan_bo_tham_gia.Size = New System.Drawing.Size(394, 23)
        Me.txtCan_bo_tham_gia.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(550, 113)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 16)
        Me.Label1.TabIndex = 368
        Me.Label1.Text = "Từ ngày: "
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
        'txtGhi_chu_de_tai
        '
        Me.txtGhi_chu_de_tai.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtGhi_chu_de_tai.Location = New System.Drawing.Point(150, 170)
        Me.txtGhi_chu_de_tai.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtGhi_chu_de_tai.MaxLength = 200
        Me.txtGhi_chu_de_tai.Name = "txtGhi_chu_de_tai"
        Me.txtGhi_chu_de_tai.Size = New System.Drawing.Size(764, 23)
        Me.txtGhi_chu_de_tai.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(83, 173)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 16)
        Me.Label6.TabIndex = 339
        Me.Label6.Text = "Ghi chú:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUng_dung_de_tai
        '
        Me.txtUng_dung_de_tai.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtUng_dung_de_tai.Location = New System.Drawing.Point(150, 139)
        Me.txtUng_dung_de_tai.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtUng_dung_de_tai.MaxLength = 200
        Me.txtUng_dung_de_tai.Name = "txtUng_dung_de_tai"
        Me.txtUng_dung_de_tai.Size = New System.Drawing.Size(764, 23)
        Me.txtUng_dung_de_tai.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(735, 113)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 16)
        Me.Label5.TabIndex = 339
        Me.Label5.Text = "Đến ngày: "
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTen_de_tai
        '
        Me.txtTen_de_tai.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTen_de_tai.Location = New System.Drawing.Point(150, 19)
        Me.txtTen_de_tai.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtTen_de_tai.MaxLength = 200
        Me.txtTen_de_tai.Name = "txtTen_de_tai"
        Me.txtTen_de_tai.Size = New System.Drawing.Size(733, 23)
        Me.txtTen_de_tai.TabIndex = 1
        '
        'txtChu_nhiem_de_tai
        '
        Me.txtChu_nhiem_de_tai.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtChu_nhiem_de_tai.Location = New System.Drawing.Point(150, 79)
        Me.txtChu_nhiem_de_tai.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtChu_nhiem_de_tai.MaxLength = 200
        Me.txtChu_nhiem_de_tai.Name = "txtChu_nhiem_de_tai"
        Me.txtChu_nhiem_de_tai.Size = New System.Drawing.Size(764, 23)
        Me.txtChu_nhiem_de_tai.TabIndex = 2
        '
        'txtCap_thuc_hien
        '
        Me.txtCap_thuc_hien.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCap_thuc_hien.Location = New System.Drawing.Point(150, 50)
        Me.txtCap_thuc_hien.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCap_thuc_hien.MaxLength = 200
        Me.txtCap_thuc_hien.Name = "txtCap_thuc_hien"
        Me.txtCap_thuc_hien.Size = New System.Drawing.Size(764, 23)
        Me.txtCap_thuc_hien.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(21, 82)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(123, 16)
        Me.Label8.TabIndex = 100
        Me.Label8.Text = "Chủ nhiệm đề tài: "
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(6, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(138, 16)
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "Tên đề tài khoa học:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(39, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 16)
        Me.Label4.TabIndex = 100
        Me.Label4.Text = "Cấp thực hiện: "
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(28, 113)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(116, 16)
        Me.Label7.TabIndex = 102
        Me.Label7.Text = "Cán bộ tham gia:"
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
        'DeTaiKhoaHoc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblThong_tin_nhan_su)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.Label0)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grdViewDeTaiKhoaHoc)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "DeTaiKhoaHoc"
        Me.Size = New System.Drawing.Size(1300, 820)
        CType(Me.grdViewDeTaiKhoaHoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdViewDeTaiKhoaHoc As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTen_de_tai As System.Windows.Forms.TextBox
    Friend WithEvents txtCap_thuc_hien As System.Windows.Forms.TextBox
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
    Friend WithEvents txtUng_dung_de_tai As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtGhi_chu_de_tai As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtCan_bo_tham_gia As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpDen_ngay As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTu_ngay As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtChu_nhiem_de_tai As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblThong_tin_nhan_su As System.Windows.Forms.Label
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Tu_ngay_thuc_hien As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Den_ngay_thuc_hien As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_de_tai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cap_thuc_hien_de_tai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nam_thuc_hien As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chu_nhiem_de_tai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ung_dung_de_tai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu_de_tai As System.Windows.Forms.DataGridViewTextBoxColumn

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QuaTrinhDangDoan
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grdViewQuaTrinhDangDoan = New System.Windows.Forms.DataGridView()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Tu_ngay_dang_doan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Den_ngay_dang_doan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Loai_dam_nhiem_dang_doan = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Co_quan_don_vi_dang_doan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chuc_vu_dang_doan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ghi_chu_dang_doan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbChuc_vu_dang_doan = New System.Windows.Forms.ComboBox()
        Me.rdDoan = New System.Windows.Forms.RadioButton()
        Me.rdDang = New System.Windows.Forms.RadioButton()
        Me.dtpDen_ngay_dang_doan = New System.Windows.Forms.DateTimePicker()
        Me.dtpTu_ngay_dang_doan = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCo_quan_don_vi_dang_doan = New System.Windows.Forms.TextBox()
        Me.txtGhi_chu = New System.Windows.Forms.TextBox()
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
        CType(Me.grdViewQuaTrinhDangDoan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdViewQuaTrinhDangDoan
        '
        Me.grdViewQuaTrinhDangDoan.AllowUserToAddRows = False
        Me.grdViewQuaTrinhDangDoan.AllowUserToDeleteRows = False
        Me.grdViewQuaTrinhDangDoan.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewQuaTrinhDangDoan.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewQuaTrinhDangDoan.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.grdViewQuaTrinhDangDoan.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewQuaTrinhDangDoan.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Tu_ngay_dang_doan, Me.Den_ngay_dang_doan, Me.Loai_dam_nhiem_dang_doan, Me.Co_quan_don_vi_dang_doan, Me.Chuc_vu_dang_doan, Me.Ghi_chu_dang_doan})
        Me.grdViewQuaTrinhDangDoan.Location = New System.Drawing.Point(7, 54)
        Me.grdViewQuaTrinhDangDoan.Name = "grdViewQuaTrinhDangDoan"
        Me.grdViewQuaTrinhDangDoan.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewQuaTrinhDangDoan.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.grdViewQuaTrinhDangDoan.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdViewQuaTrinhDangDoan.Size = New System.Drawing.Size(1293, 616)
        Me.grdViewQuaTrinhDangDoan.TabIndex = 1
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
        'Tu_ngay_dang_doan
        '
        Me.Tu_ngay_dang_doan.DataPropertyName = "Tu_ngay_dang_doan"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Tu_ngay_dang_doan.DefaultCellStyle = DataGridViewCellStyle7
        Me.Tu_ngay_dang_doan.HeaderText = "Từ ngày"
        Me.Tu_ngay_dang_doan.Name = "Tu_ngay_dang_doan"
        Me.Tu_ngay_dang_doan.ReadOnly = True
        Me.Tu_ngay_dang_doan.Width = 95
        '
        'Den_ngay_dang_doan
        '
        Me.Den_ngay_dang_doan.DataPropertyName = "Den_ngay_dang_doan"
        Me.Den_ngay_dang_doan.HeaderText = "Đến ngày"
        Me.Den_ngay_dang_doan.Name = "Den_ngay_dang_doan"
        Me.Den_ngay_dang_doan.ReadOnly = True
        Me.Den_ngay_dang_doan.Width = 95
        '
        'Loai_dam_nhiem_dang_doan
        '
        Me.Loai_dam_nhiem_dang_doan.DataPropertyName = "Loai_dam_nhiem_dang_doan"
        Me.Loai_dam_nhiem_dang_doan.HeaderText = "Đảng"
        Me.Loai_dam_nhiem_dang_doan.MinimumWidth = 80
        Me.Loai_dam_nhiem_dang_doan.Name = "Loai_dam_nhiem_dang_doan"
        Me.Loai_dam_nhiem_dang_doan.ReadOnly = True
        Me.Loai_dam_nhiem_dang_doan.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Loai_dam_nhiem_dang_doan.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Loai_dam_nhiem_dang_doan.Width = 80
        '
        'Co_quan_don_vi_dang_doan
        '
        Me.Co_quan_don_vi_dang_doan.DataPropertyName = "Co_quan_don_vi_dang_doan"
        Me.Co_quan_don_vi_dang_doan.HeaderText = "Cơ quan đơn vị"
        Me.Co_quan_don_vi_dang_doan.MinimumWidth = 250
        Me.Co_quan_don_vi_dang_doan.Name = "Co_quan_don_vi_dang_doan"
        Me.Co_quan_don_vi_dang_doan.ReadOnly = True
        Me.Co_quan_don_vi_dang_doan.Width = 250
        '
        'Chuc_vu_dang_doan
        '
        Me.Chuc_vu_dang_doan.DataPropertyName = "Chuc_vu_dang_doan"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Chuc_vu_dang_doan.DefaultCellStyle = DataGridViewCellStyle8
        Me.Chuc_vu_dang_doan.HeaderText = "Chức vụ"
        Me.Chuc_vu_dang_doan.MinimumWidth = 130
        Me.Chuc_vu_dang_doan.Name = "Chuc_vu_dang_doan"
        Me.Chuc_vu_dang_doan.ReadOnly = True
        Me.Chuc_vu_dang_doan.Width = 150
        '
        'Ghi_chu_dang_doan
        '
        Me.Ghi_chu_dang_doan.DataPropertyName = "Ghi_chu_dang_doan"
        Me.Ghi_chu_dang_doan.HeaderText = "Ghi chú"
        Me.Ghi_chu_dang_doan.MinimumWidth = 150
        Me.Ghi_chu_dang_doan.Name = "Ghi_chu_dang_doan"
        Me.Ghi_chu_dang_doan.ReadOnly = True
        Me.Ghi_chu_dang_doan.Width = 150
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.cmbChuc_vu_dang_doan)
        Me.GroupBox1.Controls.Add(Me.rdDoan)
        Me.GroupBox1.Controls.Add(Me.rdDang)
        Me.GroupBox1.Controls.Add(Me.dtpDen_ngay_dang_doan)
        Me.GroupBox1.Controls.Add(Me.dtpTu_ngay_dang_doan)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtCo_quan_don_vi_dang_doan)
        Me.GroupBox1.Controls.Add(Me.txtGhi_chu)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 677)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1293, 146)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Thông tin chi tiết"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(898, 80)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(25, 23)
        Me.Label8.TabIndex = 344
        Me.Label8.Text = "(*)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(515, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 23)
        Me.Label6.TabIndex = 343
        Me.Label6.Text = "(*)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(269, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(25, 23)
        Me.Label10.TabIndex = 342
        Me.Label10.Text = "(*)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbChuc_vu_dang_doan
        '
        Me.cmbChuc_vu_dang_doan.FormattingEnabled = True
        Me.cmbChuc_vu_dang_doan.Items.AddRange(New Object() {"Bí thư đảng ủy", "Phó bí thư", "Bí thư đoàn", "Phó bí thư đoàn"})
        Me.cmbChuc_vu_dang_doan.Location = New System.Drawing.Point(724, 80)
        Me.cmbChuc_vu_dang_doan.Name = "cmbChuc_vu_dang_doan"
        Me.cmbChuc_vu_dang_doan.Size = New System.Drawing.Size(169, 24)
        Me.cmbChuc_vu_dang_doan.TabIndex = 6
        '
        'rdDoan
        '
        Me.rdDoan.AutoSize = True
        Me.rdDoan.BackColor = System.Drawing.Color.Transparent
        Me.rdDoan.Location = New System.Drawing.Point(303, 53)
        Me.rdDoan.Name = "rdDoan"
        Me.rdDoan.Size = New System.Drawing.Size(115, 20)
        Me.rdDoan.TabIndex = 4
        Me.rdDoan.Text = "Chức vụ đoàn"
        Me.rdDoan.UseVisualStyleBackColor = False
        '
        'rdDang
        '
        Me.rdDang.AutoSize = True
        Me.rdDang.BackColor = System.Drawing.Color.Transparent
        Me.rdDang.Checked = True
        Me.rdDang.Location = New System.Drawing.Point(139, 53)
        Me.rdDang.Name = "rdDang"
        Me.rdDang.Size = New System.Drawing.Size(115, 20)
        Me.rdDang.TabIndex = 3
        Me.rdDang.TabStop = True
        Me.rdDang.Text = "Chức vụ đảng"
        Me.rdDang.UseVisualStyleBackColor = False
        '
        'dtpDen_ngay_dang_doan
        '
        Me.dtpDen_ngay_dang_doan.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDen_ngay_dang_doan.Location = New System.Drawing.Point(383, 22)
        Me.dtpDen_ngay_dang_doan.Name = "dtpDen_ngay_dang_doan"
        Me.dtpDen_ngay_dang_doan.ShowCheckBox = True
        Me.dtpDen_ngay_dang_doan.Size = New System.Drawing.Size(126, 23)
        Me.dtpDen_ngay_dang_doan.TabIndex = 2
        '
        'dtpTu_ngay_dang_doan
        '
        Me.dtpTu_ngay_dang_doan.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTu_ngay_dang_doan.Location = New System.Drawing.Point(140, 22)
        Me.dtpTu_ngay_dang_doan.Name = "dtpTu_ngay_dang_doan"
        Me.dtpTu_ngay_dang_doan.ShowCheckBox = True
        Me.dtpTu_ngay_dang_doan.Size = New System.Drawing.Size(123, 23)
        Me.dtpTu_ngay_dang_doan.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(300, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 16)
        Me.Label5.TabIndex = 97
        Me.Label5.Text = "Đến ngày:"
        '
        'txtCo_quan_don_vi_dang_doan
        '
        Me.txtCo_quan_don_vi_dang_doan.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCo_quan_don_vi_dang_doan.Location = New System.Drawing.Point(140, 81)
        Me.txtCo_quan_don_vi_dang_doan.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCo_quan_don_vi_dang_doan.MaxLength = 200
        Me.txtCo_quan_don_vi_dang_doan.Name = "txtCo_quan_don_vi_dang_doan"
        Me.txtCo_quan_don_vi_dang_doan.Size = New System.Drawing.Size(483, 23)
        Me.txtCo_quan_don_vi_dang_doan.TabIndex = 5
        '
        'txtGhi_chu
        '
        Me.txtGhi_chu.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtGhi_chu.Location = New System.Drawing.Point(140, 112)
        Me.txtGhi_chu.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtGhi_chu.MaxLength = 200
        Me.txtGhi_chu.Name = "txtGhi_chu"
        Me.txtGhi_chu.Size = New System.Drawing.Size(774, 23)
        Me.txtGhi_chu.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(62, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 16)
        Me.Label1.TabIndex = 98
        Me.Label1.Text = "Từ ngày:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(15, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 16)
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "Loại đảm nhiệm:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(649, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 16)
        Me.Label4.TabIndex = 100
        Me.Label4.Text = "Chức vụ:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(13, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(114, 16)
        Me.Label3.TabIndex = 101
        Me.Label3.Text = "Cơ quan, đơn vị:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(66, 115)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 16)
        Me.Label7.TabIndex = 102
        Me.Label7.Text = "Ghi chú:"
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
        Me.cmdAdd.Image = Global.CYRITOR.My.Resources.Resources.Add
        Me.cmdAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(64, 22)
        Me.cmdAdd.Text = "Thêm"
        '
        'cmdEdit
        '
        Me.cmdEdit.Image = Global.CYRITOR.My.Resources.Resources.Edit
        Me.cmdEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(54, 22)
        Me.cmdEdit.Text = "Sửa"
        '
        'cmdSave
        '
        Me.cmdSave.Image = Global.CYRITOR.My.Resources.Resources.Save
        Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(53, 22)
        Me.cmdSave.Text = "Lưu"
        Me.cmdSave.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Image = Global.CYRITOR.My.Resources.Resources.Cancel
        Me.cmdCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(52, 22)
        Me.cmdCancel.Text = "Hủy"
        Me.cmdCancel.Visible = False
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = Global.CYRITOR.My.Resources.Resources.Delete
        Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(52, 22)
        Me.cmdDelete.Text = "Xoá"
        '
        'cmdExcel
        '
        Me.cmdExcel.Image = Global.CYRITOR.My.Resources.Resources.Excel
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
        'QuaTrinhDangDoan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblThong_tin_nhan_su)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.Label0)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grdViewQuaTrinhDangDoan)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "QuaTrinhDangDoan"
        Me.Size = New System.Drawing.Size(1300, 850)
        CType(Me.grdViewQuaTrinhDangDoan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdViewQuaTrinhDangDoan As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDen_ngay_dang_doan As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTu_ngay_dang_doan As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCo_quan_don_vi_dang_doan As System.Windows.Forms.TextBox
    Friend WithEvents txtGhi_chu As System.Windows.Forms.TextBox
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
    Friend WithEvents rdDoan As System.Windows.Forms.RadioButton
    Friend WithEvents rdDang As System.Windows.Forms.RadioButton
    Friend WithEvents cmbChuc_vu_dang_doan As System.Windows.Forms.ComboBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Tu_ngay_dang_doan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Den_ngay_dang_doan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Loai_dam_nhiem_dang_doan As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Co_quan_don_vi_dang_doan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chuc_vu_dang_doan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu_dang_doan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblThong_tin_nhan_su As System.Windows.Forms.Label

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QuaTrinhDBQHHDND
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.grdViewQuaTrinhDBQHHDND = New System.Windows.Forms.DataGridView
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Tu_ngay_dai_bieu_QH = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Den_ngay_dai_bieu_QH = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Loai_hinh_dai_bieu = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Nhiem_ky = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Thong_tin_chi_tiet_dai_bieu_QH = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ghi_chu_dai_bieu_QH = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.radLoai_hinh_dai_bieu_HDND = New System.Windows.Forms.RadioButton
        Me.radLoai_hinh_dai_bieu_QH = New System.Windows.Forms.RadioButton
        Me.dtpDen_ngay_dai_bieu_QH = New System.Windows.Forms.DateTimePicker
        Me.dtpTu_ngay_dai_bieu_QH = New System.Windows.Forms.DateTimePicker
        Me.txtThong_tin_chi_tiet_dai_bieu_QH = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtNhiem_ky = New System.Windows.Forms.TextBox
        Me.txtGhi_chu_dai_bieu_QH = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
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
        CType(Me.grdViewQuaTrinhDBQHHDND, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdViewQuaTrinhDBQHHDND
        '
        Me.grdViewQuaTrinhDBQHHDND.AllowUserToAddRows = False
        Me.grdViewQuaTrinhDBQHHDND.AllowUserToDeleteRows = False
        Me.grdViewQuaTrinhDBQHHDND.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewQuaTrinhDBQHHDND.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewQuaTrinhDBQHHDND.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdViewQuaTrinhDBQHHDND.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewQuaTrinhDBQHHDND.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Tu_ngay_dai_bieu_QH, Me.Den_ngay_dai_bieu_QH, Me.Loai_hinh_dai_bieu, Me.Nhiem_ky, Me.Thong_tin_chi_tiet_dai_bieu_QH, Me.Ghi_chu_dai_bieu_QH})
        Me.grdViewQuaTrinhDBQHHDND.Location = New System.Drawing.Point(7, 54)
        Me.grdViewQuaTrinhDBQHHDND.Name = "grdViewQuaTrinhDBQHHDND"
        Me.grdViewQuaTrinhDBQHHDND.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewQuaTrinhDBQHHDND.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdViewQuaTrinhDBQHHDND.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdViewQuaTrinhDBQHHDND.Size = New System.Drawing.Size(1293, 616)
        Me.grdViewQuaTrinhDBQHHDND.TabIndex = 1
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
        'Tu_ngay_dai_bieu_QH
        '
        Me.Tu_ngay_dai_bieu_QH.DataPropertyName = "Tu_ngay_dai_bieu_QH"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Tu_ngay_dai_bieu_QH.DefaultCellStyle = DataGridViewCellStyle3
        Me.Tu_ngay_dai_bieu_QH.HeaderText = "Từ ngày"
        Me.Tu_ngay_dai_bieu_QH.Name = "Tu_ngay_dai_bieu_QH"
        Me.Tu_ngay_dai_bieu_QH.ReadOnly = True
        Me.Tu_ngay_dai_bieu_QH.Width = 95
        '
        'Den_ngay_dai_bieu_QH
        '
        Me.Den_ngay_dai_bieu_QH.DataPropertyName = "Den_ngay_dai_bieu_QH"
        Me.Den_ngay_dai_bieu_QH.HeaderText = "Đến ngày"
        Me.Den_ngay_dai_bieu_QH.Name = "Den_ngay_dai_bieu_QH"
        Me.Den_ngay_dai_bieu_QH.ReadOnly = True
        Me.Den_ngay_dai_bieu_QH.Width = 95
        '
        'Loai_hinh_dai_bieu
        '
        Me.Loai_hinh_dai_bieu.DataPropertyName = "Loai_hinh_dai_bieu"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.NullValue = "false"
        Me.Loai_hinh_dai_bieu.DefaultCellStyle = DataGridViewCellStyle4
        Me.Loai_hinh_dai_bieu.HeaderText = "Đại biểu quốc hội"
        Me.Loai_hinh_dai_bieu.MinimumWidth = 170
        Me.Loai_hinh_dai_bieu.Name = "Loai_hinh_dai_bieu"
        Me.Loai_hinh_dai_bieu.ReadOnly = True
        Me.Loai_hinh_dai_bieu.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Loai_hinh_dai_bieu.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Loai_hinh_dai_bieu.Width = 170
        '
        'Nhiem_ky
        '
        Me.Nhiem_ky.DataPropertyName = "Nhiem_ky"
        Me.Nhiem_ky.HeaderText = "Nhiệm kỳ"
        Me.Nhiem_ky.MinimumWidth = 120
        Me.Nhiem_ky.Name = "Nhiem_ky"
        Me.Nhiem_ky.ReadOnly = True
        Me.Nhiem_ky.Width = 120
        '
        'Thong_tin_chi_tiet_dai_bieu_QH
        '
        Me.Thong_tin_chi_tiet_dai_bieu_QH.DataPropertyName = "Thong_tin_chi_tiet_dai_bieu_QH"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Thong_tin_chi_tiet_dai_bieu_QH.DefaultCellStyle = DataGridViewCellStyle5
        Me.Thong_tin_chi_tiet_dai_bieu_QH.HeaderText = "Thông tin chi tiết"
        Me.Thong_tin_chi_tiet_dai_bieu_QH.MinimumWidth = 170
        Me.Thong_tin_chi_tiet_dai_bieu_QH.Name = "Thong_tin_chi_tiet_dai_bieu_QH"
        Me.Thong_tin_chi_tiet_dai_bieu_QH.ReadOnly = True
        Me.Thong_tin_chi_tiet_dai_bieu_QH.Width = 170
        '
        'Ghi_chu_dai_bieu_QH
        '
        Me.Ghi_chu_dai_bieu_QH.DataPropertyName = "Ghi_chu_dai_bieu_QH"
        Me.Ghi_chu_dai_bieu_QH.HeaderText = "Ghi chú"
        Me.Ghi_chu_dai_bieu_QH.MinimumWidth = 150
        Me.Ghi_chu_dai_bieu_QH.Name = "Ghi_chu_dai_bieu_QH"
        Me.Ghi_chu_dai_bieu_QH.Width = 150
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.radLoai_hinh_dai_bieu_HDND)
        Me.GroupBox1.Controls.Add(Me.radLoai_hinh_dai_bieu_QH)
        Me.GroupBox1.Controls.Add(Me.dtpDen_ngay_dai_bieu_QH)
        Me.GroupBox1.Controls.Add(Me.dtpTu_ngay_dai_bieu_QH)
        Me.GroupBox1.Controls.Add(Me.txtThong_tin_chi_tiet_dai_bieu_QH)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtNhiem_ky)
        Me.GroupBox1.Controls.Add(Me.txtGhi_chu_dai_bieu_QH)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 678)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1293, 151)
        Me.GroupBox1.TabIndex = 264
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Thông tin chi tiết"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(892, 57)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(25, 23)
        Me.Label8.TabIndex = 348
        Me.Label8.Text = "(*)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(515, 27)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 23)
        Me.Label6.TabIndex = 347
        Me.Label6.Text = "(*)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(268, 27)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(25, 23)
        Me.Label10.TabIndex = 346
        Me.Label10.Text = "(*)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'radLoai_hinh_dai_bieu_HDND
        '
        Me.radLoai_hinh_dai_bieu_HDND.AutoSize = True
        Me.radLoai_hinh_dai_bieu_HDND.Location = New System.Drawing.Point(303, 58)
        Me.radLoai_hinh_dai_bieu_HDND.Name = "radLoai_hinh_dai_bieu_HDND"
        Me.radLoai_hinh_dai_bieu_HDND.Size = New System.Drawing.Size(201, 20)
        Me.radLoai_hinh_dai_bieu_HDND.TabIndex = 5
        Me.radLoai_hinh_dai_bieu_HDND.TabStop = True
        Me.radLoai_hinh_dai_bieu_HDND.Text = "Đại biểu hội đồng nhân dân"
        Me.radLoai_hinh_dai_bieu_HDND.UseVisualStyleBackColor = True
        '
        'radLoai_hinh_dai_bieu_QH
        '
        Me.radLoai_hinh_dai_bieu_QH.AutoSize = True
        Me.radLoai_hinh_dai_bieu_QH.Checked = True
        Me.radLoai_hinh_dai_bieu_QH.Location = New System.Drawing.Point(140, 58)
        Me.radLoai_hinh_dai_bieu_QH.Name = "radLoai_hinh_dai_bieu_QH"
        Me.radLoai_hinh_dai_bieu_QH.Size = New System.Drawing.Size(136, 20)
        Me.radLoai_hinh_dai_bieu_QH.TabIndex = 4
        Me.radLoai_hinh_dai_bieu_QH.TabStop = True
        Me.radLoai_hinh_dai_bieu_QH.Text = "Đại biểu quốc hội"
        Me.radLoai_hinh_dai_bieu_QH.UseVisualStyleBackColor = True
        '
        'dtpDen_ngay_dai_bieu_QH
        '
        Me.dtpDen_ngay_dai_bieu_QH.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDen_ngay_dai_bieu_QH.Location = New System.Drawing.Point(383, 27)
        Me.dtpDen_ngay_dai_bieu_QH.Name = "dtpDen_ngay_dai_bieu_QH"
        Me.dtpDen_ngay_dai_bieu_QH.ShowCheckBox = True
        Me.dtpDen_ngay_dai_bieu_QH.Size = New System.Drawing.Size(126, 23)
        Me.dtpDen_ngay_dai_bieu_QH.TabIndex = 3
        '
        'dtpTu_ngay_dai_bieu_QH
        '
        Me.dtpTu_ngay_dai_bieu_QH.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTu_ngay_dai_bieu_QH.Location = New System.Drawing.Point(140, 27)
        Me.dtpTu_ngay_dai_bieu_QH.Name = "dtpTu_ngay_dai_bieu_QH"
        Me.dtpTu_ngay_dai_bieu_QH.ShowCheckBox = True
        Me.dtpTu_ngay_dai_bieu_QH.Size = New System.Drawing.Size(123, 23)
        Me.dtpTu_ngay_dai_bieu_QH.TabIndex = 2
        '
        'txtThong_tin_chi_tiet_dai_bieu_QH
        '
        Me.txtThong_tin_chi_tiet_dai_bieu_QH.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtThong_tin_chi_tiet_dai_bieu_QH.Location = New System.Drawing.Point(140, 86)
        Me.txtThong_tin_chi_tiet_dai_bieu_QH.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtThong_tin_chi_tiet_dai_bieu_QH.MaxLength = 200
        Me.txtThong_tin_chi_tiet_dai_bieu_QH.Name = "txtThong_tin_chi_tiet_dai_bieu_QH"
        Me.txtThong_tin_chi_tiet_dai_bieu_QH.Size = New System.Drawing.Size(774, 23)
        Me.txtThong_tin_chi_tiet_dai_bieu_QH.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(300, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 16)
        Me.Label5.TabIndex = 97
        Me.Label5.Text = "Đến ngày:"
        '
        'txtNhiem_ky
        '
        Me.txtNhiem_ky.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNhiem_ky.Location = New System.Drawing.Point(613, 57)
        Me.txtNhiem_ky.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNhiem_ky.MaxLength = 200
        Me.txtNhiem_ky.Name = "txtNhiem_ky"
        Me.txtNhiem_ky.Size = New System.Drawing.Size(277, 23)
        Me.txtNhiem_ky.TabIndex = 6
        '
        'txtGhi_chu_dai_bieu_QH
        '
        Me.txtGhi_chu_dai_bieu_QH.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtGhi_chu_dai_bieu_QH.Location = New System.Drawing.Point(140, 117)
        Me.txtGhi_chu_dai_bieu_QH.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtGhi_chu_dai_bieu_QH.MaxLength = 200
        Me.txtGhi_chu_dai_bieu_QH.Name = "txtGhi_chu_dai_bieu_QH"
        Me.txtGhi_chu_dai_bieu_QH.Size = New System.Drawing.Size(774, 23)
        Me.txtGhi_chu_dai_bieu_QH.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(69, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 16)
        Me.Label1.TabIndex = 98
        Me.Label1.Text = "Từ ngày:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(9, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(125, 16)
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "Loại hình đại biểu:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(17, 89)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(117, 16)
        Me.Label4.TabIndex = 100
        Me.Label4.Text = "Thông tin chi tiết:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(538, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 16)
        Me.Label3.TabIndex = 101
        Me.Label3.Text = "Nhiệm kỳ:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(73, 120)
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
        'QuaTrinhDBQHHDND
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblThong_tin_nhan_su)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.Label0)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grdViewQuaTrinhDBQHHDND)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "QuaTrinhDBQHHDND"
        Me.Size = New System.Drawing.Size(1300, 850)
        CType(Me.grdViewQuaTrinhDBQHHDND, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdViewQuaTrinhDBQHHDND As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDen_ngay_dai_bieu_QH As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTu_ngay_dai_bieu_QH As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtThong_tin_chi_tiet_dai_bieu_QH As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNhiem_ky As System.Windows.Forms.TextBox
    Friend WithEvents txtGhi_chu_dai_bieu_QH As System.Windows.Forms.TextBox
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
    Friend WithEvents radLoai_hinh_dai_bieu_HDND As System.Windows.Forms.RadioButton
    Friend WithEvents radLoai_hinh_dai_bieu_QH As System.Windows.Forms.RadioButton
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Tu_ngay_dai_bieu_QH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Den_ngay_dai_bieu_QH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Loai_hinh_dai_bieu As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Nhiem_ky As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Thong_tin_chi_tiet_dai_bieu_QH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu_dai_bieu_QH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblThong_tin_nhan_su As System.Windows.Forms.Label

End Class

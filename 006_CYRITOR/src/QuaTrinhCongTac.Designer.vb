<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QuaTrinhCongTac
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
        Me.grdViewQuaTrinhCongTac = New System.Windows.Forms.DataGridView()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Tu_ngay_cong_tac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Den_ngay_cong_tac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Don_vi_cong_tac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chuc_danh_cong_tac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chuc_vu_cong_tac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Noi_dung_cong_tac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ghi_chu_cong_tac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dtpDen_ngay_cong_tac = New System.Windows.Forms.DateTimePicker()
        Me.dtpTu_ngay_cong_tac = New System.Windows.Forms.DateTimePicker()
        Me.txtDon_vi_cong_tac = New System.Windows.Forms.TextBox()
        Me.txtChuc_danh_cong_tac = New System.Windows.Forms.TextBox()
        Me.txtChuc_vu_cong_tac = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtNoi_dung_cong_tac = New System.Windows.Forms.TextBox()
        Me.txtGhi_chu_cong_tac = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabThongTin = New System.Windows.Forms.TabPage()
        Me.TabFileUpLoad = New System.Windows.Forms.TabPage()
        Me.FileUploadDocument1 = New ThienAn.hrUniLibrary.FileUploadDocument()
        CType(Me.grdViewQuaTrinhCongTac, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabThongTin.SuspendLayout()
        Me.TabFileUpLoad.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdViewQuaTrinhCongTac
        '
        Me.grdViewQuaTrinhCongTac.AllowUserToAddRows = False
        Me.grdViewQuaTrinhCongTac.AllowUserToDeleteRows = False
        Me.grdViewQuaTrinhCongTac.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewQuaTrinhCongTac.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewQuaTrinhCongTac.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.grdViewQuaTrinhCongTac.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewQuaTrinhCongTac.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Tu_ngay_cong_tac, Me.Den_ngay_cong_tac, Me.Don_vi_cong_tac, Me.Chuc_danh_cong_tac, Me.Chuc_vu_cong_tac, Me.Noi_dung_cong_tac, Me.Ghi_chu_cong_tac})
        Me.grdViewQuaTrinhCongTac.Location = New System.Drawing.Point(7, 54)
        Me.grdViewQuaTrinhCongTac.Name = "grdViewQuaTrinhCongTac"
        Me.grdViewQuaTrinhCongTac.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewQuaTrinhCongTac.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.grdViewQuaTrinhCongTac.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdViewQuaTrinhCongTac.Size = New System.Drawing.Size(1289, 496)
        Me.grdViewQuaTrinhCongTac.TabIndex = 1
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
        'Tu_ngay_cong_tac
        '
        Me.Tu_ngay_cong_tac.DataPropertyName = "Tu_ngay_cong_tac"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Tu_ngay_cong_tac.DefaultCellStyle = DataGridViewCellStyle7
        Me.Tu_ngay_cong_tac.HeaderText = "Từ ngày"
        Me.Tu_ngay_cong_tac.Name = "Tu_ngay_cong_tac"
        Me.Tu_ngay_cong_tac.ReadOnly = True
        Me.Tu_ngay_cong_tac.Width = 95
        '
        'Den_ngay_cong_tac
        '
        Me.Den_ngay_cong_tac.DataPropertyName = "Den_ngay_cong_tac"
        Me.Den_ngay_cong_tac.HeaderText = "Đến ngày"
        Me.Den_ngay_cong_tac.Name = "Den_ngay_cong_tac"
        Me.Den_ngay_cong_tac.ReadOnly = True
        Me.Den_ngay_cong_tac.Width = 95
        '
        'Don_vi_cong_tac
        '
        Me.Don_vi_cong_tac.DataPropertyName = "Don_vi_cong_tac"
        Me.Don_vi_cong_tac.HeaderText = "Đơn vị công tác"
        Me.Don_vi_cong_tac.Name = "Don_vi_cong_tac"
        Me.Don_vi_cong_tac.ReadOnly = True
        Me.Don_vi_cong_tac.Width = 150
        '
        'Chuc_danh_cong_tac
        '
        Me.Chuc_danh_cong_tac.DataPropertyName = "Chuc_danh_cong_tac"
        Me.Chuc_danh_cong_tac.HeaderText = "Chức danh công tác"
        Me.Chuc_danh_cong_tac.Name = "Chuc_danh_cong_tac"
        Me.Chuc_danh_cong_tac.ReadOnly = True
        Me.Chuc_danh_cong_tac.Width = 150
        '
        'Chuc_vu_cong_tac
        '
        Me.Chuc_vu_cong_tac.DataPropertyName = "Chuc_vu_cong_tac"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Chuc_vu_cong_tac.DefaultCellStyle = DataGridViewCellStyle8
        Me.Chuc_vu_cong_tac.HeaderText = "Chức vụ công tác"
        Me.Chuc_vu_cong_tac.Name = "Chuc_vu_cong_tac"
        Me.Chuc_vu_cong_tac.ReadOnly = True
        Me.Chuc_vu_cong_tac.Width = 150
        '
        'Noi_dung_cong_tac
        '
        Me.Noi_dung_cong_tac.DataPropertyName = "Noi_dung_cong_tac"
        Me.Noi_dung_cong_tac.HeaderText = "Nội dung công tác"
        Me.Noi_dung_cong_tac.Name = "Noi_dung_cong_tac"
        Me.Noi_dung_cong_tac.ReadOnly = True
        Me.Noi_dung_cong_tac.Width = 200
        '
        'Ghi_chu_cong_tac
        '
        Me.Ghi_chu_cong_tac.DataPropertyName = "Ghi_chu_cong_tac"
        Me.Ghi_chu_cong_tac.HeaderText = "Ghi chú"
        Me.Ghi_chu_cong_tac.MinimumWidth = 100
        Me.Ghi_chu_cong_tac.Name = "Ghi_chu_cong_tac"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.dtpDen_ngay_cong_tac)
        Me.GroupBox1.Controls.Add(Me.dtpTu_ngay_cong_tac)
        Me.GroupBox1.Controls.Add(Me.txtDon_vi_cong_tac)
        Me.GroupBox1.Controls.Add(Me.txtChuc_danh_cong_tac)
        Me.GroupBox1.Controls.Add(Me.txtChuc_vu_cong_tac)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtNoi_dung_cong_tac)
        Me.GroupBox1.Controls.Add(Me.txtGhi_chu_cong_tac)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1276, 222)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(559, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(25, 23)
        Me.Label10.TabIndex = 340
        Me.Label10.Text = "(*)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(313, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(25, 23)
        Me.Label9.TabIndex = 339
        Me.Label9.Text = "(*)"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(875, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(25, 23)
        Me.Label8.TabIndex = 338
        Me.Label8.Text = "(*)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtpDen_ngay_cong_tac
        '
        Me.dtpDen_ngay_cong_tac.Checked = False
        Me.dtpDen_ngay_cong_tac.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDen_ngay_cong_tac.Location = New System.Drawing.Point(427, 22)
        Me.dtpDen_ngay_cong_tac.Name = "dtpDen_ngay_cong_tac"
        Me.dtpDen_ngay_cong_tac.ShowCheckBox = True
        Me.dtpDen_ngay_cong_tac.Size = New System.Drawing.Size(126, 23)
        Me.dtpDen_ngay_cong_tac.TabIndex = 2
        '
        'dtpTu_ngay_cong_tac
        '
        Me.dtpTu_ngay_cong_tac.Checked = False
        Me.dtpTu_ngay_cong_tac.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTu_ngay_cong_tac.Location = New System.Drawing.Point(184, 22)
        Me.dtpTu_ngay_cong_tac.Name = "dtpTu_ngay_cong_tac"
        Me.dtpTu_ngay_cong_tac.ShowCheckBox = True
        Me.dtpTu_ngay_cong_tac.Size = New System.Drawing.Size(123, 23)
        Me.dtpTu_ngay_cong_tac.TabIndex = 1
        '
        'txtDon_vi_cong_tac
        '
        Me.txtDon_vi_cong_tac.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDon_vi_cong_tac.Location = New System.Drawing.Point(184, 52)
        Me.txtDon_vi_cong_tac.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtDon_vi_cong_tac.MaxLength = 200
        Me.txtDon_vi_cong_tac.Name = "txtDon_vi_cong_tac"
        Me.txtDon_vi_cong_tac.Size = New System.Drawing.Size(688, 23)
        Me.txtDon_vi_cong_tac.TabIndex = 3
        '
        'txtChuc_danh_cong_tac
        '
        Me.txtChuc_danh_cong_tac.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtChuc_danh_cong_tac.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtChuc_danh_cong_tac.Location = New System.Drawing.Point(184, 83)
        Me.txtChuc_danh_cong_tac.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtChuc_danh_cong_tac.MaxLength = 200
        Me.txtChuc_danh_cong_tac.Name = "txtChuc_danh_cong_tac"
        Me.txtChuc_danh_cong_tac.Size = New System.Drawing.Size(1085, 23)
        Me.txtChuc_danh_cong_tac.TabIndex = 4
        '
        'txtChuc_vu_cong_tac
        '
        Me.txtChuc_vu_cong_tac.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtChuc_vu_cong_tac.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtChuc_vu_cong_tac.Location = New System.Drawing.Point(184, 114)
        Me.txtChuc_vu_cong_tac.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtChuc_vu_cong_tac.MaxLength = 200
        Me.txtChuc_vu_cong_tac.Name = "txtChuc_vu_cong_tac"
        Me.txtChuc_vu_cong_tac.Size = New System.Drawing.Size(1085, 23)
        Me.txtChuc_vu_cong_tac.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(348, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 16)
        Me.Label5.TabIndex = 97
        Me.Label5.Text = "Đến ngày:"
        '
        'txtNoi_dung_cong_tac
        '
        Me.txtNoi_dung_cong_tac.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNoi_dung_cong_tac.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNoi_dung_cong_tac.Location = New System.Drawing.Point(184, 147)
        Me.txtNoi_dung_cong_tac.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNoi_dung_cong_tac.MaxLength = 200
        Me.txtNoi_dung_cong_tac.Name = "txtNoi_dung_cong_tac"
        Me.txtNoi_dung_cong_tac.Size = New System.Drawing.Size(1085, 23)
        Me.txtNoi_dung_cong_tac.TabIndex = 6
        '
        'txtGhi_chu_cong_tac
        '
        Me.txtGhi_chu_cong_tac.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGhi_chu_cong_tac.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtGhi_chu_cong_tac.Location = New System.Drawing.Point(184, 179)
        Me.txtGhi_chu_cong_tac.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtGhi_chu_cong_tac.MaxLength = 200
        Me.txtGhi_chu_cong_tac.Name = "txtGhi_chu_cong_tac"
        Me.txtGhi_chu_cong_tac.Size = New System.Drawing.Size(1085, 23)
        Me.txtGhi_chu_cong_tac.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(113, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 16)
        Me.Label1.TabIndex = 98
        Me.Label1.Text = "Từ ngày:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(38, 87)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(140, 16)
        Me.Label6.TabIndex = 100
        Me.Label6.Text = "Chức danh công tác:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(67, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 16)
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "Đơn vị công tác:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(55, 118)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(123, 16)
        Me.Label4.TabIndex = 100
        Me.Label4.Text = "Chức vụ công tác:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(52, 151)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(126, 16)
        Me.Label3.TabIndex = 101
        Me.Label3.Text = "Nội dung công tác:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(117, 181)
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
        Me.lblThong_tin_nhan_su.TabIndex = 270
        Me.lblThong_tin_nhan_su.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabThongTin)
        Me.TabControl1.Controls.Add(Me.TabFileUpLoad)
        Me.TabControl1.Location = New System.Drawing.Point(3, 560)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1293, 263)
        Me.TabControl1.TabIndex = 271
        '
        'TabThongTin
        '
        Me.TabThongTin.Controls.Add(Me.GroupBox1)
        Me.TabThongTin.Location = New System.Drawing.Point(4, 25)
        Me.TabThongTin.Name = "TabThongTin"
        Me.TabThongTin.Padding = New System.Windows.Forms.Padding(3)
        Me.TabThongTin.Size = New System.Drawing.Size(1285, 234)
        Me.TabThongTin.TabIndex = 0
        Me.TabThongTin.Text = "Thông tin chi tiết"
        Me.TabThongTin.UseVisualStyleBackColor = True
        '
        'TabFileUpLoad
        '
        Me.TabFileUpLoad.Controls.Add(Me.FileUploadDocument1)
        Me.TabFileUpLoad.Location = New System.Drawing.Point(4, 25)
        Me.TabFileUpLoad.Name = "TabFileUpLoad"
        Me.TabFileUpLoad.Padding = New System.Windows.Forms.Padding(3)
        Me.TabFileUpLoad.Size = New System.Drawing.Size(915, 234)
        Me.TabFileUpLoad.TabIndex = 1
        Me.TabFileUpLoad.Text = "File đính kèm"
        Me.TabFileUpLoad.UseVisualStyleBackColor = True
        '
        'FileUploadDocument1
        '
        Me.FileUploadDocument1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FileUploadDocument1.Location = New System.Drawing.Point(3, 7)
        Me.FileUploadDocument1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.FileUploadDocument1.Name = "FileUploadDocument1"
        Me.FileUploadDocument1.Size = New System.Drawing.Size(909, 219)
        Me.FileUploadDocument1.TabIndex = 1
        '
        'QuaTrinhCongTac
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.lblThong_tin_nhan_su)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.Label0)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.grdViewQuaTrinhCongTac)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "QuaTrinhCongTac"
        Me.Size = New System.Drawing.Size(1300, 850)
        CType(Me.grdViewQuaTrinhCongTac, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabThongTin.ResumeLayout(False)
        Me.TabFileUpLoad.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdViewQuaTrinhCongTac As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDen_ngay_cong_tac As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTu_ngay_cong_tac As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtDon_vi_cong_tac As System.Windows.Forms.TextBox
    Friend WithEvents txtChuc_vu_cong_tac As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNoi_dung_cong_tac As System.Windows.Forms.TextBox
    Friend WithEvents txtGhi_chu_cong_tac As System.Windows.Forms.TextBox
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
    Friend WithEvents txtChuc_danh_cong_tac As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblThong_tin_nhan_su As System.Windows.Forms.Label
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Tu_ngay_cong_tac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Den_ngay_cong_tac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Don_vi_cong_tac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chuc_danh_cong_tac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chuc_vu_cong_tac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Noi_dung_cong_tac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu_cong_tac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabThongTin As System.Windows.Forms.TabPage
    Friend WithEvents TabFileUpLoad As System.Windows.Forms.TabPage
    Friend WithEvents FileUploadDocument1 As ThienAn.hrUniLibrary.FileUploadDocument

End Class

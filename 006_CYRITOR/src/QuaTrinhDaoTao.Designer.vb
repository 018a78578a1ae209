<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QuaTrinhDaoTao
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
        Me.chkAll = New System.Windows.Forms.CheckBox
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton
        Me.txtTen_truong_dao_tao = New System.Windows.Forms.TextBox
        Me.txtChuyen_nganh_dao_tao = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.txtHinh_thuc_dao_tao = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmbQuoc_gia_dao_tao = New System.Windows.Forms.ComboBox
        Me.cmbTrinh_do_dao_tao = New System.Windows.Forms.ComboBox
        Me.txtGhi_chu_dao_tao = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtDen_thang_nam_dao_tao = New System.Windows.Forms.TextBox
        Me.txtTu_thang_nam_dao_tao = New System.Windows.Forms.TextBox
        Me.txtXep_loai_dao_tao = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.grdViewQuaTrinhDaoTaoChuyenMon = New System.Windows.Forms.DataGridView
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Tu_thang_nam_dao_tao = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Den_thang_nam_dao_tao = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Chuyen_nganh_dao_tao = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Hinh_thuc_dao_tao = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_trinh_do_dao_tao = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Xep_loai_dao_tao = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_truong_dao_tao = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_quoc_gia_dao_tao = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ghi_chu_dao_tao = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblTong_so = New System.Windows.Forms.Label
        Me.Label0 = New System.Windows.Forms.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.lblThong_tin_nhan_su = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.FileUploadDocument1 = New GarviLin.hrUniLibrary.FileUploadDocument
        Me.ToolStrip.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdViewQuaTrinhDaoTaoChuyenMon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkAll
        '
        Me.chkAll.BackColor = System.Drawing.Color.Transparent
        Me.chkAll.Location = New System.Drawing.Point(14, 31)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(104, 24)
        Me.chkAll.TabIndex = 269
        Me.chkAll.Text = "Chọn tất cả"
        Me.chkAll.UseVisualStyleBackColor = False
        '
        'cmdExcel
        '
        Me.cmdExcel.Image = Global.CYRITOR.My.Resources.Resources.Excel
        Me.cmdExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(92, 22)
        Me.cmdExcel.Text = "Xuất excel"
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = Global.CYRITOR.My.Resources.Resources.Delete
        Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(52, 22)
        Me.cmdDelete.Text = "Xoá"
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
        'cmdSave
        '
        Me.cmdSave.Image = Global.CYRITOR.My.Resources.Resources.Save
        Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(53, 22)
        Me.cmdSave.Text = "Lưu"
        Me.cmdSave.Visible = False
        '
        'cmdEdit
        '
        Me.cmdEdit.Image = Global.CYRITOR.My.Resources.Resources.Edit
        Me.cmdEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(54, 22)
        Me.cmdEdit.Text = "Sửa"
        '
        'cmdAdd
        '
        Me.cmdAdd.Image = Global.CYRITOR.My.Resources.Resources.Add
        Me.cmdAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(64, 22)
        Me.cmdAdd.Text = "Thêm"
        '
        'txtTen_truong_dao_tao
        '
        Me.txtTen_truong_dao_tao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTen_truong_dao_tao.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTen_truong_dao_tao.Location = New System.Drawing.Point(486, 52)
        Me.txtTen_truong_dao_tao.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtTen_truong_dao_tao.MaxLength = 200
        Me.txtTen_truong_dao_tao.Name = "txtTen_truong_dao_tao"
        Me.txtTen_truong_dao_tao.Size = New System.Drawing.Size(750, 23)
        Me.txtTen_truong_dao_tao.TabIndex = 4
        '
        'txtChuyen_nganh_dao_tao
        '
        Me.txtChuyen_nganh_dao_tao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtChuyen_nganh_dao_tao.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtChuyen_nganh_dao_tao.Location = New System.Drawing.Point(486, 85)
        Me.txtChuyen_nganh_dao_tao.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtChuyen_nganh_dao_tao.MaxLength = 200
        Me.txtChuyen_nganh_dao_tao.Name = "txtChuyen_nganh_dao_tao"
        Me.txtChuyen_nganh_dao_tao.Size = New System.Drawing.Size(750, 23)
        Me.txtChuyen_nganh_dao_tao.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(297, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(109, 16)
        Me.Label5.TabIndex = 97
        Me.Label5.Text = "Đến tháng năm:"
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
        Me.ToolStrip.TabIndex = 272
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'txtHinh_thuc_dao_tao
        '
        Me.txtHinh_thuc_dao_tao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHinh_thuc_dao_tao.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtHinh_thuc_dao_tao.Location = New System.Drawing.Point(162, 116)
        Me.txtHinh_thuc_dao_tao.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtHinh_thuc_dao_tao.MaxLength = 200
        Me.txtHinh_thuc_dao_tao.Name = "txtHinh_thuc_dao_tao"
        Me.txtHinh_thuc_dao_tao.Size = New System.Drawing.Size(1074, 23)
        Me.txtHinh_thuc_dao_tao.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(396, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 16)
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "Tên trường:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(375, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 16)
        Me.Label4.TabIndex = 100
        Me.Label4.Text = "Chuyên ngành:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(87, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 16)
        Me.Label3.TabIndex = 101
        Me.Label3.Text = "Quốc gia:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(31, 119)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(125, 16)
        Me.Label7.TabIndex = 102
        Me.Label7.Text = "Hình thức đào tạo:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.cmbQuoc_gia_dao_tao)
        Me.GroupBox1.Controls.Add(Me.cmbTrinh_do_dao_tao)
        Me.GroupBox1.Controls.Add(Me.txtGhi_chu_dao_tao)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtDen_thang_nam_dao_tao)
        Me.GroupBox1.Controls.Add(Me.txtTu_thang_nam_dao_tao)
        Me.GroupBox1.Controls.Add(Me.txtXep_loai_dao_tao)
        Me.GroupBox1.Controls.Add(Me.txtTen_truong_dao_tao)
        Me.GroupBox1.Controls.Add(Me.txtChuyen_nganh_dao_tao)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtHinh_thuc_dao_tao)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1280, 175)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(1242, 85)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(25, 23)
        Me.Label10.TabIndex = 345
        Me.Label10.Text = "(*)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(544, 21)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(25, 23)
        Me.Label11.TabIndex = 344
        Me.Label11.Text = "(*)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(1242, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(25, 23)
        Me.Label9.TabIndex = 344
        Me.Label9.Text = "(*)"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbQuoc_gia_dao_tao
        '
        Me.cmbQuoc_gia_dao_tao.FormattingEnabled = True
        Me.cmbQuoc_gia_dao_tao.Items.AddRange(New Object() {"Việt nam", "Pháp", "Mỹ", "Nhật bản", "Trung quốc"})
        Me.cmbQuoc_gia_dao_tao.Location = New System.Drawing.Point(162, 84)
        Me.cmbQuoc_gia_dao_tao.Name = "cmbQuoc_gia_dao_tao"
        Me.cmbQuoc_gia_dao_tao.Size = New System.Drawing.Size(196, 24)
        Me.cmbQuoc_gia_dao_tao.TabIndex = 5
        '
        'cmbTrinh_do_dao_tao
        '
        Me.cmbTrinh_do_dao_tao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTrinh_do_dao_tao.FormattingEnabled = True
        Me.cmbTrinh_do_dao_tao.Items.AddRange(New Object() {"Tiến sĩ", "Thạc sỹ", "Đại học", "Cao đẳng", "Trung cấp"})
        Me.cmbTrinh_do_dao_tao.Location = New System.Drawing.Point(711, 22)
        Me.cmbTrinh_do_dao_tao.Name = "cmbTrinh_do_dao_tao"
        Me.cmbTrinh_do_dao_tao.Size = New System.Drawing.Size(525, 24)
        Me.cmbTrinh_do_dao_tao.TabIndex = 2
        '
        'txtGhi_chu_dao_tao
        '
        Me.txtGhi_chu_dao_tao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGhi_chu_dao_tao.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtGhi_chu_dao_tao.Location = New System.Drawing.Point(162, 146)
        Me.txtGhi_chu_dao_tao.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtGhi_chu_dao_tao.MaxLength = 200
        Me.txtGhi_chu_dao_tao.Name = "txtGhi_chu_dao_tao"
        Me.txtGhi_chu_dao_tao.Size = New System.Drawing.Size(1074, 23)
        Me.txtGhi_chu_dao_tao.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(95, 149)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(61, 16)
        Me.Label8.TabIndex = 106
        Me.Label8.Text = "Ghi chú:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(588, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(117, 16)
        Me.Label6.TabIndex = 104
        Me.Label6.Text = "Trình độ đào tạo:"
        '
        'txtDen_thang_nam_dao_tao
        '
        Me.txtDen_thang_nam_dao_tao.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDen_thang_nam_dao_tao.Location = New System.Drawing.Point(412, 21)
        Me.txtDen_thang_nam_dao_tao.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtDen_thang_nam_dao_tao.MaxLength = 200
        Me.txtDen_thang_nam_dao_tao.Name = "txtDen_thang_nam_dao_tao"
        Me.txtDen_thang_nam_dao_tao.Size = New System.Drawing.Size(126, 23)
        Me.txtDen_thang_nam_dao_tao.TabIndex = 1
        '
        'txtTu_thang_nam_dao_tao
        '
        Me.txtTu_thang_nam_dao_tao.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTu_thang_nam_dao_tao.Location = New System.Drawing.Point(162, 21)
        Me.txtTu_thang_nam_dao_tao.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtTu_thang_nam_dao_tao.MaxLength = 200
        Me.txtTu_thang_nam_dao_tao.Name = "txtTu_thang_nam_dao_tao"
        Me.txtTu_thang_nam_dao_tao.Size = New System.Drawing.Size(136, 23)
        Me.txtTu_thang_nam_dao_tao.TabIndex = 0
        '
        'txtXep_loai_dao_tao
        '
        Me.txtXep_loai_dao_tao.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtXep_loai_dao_tao.Location = New System.Drawing.Point(162, 52)
        Me.txtXep_loai_dao_tao.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtXep_loai_dao_tao.MaxLength = 200
        Me.txtXep_loai_dao_tao.Name = "txtXep_loai_dao_tao"
        Me.txtXep_loai_dao_tao.Size = New System.Drawing.Size(196, 23)
        Me.txtXep_loai_dao_tao.TabIndex = 3
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(94, 55)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(62, 16)
        Me.Label12.TabIndex = 99
        Me.Label12.Text = "Xếp loại:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(55, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 16)
        Me.Label1.TabIndex = 98
        Me.Label1.Text = "Từ tháng năm:"
        '
        'grdViewQuaTrinhDaoTaoChuyenMon
        '
        Me.grdViewQuaTrinhDaoTaoChuyenMon.AllowUserToAddRows = False
        Me.grdViewQuaTrinhDaoTaoChuyenMon.AllowUserToDeleteRows = False
        Me.grdViewQuaTrinhDaoTaoChuyenMon.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewQuaTrinhDaoTaoChuyenMon.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewQuaTrinhDaoTaoChuyenMon.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdViewQuaTrinhDaoTaoChuyenMon.ColumnHeadersHeight = 40
        Me.grdViewQuaTrinhDaoTaoChuyenMon.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Tu_thang_nam_dao_tao, Me.Den_thang_nam_dao_tao, Me.Chuyen_nganh_dao_tao, Me.Hinh_thuc_dao_tao, Me.Ten_trinh_do_dao_tao, Me.Xep_loai_dao_tao, Me.Ten_truong_dao_tao, Me.Ten_quoc_gia_dao_tao, Me.Ghi_chu_dao_tao})
        Me.grdViewQuaTrinhDaoTaoChuyenMon.Location = New System.Drawing.Point(0, 58)
        Me.grdViewQuaTrinhDaoTaoChuyenMon.Name = "grdViewQuaTrinhDaoTaoChuyenMon"
        Me.grdViewQuaTrinhDaoTaoChuyenMon.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewQuaTrinhDaoTaoChuyenMon.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdViewQuaTrinhDaoTaoChuyenMon.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdViewQuaTrinhDaoTaoChuyenMon.Size = New System.Drawing.Size(1287, 567)
        Me.grdViewQuaTrinhDaoTaoChuyenMon.TabIndex = 0
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        Me.Chon.FalseValue = "0"
        Me.Chon.HeaderText = "Chọn"
        Me.Chon.MinimumWidth = 40
        Me.Chon.Name = "Chon"
        Me.Chon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Chon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Chon.TrueValue = "1"
        Me.Chon.Width = 50
        '
        'Tu_thang_nam_dao_tao
        '
        Me.Tu_thang_nam_dao_tao.DataPropertyName = "Tu_thang_nam_dao_tao"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Tu_thang_nam_dao_tao.DefaultCellStyle = DataGridViewCellStyle3
        Me.Tu_thang_nam_dao_tao.HeaderText = "Từ tháng năm"
        Me.Tu_thang_nam_dao_tao.MinimumWidth = 80
        Me.Tu_thang_nam_dao_tao.Name = "Tu_thang_nam_dao_tao"
        Me.Tu_thang_nam_dao_tao.ReadOnly = True
        Me.Tu_thang_nam_dao_tao.Width = 80
        '
        'Den_thang_nam_dao_tao
        '
        Me.Den_thang_nam_dao_tao.DataPropertyName = "Den_thang_nam_dao_tao"
        Me.Den_thang_nam_dao_tao.HeaderText = "Đến tháng năm"
        Me.Den_thang_nam_dao_tao.MinimumWidth = 80
        Me.Den_thang_nam_dao_tao.Name = "Den_thang_nam_dao_tao"
        Me.Den_thang_nam_dao_tao.ReadOnly = True
        Me.Den_thang_nam_dao_tao.Width = 80
        '
        'Chuyen_nganh_dao_tao
        '
        Me.Chuyen_nganh_dao_tao.DataPropertyName = "Chuyen_nganh_dao_tao"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Chuyen_nganh_dao_tao.DefaultCellStyle = DataGridViewCellStyle4
        Me.Chuyen_nganh_dao_tao.HeaderText = "Chuyên ngành"
        Me.Chuyen_nganh_dao_tao.MinimumWidth = 120
        Me.Chuyen_nganh_dao_tao.Name = "Chuyen_nganh_dao_tao"
        Me.Chuyen_nganh_dao_tao.ReadOnly = True
        Me.Chuyen_nganh_dao_tao.Width = 120
        '
        'Hinh_thuc_dao_tao
        '
        Me.Hinh_thuc_dao_tao.DataPropertyName = "Hinh_thuc_dao_tao"
        Me.Hinh_thuc_dao_tao.HeaderText = "Hình thức đào tạo"
        Me.Hinh_thuc_dao_tao.MinimumWidth = 150
        Me.Hinh_thuc_dao_tao.Name = "Hinh_thuc_dao_tao"
        Me.Hinh_thuc_dao_tao.Width = 150
        '
        'Ten_trinh_do_dao_tao
        '
        Me.Ten_trinh_do_dao_tao.DataPropertyName = "Ten_trinh_do_dao_tao"
        Me.Ten_trinh_do_dao_tao.HeaderText = "Trình độ đào tạo"
        Me.Ten_trinh_do_dao_tao.MinimumWidth = 150
        Me.Ten_trinh_do_dao_tao.Name = "Ten_trinh_do_dao_tao"
        Me.Ten_trinh_do_dao_tao.Width = 150
        '
        'Xep_loai_dao_tao
        '
        Me.Xep_loai_dao_tao.DataPropertyName = "Xep_loai_dao_tao"
        Me.Xep_loai_dao_tao.HeaderText = "Xếp loại"
        Me.Xep_loai_dao_tao.Name = "Xep_loai_dao_tao"
        Me.Xep_loai_dao_tao.ReadOnly = True
        '
        'Ten_truong_dao_tao
        '
        Me.Ten_truong_dao_tao.DataPropertyName = "Ten_truong_dao_tao"
        Me.Ten_truong_dao_tao.HeaderText = "Tên trường"
        Me.Ten_truong_dao_tao.MinimumWidth = 150
        Me.Ten_truong_dao_tao.Name = "Ten_truong_dao_tao"
        Me.Ten_truong_dao_tao.ReadOnly = True
        Me.Ten_truong_dao_tao.Width = 150
        '
        'Ten_quoc_gia_dao_tao
        '
        Me.Ten_quoc_gia_dao_tao.DataPropertyName = "Ten_quoc_gia_dao_tao"
        Me.Ten_quoc_gia_dao_tao.HeaderText = "Quốc gia"
        Me.Ten_quoc_gia_dao_tao.MinimumWidth = 100
        Me.Ten_quoc_gia_dao_tao.Name = "Ten_quoc_gia_dao_tao"
        Me.Ten_quoc_gia_dao_tao.ReadOnly = True
        '
        'Ghi_chu_dao_tao
        '
        Me.Ghi_chu_dao_tao.DataPropertyName = "Ghi_chu_dao_tao"
        Me.Ghi_chu_dao_tao.HeaderText = "Ghi chú"
        Me.Ghi_chu_dao_tao.MinimumWidth = 100
        Me.Ghi_chu_dao_tao.Name = "Ghi_chu_dao_tao"
        '
        'lblTong_so
        '
        Me.lblTong_so.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTong_so.BackColor = System.Drawing.Color.Transparent
        Me.lblTong_so.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblTong_so.ForeColor = System.Drawing.Color.Maroon
        Me.lblTong_so.Location = New System.Drawing.Point(1262, 31)
        Me.lblTong_so.Name = "lblTong_so"
        Me.lblTong_so.Size = New System.Drawing.Size(37, 24)
        Me.lblTong_so.TabIndex = 274
        Me.lblTong_so.Text = "0"
        Me.lblTong_so.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label0
        '
        Me.Label0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label0.BackColor = System.Drawing.Color.Transparent
        Me.Label0.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label0.Location = New System.Drawing.Point(1185, 31)
        Me.Label0.Name = "Label0"
        Me.Label0.Size = New System.Drawing.Size(71, 24)
        Me.Label0.TabIndex = 273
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
        Me.lblThong_tin_nhan_su.Location = New System.Drawing.Point(158, 31)
        Me.lblThong_tin_nhan_su.Name = "lblThong_tin_nhan_su"
        Me.lblThong_tin_nhan_su.Size = New System.Drawing.Size(615, 24)
        Me.lblThong_tin_nhan_su.TabIndex = 275
        Me.lblThong_tin_nhan_su.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(2, 631)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1297, 215)
        Me.TabControl1.TabIndex = 276
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1289, 186)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Thông tin chi tiết"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.FileUploadDocument1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1289, 186)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "File đính kèm"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'FileUploadDocument1
        '
        Me.FileUploadDocument1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FileUploadDocument1.Location = New System.Drawing.Point(3, 3)
        Me.FileUploadDocument1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FileUploadDocument1.Name = "FileUploadDocument1"
        Me.FileUploadDocument1.Size = New System.Drawing.Size(912, 178)
        Me.FileUploadDocument1.TabIndex = 0
        '
        'QuaTrinhDaoTao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.lblThong_tin_nhan_su)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.Label0)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.grdViewQuaTrinhDaoTaoChuyenMon)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "QuaTrinhDaoTao"
        Me.Size = New System.Drawing.Size(1300, 850)
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.grdViewQuaTrinhDaoTaoChuyenMon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtTen_truong_dao_tao As System.Windows.Forms.TextBox
    Friend WithEvents txtChuyen_nganh_dao_tao As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents txtHinh_thuc_dao_tao As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grdViewQuaTrinhDaoTaoChuyenMon As System.Windows.Forms.DataGridView
    Friend WithEvents txtGhi_chu_dao_tao As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbTrinh_do_dao_tao As System.Windows.Forms.ComboBox
    Friend WithEvents cmbQuoc_gia_dao_tao As System.Windows.Forms.ComboBox
    Friend WithEvents lblTong_so As System.Windows.Forms.Label
    Friend WithEvents Label0 As System.Windows.Forms.Label
    Friend WithEvents txtDen_thang_nam_dao_tao As System.Windows.Forms.TextBox
    Friend WithEvents txtTu_thang_nam_dao_tao As System.Windows.Forms.TextBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblThong_tin_nhan_su As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtXep_loai_dao_tao As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Tu_thang_nam_dao_tao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Den_thang_nam_dao_tao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chuyen_nganh_dao_tao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hinh_thuc_dao_tao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_trinh_do_dao_tao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Xep_loai_dao_tao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_truong_dao_tao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_quoc_gia_dao_tao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu_dao_tao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents FileUploadDocument1 As GarviLin.hrUniLibrary.FileUploadDocument

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PhuCapThamNienNghe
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupPhuCapThamNienHienTai = New System.Windows.Forms.GroupBox()
        Me.txtSo_tien_vuot_khung = New System.Windows.Forms.TextBox()
        Me.txtSo_tien_phu_cap_chuc_vu = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbChucDanhHienTai = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSo_tien_phu_cap_tham_nien = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.dtpNgay_huong_phu_cap_tham_nien = New System.Windows.Forms.DateTimePicker()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtHe_so_phu_cap_tham_nien = New System.Windows.Forms.TextBox()
        Me.lblHe_so_pc_tham_nien = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LuongPhuCapHienTai = New System.Windows.Forms.ToolStrip()
        Me.cmdQuyetDinh = New System.Windows.Forms.ToolStripButton()
        Me.cmbSaveLuongPhuCapHienTai = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.GroupPhuCapThamNienQuaTrinh = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.grdViewPhuCapQuaTrinh = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Tu_ngay_phu_cap_tham_nien_qua_trinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Den_ngay_phu_cap_tham_nien_qua_trinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_chuc_danh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.He_so_phu_cap_tham_nien_qua_trinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_tien_phu_cap_tham_nien_qua_trinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtSo_tien_phu_cap_tham_nien_qua_trinh = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtHe_so_phu_cap_qua_trinh = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cmbChucDanhQuaTrinh = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.dtpDen_ngay_phu_cap_qua_trinh = New System.Windows.Forms.DateTimePicker()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.dtpTu_ngay_phu_cap_qua_trinh = New System.Windows.Forms.DateTimePicker()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnXoaPhuCapQuaTrinh = New System.Windows.Forms.Button()
        Me.btnThemPhuCapQuaTrinh = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.lblThong_tin_nhan_su = New System.Windows.Forms.Label()
        Me.GroupPhuCapThamNienHienTai.SuspendLayout()
        Me.LuongPhuCapHienTai.SuspendLayout()
        Me.GroupPhuCapThamNienQuaTrinh.SuspendLayout()
        CType(Me.grdViewPhuCapQuaTrinh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupPhuCapThamNienHienTai
        '
        Me.GroupPhuCapThamNienHienTai.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupPhuCapThamNienHienTai.Controls.Add(Me.txtSo_tien_vuot_khung)
        Me.GroupPhuCapThamNienHienTai.Controls.Add(Me.txtSo_tien_phu_cap_chuc_vu)
        Me.GroupPhuCapThamNienHienTai.Controls.Add(Me.Label2)
        Me.GroupPhuCapThamNienHienTai.Controls.Add(Me.cmbChucDanhHienTai)
        Me.GroupPhuCapThamNienHienTai.Controls.Add(Me.Label1)
        Me.GroupPhuCapThamNienHienTai.Controls.Add(Me.txtSo_tien_phu_cap_tham_nien)
        Me.GroupPhuCapThamNienHienTai.Controls.Add(Me.Label12)
        Me.GroupPhuCapThamNienHienTai.Controls.Add(Me.dtpNgay_huong_phu_cap_tham_nien)
        Me.GroupPhuCapThamNienHienTai.Controls.Add(Me.Label11)
        Me.GroupPhuCapThamNienHienTai.Controls.Add(Me.txtHe_so_phu_cap_tham_nien)
        Me.GroupPhuCapThamNienHienTai.Controls.Add(Me.lblHe_so_pc_tham_nien)
        Me.GroupPhuCapThamNienHienTai.Controls.Add(Me.Label3)
        Me.GroupPhuCapThamNienHienTai.ForeColor = System.Drawing.Color.DarkRed
        Me.GroupPhuCapThamNienHienTai.Location = New System.Drawing.Point(9, 382)
        Me.GroupPhuCapThamNienHienTai.Name = "GroupPhuCapThamNienHienTai"
        Me.GroupPhuCapThamNienHienTai.Size = New System.Drawing.Size(1293, 90)
        Me.GroupPhuCapThamNienHienTai.TabIndex = 0
        Me.GroupPhuCapThamNienHienTai.TabStop = False
        Me.GroupPhuCapThamNienHienTai.Text = "Phụ cấp thâm niên nghề hiện tại"
        '
        'txtSo_tien_vuot_khung
        '
        Me.txtSo_tien_vuot_khung.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSo_tien_vuot_khung.Enabled = False
        Me.txtSo_tien_vuot_khung.Location = New System.Drawing.Point(873, 22)
        Me.txtSo_tien_vuot_khung.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtSo_tien_vuot_khung.MaxLength = 200
        Me.txtSo_tien_vuot_khung.Name = "txtSo_tien_vuot_khung"
        Me.txtSo_tien_vuot_khung.Size = New System.Drawing.Size(42, 23)
        Me.txtSo_tien_vuot_khung.TabIndex = 388
        Me.txtSo_tien_vuot_khung.Visible = False
        '
        'txtSo_tien_phu_cap_chuc_vu
        '
        Me.txtSo_tien_phu_cap_chuc_vu.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSo_tien_phu_cap_chuc_vu.Enabled = False
        Me.txtSo_tien_phu_cap_chuc_vu.Location = New System.Drawing.Point(596, 22)
        Me.txtSo_tien_phu_cap_chuc_vu.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtSo_tien_phu_cap_chuc_vu.MaxLength = 200
        Me.txtSo_tien_phu_cap_chuc_vu.Name = "txtSo_tien_phu_cap_chuc_vu"
        Me.txtSo_tien_phu_cap_chuc_vu.Size = New System.Drawing.Size(144, 23)
        Me.txtSo_tien_phu_cap_chuc_vu.TabIndex = 386
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(457, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(137, 16)
        Me.Label2.TabIndex = 387
        Me.Label2.Text = "Số tiền PC chức vụ: "
        '
        'cmbChucDanhHienTai
        '
        Me.cmbChucDanhHienTai.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbChucDanhHienTai.Enabled = False
        Me.cmbChucDanhHienTai.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbChucDanhHienTai.ForeColor = System.Drawing.Color.Navy
        Me.cmbChucDanhHienTai.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbChucDanhHienTai.Items.AddRange(New Object() {"Phụ cấp thâm niên", "Phụ cấp khu vực", "Phụ cấp trách nhiệm", "Phụ cấp khác"})
        Me.cmbChucDanhHienTai.Location = New System.Drawing.Point(193, 21)
        Me.cmbChucDanhHienTai.MaxDropDownItems = 9
        Me.cmbChucDanhHienTai.MaxLength = 30
        Me.cmbChucDanhHienTai.Name = "cmbChucDanhHienTai"
        Me.cmbChucDanhHienTai.Size = New System.Drawing.Size(237, 24)
        Me.cmbChucDanhHienTai.TabIndex = 385
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(53, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 16)
        Me.Label1.TabIndex = 384
        Me.Label1.Text = "Chức danh hiện tại: "
        '
        'txtSo_tien_phu_cap_tham_nien
        '
        Me.txtSo_tien_phu_cap_tham_nien.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSo_tien_phu_cap_tham_nien.Location = New System.Drawing.Point(333, 57)
        Me.txtSo_tien_phu_cap_tham_nien.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtSo_tien_phu_cap_tham_nien.MaxLength = 200
        Me.txtSo_tien_phu_cap_tham_nien.Name = "txtSo_tien_phu_cap_tham_nien"
        Me.txtSo_tien_phu_cap_tham_nien.Size = New System.Drawing.Size(97, 23)
        Me.txtSo_tien_phu_cap_tham_nien.TabIndex = 13
        Me.txtSo_tien_phu_cap_tham_nien.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(247, 60)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 16)
        Me.Label12.TabIndex = 382
        Me.Label12.Text = "Thành tiền:"
        '
        'dtpNgay_huong_phu_cap_tham_nien
        '
        Me.dtpNgay_huong_phu_cap_tham_nien.Checked = False
        Me.dtpNgay_huong_phu_cap_tham_nien.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpNgay_huong_phu_cap_tham_nien.Location = New System.Drawing.Point(688, 57)
        Me.dtpNgay_huong_phu_cap_tham_nien.Name = "dtpNgay_huong_phu_cap_tham_nien"
        Me.dtpNgay_huong_phu_cap_tham_nien.ShowCheckBox = True
        Me.dtpNgay_huong_phu_cap_tham_nien.Size = New System.Drawing.Size(103, 23)
        Me.dtpNgay_huong_phu_cap_tham_nien.TabIndex = 12
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(475, 60)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(209, 16)
        Me.Label11.TabIndex = 380
        Me.Label11.Text = "Ngày hưởng thâm niên nghề từ:"
        '
        'txtHe_so_phu_cap_tham_nien
        '
        Me.txtHe_so_phu_cap_tham_nien.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtHe_so_phu_cap_tham_nien.Location = New System.Drawing.Point(193, 57)
        Me.txtHe_so_phu_cap_tham_nien.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtHe_so_phu_cap_tham_nien.MaxLength = 200
        Me.txtHe_so_phu_cap_tham_nien.Name = "txtHe_so_phu_cap_tham_nien"
        Me.txtHe_so_phu_cap_tham_nien.Size = New System.Drawing.Size(49, 23)
        Me.txtHe_so_phu_cap_tham_nien.TabIndex = 10
        '
        'lblHe_so_pc_tham_nien
        '
        Me.lblHe_so_pc_tham_nien.AutoSize = True
        Me.lblHe_so_pc_tham_nien.BackColor = System.Drawing.Color.Transparent
        Me.lblHe_so_pc_tham_nien.ForeColor = System.Drawing.Color.Black
        Me.lblHe_so_pc_tham_nien.Location = New System.Drawing.Point(16, 60)
        Me.lblHe_so_pc_tham_nien.Name = "lblHe_so_pc_tham_nien"
        Me.lblHe_so_pc_tham_nien.Size = New System.Drawing.Size(173, 16)
        Me.lblHe_so_pc_tham_nien.TabIndex = 374
        Me.lblHe_so_pc_tham_nien.Text = "Hệ số PC thâm niên nghề:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(645, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(225, 16)
        Me.Label3.TabIndex = 389
        Me.Label3.Text = "Số tiền PC thâm niên vượt khung: "
        Me.Label3.Visible = False
        '
        'LuongPhuCapHienTai
        '
        Me.LuongPhuCapHienTai.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.LuongPhuCapHienTai.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LuongPhuCapHienTai.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdQuyetDinh, Me.cmbSaveLuongPhuCapHienTai, Me.cmdDelete})
        Me.LuongPhuCapHienTai.Location = New System.Drawing.Point(0, 0)
        Me.LuongPhuCapHienTai.Name = "LuongPhuCapHienTai"
        Me.LuongPhuCapHienTai.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.LuongPhuCapHienTai.Size = New System.Drawing.Size(1300, 25)
        Me.LuongPhuCapHienTai.TabIndex = 265
        Me.LuongPhuCapHienTai.Text = "ToolStrip1"
        '
        'cmdQuyetDinh
        '
        Me.cmdQuyetDinh.Image = My.Resources.Resources.Add
        Me.cmdQuyetDinh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdQuyetDinh.Name = "cmdQuyetDinh"
        Me.cmdQuyetDinh.Size = New System.Drawing.Size(334, 22)
        Me.cmdQuyetDinh.Text = "Nhập quyết định hưởng phụ cấp thâm niên nghề"
        '
        'cmbSaveLuongPhuCapHienTai
        '
        Me.cmbSaveLuongPhuCapHienTai.Image = My.Resources.Resources.Save
        Me.cmbSaveLuongPhuCapHienTai.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmbSaveLuongPhuCapHienTai.Name = "cmbSaveLuongPhuCapHienTai"
        Me.cmbSaveLuongPhuCapHienTai.Size = New System.Drawing.Size(260, 22)
        Me.cmbSaveLuongPhuCapHienTai.Text = "Lưu phụ cấp thâm niên nghề hiện tại"
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = My.Resources.Resources.Delete
        Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(179, 22)
        Me.cmdDelete.Text = "Xóa phụ cấp TN hiện tại"
        Me.cmdDelete.Visible = False
        '
        'GroupPhuCapThamNienQuaTrinh
        '
        Me.GroupPhuCapThamNienQuaTrinh.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupPhuCapThamNienQuaTrinh.Controls.Add(Me.Label6)
        Me.GroupPhuCapThamNienQuaTrinh.Controls.Add(Me.Label5)
        Me.GroupPhuCapThamNienQuaTrinh.Controls.Add(Me.Label14)
        Me.GroupPhuCapThamNienQuaTrinh.Controls.Add(Me.grdViewPhuCapQuaTrinh)
        Me.GroupPhuCapThamNienQuaTrinh.Controls.Add(Me.txtSo_tien_phu_cap_tham_nien_qua_trinh)
        Me.GroupPhuCapThamNienQuaTrinh.Controls.Add(Me.Label23)
        Me.GroupPhuCapThamNienQuaTrinh.Controls.Add(Me.txtHe_so_phu_cap_qua_trinh)
        Me.GroupPhuCapThamNienQuaTrinh.Controls.Add(Me.Label22)
        Me.GroupPhuCapThamNienQuaTrinh.Controls.Add(Me.cmbChucDanhQuaTrinh)
        Me.GroupPhuCapThamNienQuaTrinh.Controls.Add(Me.Label21)
        Me.GroupPhuCapThamNienQuaTrinh.Controls.Add(Me.dtpDen_ngay_phu_cap_qua_trinh)
        Me.GroupPhuCapThamNienQuaTrinh.Controls.Add(Me.Label19)
        Me.GroupPhuCapThamNienQuaTrinh.Controls.Add(Me.dtpTu_ngay_phu_cap_qua_trinh)
        Me.GroupPhuCapThamNienQuaTrinh.Controls.Add(Me.Label20)
        Me.GroupPhuCapThamNienQuaTrinh.Controls.Add(Me.Button1)
        Me.GroupPhuCapThamNienQuaTrinh.Controls.Add(Me.btnXoaPhuCapQuaTrinh)
        Me.GroupPhuCapThamNienQuaTrinh.Controls.Add(Me.btnThemPhuCapQuaTrinh)
        Me.GroupPhuCapThamNienQuaTrinh.ForeColor = System.Drawing.Color.DarkRed
        Me.GroupPhuCapThamNienQuaTrinh.Location = New System.Drawing.Point(9, 52)
        Me.GroupPhuCapThamNienQuaTrinh.Name = "GroupPhuCapThamNienQuaTrinh"
        Me.GroupPhuCapThamNienQuaTrinh.Size = New System.Drawing.Size(1292, 795)
        Me.GroupPhuCapThamNienQuaTrinh.TabIndex = 2
        Me.GroupPhuCapThamNienQuaTrinh.TabStop = False
        Me.GroupPhuCapThamNienQuaTrinh.Text = "Diễn biến phụ cấp thâm niên nghề"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(796, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 23)
        Me.Label6.TabIndex = 396
        Me.Label6.Text = "(*)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(355, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(25, 23)
        Me.Label5.TabIndex = 396
        Me.Label5.Text = "(*)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Location = New System.Drawing.Point(355, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(25, 23)
        Me.Label14.TabIndex = 396
        Me.Label14.Text = "(*)"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grdViewPhuCapQuaTrinh
        '
        Me.grdViewPhuCapQuaTrinh.AllowUserToAddRows = False
        Me.grdViewPhuCapQuaTrinh.AllowUserToDeleteRows = False
        Me.grdViewPhuCapQuaTrinh.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewPhuCapQuaTrinh.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewPhuCapQuaTrinh.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdViewPhuCapQuaTrinh.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewPhuCapQuaTrinh.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn3, Me.Tu_ngay_phu_cap_tham_nien_qua_trinh, Me.Den_ngay_phu_cap_tham_nien_qua_trinh, Me.Ten_chuc_danh, Me.He_so_phu_cap_tham_nien_qua_trinh, Me.So_tien_phu_cap_tham_nien_qua_trinh})
        Me.grdViewPhuCapQuaTrinh.Location = New System.Drawing.Point(7, 113)
        Me.grdViewPhuCapQuaTrinh.Name = "grdViewPhuCapQuaTrinh"
        Me.grdViewPhuCapQuaTrinh.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewPhuCapQuaTrinh.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdViewPhuCapQuaTrinh.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdViewPhuCapQuaTrinh.Size = New System.Drawing.Size(1277, 676)
        Me.grdViewPhuCapQuaTrinh.TabIndex = 395
        '
        'DataGridViewCheckBoxColumn3
        '
        Me.DataGridViewCheckBoxColumn3.DataPropertyName = "Chon"
        Me.DataGridViewCheckBoxColumn3.FalseValue = "0"
        Me.DataGridViewCheckBoxColumn3.HeaderText = "Chọn"
        Me.DataGridViewCheckBoxColumn3.Name = "DataGridViewCheckBoxColumn3"
        Me.DataGridViewCheckBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn3.TrueValue = "1"
        Me.DataGridViewCheckBoxColumn3.Width = 45
        '
        'Tu_ngay_phu_cap_tham_nien_qua_trinh
        '
        Me.Tu_ngay_phu_cap_tham_nien_qua_trinh.DataPropertyName = "Tu_ngay_phu_cap_tham_nien_qua_trinh"
        DataGridViewCellStyle3.Format = "dd/MM/yyyy"
        Me.Tu_ngay_phu_cap_tham_nien_qua_trinh.DefaultCellStyle = DataGridViewCellStyle3
        Me.Tu_ngay_phu_cap_tham_nien_qua_trinh.HeaderText = "Từ ngày"
        Me.Tu_ngay_phu_cap_tham_nien_qua_trinh.MinimumWidth = 111
        Me.Tu_ngay_phu_cap_tham_nien_qua_trinh.Name = "Tu_ngay_phu_cap_tham_nien_qua_trinh"
        Me.Tu_ngay_phu_cap_tham_nien_qua_trinh.Width = 111
        '
        'Den_ngay_phu_cap_tham_nien_qua_trinh
        '
        Me.Den_ngay_phu_cap_tham_nien_qua_trinh.DataPropertyName = "Den_ngay_phu_cap_tham_nien_qua_trinh"
        DataGridViewCellStyle4.Format = "dd/MM/yyyy"
        Me.Den_ngay_phu_cap_tham_nien_qua_trinh.DefaultCellStyle = DataGridViewCellStyle4
        Me.Den_ngay_phu_cap_tham_nien_qua_trinh.HeaderText = "Đến ngày"
        Me.Den_ngay_phu_cap_tham_nien_qua_trinh.MinimumWidth = 111
        Me.Den_ngay_phu_cap_tham_nien_qua_trinh.Name = "Den_ngay_phu_cap_tham_nien_qua_trinh"
        Me.Den_ngay_phu_cap_tham_nien_qua_trinh.Width = 111
        '
        'Ten_chuc_danh
        '
        Me.Ten_chuc_danh.DataPropertyName = "Ten_chuc_danh"
        Me.Ten_chuc_danh.HeaderText = "Chức danh"
        Me.Ten_chuc_danh.MinimumWidth = 150
        Me.Ten_chuc_danh.Name = "Ten_chuc_danh"
        Me.Ten_chuc_danh.Width = 150
        '
        'He_so_phu_cap_tham_nien_qua_trinh
        '
        Me.He_so_phu_cap_tham_nien_qua_trinh.DataPropertyName = "He_so_phu_cap_tham_nien_qua_trinh"
        Me.He_so_phu_cap_tham_nien_qua_trinh.HeaderText = "H.số"
        Me.He_so_phu_cap_tham_nien_qua_trinh.MinimumWidth = 100
        Me.He_so_phu_cap_tham_nien_qua_trinh.Name = "He_so_phu_cap_tham_nien_qua_trinh"
        '
        'So_tien_phu_cap_tham_nien_qua_trinh
        '
        Me.So_tien_phu_cap_tham_nien_qua_trinh.DataPropertyName = "So_tien_phu_cap_tham_nien_qua_trinh"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "###,###"
        Me.So_tien_phu_cap_tham_nien_qua_trinh.DefaultCellStyle = DataGridViewCellStyle5
        Me.So_tien_phu_cap_tham_nien_qua_trinh.HeaderText = "Thành tiền"
        Me.So_tien_phu_cap_tham_nien_qua_trinh.MinimumWidth = 120
        Me.So_tien_phu_cap_tham_nien_qua_trinh.Name = "So_tien_phu_cap_tham_nien_qua_trinh"
        Me.So_tien_phu_cap_tham_nien_qua_trinh.Width = 120
        '
        'txtSo_tien_phu_cap_tham_nien_qua_trinh
        '
        Me.txtSo_tien_phu_cap_tham_nien_qua_trinh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSo_tien_phu_cap_tham_nien_qua_trinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSo_tien_phu_cap_tham_nien_qua_trinh.Location = New System.Drawing.Point(493, 50)
        Me.txtSo_tien_phu_cap_tham_nien_qua_trinh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtSo_tien_phu_cap_tham_nien_qua_trinh.MaxLength = 200
        Me.txtSo_tien_phu_cap_tham_nien_qua_trinh.Name = "txtSo_tien_phu_cap_tham_nien_qua_trinh"
        Me.txtSo_tien_phu_cap_tham_nien_qua_trinh.Size = New System.Drawing.Size(667, 23)
        Me.txtSo_tien_phu_cap_tham_nien_qua_trinh.TabIndex = 5
        Me.txtSo_tien_phu_cap_tham_nien_qua_trinh.Text = "0"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(404, 53)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(80, 16)
        Me.Label23.TabIndex = 392
        Me.Label23.Text = "Thành tiền:"
        '
        'txtHe_so_phu_cap_qua_trinh
        '
        Me.txtHe_so_phu_cap_qua_trinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtHe_so_phu_cap_qua_trinh.Location = New System.Drawing.Point(104, 53)
        Me.txtHe_so_phu_cap_qua_trinh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtHe_so_phu_cap_qua_trinh.MaxLength = 200
        Me.txtHe_so_phu_cap_qua_trinh.Name = "txtHe_so_phu_cap_qua_trinh"
        Me.txtHe_so_phu_cap_qua_trinh.Size = New System.Drawing.Size(245, 23)
        Me.txtHe_so_phu_cap_qua_trinh.TabIndex = 4
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(0, 56)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(103, 16)
        Me.Label22.TabIndex = 390
        Me.Label22.Text = "Hệ số phụ cấp:"
        '
        'cmbChucDanhQuaTrinh
        '
        Me.cmbChucDanhQuaTrinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbChucDanhQuaTrinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbChucDanhQuaTrinh.ForeColor = System.Drawing.Color.Navy
        Me.cmbChucDanhQuaTrinh.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbChucDanhQuaTrinh.Items.AddRange(New Object() {"Phụ cấp thâm niên", "Phụ cấp khu vực", "Phụ cấp trách nhiệm", "Phụ cấp khác"})
        Me.cmbChucDanhQuaTrinh.Location = New System.Drawing.Point(493, 19)
        Me.cmbChucDanhQuaTrinh.MaxDropDownItems = 9
        Me.cmbChucDanhQuaTrinh.MaxLength = 30
        Me.cmbChucDanhQuaTrinh.Name = "cmbChucDanhQuaTrinh"
        Me.cmbChucDanhQuaTrinh.Size = New System.Drawing.Size(297, 24)
        Me.cmbChucDanhQuaTrinh.TabIndex = 3
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(391, 19)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(96, 24)
        Me.Label21.TabIndex = 388
        Me.Label21.Text = "Chức danh:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpDen_ngay_phu_cap_qua_trinh
        '
        Me.dtpDen_ngay_phu_cap_qua_trinh.Checked = False
        Me.dtpDen_ngay_phu_cap_qua_trinh.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDen_ngay_phu_cap_qua_trinh.Location = New System.Drawing.Point(245, 20)
        Me.dtpDen_ngay_phu_cap_qua_trinh.Name = "dtpDen_ngay_phu_cap_qua_trinh"
        Me.dtpDen_ngay_phu_cap_qua_trinh.ShowCheckBox = True
        Me.dtpDen_ngay_phu_cap_qua_trinh.Size = New System.Drawing.Size(104, 23)
        Me.dtpDen_ngay_phu_cap_qua_trinh.TabIndex = 2
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(176, 23)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(73, 16)
        Me.Label19.TabIndex = 386
        Me.Label19.Text = "Đến ngày:"
        '
        'dtpTu_ngay_phu_cap_qua_trinh
        '
        Me.dtpTu_ngay_phu_cap_qua_trinh.Checked = False
        Me.dtpTu_ngay_phu_cap_qua_trinh.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTu_ngay_phu_cap_qua_trinh.Location = New System.Drawing.Point(69, 20)
        Me.dtpTu_ngay_phu_cap_qua_trinh.Name = "dtpTu_ngay_phu_cap_qua_trinh"
        Me.dtpTu_ngay_phu_cap_qua_trinh.ShowCheckBox = True
        Me.dtpTu_ngay_phu_cap_qua_trinh.Size = New System.Drawing.Size(106, 23)
        Me.dtpTu_ngay_phu_cap_qua_trinh.TabIndex = 1
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(4, 23)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(65, 16)
        Me.Label20.TabIndex = 384
        Me.Label20.Text = "Từ ngày:"
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.Edit
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(87, 83)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 24)
        Me.Button1.TabIndex = 382
        Me.Button1.Text = "Cập nhật"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnXoaPhuCapQuaTrinh
        '
        Me.btnXoaPhuCapQuaTrinh.Image = My.Resources.Resources.Delete
        Me.btnXoaPhuCapQuaTrinh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnXoaPhuCapQuaTrinh.Location = New System.Drawing.Point(187, 83)
        Me.btnXoaPhuCapQuaTrinh.Name = "btnXoaPhuCapQuaTrinh"
        Me.btnXoaPhuCapQuaTrinh.Size = New System.Drawing.Size(58, 24)
        Me.btnXoaPhuCapQuaTrinh.TabIndex = 382
        Me.btnXoaPhuCapQuaTrinh.Text = "Xóa"
        Me.btnXoaPhuCapQuaTrinh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnXoaPhuCapQuaTrinh.UseVisualStyleBackColor = True
        '
        'btnThemPhuCapQuaTrinh
        '
        Me.btnThemPhuCapQuaTrinh.Image = My.Resources.Resources.Add
        Me.btnThemPhuCapQuaTrinh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnThemPhuCapQuaTrinh.Location = New System.Drawing.Point(7, 83)
        Me.btnThemPhuCapQuaTrinh.Name = "btnThemPhuCapQuaTrinh"
        Me.btnThemPhuCapQuaTrinh.Size = New System.Drawing.Size(69, 24)
        Me.btnThemPhuCapQuaTrinh.TabIndex = 381
        Me.btnThemPhuCapQuaTrinh.Text = "Thêm"
        Me.btnThemPhuCapQuaTrinh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnThemPhuCapQuaTrinh.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'lblThong_tin_nhan_su
        '
        Me.lblThong_tin_nhan_su.BackColor = System.Drawing.Color.Transparent
        Me.lblThong_tin_nhan_su.Location = New System.Drawing.Point(25, 25)
        Me.lblThong_tin_nhan_su.Name = "lblThong_tin_nhan_su"
        Me.lblThong_tin_nhan_su.Size = New System.Drawing.Size(615, 24)
        Me.lblThong_tin_nhan_su.TabIndex = 270
        Me.lblThong_tin_nhan_su.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PhuCapThamNienNghe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblThong_tin_nhan_su)
        Me.Controls.Add(Me.GroupPhuCapThamNienQuaTrinh)
        Me.Controls.Add(Me.LuongPhuCapHienTai)
        Me.Controls.Add(Me.GroupPhuCapThamNienHienTai)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "PhuCapThamNienNghe"
        Me.Size = New System.Drawing.Size(1300, 850)
        Me.GroupPhuCapThamNienHienTai.ResumeLayout(False)
        Me.GroupPhuCapThamNienHienTai.PerformLayout()
        Me.LuongPhuCapHienTai.ResumeLayout(False)
        Me.LuongPhuCapHienTai.PerformLayout()
        Me.GroupPhuCapThamNienQuaTrinh.ResumeLayout(False)
        Me.GroupPhuCapThamNienQuaTrinh.PerformLayout()
        CType(Me.grdViewPhuCapQuaTrinh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupPhuCapThamNienHienTai As System.Windows.Forms.GroupBox
    Friend WithEvents LuongPhuCapHienTai As System.Windows.Forms.ToolStrip
    Friend WithEvents cmbSaveLuongPhuCapHienTai As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupPhuCapThamNienQuaTrinh As System.Windows.Forms.GroupBox
    Friend WithEvents txtHe_so_phu_cap_tham_nien As System.Windows.Forms.TextBox
    Friend WithEvents lblHe_so_pc_tham_nien As System.Windows.Forms.Label
    Friend WithEvents txtSo_tien_phu_cap_tham_nien As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents dtpNgay_huong_phu_cap_tham_nien As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnXoaPhuCapQuaTrinh As System.Windows.Forms.Button
    Friend WithEvents btnThemPhuCapQuaTrinh As System.Windows.Forms.Button
    Friend WithEvents txtSo_tien_phu_cap_tham_nien_qua_trinh As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtHe_so_phu_cap_qua_trinh As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cmbChucDanhQuaTrinh As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents dtpDen_ngay_phu_cap_qua_trinh As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents dtpTu_ngay_phu_cap_qua_trinh As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents grdViewPhuCapQuaTrinh As System.Windows.Forms.DataGridView
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbChucDanhHienTai As System.Windows.Forms.ComboBox
    Friend WithEvents DataGridViewCheckBoxColumn3 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Tu_ngay_phu_cap_tham_nien_qua_trinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Den_ngay_phu_cap_tham_nien_qua_trinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_chuc_danh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents He_so_phu_cap_tham_nien_qua_trinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_tien_phu_cap_tham_nien_qua_trinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtSo_tien_vuot_khung As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSo_tien_phu_cap_chuc_vu As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdQuyetDinh As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblThong_tin_nhan_su As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label

End Class

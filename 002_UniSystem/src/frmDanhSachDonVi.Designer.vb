<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDanhSachDonVi
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton()
        Me.LabelTen = New System.Windows.Forms.Label()
        Me.LabelMa = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtMa_dv = New System.Windows.Forms.TextBox()
        Me.txtTen_dv = New System.Windows.Forms.TextBox()
        Me.grdViewDonvi = New System.Windows.Forms.DataGridView()
        Me.Ma_don_vi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_don_vi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dia_chi_don_vi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_dien_thoai_don_vi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fax_don_vi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Email_don_vi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ma_so_thue_don_vi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.txtTen_don_vi_cap_tren = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtSo_fax = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtMa_so_thue = New System.Windows.Forms.TextBox()
        Me.txtDia_chi = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtGhi_chu = New System.Windows.Forms.TextBox()
        Me.txtSo_dien_thoai = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdViewDonvi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdEdit, Me.cmdDelete, Me.cmdExcel, Me.cmdClose, Me.cmdSave, Me.cmdCancel})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(954, 25)
        Me.ToolStrip.TabIndex = 34
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdAdd
        '
        Me.cmdAdd.Image = Global.UniSystem.My.Resources.Resources.Add
        Me.cmdAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(64, 22)
        Me.cmdAdd.Text = "Thêm"
        '
        'cmdEdit
        '
        Me.cmdEdit.Image = Global.UniSystem.My.Resources.Resources.Edit
        Me.cmdEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(54, 22)
        Me.cmdEdit.Text = "Sửa"
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = Global.UniSystem.My.Resources.Resources.Delete
        Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(52, 22)
        Me.cmdDelete.Text = "Xoá"
        '
        'cmdExcel
        '
        Me.cmdExcel.Image = Global.UniSystem.My.Resources.Resources.Excel
        Me.cmdExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(92, 22)
        Me.cmdExcel.Text = "Xuất excel"
        '
        'cmdClose
        '
        Me.cmdClose.Image = Global.UniSystem.My.Resources.Resources.Close
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(65, 22)
        Me.cmdClose.Text = "Thoát"
        '
        'cmdSave
        '
        Me.cmdSave.Image = Global.UniSystem.My.Resources.Resources.Save
        Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(53, 22)
        Me.cmdSave.Text = "Lưu"
        Me.cmdSave.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Image = Global.UniSystem.My.Resources.Resources.Cancel
        Me.cmdCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(52, 22)
        Me.cmdCancel.Text = "Hủy"
        Me.cmdCancel.Visible = False
        '
        'LabelTen
        '
        Me.LabelTen.AutoSize = True
        Me.LabelTen.Location = New System.Drawing.Point(453, 32)
        Me.LabelTen.Name = "LabelTen"
        Me.LabelTen.Size = New System.Drawing.Size(84, 16)
        Me.LabelTen.TabIndex = 90
        Me.LabelTen.Text = "Tên đơn vị :"
        '
        'LabelMa
        '
        Me.LabelMa.AutoSize = True
        Me.LabelMa.Location = New System.Drawing.Point(59, 32)
        Me.LabelMa.Name = "LabelMa"
        Me.LabelMa.Size = New System.Drawing.Size(74, 16)
        Me.LabelMa.TabIndex = 89
        Me.LabelMa.Text = "Mã đơn vị:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(816, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 23)
        Me.Label1.TabIndex = 88
        Me.Label1.Text = "(*)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(280, 29)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(28, 23)
        Me.Label16.TabIndex = 87
        Me.Label16.Text = "(*)"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMa_dv
        '
        Me.txtMa_dv.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtMa_dv.Location = New System.Drawing.Point(139, 29)
        Me.txtMa_dv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtMa_dv.MaxLength = 30
        Me.txtMa_dv.Name = "txtMa_dv"
        Me.txtMa_dv.Size = New System.Drawing.Size(135, 23)
        Me.txtMa_dv.TabIndex = 1
        '
        'txtTen_dv
        '
        Me.txtTen_dv.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTen_dv.Location = New System.Drawing.Point(543, 29)
        Me.txtTen_dv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtTen_dv.MaxLength = 200
        Me.txtTen_dv.Name = "txtTen_dv"
        Me.txtTen_dv.Size = New System.Drawing.Size(267, 23)
        Me.txtTen_dv.TabIndex = 2
        '
        'grdViewDonvi
        '
        Me.grdViewDonvi.AllowUserToAddRows = False
        Me.grdViewDonvi.AllowUserToDeleteRows = False
        Me.grdViewDonvi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDonvi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ma_don_vi, Me.Ten_don_vi, Me.Dia_chi_don_vi, Me.So_dien_thoai_don_vi, Me.Fax_don_vi, Me.Email_don_vi, Me.Ma_so_thue_don_vi})
        Me.grdViewDonvi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdViewDonvi.Location = New System.Drawing.Point(3, 19)
        Me.grdViewDonvi.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grdViewDonvi.Name = "grdViewDonvi"
        Me.grdViewDonvi.ReadOnly = True
        Me.grdViewDonvi.Size = New System.Drawing.Size(948, 317)
        Me.grdViewDonvi.TabIndex = 84
        '
        'Ma_don_vi
        '
        Me.Ma_don_vi.DataPropertyName = "Ma_don_vi"
        Me.Ma_don_vi.HeaderText = "Mã đơn vị"
        Me.Ma_don_vi.Name = "Ma_don_vi"
        Me.Ma_don_vi.ReadOnly = True
        Me.Ma_don_vi.Width = 80
        '
        'Ten_don_vi
        '
        Me.Ten_don_vi.DataPropertyName = "Ten_don_vi"
        Me.Ten_don_vi.HeaderText = "Tên đơn vị"
        Me.Ten_don_vi.Name = "Ten_don_vi"
        Me.Ten_don_vi.ReadOnly = True
        Me.Ten_don_vi.Width = 200
        '
        'Dia_chi_don_vi
        '
        Me.Dia_chi_don_vi.DataPropertyName = "Dia_chi_don_vi"
        Me.Dia_chi_don_vi.HeaderText = "Địa chỉ"
        Me.Dia_chi_don_vi.Name = "Dia_chi_don_vi"
        Me.Dia_chi_don_vi.ReadOnly = True
        Me.Dia_chi_don_vi.Width = 200
        '
        'So_dien_thoai_don_vi
        '
        Me.So_dien_thoai_don_vi.DataPropertyName = "So_dien_thoai_don_vi"
        Me.So_dien_thoai_don_vi.HeaderText = "Số điện thoại"
        Me.So_dien_thoai_don_vi.Name = "So_dien_thoai_don_vi"
        Me.So_dien_thoai_don_vi.ReadOnly = True
        '
        'Fax_don_vi
        '
        Me.Fax_don_vi.DataPropertyName = "Fax_don_vi"
        Me.Fax_don_vi.HeaderText = "Số fax"
        Me.Fax_don_vi.Name = "Fax_don_vi"
        Me.Fax_don_vi.ReadOnly = True
        '
        'Email_don_vi
        '
        Me.Email_don_vi.DataPropertyName = "Email_don_vi"
        Me.Email_don_vi.HeaderText = "Email"
        Me.Email_don_vi.Name = "Email_don_vi"
        Me.Email_don_vi.ReadOnly = True
        '
        'Ma_so_thue_don_vi
        '
        Me.Ma_so_thue_don_vi.DataPropertyName = "Ma_so_thue_don_vi"
        Me.Ma_so_thue_don_vi.HeaderText = "Mã số thuế"
        Me.Ma_so_thue_don_vi.Name = "Ma_so_thue_don_vi"
        Me.Ma_so_thue_don_vi.ReadOnly = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtEmail)
        Me.GroupBox1.Controls.Add(Me.txtTen_don_vi_cap_tren)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtSo_fax)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtMa_so_thue)
        Me.GroupBox1.Controls.Add(Me.txtDia_chi)
        Me.GroupBox1.Controls.Add(Me.txtMa_dv)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtGhi_chu)
        Me.GroupBox1.Controls.Add(Me.txtSo_dien_thoai)
        Me.GroupBox1.Controls.Add(Me.LabelTen)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtTen_dv)
        Me.GroupBox1.Controls.Add(Me.LabelMa)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 31)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(939, 186)
        Me.GroupBox1.TabIndex = 91
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Thông tin đơn vị"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(87, 124)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 16)
        Me.Label9.TabIndex = 101
        Me.Label9.Text = "Email:"
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtEmail.Location = New System.Drawing.Point(139, 120)
        Me.txtEmail.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtEmail.MaxLength = 50
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(135, 23)
        Me.txtEmail.TabIndex = 100
        '
        'txtTen_don_vi_cap_tren
        '
        Me.txtTen_don_vi_cap_tren.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTen_don_vi_cap_tren.Location = New System.Drawing.Point(139, 60)
        Me.txtTen_don_vi_cap_tren.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtTen_don_vi_cap_tren.MaxLength = 30
        Me.txtTen_don_vi_cap_tren.Name = "txtTen_don_vi_cap_tren"
        Me.txtTen_don_vi_cap_tren.Size = New System.Drawing.Size(280, 23)
        Me.txtTen_don_vi_cap_tren.TabIndex = 99
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(486, 94)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 16)
        Me.Label4.TabIndex = 96
        Me.Label4.Text = "Số fax:"
        '
        'txtSo_fax
        '
        Me.txtSo_fax.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSo_fax.Location = New System.Drawing.Point(543, 89)
        Me.txtSo_fax.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtSo_fax.MaxLength = 50
        Me.txtSo_fax.Name = "txtSo_fax"
        Me.txtSo_fax.Size = New System.Drawing.Size(159, 23)
        Me.txtSo_fax.TabIndex = 95
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(455, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 16)
        Me.Label3.TabIndex = 94
        Me.Label3.Text = "Mã số thuế:"
        '
        'txtMa_so_thue
        '
        Me.txtMa_so_thue.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtMa_so_thue.Location = New System.Drawing.Point(543, 117)
        Me.txtMa_so_thue.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtMa_so_thue.MaxLength = 200
        Me.txtMa_so_thue.Name = "txtMa_so_thue"
        Me.txtMa_so_thue.Size = New System.Drawing.Size(159, 23)
        Me.txtMa_so_thue.TabIndex = 93
        '
        'txtDia_chi
        '
        Me.txtDia_chi.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDia_chi.Location = New System.Drawing.Point(543, 58)
        Me.txtDia_chi.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtDia_chi.MaxLength = 200
        Me.txtDia_chi.Name = "txtDia_chi"
        Me.txtDia_chi.Size = New System.Drawing.Size(301, 23)
        Me.txtDia_chi.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(68, 154)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 16)
        Me.Label7.TabIndex = 90
        Me.Label7.Text = "Ghi chú:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(38, 94)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(95, 16)
        Me.Label6.TabIndex = 90
        Me.Label6.Text = "Số điện thoại:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 16)
        Me.Label2.TabIndex = 90
        Me.Label2.Text = "Đơn vị cấp trên:"
        '
        'txtGhi_chu
        '
        Me.txtGhi_chu.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtGhi_chu.Location = New System.Drawing.Point(139, 151)
        Me.txtGhi_chu.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtGhi_chu.MaxLength = 200
        Me.txtGhi_chu.Name = "txtGhi_chu"
        Me.txtGhi_chu.Size = New System.Drawing.Size(705, 23)
        Me.txtGhi_chu.TabIndex = 6
        '
        'txtSo_dien_thoai
        '
        Me.txtSo_dien_thoai.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSo_dien_thoai.Location = New System.Drawing.Point(139, 91)
        Me.txtSo_dien_thoai.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtSo_dien_thoai.MaxLength = 50
        Me.txtSo_dien_thoai.Name = "txtSo_dien_thoai"
        Me.txtSo_dien_thoai.Size = New System.Drawing.Size(135, 23)
        Me.txtSo_dien_thoai.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(482, 61)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 16)
        Me.Label5.TabIndex = 89
        Me.Label5.Text = "Địa chỉ:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.grdViewDonvi)
        Me.GroupBox2.Location = New System.Drawing.Point(0, 224)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(954, 339)
        Me.GroupBox2.TabIndex = 92
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Danh sách đơn vị"
        '
        'frmDanhSachDonVi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(954, 562)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmDanhSachDonVi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Quản lý đơn vị"
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdViewDonvi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMa_dv As System.Windows.Forms.TextBox
    Friend WithEvents LabelTen As System.Windows.Forms.Label
    Friend WithEvents txtTen_dv As System.Windows.Forms.TextBox
    Friend WithEvents LabelMa As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grdViewDonvi As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDia_chi As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtGhi_chu As System.Windows.Forms.TextBox
    Friend WithEvents txtSo_dien_thoai As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtMa_so_thue As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSo_fax As System.Windows.Forms.TextBox
    Friend WithEvents txtTen_don_vi_cap_tren As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Ma_don_vi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_don_vi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dia_chi_don_vi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_dien_thoai_don_vi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fax_don_vi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Email_don_vi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_so_thue_don_vi As System.Windows.Forms.DataGridViewTextBoxColumn

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSachDaXuatBan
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
        Me.grdViewSachDaXuatBan = New System.Windows.Forms.DataGridView()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Ten_sach = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nha_xuat_ban = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nam_xuat_ban = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_trang = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ghi_chu_sach_xuat_ban = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtNam_xuat_ban = New System.Windows.Forms.TextBox()
        Me.txtSo_trang = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtGhi_chu_sach_xuat_ban = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtSach_da_cong_bo = New System.Windows.Forms.TextBox()
        Me.txtNha_xuat_ban = New System.Windows.Forms.TextBox()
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
        CType(Me.grdViewSachDaXuatBan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdViewSachDaXuatBan
        '
        Me.grdViewSachDaXuatBan.AllowUserToAddRows = False
        Me.grdViewSachDaXuatBan.AllowUserToDeleteRows = False
        Me.grdViewSachDaXuatBan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdViewSachDaXuatBan.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewSachDaXuatBan.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdViewSachDaXuatBan.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewSachDaXuatBan.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ten_sach, Me.Nha_xuat_ban, Me.Nam_xuat_ban, Me.So_trang, Me.Ghi_chu_sach_xuat_ban})
        Me.grdViewSachDaXuatBan.Location = New System.Drawing.Point(5, 54)
        Me.grdViewSachDaXuatBan.Name = "grdViewSachDaXuatBan"
        Me.grdViewSachDaXuatBan.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewSachDaXuatBan.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdViewSachDaXuatBan.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdViewSachDaXuatBan.Size = New System.Drawing.Size(1293, 644)
        Me.grdViewSachDaXuatBan.TabIndex = 1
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
        'Ten_sach
        '
        Me.Ten_sach.DataPropertyName = "Ten_sach"
        Me.Ten_sach.HeaderText = "Tên sách"
        Me.Ten_sach.MinimumWidth = 250
        Me.Ten_sach.Name = "Ten_sach"
        Me.Ten_sach.ReadOnly = True
        Me.Ten_sach.Width = 250
        '
        'Nha_xuat_ban
        '
        Me.Nha_xuat_ban.DataPropertyName = "Nha_xuat_ban"
        Me.Nha_xuat_ban.HeaderText = "Nhà xuất bản"
        Me.Nha_xuat_ban.MinimumWidth = 120
        Me.Nha_xuat_ban.Name = "Nha_xuat_ban"
        Me.Nha_xuat_ban.ReadOnly = True
        Me.Nha_xuat_ban.Width = 120
        '
        'Nam_xuat_ban
        '
        Me.Nam_xuat_ban.DataPropertyName = "Nam_xuat_ban"
        Me.Nam_xuat_ban.HeaderText = "Năm xuất bản"
        Me.Nam_xuat_ban.MinimumWidth = 90
        Me.Nam_xuat_ban.Name = "Nam_xuat_ban"
        Me.Nam_xuat_ban.ReadOnly = True
        Me.Nam_xuat_ban.Width = 90
        '
        'So_trang
        '
        Me.So_trang.DataPropertyName = "So_trang"
        Me.So_trang.HeaderText = "Số trang"
        Me.So_trang.MinimumWidth = 120
        Me.So_trang.Name = "So_trang"
        Me.So_trang.ReadOnly = True
        Me.So_trang.Width = 120
        '
        'Ghi_chu_sach_xuat_ban
        '
        Me.Ghi_chu_sach_xuat_ban.DataPropertyName = "Ghi_chu_sach_xuat_ban"
        Me.Ghi_chu_sach_xuat_ban.HeaderText = "Ghi chú"
        Me.Ghi_chu_sach_xuat_ban.MinimumWidth = 150
        Me.Ghi_chu_sach_xuat_ban.Name = "Ghi_chu_sach_xuat_ban"
        Me.Ghi_chu_sach_xuat_ban.ReadOnly = True
        Me.Ghi_chu_sach_xuat_ban.Width = 150
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.txtNam_xuat_ban)
        Me.GroupBox1.Controls.Add(Me.txtSo_trang)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtGhi_chu_sach_xuat_ban)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtSach_da_cong_bo)
        Me.GroupBox1.Controls.Add(Me.txtNha_xuat_ban)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 704)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1293, 143)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Thông tin chi tiết"
        '
        'txtNam_xuat_ban
        '
        Me.txtNam_xuat_ban.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNam_xuat_ban.Location = New System.Drawing.Point(170, 82)
        Me.txtNam_xuat_ban.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNam_xuat_ban.MaxLength = 200
        Me.txtNam_xuat_ban.Name = "txtNam_xuat_ban"
        Me.txtNam_xuat_ban.Size = New System.Drawing.Size(101, 23)
        Me.txtNam_xuat_ban.TabIndex = 3
        '
        'txtSo_trang
        '
        Me.txtSo_trang.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSo_trang.Location = New System.Drawing.Point(355, 82)
        Me.txtSo_trang.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtSo_trang.MaxLength = 200
        Me.txtSo_trang.Name = "txtSo_trang"
        Me.txtSo_trang.Size = New System.Drawing.Size(101, 23)
        Me.txtSo_trang.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(283, 85)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 16)
        Me.Label1.TabIndex = 368
        Me.Label1.Text = "Số trang:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Location = New System.Drawing.Point(889, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(25, 23)
        Me.Label14.TabIndex = 366
        Me.Label14.Text = "(*)"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtGhi_chu_sach_xuat_ban
        '
        Me.txtGhi_chu_sach_xuat_ban.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtGhi_chu_sach_xuat_ban.Location = New System.Drawing.Point(170, 111)
        Me.txtGhi_chu_sach_xuat_ban.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtGhi_chu_sach_xuat_ban.MaxLength = 200
        Me.txtGhi_chu_sach_xuat_ban.Name = "txtGhi_chu_sach_xuat_ban"
        Me.txtGhi_chu_sach_xuat_ban.Size = New System.Drawing.Size(713, 23)
        Me.txtGhi_chu_sach_xuat_ban.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(108, 114)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 16)
        Me.Label6.TabIndex = 339
        Me.Label6.Text = "Ghi chú:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSach_da_cong_bo
        '
        Me.txtSach_da_cong_bo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSach_da_cong_bo.Location = New System.Drawing.Point(170, 20)
        Me.txtSach_da_cong_bo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtSach_da_cong_bo.MaxLength = 200
        Me.txtSach_da_cong_bo.Name = "txtSach_da_cong_bo"
        Me.txtSach_da_cong_bo.Size = New System.Drawing.Size(713, 23)
        Me.txtSach_da_cong_bo.TabIndex = 1
        '
        'txtNha_xuat_ban
        '
        Me.txtNha_xuat_ban.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNha_xuat_ban.Location = New System.Drawing.Point(170, 51)
        Me.txtNha_xuat_ban.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNha_xuat_ban.MaxLength = 200
        Me.txtNha_xuat_ban.Name = "txtNha_xuat_ban"
        Me.txtNha_xuat_ban.Size = New System.Drawing.Size(713, 23)
        Me.txtNha_xuat_ban.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(23, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(146, 16)
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "Tên sách đã công bố:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(74, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 16)
        Me.Label4.TabIndex = 100
        Me.Label4.Text = "Nhà xuất bản:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(71, 85)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(98, 16)
        Me.Label7.TabIndex = 102
        Me.Label7.Text = "Năm xuất bản:"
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
        Me.lblThong_tin_nhan_su.TabIndex = 271
        Me.lblThong_tin_nhan_su.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmSachDaXuatBan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblThong_tin_nhan_su)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.Label0)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grdViewSachDaXuatBan)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "frmSachDaXuatBan"
        Me.Size = New System.Drawing.Size(1300, 850)
        CType(Me.grdViewSachDaXuatBan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdViewSachDaXuatBan As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSach_da_cong_bo As System.Windows.Forms.TextBox
    Friend WithEvents txtNha_xuat_ban As System.Windows.Forms.TextBox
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
    Friend WithEvents txtGhi_chu_sach_xuat_ban As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtSo_trang As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNam_xuat_ban As System.Windows.Forms.TextBox
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ten_sach As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nha_xuat_ban As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nam_xuat_ban As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_trang As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu_sach_xuat_ban As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblThong_tin_nhan_su As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LichSuBanThanNew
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LichSuBanThanNew))
        Me.grdViewLichSuBanThan = New System.Windows.Forms.DataGridView()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.LichSuBanThan1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LichSuBanThan2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LichSuBanThan3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtThoi_gian3 = New System.Windows.Forms.TextBox()
        Me.txtLichSuBanThan3 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtThoi_gian2 = New System.Windows.Forms.TextBox()
        Me.txtLichSuBanThan2 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtThoi_gian1 = New System.Windows.Forms.TextBox()
        Me.txtLichSuBanThan1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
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
        CType(Me.grdViewLichSuBanThan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdViewLichSuBanThan
        '
        Me.grdViewLichSuBanThan.AllowUserToAddRows = False
        Me.grdViewLichSuBanThan.AllowUserToDeleteRows = False
        Me.grdViewLichSuBanThan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdViewLichSuBanThan.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewLichSuBanThan.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdViewLichSuBanThan.ColumnHeadersHeight = 30
        Me.grdViewLichSuBanThan.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.LichSuBanThan1, Me.LichSuBanThan2, Me.LichSuBanThan3})
        Me.grdViewLichSuBanThan.Location = New System.Drawing.Point(5, 54)
        Me.grdViewLichSuBanThan.Name = "grdViewLichSuBanThan"
        Me.grdViewLichSuBanThan.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewLichSuBanThan.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.grdViewLichSuBanThan.RowHeadersWidth = 25
        Me.grdViewLichSuBanThan.Size = New System.Drawing.Size(1293, 489)
        Me.grdViewLichSuBanThan.TabIndex = 1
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
        'LichSuBanThan1
        '
        Me.LichSuBanThan1.DataPropertyName = "LichSuBanThan1"
        Me.LichSuBanThan1.HeaderText = "Trước khi được tuyển dụng"
        Me.LichSuBanThan1.MinimumWidth = 222
        Me.LichSuBanThan1.Name = "LichSuBanThan1"
        Me.LichSuBanThan1.ReadOnly = True
        Me.LichSuBanThan1.Width = 222
        '
        'LichSuBanThan2
        '
        Me.LichSuBanThan2.DataPropertyName = "LichSuBanThan2"
        Me.LichSuBanThan2.HeaderText = "Khi tuyển dụng"
        Me.LichSuBanThan2.MinimumWidth = 222
        Me.LichSuBanThan2.Name = "LichSuBanThan2"
        Me.LichSuBanThan2.ReadOnly = True
        Me.LichSuBanThan2.Width = 222
        '
        'LichSuBanThan3
        '
        Me.LichSuBanThan3.DataPropertyName = "LichSuBanThan3"
        Me.LichSuBanThan3.HeaderText = "Tham gia tổ chức chính trị - xã hội, nghề nghiệp"
        Me.LichSuBanThan3.MinimumWidth = 222
        Me.LichSuBanThan3.Name = "LichSuBanThan3"
        Me.LichSuBanThan3.ReadOnly = True
        Me.LichSuBanThan3.Width = 350
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.txtThoi_gian3)
        Me.GroupBox1.Controls.Add(Me.txtLichSuBanThan3)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtThoi_gian2)
        Me.GroupBox1.Controls.Add(Me.txtLichSuBanThan2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtThoi_gian1)
        Me.GroupBox1.Controls.Add(Me.txtLichSuBanThan1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 549)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1293, 298)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Thông tin chi tiết"
        '
        'txtThoi_gian3
        '
        Me.txtThoi_gian3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtThoi_gian3.Location = New System.Drawing.Point(78, 192)
        Me.txtThoi_gian3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtThoi_gian3.MaxLength = 24000
        Me.txtThoi_gian3.Name = "txtThoi_gian3"
        Me.txtThoi_gian3.Size = New System.Drawing.Size(114, 23)
        Me.txtThoi_gian3.TabIndex = 4
        '
        'txtLichSuBanThan3
        '
        Me.txtLichSuBanThan3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLichSuBanThan3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtLichSuBanThan3.Location = New System.Drawing.Point(608, 185)
        Me.txtLichSuBanThan3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtLichSuBanThan3.MaxLength = 24000
        Me.txtLichSuBanThan3.Multiline = True
        Me.txtLichSuBanThan3.Name = "txtLichSuBanThan3"
        Me.txtLichSuBanThan3.Size = New System.Drawing.Size(676, 75)
        Me.txtLichSuBanThan3.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(7, 195)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 16)
        Me.Label5.TabIndex = 107
        Me.Label5.Text = "Thời gian: "
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Label6.Location = New System.Drawing.Point(198, 188)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(411, 72)
        Me.Label6.TabIndex = 108
        Me.Label6.Text = resources.GetString("Label6.Text")
        '
        'txtThoi_gian2
        '
        Me.txtThoi_gian2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtThoi_gian2.Location = New System.Drawing.Point(78, 109)
        Me.txtThoi_gian2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtThoi_gian2.MaxLength = 24000
        Me.txtThoi_gian2.Name = "txtThoi_gian2"
        Me.txtThoi_gian2.Size = New System.Drawing.Size(114, 23)
        Me.txtThoi_gian2.TabIndex = 2
        '
        'txtLichSuBanThan2
        '
        Me.txtLichSuBanThan2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLichSuBanThan2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtLichSuBanThan2.Location = New System.Drawing.Point(608, 102)
        Me.txtLichSuBanThan2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtLichSuBanThan2.MaxLength = 24000
        Me.txtLichSuBanThan2.Multiline = True
        Me.txtLichSuBanThan2.Name = "txtLichSuBanThan2"
        Me.txtLichSuBanThan2.Size = New System.Drawing.Size(676, 75)
        Me.txtLichSuBanThan2.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(7, 112)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 16)
        Me.Label1.TabIndex = 103
        Me.Label1.Text = "Thời gian: "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Label3.Location = New System.Drawing.Point(198, 105)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(411, 72)
        Me.Label3.TabIndex = 104
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'txtThoi_gian1
        '
        Me.txtThoi_gian1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtThoi_gian1.Location = New System.Drawing.Point(78, 25)
        Me.txtThoi_gian1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtThoi_gian1.MaxLength = 24000
        Me.txtThoi_gian1.Name = "txtThoi_gian1"
        Me.txtThoi_gian1.Size = New System.Drawing.Size(114, 23)
        Me.txtThoi_gian1.TabIndex = 0
        '
        'txtLichSuBanThan1
        '
        Me.txtLichSuBanThan1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLichSuBanThan1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtLichSuBanThan1.Location = New System.Drawing.Point(608, 19)
        Me.txtLichSuBanThan1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtLichSuBanThan1.MaxLength = 24000
        Me.txtLichSuBanThan1.Multiline = True
        Me.txtLichSuBanThan1.Name = "txtLichSuBanThan1"
        Me.txtLichSuBanThan1.Size = New System.Drawing.Size(676, 75)
        Me.txtLichSuBanThan1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(7, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 16)
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "Thời gian: "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Label4.Location = New System.Drawing.Point(198, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(411, 72)
        Me.Label4.TabIndex = 100
        Me.Label4.Text = resources.GetString("Label4.Text")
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
        Me.ToolStrip.TabIndex = 0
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
        'LichSuBanThanNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblThong_tin_nhan_su)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.Label0)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grdViewLichSuBanThan)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "LichSuBanThanNew"
        Me.Size = New System.Drawing.Size(1300, 850)
        CType(Me.grdViewLichSuBanThan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdViewLichSuBanThan As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtThoi_gian1 As System.Windows.Forms.TextBox
    Friend WithEvents txtLichSuBanThan1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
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
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents txtThoi_gian2 As System.Windows.Forms.TextBox
    Friend WithEvents txtLichSuBanThan2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtThoi_gian3 As System.Windows.Forms.TextBox
    Friend WithEvents txtLichSuBanThan3 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblThong_tin_nhan_su As System.Windows.Forms.Label
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents LichSuBanThan1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LichSuBanThan2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LichSuBanThan3 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class

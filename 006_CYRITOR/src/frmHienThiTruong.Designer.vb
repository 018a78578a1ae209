<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHienThiTruong
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHienThiTruong))
        Me.lsvDanh_sach = New System.Windows.Forms.ListView()
        Me.trvFields = New System.Windows.Forms.TreeView()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox()
        Me.cmdUp = New Janus.Windows.EditControls.UIButton()
        Me.cmdDown = New Janus.Windows.EditControls.UIButton()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdFieldDefault = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.radTruong_he_thong = New System.Windows.Forms.RadioButton()
        Me.radTruong_nguoi_dung = New System.Windows.Forms.RadioButton()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'lsvDanh_sach
        '
        Me.lsvDanh_sach.FullRowSelect = True
        Me.lsvDanh_sach.GridLines = True
        Me.lsvDanh_sach.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lsvDanh_sach.Location = New System.Drawing.Point(3, 25)
        Me.lsvDanh_sach.MultiSelect = False
        Me.lsvDanh_sach.Name = "lsvDanh_sach"
        Me.lsvDanh_sach.Size = New System.Drawing.Size(246, 437)
        Me.lsvDanh_sach.TabIndex = 1
        Me.lsvDanh_sach.UseCompatibleStateImageBehavior = False
        Me.lsvDanh_sach.View = System.Windows.Forms.View.Details
        '
        'trvFields
        '
        Me.trvFields.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.trvFields.CheckBoxes = True
        Me.trvFields.ImageIndex = 0
        Me.trvFields.ImageList = Me.ImageList
        Me.trvFields.Location = New System.Drawing.Point(3, 22)
        Me.trvFields.Name = "trvFields"
        Me.trvFields.SelectedImageIndex = 0
        Me.trvFields.Size = New System.Drawing.Size(225, 420)
        Me.trvFields.TabIndex = 0
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "orange_folder.png")
        Me.ImageList.Images.SetKeyName(1, "checklist.png")
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox1.Controls.Add(Me.trvFields)
        Me.UiGroupBox1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UiGroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.UiGroupBox1.Location = New System.Drawing.Point(12, 55)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(234, 445)
        Me.UiGroupBox1.TabIndex = 2
        Me.UiGroupBox1.Text = "Danh sách trường"
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox2.Controls.Add(Me.lsvDanh_sach)
        Me.UiGroupBox2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UiGroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.UiGroupBox2.Location = New System.Drawing.Point(313, 55)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(253, 445)
        Me.UiGroupBox2.TabIndex = 3
        Me.UiGroupBox2.Text = "Danh sách các trường đã chọn"
        '
        'cmdUp
        '
        Me.cmdUp.Image = My.Resources.Resources.Add
        Me.cmdUp.Location = New System.Drawing.Point(252, 134)
        Me.cmdUp.Name = "cmdUp"
        Me.cmdUp.Size = New System.Drawing.Size(57, 24)
        Me.cmdUp.TabIndex = 4
        Me.cmdUp.Text = "Lên"
        '
        'cmdDown
        '
        Me.cmdDown.Image = My.Resources.Resources.Remove
        Me.cmdDown.Location = New System.Drawing.Point(252, 164)
        Me.cmdDown.Name = "cmdDown"
        Me.cmdDown.Size = New System.Drawing.Size(57, 24)
        Me.cmdDown.TabIndex = 5
        Me.cmdDown.Text = "Xuống"
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdFieldDefault, Me.cmdClose})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(573, 25)
        Me.ToolStrip.TabIndex = 28
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdSave
        '
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdSave.Image = My.Resources.Resources.Save
        Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(53, 22)
        Me.cmdSave.Text = "Lưu"
        '
        'cmdFieldDefault
        '
        Me.cmdFieldDefault.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdFieldDefault.Image = My.Resources.Resources.folder
        Me.cmdFieldDefault.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdFieldDefault.Name = "cmdFieldDefault"
        Me.cmdFieldDefault.Size = New System.Drawing.Size(136, 22)
        Me.cmdFieldDefault.Text = "Trường mặc định"
        Me.cmdFieldDefault.Visible = False
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(65, 22)
        Me.cmdClose.Text = "Thoát"
        '
        'radTruong_he_thong
        '
        Me.radTruong_he_thong.AutoSize = True
        Me.radTruong_he_thong.BackColor = System.Drawing.Color.Transparent
        Me.radTruong_he_thong.Checked = True
        Me.radTruong_he_thong.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.radTruong_he_thong.Location = New System.Drawing.Point(15, 29)
        Me.radTruong_he_thong.Name = "radTruong_he_thong"
        Me.radTruong_he_thong.Size = New System.Drawing.Size(241, 20)
        Me.radTruong_he_thong.TabIndex = 29
        Me.radTruong_he_thong.TabStop = True
        Me.radTruong_he_thong.Text = "Hiển thị trường mặc định hệ thống"
        Me.radTruong_he_thong.UseVisualStyleBackColor = False
        '
        'radTruong_nguoi_dung
        '
        Me.radTruong_nguoi_dung.AutoSize = True
        Me.radTruong_nguoi_dung.BackColor = System.Drawing.Color.Transparent
        Me.radTruong_nguoi_dung.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.radTruong_nguoi_dung.Location = New System.Drawing.Point(313, 28)
        Me.radTruong_nguoi_dung.Name = "radTruong_nguoi_dung"
        Me.radTruong_nguoi_dung.Size = New System.Drawing.Size(220, 20)
        Me.radTruong_nguoi_dung.TabIndex = 30
        Me.radTruong_nguoi_dung.Text = "Hiển thị trường người dùng lập"
        Me.radTruong_nguoi_dung.UseVisualStyleBackColor = False
        '
        'frmHienThiTruong
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(573, 501)
        Me.Controls.Add(Me.radTruong_nguoi_dung)
        Me.Controls.Add(Me.radTruong_he_thong)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.cmdDown)
        Me.Controls.Add(Me.cmdUp)
        Me.Controls.Add(Me.UiGroupBox2)
        Me.Controls.Add(Me.UiGroupBox1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHienThiTruong"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Thiết lập các trường hiển thị"
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lsvDanh_sach As System.Windows.Forms.ListView
    Friend WithEvents trvFields As System.Windows.Forms.TreeView
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents cmdUp As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdDown As Janus.Windows.EditControls.UIButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Public WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Public WithEvents cmdFieldDefault As System.Windows.Forms.ToolStripButton
    Friend WithEvents radTruong_he_thong As System.Windows.Forms.RadioButton
    Friend WithEvents radTruong_nguoi_dung As System.Windows.Forms.RadioButton
End Class

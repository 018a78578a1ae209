<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BieuMauThongKe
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BieuMauThongKe))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdTruongSTT = New System.Windows.Forms.ToolStripButton()
        Me.trvBieuMau = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdTruongSTT})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(308, 25)
        Me.ToolStrip1.TabIndex = 26
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cmdTruongSTT
        '
        Me.cmdTruongSTT.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdTruongSTT.Image = My.Resources.Resources.Add
        Me.cmdTruongSTT.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdTruongSTT.Name = "cmdTruongSTT"
        Me.cmdTruongSTT.Size = New System.Drawing.Size(185, 22)
        Me.cmdTruongSTT.Text = "Thêm biểu mẫu thống kê"
        Me.cmdTruongSTT.Visible = False
        '
        'trvBieuMau
        '
        Me.trvBieuMau.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.trvBieuMau.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvBieuMau.FullRowSelect = True
        Me.trvBieuMau.ImageIndex = 0
        Me.trvBieuMau.ImageList = Me.ImageList1
        Me.trvBieuMau.Location = New System.Drawing.Point(0, 25)
        Me.trvBieuMau.Name = "trvBieuMau"
        Me.trvBieuMau.SelectedImageIndex = 0
        Me.trvBieuMau.Size = New System.Drawing.Size(308, 609)
        Me.trvBieuMau.TabIndex = 27
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "orange_folder.png")
        Me.ImageList1.Images.SetKeyName(1, "checklist.png")
        '
        'BieuMauThongKe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.trvBieuMau)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "BieuMauThongKe"
        Me.Size = New System.Drawing.Size(308, 634)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents trvBieuMau As System.Windows.Forms.TreeView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Public WithEvents cmdTruongSTT As System.Windows.Forms.ToolStripButton

End Class

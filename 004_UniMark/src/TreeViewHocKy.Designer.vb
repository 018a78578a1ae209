<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TreeViewHocKy
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.trvHocKy = New System.Windows.Forms.TreeView()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.pnlKy = New System.Windows.Forms.Panel()
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        Me.cmbHoc_ky.Location = New System.Drawing.Point(0, 0)
        Me.cmbHoc_ky.Size = New System.Drawing.Size(80, 21)
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        Me.cmbNam_hoc.Location = New System.Drawing.Point(85, 0)
        Me.cmbNam_hoc.Size = New System.Drawing.Size(110, 21)
        Me.pnlKy.Controls.Add(Me.cmbHoc_ky)
        Me.pnlKy.Controls.Add(Me.cmbNam_hoc)
        Me.pnlKy.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlKy.Name = "pnlKy"
        Me.pnlKy.Size = New System.Drawing.Size(250, 24)
        '
        'trvHocKy
        '
        Me.trvHocKy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvHocKy.HideSelection = False
        Me.trvHocKy.ImageList = Me.ImageList
        Me.trvHocKy.Name = "trvHocKy"
        '
        'ImageList
        '
        Me.ImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'TreeViewHocKy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.trvHocKy)
        Me.Controls.Add(Me.pnlKy)
        Me.Name = "TreeViewHocKy"
        Me.Size = New System.Drawing.Size(250, 450)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents trvHocKy As System.Windows.Forms.TreeView
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents pnlKy As System.Windows.Forms.Panel
End Class

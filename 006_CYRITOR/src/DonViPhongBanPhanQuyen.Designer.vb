<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DonViPhongBanPhanQuyen
    Inherits System.Windows.Forms.UserControl

    'UserControl1 overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DonViPhongBanPhanQuyen))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.trvDonViPhongBan = New System.Windows.Forms.TreeView()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "house_yellow.png")
        Me.ImageList1.Images.SetKeyName(1, "folder.png")
        Me.ImageList1.Images.SetKeyName(2, "folder_yellow.png")
        '
        'trvDonViPhongBan
        '
        Me.trvDonViPhongBan.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.trvDonViPhongBan.CheckBoxes = True
        Me.trvDonViPhongBan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvDonViPhongBan.FullRowSelect = True
        Me.trvDonViPhongBan.ImageIndex = 0
        Me.trvDonViPhongBan.ImageList = Me.ImageList1
        Me.trvDonViPhongBan.Location = New System.Drawing.Point(0, 0)
        Me.trvDonViPhongBan.Margin = New System.Windows.Forms.Padding(0)
        Me.trvDonViPhongBan.Name = "trvDonViPhongBan"
        Me.trvDonViPhongBan.SelectedImageIndex = 0
        Me.trvDonViPhongBan.Size = New System.Drawing.Size(264, 515)
        Me.trvDonViPhongBan.TabIndex = 1
        '
        'DonViPhongBanPhanQuyen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.trvDonViPhongBan)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "DonViPhongBanPhanQuyen"
        Me.Size = New System.Drawing.Size(264, 515)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents trvDonViPhongBan As System.Windows.Forms.TreeView

End Class

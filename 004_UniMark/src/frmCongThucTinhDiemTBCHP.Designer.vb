<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCongThucTinhDiemTBCHP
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCongThucTinhDiemTBCHP))
        Me.txtCong_thuc_tinh_diem = New System.Windows.Forms.TextBox()
        Me.txtDu_lieu_tinh_diem = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtCong_thuc_tinh_diem
        '
        resources.ApplyResources(Me.txtCong_thuc_tinh_diem, "txtCong_thuc_tinh_diem")
        Me.txtCong_thuc_tinh_diem.Name = "txtCong_thuc_tinh_diem"
        Me.txtCong_thuc_tinh_diem.ReadOnly = True
        '
        'txtDu_lieu_tinh_diem
        '
        resources.ApplyResources(Me.txtDu_lieu_tinh_diem, "txtDu_lieu_tinh_diem")
        Me.txtDu_lieu_tinh_diem.Name = "txtDu_lieu_tinh_diem"
        Me.txtDu_lieu_tinh_diem.ReadOnly = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'frmCongThucTinhDiemTBCHP
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtDu_lieu_tinh_diem)
        Me.Controls.Add(Me.txtCong_thuc_tinh_diem)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCongThucTinhDiemTBCHP"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCong_thuc_tinh_diem As System.Windows.Forms.TextBox
    Friend WithEvents txtDu_lieu_tinh_diem As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQuaTrinhPhuCapThamNienNghe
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
        Me.PhuCapThamNienNghe1 = New CYRITOR.PhuCapThamNienNghe()
        Me.SuspendLayout()
        '
        'PhuCapThamNienNghe1
        '
        Me.PhuCapThamNienNghe1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.PhuCapThamNienNghe1.Location = New System.Drawing.Point(2, 1)
        Me.PhuCapThamNienNghe1.Name = "PhuCapThamNienNghe1"
        Me.PhuCapThamNienNghe1.Size = New System.Drawing.Size(1300, 800)
        Me.PhuCapThamNienNghe1.TabIndex = 0
        '
        'frmQuaTrinhPhuCapThamNienNghe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1304, 811)
        Me.Controls.Add(Me.PhuCapThamNienNghe1)
        Me.Name = "frmQuaTrinhPhuCapThamNienNghe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cập nhật nhanh quá trình phụ cấp thâm niên"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PhuCapThamNienNghe1 As CYRITOR.PhuCapThamNienNghe
End Class

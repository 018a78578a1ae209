<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQuaTrinhBaoHiem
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
        Me.BaoHiem1 = New CYRITOR.BaoHiem()
        Me.SuspendLayout()
        '
        'BaoHiem1
        '
        Me.BaoHiem1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.BaoHiem1.Location = New System.Drawing.Point(0, 1)
        Me.BaoHiem1.Name = "BaoHiem1"
        Me.BaoHiem1.Size = New System.Drawing.Size(1300, 800)
        Me.BaoHiem1.TabIndex = 0
        '
        'frmQuaTrinhBaoHiem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1304, 811)
        Me.Controls.Add(Me.BaoHiem1)
        Me.Name = "frmQuaTrinhBaoHiem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cập nhật nhanh quá trình bảo hiểm"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BaoHiem1 As CYRITOR.BaoHiem
End Class

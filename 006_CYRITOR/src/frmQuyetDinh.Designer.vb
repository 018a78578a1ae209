<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQuyetDinh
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
        Me.conQuyetDinh = New CYRITOR.Quyet_Dinh()
        Me.SuspendLayout()
        '
        'conQuyetDinh
        '
        Me.conQuyetDinh.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.conQuyetDinh.Location = New System.Drawing.Point(2, 1)
        Me.conQuyetDinh.Name = "conQuyetDinh"
        Me.conQuyetDinh.Size = New System.Drawing.Size(1300, 800)
        Me.conQuyetDinh.TabIndex = 0
        '
        'frmQuyetDinh
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1304, 811)
        Me.Controls.Add(Me.conQuyetDinh)
        Me.Name = "frmQuyetDinh"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cập nhật nhanh quyết định"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents conQuyetDinh As CYRITOR.Quyet_Dinh
End Class

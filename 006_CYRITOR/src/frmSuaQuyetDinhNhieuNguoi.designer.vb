<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSuaQuyetDinhNhieuNguoi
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
        Me.SuaQuyetDinhNhieuNguoi1 = New CYRITOR.SuaQuyetDinhNhieuNguoi
        Me.SuspendLayout()
        '
        'SuaQuyetDinhNhieuNguoi1
        '
        Me.SuaQuyetDinhNhieuNguoi1.ChageData = False
        Me.SuaQuyetDinhNhieuNguoi1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.SuaQuyetDinhNhieuNguoi1.Location = New System.Drawing.Point(-1, 1)
        Me.SuaQuyetDinhNhieuNguoi1.Name = "SuaQuyetDinhNhieuNguoi1"
        Me.SuaQuyetDinhNhieuNguoi1.Size = New System.Drawing.Size(926, 491)
        Me.SuaQuyetDinhNhieuNguoi1.TabIndex = 0
        '
        'frmSuaQuyetDinhNhieuNguoi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(924, 492)
        Me.Controls.Add(Me.SuaQuyetDinhNhieuNguoi1)
        Me.Name = "frmSuaQuyetDinhNhieuNguoi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sửa thông tin quyết định"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SuaQuyetDinhNhieuNguoi1 As CYRITOR.SuaQuyetDinhNhieuNguoi
End Class

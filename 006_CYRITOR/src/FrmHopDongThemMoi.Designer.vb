<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHopDongThemMoi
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
        Me.HopDong = New CYRITOR.HopDong()
        Me.HopDongBienChe2 = New CYRITOR.HopDong()
        Me.HopDongBienChe1 = New CYRITOR.HopDong()
        Me.SuspendLayout()
        '
        'HopDong
        '
        Me.HopDong.BackColor = System.Drawing.Color.Transparent
        Me.HopDong.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.HopDong.Location = New System.Drawing.Point(0, 0)
        Me.HopDong.Name = "HopDong"
        Me.HopDong.Size = New System.Drawing.Size(930, 529)
        Me.HopDong.TabIndex = 2
        '
        'HopDongBienChe2
        '
        Me.HopDongBienChe2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.HopDongBienChe2.Location = New System.Drawing.Point(0, 0)
        Me.HopDongBienChe2.Name = "HopDongBienChe2"
        Me.HopDongBienChe2.Size = New System.Drawing.Size(930, 529)
        Me.HopDongBienChe2.TabIndex = 1
        '
        'HopDongBienChe1
        '
        Me.HopDongBienChe1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.HopDongBienChe1.Location = New System.Drawing.Point(1, 2)
        Me.HopDongBienChe1.Name = "HopDongBienChe1"
        Me.HopDongBienChe1.Size = New System.Drawing.Size(930, 529)
        Me.HopDongBienChe1.TabIndex = 0
        '
        'frmHopDongThem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(924, 521)
        Me.Controls.Add(Me.HopDong)
        Me.Controls.Add(Me.HopDongBienChe2)
        Me.Controls.Add(Me.HopDongBienChe1)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHopDongThem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Quản lý Hợp đồng"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents HopDongBienChe1 As CYRITOR.HopDong
    Friend WithEvents HopDongBienChe2 As CYRITOR.HopDong
    Friend WithEvents HopDong As CYRITOR.HopDong
End Class

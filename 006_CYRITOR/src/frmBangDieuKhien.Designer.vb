<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBangDieuKhien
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
        Me.BangDieuKhienMain = New CYRITOR.BangDieuKhienMain
        Me.SuspendLayout()
        '
        'BangDieuKhienMain
        '
        Me.BangDieuKhienMain.BackColor = System.Drawing.Color.White
        Me.BangDieuKhienMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BangDieuKhienMain.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.BangDieuKhienMain.Location = New System.Drawing.Point(0, 0)
        Me.BangDieuKhienMain.Name = "BangDieuKhienMain"
        Me.BangDieuKhienMain.Size = New System.Drawing.Size(1153, 561)
        Me.BangDieuKhienMain.TabIndex = 109
        '
        'frmBangDieuKhien
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1153, 561)
        Me.Controls.Add(Me.BangDieuKhienMain)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBangDieuKhien"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bảng điều khiển"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BangDieuKhienMain As CYRITOR.BangDieuKhienMain
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BangDieuKhienMain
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel1_3 = New System.Windows.Forms.Panel
        Me.BangDieuKhien1_3 = New CYRITOR.BangDieuKhien1_3
        Me.Panel1_2 = New System.Windows.Forms.Panel
        Me.BangDieuKhien1_2 = New CYRITOR.BangDieuKhien1_2
        Me.Panel1_1 = New System.Windows.Forms.Panel
        Me.BangDieuKhien1_1 = New CYRITOR.BangDieuKhien1_1
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel2_1 = New System.Windows.Forms.Panel
        Me.BangDieuKhien2_SapSinhNhat = New CYRITOR.BangDieuKhien2_1
        Me.Panel2_2 = New System.Windows.Forms.Panel
        Me.BangDieuKhien2_SapLenLuong = New CYRITOR.BangDieuKhien2_2
        Me.Panel2_3 = New System.Windows.Forms.Panel
        Me.BangDieuKhien2_SapVeHuu = New CYRITOR.BangDieuKhien2_3
        Me.Panel1.SuspendLayout()
        Me.Panel1_3.SuspendLayout()
        Me.Panel1_2.SuspendLayout()
        Me.Panel1_1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel2_1.SuspendLayout()
        Me.Panel2_2.SuspendLayout()
        Me.Panel2_3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoSize = True
        Me.Panel1.Controls.Add(Me.Panel1_3)
        Me.Panel1.Controls.Add(Me.Panel1_2)
        Me.Panel1.Controls.Add(Me.Panel1_1)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(659, 600)
        Me.Panel1.TabIndex = 0
        '
        'Panel1_3
        '
        Me.Panel1_3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1_3.AutoSize = True
        Me.Panel1_3.BackColor = System.Drawing.Color.Transparent
        Me.Panel1_3.Controls.Add(Me.BangDieuKhien1_3)
        Me.Panel1_3.Location = New System.Drawing.Point(0, 400)
        Me.Panel1_3.Name = "Panel1_3"
        Me.Panel1_3.Size = New System.Drawing.Size(659, 200)
        Me.Panel1_3.TabIndex = 2
        '
        'BangDieuKhien1_3
        '
        Me.BangDieuKhien1_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BangDieuKhien1_3.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.BangDieuKhien1_3.Location = New System.Drawing.Point(0, 0)
        Me.BangDieuKhien1_3.Name = "BangDieuKhien1_3"
        Me.BangDieuKhien1_3.Size = New System.Drawing.Size(659, 200)
        Me.BangDieuKhien1_3.TabIndex = 0
        '
        'Panel1_2
        '
        Me.Panel1_2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1_2.BackColor = System.Drawing.Color.Transparent
        Me.Panel1_2.Controls.Add(Me.BangDieuKhien1_2)
        Me.Panel1_2.Location = New System.Drawing.Point(0, 200)
        Me.Panel1_2.Name = "Panel1_2"
        Me.Panel1_2.Size = New System.Drawing.Size(659, 200)
        Me.Panel1_2.TabIndex = 1
        '
        'BangDieuKhien1_2
        '
        Me.BangDieuKhien1_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BangDieuKhien1_2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.BangDieuKhien1_2.Location = New System.Drawing.Point(0, 0)
        Me.BangDieuKhien1_2.Name = "BangDieuKhien1_2"
        Me.BangDieuKhien1_2.Size = New System.Drawing.Size(659, 200)
        Me.BangDieuKhien1_2.TabIndex = 0
        '
        'Panel1_1
        '
        Me.Panel1_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1_1.AutoSize = True
        Me.Panel1_1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1_1.Controls.Add(Me.BangDieuKhien1_1)
        Me.Panel1_1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1_1.Name = "Panel1_1"
        Me.Panel1_1.Size = New System.Drawing.Size(659, 200)
        Me.Panel1_1.TabIndex = 0
        '
        'BangDieuKhien1_1
        '
        Me.BangDieuKhien1_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BangDieuKhien1_1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.BangDieuKhien1_1.Location = New System.Drawing.Point(0, 0)
        Me.BangDieuKhien1_1.Name = "BangDieuKhien1_1"
        Me.BangDieuKhien1_1.Size = New System.Drawing.Size(659, 200)
        Me.BangDieuKhien1_1.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.Panel2_1)
        Me.Panel2.Controls.Add(Me.Panel2_2)
        Me.Panel2.Location = New System.Drawing.Point(450, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(581, 600)
        Me.Panel2.TabIndex = 1
        '
        'Panel2_1
        '
        Me.Panel2_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2_1.AutoSize = True
        Me.Panel2_1.BackColor = System.Drawing.Color.Transparent
        Me.Panel2_1.Controls.Add(Me.BangDieuKhien2_SapSinhNhat)
        Me.Panel2_1.Location = New System.Drawing.Point(2, 0)
        Me.Panel2_1.Name = "Panel2_1"
        Me.Panel2_1.Size = New System.Drawing.Size(576, 204)
        Me.Panel2_1.TabIndex = 3
        '
        'BangDieuKhien2_SapSinhNhat
        '
        Me.BangDieuKhien2_SapSinhNhat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BangDieuKhien2_SapSinhNhat.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.BangDieuKhien2_SapSinhNhat.Location = New System.Drawing.Point(-1, 1)
        Me.BangDieuKhien2_SapSinhNhat.Name = "BangDieuKhien2_SapSinhNhat"
        Me.BangDieuKhien2_SapSinhNhat.Size = New System.Drawing.Size(579, 200)
        Me.BangDieuKhien2_SapSinhNhat.TabIndex = 2
        '
        'Panel2_2
        '
        Me.Panel2_2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2_2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2_2.Controls.Add(Me.BangDieuKhien2_SapLenLuong)
        Me.Panel2_2.Location = New System.Drawing.Point(2, 200)
        Me.Panel2_2.Name = "Panel2_2"
        Me.Panel2_2.Size = New System.Drawing.Size(684, 203)
        Me.Panel2_2.TabIndex = 4
        '
        'BangDieuKhien2_SapLenLuong
        '
        Me.BangDieuKhien2_SapLenLuong.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BangDieuKhien2_SapLenLuong.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.BangDieuKhien2_SapLenLuong.Location = New System.Drawing.Point(0, 0)
        Me.BangDieuKhien2_SapLenLuong.Name = "BangDieuKhien2_SapLenLuong"
        Me.BangDieuKhien2_SapLenLuong.Size = New System.Drawing.Size(579, 200)
        Me.BangDieuKhien2_SapLenLuong.TabIndex = 0
        '
        'Panel2_3
        '
        Me.Panel2_3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2_3.BackColor = System.Drawing.Color.Transparent
        Me.Panel2_3.Controls.Add(Me.BangDieuKhien2_SapVeHuu)
        Me.Panel2_3.Location = New System.Drawing.Point(452, 400)
        Me.Panel2_3.Name = "Panel2_3"
        Me.Panel2_3.Size = New System.Drawing.Size(684, 203)
        Me.Panel2_3.TabIndex = 5
        '
        'BangDieuKhien2_SapVeHuu
        '
        Me.BangDieuKhien2_SapVeHuu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BangDieuKhien2_SapVeHuu.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.BangDieuKhien2_SapVeHuu.Location = New System.Drawing.Point(0, 0)
        Me.BangDieuKhien2_SapVeHuu.Name = "BangDieuKhien2_SapVeHuu"
        Me.BangDieuKhien2_SapVeHuu.Size = New System.Drawing.Size(579, 200)
        Me.BangDieuKhien2_SapVeHuu.TabIndex = 0
        '
        'BangDieuKhienMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel2_3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "BangDieuKhienMain"
        Me.Size = New System.Drawing.Size(1031, 600)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel1_3.ResumeLayout(False)
        Me.Panel1_2.ResumeLayout(False)
        Me.Panel1_1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel2_1.ResumeLayout(False)
        Me.Panel2_2.ResumeLayout(False)
        Me.Panel2_3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel

    Friend WithEvents Panel1_3 As System.Windows.Forms.Panel
    Friend WithEvents Panel1_2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1_1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2_3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2_2 As System.Windows.Forms.Panel
    Friend WithEvents Panel2_1 As System.Windows.Forms.Panel

    Friend WithEvents BangDieuKhien1_1 As CYRITOR.BangDieuKhien1_1
    Friend WithEvents BangDieuKhien2_SapLenLuong As CYRITOR.BangDieuKhien2_2
    Friend WithEvents BangDieuKhien2_SapVeHuu As CYRITOR.BangDieuKhien2_3

    Friend WithEvents BangDieuKhien1_3 As CYRITOR.BangDieuKhien1_3
    Friend WithEvents BangDieuKhien1_2 As CYRITOR.BangDieuKhien1_2
    Friend WithEvents BangDieuKhien2_SapSinhNhat As CYRITOR.BangDieuKhien2_1
End Class

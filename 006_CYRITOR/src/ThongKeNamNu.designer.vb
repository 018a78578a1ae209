<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ThongKeNamNu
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
        Me.txtNu = New System.Windows.Forms.Label()
        Me.txtNam = New System.Windows.Forms.Label()
        Me.txtSo_sv = New System.Windows.Forms.Label()
        Me.lblNu = New System.Windows.Forms.Label()
        Me.lblNam = New System.Windows.Forms.Label()
        Me.lblTong_so = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtNu
        '
        Me.txtNu.BackColor = System.Drawing.Color.Transparent
        Me.txtNu.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.txtNu.ForeColor = System.Drawing.Color.Black
        Me.txtNu.Location = New System.Drawing.Point(213, 0)
        Me.txtNu.Margin = New System.Windows.Forms.Padding(0)
        Me.txtNu.Name = "txtNu"
        Me.txtNu.Size = New System.Drawing.Size(32, 22)
        Me.txtNu.TabIndex = 381
        Me.txtNu.Text = "0"
        Me.txtNu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNam
        '
        Me.txtNam.BackColor = System.Drawing.Color.Transparent
        Me.txtNam.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.txtNam.ForeColor = System.Drawing.Color.Black
        Me.txtNam.Location = New System.Drawing.Point(150, 0)
        Me.txtNam.Margin = New System.Windows.Forms.Padding(0)
        Me.txtNam.Name = "txtNam"
        Me.txtNam.Size = New System.Drawing.Size(32, 22)
        Me.txtNam.TabIndex = 380
        Me.txtNam.Text = "0"
        Me.txtNam.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSo_sv
        '
        Me.txtSo_sv.BackColor = System.Drawing.Color.Transparent
        Me.txtSo_sv.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.txtSo_sv.ForeColor = System.Drawing.Color.Black
        Me.txtSo_sv.Location = New System.Drawing.Point(66, 0)
        Me.txtSo_sv.Margin = New System.Windows.Forms.Padding(0)
        Me.txtSo_sv.Name = "txtSo_sv"
        Me.txtSo_sv.Size = New System.Drawing.Size(40, 22)
        Me.txtSo_sv.TabIndex = 379
        Me.txtSo_sv.Text = "0"
        Me.txtSo_sv.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNu
        '
        Me.lblNu.BackColor = System.Drawing.Color.Transparent
        Me.lblNu.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblNu.Location = New System.Drawing.Point(185, 0)
        Me.lblNu.Margin = New System.Windows.Forms.Padding(0)
        Me.lblNu.Name = "lblNu"
        Me.lblNu.Size = New System.Drawing.Size(30, 22)
        Me.lblNu.TabIndex = 378
        Me.lblNu.Text = "Nữ:"
        Me.lblNu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNam
        '
        Me.lblNam.BackColor = System.Drawing.Color.Transparent
        Me.lblNam.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblNam.Location = New System.Drawing.Point(112, 0)
        Me.lblNam.Margin = New System.Windows.Forms.Padding(0)
        Me.lblNam.Name = "lblNam"
        Me.lblNam.Size = New System.Drawing.Size(40, 22)
        Me.lblNam.TabIndex = 377
        Me.lblNam.Text = "Nam:"
        Me.lblNam.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTong_so
        '
        Me.lblTong_so.BackColor = System.Drawing.Color.Transparent
        Me.lblTong_so.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblTong_so.Location = New System.Drawing.Point(0, 0)
        Me.lblTong_so.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTong_so.Name = "lblTong_so"
        Me.lblTong_so.Size = New System.Drawing.Size(65, 22)
        Me.lblTong_so.TabIndex = 376
        Me.lblTong_so.Text = "Tổng số:"
        Me.lblTong_so.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ThongKeNamNu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtSo_sv)
        Me.Controls.Add(Me.txtNu)
        Me.Controls.Add(Me.txtNam)
        Me.Controls.Add(Me.lblNu)
        Me.Controls.Add(Me.lblNam)
        Me.Controls.Add(Me.lblTong_so)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ThongKeNamNu"
        Me.Size = New System.Drawing.Size(245, 24)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtNu As System.Windows.Forms.Label
    Friend WithEvents txtNam As System.Windows.Forms.Label
    Friend WithEvents txtSo_sv As System.Windows.Forms.Label
    Friend WithEvents lblNu As System.Windows.Forms.Label
    Friend WithEvents lblNam As System.Windows.Forms.Label
    Friend WithEvents lblTong_so As System.Windows.Forms.Label

End Class

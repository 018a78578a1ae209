Partial Public Class frmUpdate
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents filesizeLabel As System.Windows.Forms.Label
    Friend WithEvents MOTD As System.Windows.Forms.Label
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Gr1 As System.Windows.Forms.GroupBox
    Friend WithEvents lstFile As System.Windows.Forms.ListBox
    Friend WithEvents prgDownload As System.Windows.Forms.ProgressBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents filenameLabel As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUpdate))
        Me.prgDownload = New System.Windows.Forms.ProgressBar
        Me.cmdStart = New System.Windows.Forms.Button
        Me.filesizeLabel = New System.Windows.Forms.Label
        Me.MOTD = New System.Windows.Forms.Label
        Me.cmdExit = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Gr1 = New System.Windows.Forms.GroupBox
        Me.filenameLabel = New System.Windows.Forms.Label
        Me.lstFile = New System.Windows.Forms.ListBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Gr1.SuspendLayout()
        Me.SuspendLayout()
        '
        'prgDownload
        '
        Me.prgDownload.Location = New System.Drawing.Point(10, 34)
        Me.prgDownload.Name = "prgDownload"
        Me.prgDownload.Size = New System.Drawing.Size(456, 20)
        Me.prgDownload.TabIndex = 0
        '
        'cmdStart
        '
        Me.cmdStart.BackColor = System.Drawing.Color.Transparent
        Me.cmdStart.Location = New System.Drawing.Point(320, 298)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(80, 30)
        Me.cmdStart.TabIndex = 1
        Me.cmdStart.Text = "&Cập nhật"
        Me.cmdStart.UseVisualStyleBackColor = False
        '
        'filesizeLabel
        '
        Me.filesizeLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.filesizeLabel.AutoSize = True
        Me.filesizeLabel.BackColor = System.Drawing.Color.Transparent
        Me.filesizeLabel.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.filesizeLabel.ForeColor = System.Drawing.SystemColors.Highlight
        Me.filesizeLabel.Location = New System.Drawing.Point(336, 16)
        Me.filesizeLabel.Name = "filesizeLabel"
        Me.filesizeLabel.Size = New System.Drawing.Size(79, 15)
        Me.filesizeLabel.TabIndex = 4
        Me.filesizeLabel.Text = "Dung lượng :"
        Me.filesizeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MOTD
        '
        Me.MOTD.BackColor = System.Drawing.Color.Transparent
        Me.MOTD.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOTD.Location = New System.Drawing.Point(16, 26)
        Me.MOTD.Name = "MOTD"
        Me.MOTD.Size = New System.Drawing.Size(472, 32)
        Me.MOTD.TabIndex = 7
        Me.MOTD.Text = "- Chương trình kiểm tra và cập nhật phiên bản giúp bạn luôn cập nhật những phiên b" & _
            "ản mới nhất của chương trình từ máy chủ"
        Me.MOTD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.Color.Transparent
        Me.cmdExit.Location = New System.Drawing.Point(408, 298)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(80, 30)
        Me.cmdExit.TabIndex = 9
        Me.cmdExit.Text = "&Thoát"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(472, 32)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "- Bạn hãy bấm nút cập nhật để có được phiên bản cập nhật mới nhất"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Gr1
        '
        Me.Gr1.BackColor = System.Drawing.Color.Transparent
        Me.Gr1.Controls.Add(Me.prgDownload)
        Me.Gr1.Controls.Add(Me.filesizeLabel)
        Me.Gr1.Controls.Add(Me.filenameLabel)
        Me.Gr1.Location = New System.Drawing.Point(16, 226)
        Me.Gr1.Name = "Gr1"
        Me.Gr1.Size = New System.Drawing.Size(472, 64)
        Me.Gr1.TabIndex = 12
        Me.Gr1.TabStop = False
        '
        'filenameLabel
        '
        Me.filenameLabel.AutoSize = True
        Me.filenameLabel.BackColor = System.Drawing.Color.Transparent
        Me.filenameLabel.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.filenameLabel.ForeColor = System.Drawing.SystemColors.Highlight
        Me.filenameLabel.Location = New System.Drawing.Point(8, 16)
        Me.filenameLabel.Name = "filenameLabel"
        Me.filenameLabel.Size = New System.Drawing.Size(53, 15)
        Me.filenameLabel.TabIndex = 16
        Me.filenameLabel.Text = "Tên file :"
        Me.filenameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lstFile
        '
        Me.lstFile.ItemHeight = 16
        Me.lstFile.Location = New System.Drawing.Point(16, 114)
        Me.lstFile.Name = "lstFile"
        Me.lstFile.Size = New System.Drawing.Size(472, 100)
        Me.lstFile.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 82)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(472, 32)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "- Những file sau đây sẽ được cập nhật"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmUpdate
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(506, 336)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lstFile)
        Me.Controls.Add(Me.Gr1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.MOTD)
        Me.Controls.Add(Me.cmdStart)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUpdate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = ""
        Me.Text = "Cap nhat phien ban chuong trinh tu dong"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Firebrick
        Me.Gr1.ResumeLayout(False)
        Me.Gr1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class

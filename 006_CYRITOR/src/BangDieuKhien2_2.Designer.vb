<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BangDieuKhien2_2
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.grdViewDanhSachCanBo = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_phong_ban = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_huong_luong_moi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdViewDanhSachCanBo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.grdViewDanhSachCanBo)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(521, 197)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Sắp lên lương"
        '
        'grdViewDanhSachCanBo
        '
        Me.grdViewDanhSachCanBo.AllowUserToAddRows = False
        Me.grdViewDanhSachCanBo.AllowUserToDeleteRows = False
        Me.grdViewDanhSachCanBo.AllowUserToResizeColumns = False
        Me.grdViewDanhSachCanBo.AllowUserToResizeRows = False
        Me.grdViewDanhSachCanBo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdViewDanhSachCanBo.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grdViewDanhSachCanBo.BackgroundColor = System.Drawing.Color.White
        Me.grdViewDanhSachCanBo.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDanhSachCanBo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdViewDanhSachCanBo.ColumnHeadersHeight = 25
        Me.grdViewDanhSachCanBo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.Ten_phong_ban, Me.Ngay_huong_luong_moi})
        Me.grdViewDanhSachCanBo.Location = New System.Drawing.Point(6, 22)
        Me.grdViewDanhSachCanBo.Name = "grdViewDanhSachCanBo"
        Me.grdViewDanhSachCanBo.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDanhSachCanBo.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.grdViewDanhSachCanBo.RowHeadersWidth = 25
        Me.grdViewDanhSachCanBo.Size = New System.Drawing.Size(509, 169)
        Me.grdViewDanhSachCanBo.TabIndex = 28
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Ho_ten"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Họ tên"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'Ten_phong_ban
        '
        Me.Ten_phong_ban.DataPropertyName = "Ten_phong_ban"
        Me.Ten_phong_ban.HeaderText = "Phòng ban"
        Me.Ten_phong_ban.Name = "Ten_phong_ban"
        Me.Ten_phong_ban.ReadOnly = True
        '
        'Ngay_huong_luong_moi
        '
        Me.Ngay_huong_luong_moi.DataPropertyName = "Ngay_xet_luong_lan_sau"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ngay_huong_luong_moi.DefaultCellStyle = DataGridViewCellStyle6
        Me.Ngay_huong_luong_moi.HeaderText = "Ngày lên lương"
        Me.Ngay_huong_luong_moi.Name = "Ngay_huong_luong_moi"
        '
        'BangDieuKhien2_2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "BangDieuKhien2_2"
        Me.Size = New System.Drawing.Size(527, 200)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdViewDanhSachCanBo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents grdViewDanhSachCanBo As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_phong_ban As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_huong_luong_moi As System.Windows.Forms.DataGridViewTextBoxColumn

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQuyetDinhXetLenLuong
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
        Me.components = New System.ComponentModel.Container
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.dtpNgay_huong_luong_moi = New System.Windows.Forms.DateTimePicker
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtpNgay_quyet_dinh_len_luong = New System.Windows.Forms.DateTimePicker
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtNguoi_ky_quyet_dinh_len_luong = New System.Windows.Forms.TextBox
        Me.txtSo_quyet_dinh_len_luong = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtGhi_chu_len_luong = New System.Windows.Forms.TextBox
        Me.txtLy_do_len_luong = New System.Windows.Forms.TextBox
        Me.LabelMa = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(641, 25)
        Me.ToolStrip1.TabIndex = 25
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cmdSave
        '
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdSave.Image = My.Resources.Resources.Save
        Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(123, 22)
        Me.cmdSave.Text = "Lưu quyết định"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(65, 22)
        Me.cmdClose.Text = "Thoát"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.dtpNgay_huong_luong_moi)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.dtpNgay_quyet_dinh_len_luong)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtNguoi_ky_quyet_dinh_len_luong)
        Me.GroupBox1.Controls.Add(Me.txtSo_quyet_dinh_len_luong)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtGhi_chu_len_luong)
        Me.GroupBox1.Controls.Add(Me.txtLy_do_len_luong)
        Me.GroupBox1.Controls.Add(Me.LabelMa)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(0, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(629, 197)
        Me.GroupBox1.TabIndex = 92
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Thông tin quyết định lên lương"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(595, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 16)
        Me.Label3.TabIndex = 416
        Me.Label3.Text = "(*)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Visible = False
        '
        'dtpNgay_huong_luong_moi
        '
        Me.dtpNgay_huong_luong_moi.Checked = False
        Me.dtpNgay_huong_luong_moi.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpNgay_huong_luong_moi.Location = New System.Drawing.Point(485, 61)
        Me.dtpNgay_huong_luong_moi.Name = "dtpNgay_huong_luong_moi"
        Me.dtpNgay_huong_luong_moi.ShowCheckBox = True
        Me.dtpNgay_huong_luong_moi.Size = New System.Drawing.Size(108, 22)
        Me.dtpNgay_huong_luong_moi.TabIndex = 3
        Me.dtpNgay_huong_luong_moi.Visible = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(328, 60)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(151, 23)
        Me.Label8.TabIndex = 414
        Me.Label8.Text = "Ngày hưởng lương mới:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(280, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 16)
        Me.Label1.TabIndex = 103
        Me.Label1.Text = "(*)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpNgay_quyet_dinh_len_luong
        '
        Me.dtpNgay_quyet_dinh_len_luong.Checked = False
        Me.dtpNgay_quyet_dinh_len_luong.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpNgay_quyet_dinh_len_luong.Location = New System.Drawing.Point(140, 61)
        Me.dtpNgay_quyet_dinh_len_luong.Name = "dtpNgay_quyet_dinh_len_luong"
        Me.dtpNgay_quyet_dinh_len_luong.ShowCheckBox = True
        Me.dtpNgay_quyet_dinh_len_luong.Size = New System.Drawing.Size(134, 22)
        Me.dtpNgay_quyet_dinh_len_luong.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 121)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(131, 16)
        Me.Label9.TabIndex = 101
        Me.Label9.Text = "Người ký quyết định:"
        '
        'txtNguoi_ky_quyet_dinh_len_luong
        '
        Me.txtNguoi_ky_quyet_dinh_len_luong.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNguoi_ky_quyet_dinh_len_luong.Location = New System.Drawing.Point(139, 121)
        Me.txtNguoi_ky_quyet_dinh_len_luong.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNguoi_ky_quyet_dinh_len_luong.MaxLength = 50
        Me.txtNguoi_ky_quyet_dinh_len_luong.Name = "txtNguoi_ky_quyet_dinh_len_luong"
        Me.txtNguoi_ky_quyet_dinh_len_luong.Size = New System.Drawing.Size(484, 22)
        Me.txtNguoi_ky_quyet_dinh_len_luong.TabIndex = 5
        '
        'txtSo_quyet_dinh_len_luong
        '
        Me.txtSo_quyet_dinh_len_luong.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSo_quyet_dinh_len_luong.Location = New System.Drawing.Point(139, 29)
        Me.txtSo_quyet_dinh_len_luong.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtSo_quyet_dinh_len_luong.MaxLength = 30
        Me.txtSo_quyet_dinh_len_luong.Name = "txtSo_quyet_dinh_len_luong"
        Me.txtSo_quyet_dinh_len_luong.Size = New System.Drawing.Size(135, 22)
        Me.txtSo_quyet_dinh_len_luong.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(77, 154)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 16)
        Me.Label7.TabIndex = 90
        Me.Label7.Text = "Ghi chú:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(30, 94)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 16)
        Me.Label6.TabIndex = 90
        Me.Label6.Text = "Lý do lên lương:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 16)
        Me.Label2.TabIndex = 90
        Me.Label2.Text = "Ngày quyết định: "
        '
        'txtGhi_chu_len_luong
        '
        Me.txtGhi_chu_len_luong.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtGhi_chu_len_luong.Location = New System.Drawing.Point(139, 151)
        Me.txtGhi_chu_len_luong.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtGhi_chu_len_luong.MaxLength = 200
        Me.txtGhi_chu_len_luong.Name = "txtGhi_chu_len_luong"
        Me.txtGhi_chu_len_luong.Size = New System.Drawing.Size(484, 22)
        Me.txtGhi_chu_len_luong.TabIndex = 6
        '
        'txtLy_do_len_luong
        '
        Me.txtLy_do_len_luong.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtLy_do_len_luong.Location = New System.Drawing.Point(139, 91)
        Me.txtLy_do_len_luong.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtLy_do_len_luong.MaxLength = 50
        Me.txtLy_do_len_luong.Name = "txtLy_do_len_luong"
        Me.txtLy_do_len_luong.Size = New System.Drawing.Size(484, 22)
        Me.txtLy_do_len_luong.TabIndex = 4
        '
        'LabelMa
        '
        Me.LabelMa.AutoSize = True
        Me.LabelMa.Location = New System.Drawing.Point(38, 32)
        Me.LabelMa.Name = "LabelMa"
        Me.LabelMa.Size = New System.Drawing.Size(96, 16)
        Me.LabelMa.TabIndex = 89
        Me.LabelMa.Text = "Số quyết đinh: "
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(280, 29)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(28, 16)
        Me.Label16.TabIndex = 87
        Me.Label16.Text = "(*)"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmQuyetDinhXetLenLuong
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(641, 228)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frmQuyetDinhXetLenLuong"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Quyết định xét lên lương"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Public WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtNguoi_ky_quyet_dinh_len_luong As System.Windows.Forms.TextBox
    Friend WithEvents txtSo_quyet_dinh_len_luong As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtGhi_chu_len_luong As System.Windows.Forms.TextBox
    Friend WithEvents txtLy_do_len_luong As System.Windows.Forms.TextBox
    Friend WithEvents LabelMa As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpNgay_quyet_dinh_len_luong As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpNgay_huong_luong_moi As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQuyetDinhHuongPhuCapThamNienNghe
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
        Me.dtpNgay_huong_phu_cap = New System.Windows.Forms.DateTimePicker
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtpNgay_quyet_dinh_huong_phu_cap_nghe = New System.Windows.Forms.DateTimePicker
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtNguoi_ky_quyet_dinh = New System.Windows.Forms.TextBox
        Me.txtSo_quyet_dinh_huong_phu_cap_tham_nien_nghe = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtGhi_chu_huong_phu_cap = New System.Windows.Forms.TextBox
        Me.txtLy_do_huong = New System.Windows.Forms.TextBox
        Me.LabelMa = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupPhuCapThamNienHienTai = New System.Windows.Forms.GroupBox
        Me.txtSo_tien_vuot_khung = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtSo_tien_phu_cap_chuc_vu = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbChucDanhHienTai = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtSo_tien_phu_cap_tham_nien = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtHe_so_phu_cap_tham_nien = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPhuCapThamNienHienTai.SuspendLayout()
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
        Me.ToolStrip1.Size = New System.Drawing.Size(651, 25)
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
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.dtpNgay_quyet_dinh_huong_phu_cap_nghe)
        Me.GroupBox1.Controls.Add(Me.txtSo_quyet_dinh_huong_phu_cap_tham_nien_nghe)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.dtpNgay_huong_phu_cap)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtNguoi_ky_quyet_dinh)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtGhi_chu_huong_phu_cap)
        Me.GroupBox1.Controls.Add(Me.txtLy_do_huong)
        Me.GroupBox1.Controls.Add(Me.LabelMa)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(0, 159)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(639, 185)
        Me.GroupBox1.TabIndex = 92
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Thông tin quyết định"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(614, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(26, 16)
        Me.Label3.TabIndex = 416
        Me.Label3.Text = "(*)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpNgay_huong_phu_cap
        '
        Me.dtpNgay_huong_phu_cap.Checked = False
        Me.dtpNgay_huong_phu_cap.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpNgay_huong_phu_cap.Location = New System.Drawing.Point(508, 61)
        Me.dtpNgay_huong_phu_cap.Name = "dtpNgay_huong_phu_cap"
        Me.dtpNgay_huong_phu_cap.ShowCheckBox = True
        Me.dtpNgay_huong_phu_cap.Size = New System.Drawing.Size(108, 22)
        Me.dtpNgay_huong_phu_cap.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(277, 59)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(236, 23)
        Me.Label8.TabIndex = 414
        Me.Label8.Text = "Ngày hưởng phụ cấp thâm niên nghề: "
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(245, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 16)
        Me.Label1.TabIndex = 103
        Me.Label1.Text = "(*)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpNgay_quyet_dinh_huong_phu_cap_nghe
        '
        Me.dtpNgay_quyet_dinh_huong_phu_cap_nghe.Checked = False
        Me.dtpNgay_quyet_dinh_huong_phu_cap_nghe.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpNgay_quyet_dinh_huong_phu_cap_nghe.Location = New System.Drawing.Point(140, 61)
        Me.dtpNgay_quyet_dinh_huong_phu_cap_nghe.Name = "dtpNgay_quyet_dinh_huong_phu_cap_nghe"
        Me.dtpNgay_quyet_dinh_huong_phu_cap_nghe.ShowCheckBox = True
        Me.dtpNgay_quyet_dinh_huong_phu_cap_nghe.Size = New System.Drawing.Size(107, 22)
        Me.dtpNgay_quyet_dinh_huong_phu_cap_nghe.TabIndex = 2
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
        'txtNguoi_ky_quyet_dinh
        '
        Me.txtNguoi_ky_quyet_dinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNguoi_ky_quyet_dinh.Location = New System.Drawing.Point(139, 121)
        Me.txtNguoi_ky_quyet_dinh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNguoi_ky_quyet_dinh.MaxLength = 50
        Me.txtNguoi_ky_quyet_dinh.Name = "txtNguoi_ky_quyet_dinh"
        Me.txtNguoi_ky_quyet_dinh.Size = New System.Drawing.Size(484, 22)
        Me.txtNguoi_ky_quyet_dinh.TabIndex = 5
        '
        'txtSo_quyet_dinh_huong_phu_cap_tham_nien_nghe
        '
        Me.txtSo_quyet_dinh_huong_phu_cap_tham_nien_nghe.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSo_quyet_dinh_huong_phu_cap_tham_nien_nghe.Location = New System.Drawing.Point(139, 29)
        Me.txtSo_quyet_dinh_huong_phu_cap_tham_nien_nghe.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtSo_quyet_dinh_huong_phu_cap_tham_nien_nghe.MaxLength = 30
        Me.txtSo_quyet_dinh_huong_phu_cap_tham_nien_nghe.Name = "txtSo_quyet_dinh_huong_phu_cap_tham_nien_nghe"
        Me.txtSo_quyet_dinh_huong_phu_cap_tham_nien_nghe.Size = New System.Drawing.Size(108, 22)
        Me.txtSo_quyet_dinh_huong_phu_cap_tham_nien_nghe.TabIndex = 1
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
        Me.Label6.Location = New System.Drawing.Point(47, 94)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(87, 16)
        Me.Label6.TabIndex = 90
        Me.Label6.Text = "Lý do hưởng:"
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
        'txtGhi_chu_huong_phu_cap
        '
        Me.txtGhi_chu_huong_phu_cap.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtGhi_chu_huong_phu_cap.Location = New System.Drawing.Point(139, 151)
        Me.txtGhi_chu_huong_phu_cap.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtGhi_chu_huong_phu_cap.MaxLength = 200
        Me.txtGhi_chu_huong_phu_cap.Name = "txtGhi_chu_huong_phu_cap"
        Me.txtGhi_chu_huong_phu_cap.Size = New System.Drawing.Size(484, 22)
        Me.txtGhi_chu_huong_phu_cap.TabIndex = 6
        '
        'txtLy_do_huong
        '
        Me.txtLy_do_huong.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtLy_do_huong.Location = New System.Drawing.Point(139, 91)
        Me.txtLy_do_huong.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtLy_do_huong.MaxLength = 50
        Me.txtLy_do_huong.Name = "txtLy_do_huong"
        Me.txtLy_do_huong.Size = New System.Drawing.Size(484, 22)
        Me.txtLy_do_huong.TabIndex = 4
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
        Me.Label16.Location = New System.Drawing.Point(245, 29)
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
        'GroupPhuCapThamNienHienTai
        '
        Me.GroupPhuCapThamNienHienTai.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupPhuCapThamNienHienTai.Controls.Add(Me.txtSo_tien_vuot_khung)
        Me.GroupPhuCapThamNienHienTai.Controls.Add(Me.Label4)
        Me.GroupPhuCapThamNienHienTai.Controls.Add(Me.txtSo_tien_phu_cap_chuc_vu)
        Me.GroupPhuCapThamNienHienTai.Controls.Add(Me.Label5)
        Me.GroupPhuCapThamNienHienTai.Controls.Add(Me.cmbChucDanhHienTai)
        Me.GroupPhuCapThamNienHienTai.Controls.Add(Me.Label10)
        Me.GroupPhuCapThamNienHienTai.Controls.Add(Me.txtSo_tien_phu_cap_tham_nien)
        Me.GroupPhuCapThamNienHienTai.Controls.Add(Me.Label12)
        Me.GroupPhuCapThamNienHienTai.Controls.Add(Me.txtHe_so_phu_cap_tham_nien)
        Me.GroupPhuCapThamNienHienTai.Controls.Add(Me.Label13)
        Me.GroupPhuCapThamNienHienTai.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupPhuCapThamNienHienTai.ForeColor = System.Drawing.Color.DarkRed
        Me.GroupPhuCapThamNienHienTai.Location = New System.Drawing.Point(6, 29)
        Me.GroupPhuCapThamNienHienTai.Name = "GroupPhuCapThamNienHienTai"
        Me.GroupPhuCapThamNienHienTai.Size = New System.Drawing.Size(633, 123)
        Me.GroupPhuCapThamNienHienTai.TabIndex = 93
        Me.GroupPhuCapThamNienHienTai.TabStop = False
        Me.GroupPhuCapThamNienHienTai.Text = "Phụ cấp thâm niên nghề hiện tại"
        '
        'txtSo_tien_vuot_khung
        '
        Me.txtSo_tien_vuot_khung.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSo_tien_vuot_khung.Enabled = False
        Me.txtSo_tien_vuot_khung.Location = New System.Drawing.Point(469, 53)
        Me.txtSo_tien_vuot_khung.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtSo_tien_vuot_khung.MaxLength = 200
        Me.txtSo_tien_vuot_khung.Name = "txtSo_tien_vuot_khung"
        Me.txtSo_tien_vuot_khung.Size = New System.Drawing.Size(148, 22)
        Me.txtSo_tien_vuot_khung.TabIndex = 388
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(262, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(210, 16)
        Me.Label4.TabIndex = 389
        Me.Label4.Text = "Số tiền PC thâm niên vượt khung: "
        '
        'txtSo_tien_phu_cap_chuc_vu
        '
        Me.txtSo_tien_phu_cap_chuc_vu.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSo_tien_phu_cap_chuc_vu.Enabled = False
        Me.txtSo_tien_phu_cap_chuc_vu.Location = New System.Drawing.Point(189, 53)
        Me.txtSo_tien_phu_cap_chuc_vu.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtSo_tien_phu_cap_chuc_vu.MaxLength = 200
        Me.txtSo_tien_phu_cap_chuc_vu.Name = "txtSo_tien_phu_cap_chuc_vu"
        Me.txtSo_tien_phu_cap_chuc_vu.Size = New System.Drawing.Size(67, 22)
        Me.txtSo_tien_phu_cap_chuc_vu.TabIndex = 386
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(57, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(129, 16)
        Me.Label5.TabIndex = 387
        Me.Label5.Text = "Số tiền PC chức vụ: "
        '
        'cmbChucDanhHienTai
        '
        Me.cmbChucDanhHienTai.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbChucDanhHienTai.Enabled = False
        Me.cmbChucDanhHienTai.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbChucDanhHienTai.ForeColor = System.Drawing.Color.Navy
        Me.cmbChucDanhHienTai.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbChucDanhHienTai.Items.AddRange(New Object() {"Phụ cấp thâm niên", "Phụ cấp khu vực", "Phụ cấp trách nhiệm", "Phụ cấp khác"})
        Me.cmbChucDanhHienTai.Location = New System.Drawing.Point(189, 21)
        Me.cmbChucDanhHienTai.MaxDropDownItems = 9
        Me.cmbChucDanhHienTai.MaxLength = 30
        Me.cmbChucDanhHienTai.Name = "cmbChucDanhHienTai"
        Me.cmbChucDanhHienTai.Size = New System.Drawing.Size(428, 24)
        Me.cmbChucDanhHienTai.TabIndex = 385
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(60, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(126, 16)
        Me.Label10.TabIndex = 384
        Me.Label10.Text = "Chức danh hiện tại: "
        '
        'txtSo_tien_phu_cap_tham_nien
        '
        Me.txtSo_tien_phu_cap_tham_nien.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSo_tien_phu_cap_tham_nien.Location = New System.Drawing.Point(360, 83)
        Me.txtSo_tien_phu_cap_tham_nien.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtSo_tien_phu_cap_tham_nien.MaxLength = 200
        Me.txtSo_tien_phu_cap_tham_nien.Name = "txtSo_tien_phu_cap_tham_nien"
        Me.txtSo_tien_phu_cap_tham_nien.Size = New System.Drawing.Size(257, 22)
        Me.txtSo_tien_phu_cap_tham_nien.TabIndex = 13
        Me.txtSo_tien_phu_cap_tham_nien.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(271, 86)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 16)
        Me.Label12.TabIndex = 382
        Me.Label12.Text = "Thành tiền:"
        '
        'txtHe_so_phu_cap_tham_nien
        '
        Me.txtHe_so_phu_cap_tham_nien.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtHe_so_phu_cap_tham_nien.Location = New System.Drawing.Point(191, 83)
        Me.txtHe_so_phu_cap_tham_nien.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtHe_so_phu_cap_tham_nien.MaxLength = 200
        Me.txtHe_so_phu_cap_tham_nien.Name = "txtHe_so_phu_cap_tham_nien"
        Me.txtHe_so_phu_cap_tham_nien.Size = New System.Drawing.Size(65, 22)
        Me.txtHe_so_phu_cap_tham_nien.TabIndex = 10
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(25, 86)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(161, 16)
        Me.Label13.TabIndex = 374
        Me.Label13.Text = "Hệ số PC thâm niên nghề:"
        '
        'frmQuyetDinhHuongPhuCapThamNienNghe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(651, 356)
        Me.Controls.Add(Me.GroupPhuCapThamNienHienTai)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frmQuyetDinhHuongPhuCapThamNienNghe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Quyết định hưởng phụ cấp thâm niên nghề"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPhuCapThamNienHienTai.ResumeLayout(False)
        Me.GroupPhuCapThamNienHienTai.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Public WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtNguoi_ky_quyet_dinh As System.Windows.Forms.TextBox
    Friend WithEvents txtSo_quyet_dinh_huong_phu_cap_tham_nien_nghe As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtGhi_chu_huong_phu_cap As System.Windows.Forms.TextBox
    Friend WithEvents txtLy_do_huong As System.Windows.Forms.TextBox
    Friend WithEvents LabelMa As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpNgay_quyet_dinh_huong_phu_cap_nghe As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpNgay_huong_phu_cap As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents GroupPhuCapThamNienHienTai As System.Windows.Forms.GroupBox
    Friend WithEvents txtSo_tien_vuot_khung As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSo_tien_phu_cap_chuc_vu As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbChucDanhHienTai As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtSo_tien_phu_cap_tham_nien As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtHe_so_phu_cap_tham_nien As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
End Class

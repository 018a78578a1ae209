<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ThongTinTuyenDung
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
        Me.components = New System.ComponentModel.Container()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbHinh_thuc_tuyen_dung = New System.Windows.Forms.ComboBox()
        Me.dtpNgay_tuyen_dung = New System.Windows.Forms.DateTimePicker()
        Me.dtpNgay_vao_nganh = New System.Windows.Forms.DateTimePicker()
        Me.dtpNgay_bat_dau_lam_viec = New System.Windows.Forms.DateTimePicker()
        Me.txtDon_vi_tuyen_dung = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbChuc_vu_tuyen_dung = New System.Windows.Forms.ComboBox()
        Me.txtNghe_nghiep_tuyen_dung = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCong_viec_duoc_giao = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtLinh_vuc_theo_doi = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbID_phong_ban = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.lblThong_tin_nhan_su = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbID_phong_ban_tuyen_dung = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbID_doi_tuong_can_bo = New System.Windows.Forms.ComboBox()
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdSave
        '
        Me.cmdSave.Image = My.Resources.Resources.Save
        Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(57, 24)
        Me.cmdSave.Text = "&Lưu"
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(1300, 27)
        Me.ToolStrip.TabIndex = 272
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(58, 93)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(114, 16)
        Me.Label1.TabIndex = 98
        Me.Label1.Text = "Ngày vào đơn vị:"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(14, 59)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(158, 23)
        Me.Label6.TabIndex = 335
        Me.Label6.Text = "Hình thức tuyển dụng:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbHinh_thuc_tuyen_dung
        '
        Me.cmbHinh_thuc_tuyen_dung.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbHinh_thuc_tuyen_dung.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbHinh_thuc_tuyen_dung.ForeColor = System.Drawing.Color.Navy
        Me.cmbHinh_thuc_tuyen_dung.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbHinh_thuc_tuyen_dung.Location = New System.Drawing.Point(178, 58)
        Me.cmbHinh_thuc_tuyen_dung.MaxDropDownItems = 9
        Me.cmbHinh_thuc_tuyen_dung.Name = "cmbHinh_thuc_tuyen_dung"
        Me.cmbHinh_thuc_tuyen_dung.Size = New System.Drawing.Size(165, 24)
        Me.cmbHinh_thuc_tuyen_dung.TabIndex = 0
        '
        'dtpNgay_tuyen_dung
        '
        Me.dtpNgay_tuyen_dung.Checked = False
        Me.dtpNgay_tuyen_dung.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpNgay_tuyen_dung.Location = New System.Drawing.Point(178, 88)
        Me.dtpNgay_tuyen_dung.Name = "dtpNgay_tuyen_dung"
        Me.dtpNgay_tuyen_dung.ShowCheckBox = True
        Me.dtpNgay_tuyen_dung.Size = New System.Drawing.Size(123, 23)
        Me.dtpNgay_tuyen_dung.TabIndex = 1
        '
        'dtpNgay_vao_nganh
        '
        Me.dtpNgay_vao_nganh.Checked = False
        Me.dtpNgay_vao_nganh.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpNgay_vao_nganh.Location = New System.Drawing.Point(178, 117)
        Me.dtpNgay_vao_nganh.Name = "dtpNgay_vao_nganh"
        Me.dtpNgay_vao_nganh.ShowCheckBox = True
        Me.dtpNgay_vao_nganh.Size = New System.Drawing.Size(123, 23)
        Me.dtpNgay_vao_nganh.TabIndex = 2
        '
        'dtpNgay_bat_dau_lam_viec
        '
        Me.dtpNgay_bat_dau_lam_viec.Checked = False
        Me.dtpNgay_bat_dau_lam_viec.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpNgay_bat_dau_lam_viec.Location = New System.Drawing.Point(178, 146)
        Me.dtpNgay_bat_dau_lam_viec.Name = "dtpNgay_bat_dau_lam_viec"
        Me.dtpNgay_bat_dau_lam_viec.ShowCheckBox = True
        Me.dtpNgay_bat_dau_lam_viec.Size = New System.Drawing.Size(123, 23)
        Me.dtpNgay_bat_dau_lam_viec.TabIndex = 3
        '
        'txtDon_vi_tuyen_dung
        '
        Me.txtDon_vi_tuyen_dung.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDon_vi_tuyen_dung.Location = New System.Drawing.Point(178, 176)
        Me.txtDon_vi_tuyen_dung.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtDon_vi_tuyen_dung.MaxLength = 200
        Me.txtDon_vi_tuyen_dung.Name = "txtDon_vi_tuyen_dung"
        Me.txtDon_vi_tuyen_dung.Size = New System.Drawing.Size(577, 23)
        Me.txtDon_vi_tuyen_dung.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(44, 179)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(128, 16)
        Me.Label8.TabIndex = 340
        Me.Label8.Text = "Đơn vị tuyển dụng:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(57, 122)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(115, 16)
        Me.Label9.TabIndex = 341
        Me.Label9.Text = "Ngày vào ngành:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(21, 151)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(151, 16)
        Me.Label10.TabIndex = 342
        Me.Label10.Text = "Ngày bắt đầu làm việc:"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(78, 300)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(94, 23)
        Me.Label11.TabIndex = 344
        Me.Label11.Text = "Chức vụ:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbChuc_vu_tuyen_dung
        '
        Me.cmbChuc_vu_tuyen_dung.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbChuc_vu_tuyen_dung.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbChuc_vu_tuyen_dung.ForeColor = System.Drawing.Color.Navy
        Me.cmbChuc_vu_tuyen_dung.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbChuc_vu_tuyen_dung.Location = New System.Drawing.Point(178, 299)
        Me.cmbChuc_vu_tuyen_dung.MaxDropDownItems = 9
        Me.cmbChuc_vu_tuyen_dung.Name = "cmbChuc_vu_tuyen_dung"
        Me.cmbChuc_vu_tuyen_dung.Size = New System.Drawing.Size(427, 24)
        Me.cmbChuc_vu_tuyen_dung.TabIndex = 8
        '
        'txtNghe_nghiep_tuyen_dung
        '
        Me.txtNghe_nghiep_tuyen_dung.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNghe_nghiep_tuyen_dung.Location = New System.Drawing.Point(178, 207)
        Me.txtNghe_nghiep_tuyen_dung.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNghe_nghiep_tuyen_dung.MaxLength = 200
        Me.txtNghe_nghiep_tuyen_dung.Name = "txtNghe_nghiep_tuyen_dung"
        Me.txtNghe_nghiep_tuyen_dung.Size = New System.Drawing.Size(577, 23)
        Me.txtNghe_nghiep_tuyen_dung.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(5, 210)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(167, 16)
        Me.Label2.TabIndex = 346
        Me.Label2.Text = "Nghề nghiệp tuyển dụng:"
        '
        'txtCong_viec_duoc_giao
        '
        Me.txtCong_viec_duoc_giao.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCong_viec_duoc_giao.Location = New System.Drawing.Point(178, 238)
        Me.txtCong_viec_duoc_giao.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCong_viec_duoc_giao.MaxLength = 200
        Me.txtCong_viec_duoc_giao.Name = "txtCong_viec_duoc_giao"
        Me.txtCong_viec_duoc_giao.Size = New System.Drawing.Size(577, 23)
        Me.txtCong_viec_duoc_giao.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(29, 241)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(143, 16)
        Me.Label3.TabIndex = 348
        Me.Label3.Text = "Công việc được giao:"
        '
        'txtLinh_vuc_theo_doi
        '
        Me.txtLinh_vuc_theo_doi.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtLinh_vuc_theo_doi.Location = New System.Drawing.Point(178, 269)
        Me.txtLinh_vuc_theo_doi.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtLinh_vuc_theo_doi.MaxLength = 200
        Me.txtLinh_vuc_theo_doi.Name = "txtLinh_vuc_theo_doi"
        Me.txtLinh_vuc_theo_doi.Size = New System.Drawing.Size(577, 23)
        Me.txtLinh_vuc_theo_doi.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(51, 272)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(121, 16)
        Me.Label4.TabIndex = 350
        Me.Label4.Text = "Lĩnh vực theo dõi:"
        '
        'cmbID_phong_ban
        '
        Me.cmbID_phong_ban.BackColor = System.Drawing.Color.Transparent
        Me.cmbID_phong_ban.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbID_phong_ban.ForeColor = System.Drawing.Color.Black
        Me.cmbID_phong_ban.Location = New System.Drawing.Point(78, 326)
        Me.cmbID_phong_ban.Name = "cmbID_phong_ban"
        Me.cmbID_phong_ban.Size = New System.Drawing.Size(97, 23)
        Me.cmbID_phong_ban.TabIndex = 352
        Me.cmbID_phong_ban.Text = "Phòng ban:"
        Me.cmbID_phong_ban.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'lblThong_tin_nhan_su
        '
        Me.lblThong_tin_nhan_su.BackColor = System.Drawing.Color.Transparent
        Me.lblThong_tin_nhan_su.Location = New System.Drawing.Point(175, 25)
        Me.lblThong_tin_nhan_su.Name = "lblThong_tin_nhan_su"
        Me.lblThong_tin_nhan_su.Size = New System.Drawing.Size(542, 24)
        Me.lblThong_tin_nhan_su.TabIndex = 354
        Me.lblThong_tin_nhan_su.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(349, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(25, 23)
        Me.Label5.TabIndex = 370
        Me.Label5.Text = "(*)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbID_phong_ban_tuyen_dung
        '
        Me.cmbID_phong_ban_tuyen_dung.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbID_phong_ban_tuyen_dung.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbID_phong_ban_tuyen_dung.ForeColor = System.Drawing.Color.Navy
        Me.cmbID_phong_ban_tuyen_dung.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbID_phong_ban_tuyen_dung.Location = New System.Drawing.Point(178, 328)
        Me.cmbID_phong_ban_tuyen_dung.MaxDropDownItems = 9
        Me.cmbID_phong_ban_tuyen_dung.Name = "cmbID_phong_ban_tuyen_dung"
        Me.cmbID_phong_ban_tuyen_dung.Size = New System.Drawing.Size(427, 24)
        Me.cmbID_phong_ban_tuyen_dung.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(607, 328)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(25, 23)
        Me.Label7.TabIndex = 370
        Me.Label7.Text = "(*)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(375, 59)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(143, 23)
        Me.Label12.TabIndex = 352
        Me.Label12.Text = "Đối tượng cán bộ:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_doi_tuong_can_bo
        '
        Me.cmbID_doi_tuong_can_bo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbID_doi_tuong_can_bo.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbID_doi_tuong_can_bo.ForeColor = System.Drawing.Color.Navy
        Me.cmbID_doi_tuong_can_bo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbID_doi_tuong_can_bo.Location = New System.Drawing.Point(521, 58)
        Me.cmbID_doi_tuong_can_bo.MaxDropDownItems = 9
        Me.cmbID_doi_tuong_can_bo.Name = "cmbID_doi_tuong_can_bo"
        Me.cmbID_doi_tuong_can_bo.Size = New System.Drawing.Size(234, 24)
        Me.cmbID_doi_tuong_can_bo.TabIndex = 8
        '
        'ThongTinTuyenDung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblThong_tin_nhan_su)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.cmbID_phong_ban)
        Me.Controls.Add(Me.txtLinh_vuc_theo_doi)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtCong_viec_duoc_giao)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtNghe_nghiep_tuyen_dung)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.cmbID_doi_tuong_can_bo)
        Me.Controls.Add(Me.cmbID_phong_ban_tuyen_dung)
        Me.Controls.Add(Me.cmbChuc_vu_tuyen_dung)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtDon_vi_tuyen_dung)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.dtpNgay_bat_dau_lam_viec)
        Me.Controls.Add(Me.dtpNgay_vao_nganh)
        Me.Controls.Add(Me.dtpNgay_tuyen_dung)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbHinh_thuc_tuyen_dung)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "ThongTinTuyenDung"
        Me.Size = New System.Drawing.Size(1300, 850)
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbHinh_thuc_tuyen_dung As System.Windows.Forms.ComboBox
    Friend WithEvents dtpNgay_tuyen_dung As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpNgay_vao_nganh As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpNgay_bat_dau_lam_viec As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtDon_vi_tuyen_dung As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbChuc_vu_tuyen_dung As System.Windows.Forms.ComboBox
    Friend WithEvents txtNghe_nghiep_tuyen_dung As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCong_viec_duoc_giao As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtLinh_vuc_theo_doi As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbID_phong_ban As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents lblThong_tin_nhan_su As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbID_phong_ban_tuyen_dung As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbID_doi_tuong_can_bo As System.Windows.Forms.ComboBox

End Class

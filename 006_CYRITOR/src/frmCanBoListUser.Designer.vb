<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCanBoListUser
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
		Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
		Me.cmdLuu = New System.Windows.Forms.ToolStripButton()
		Me.cmdCreateTenDangNhap = New System.Windows.Forms.ToolStripButton()
		Me.cmdCreateMatKhau = New System.Windows.Forms.ToolStripButton()
		Me.cmdExcel = New System.Windows.Forms.ToolStripButton()
		Me.cmdClose = New System.Windows.Forms.ToolStripButton()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.txtUserName = New System.Windows.Forms.TextBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.txtHo_ten = New System.Windows.Forms.TextBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.txtSo_nguoi_dung = New System.Windows.Forms.Label()
		Me.lblTong_so = New System.Windows.Forms.Label()
		Me.cmbPhong_ban = New System.Windows.Forms.ComboBox()
		Me.grdViewUser = New System.Windows.Forms.DataGridView()
		Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.Ma_can_bo = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.Ten_phong_ban = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.UserName = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.PassWord = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.ToolStrip1.SuspendLayout()
		CType(Me.grdViewUser, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'ToolStrip1
		'
		Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 10.0!)
		Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
		Me.ToolStrip1.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdLuu, Me.cmdCreateTenDangNhap, Me.cmdCreateMatKhau, Me.cmdExcel, Me.cmdClose})
		Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
		Me.ToolStrip1.Name = "ToolStrip1"
		Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
		Me.ToolStrip1.Size = New System.Drawing.Size(965, 27)
		Me.ToolStrip1.TabIndex = 27
		Me.ToolStrip1.Text = "ToolStrip1"
		'
		'cmdLuu
		'
		Me.cmdLuu.Font = New System.Drawing.Font("Arial", 10.0!)
		Me.cmdLuu.Image = My.Resources.Resources.Save
		Me.cmdLuu.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.cmdLuu.Name = "cmdLuu"
		Me.cmdLuu.Size = New System.Drawing.Size(111, 24)
		Me.cmdLuu.Text = "Lưu thay đổi"
		'
		'cmdCreateTenDangNhap
		'
		Me.cmdCreateTenDangNhap.Image = My.Resources.Resources.Add
		Me.cmdCreateTenDangNhap.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.cmdCreateTenDangNhap.Name = "cmdCreateTenDangNhap"
		Me.cmdCreateTenDangNhap.Size = New System.Drawing.Size(282, 24)
		Me.cmdCreateTenDangNhap.Text = "Tạo tên tự động đăng nhập theo họ tên"
		'
		'cmdCreateMatKhau
		'
		Me.cmdCreateMatKhau.Font = New System.Drawing.Font("Arial", 10.0!)
		Me.cmdCreateMatKhau.Image = My.Resources.Resources.Add
		Me.cmdCreateMatKhau.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.cmdCreateMatKhau.Name = "cmdCreateMatKhau"
		Me.cmdCreateMatKhau.Size = New System.Drawing.Size(172, 24)
		Me.cmdCreateMatKhau.Text = "Tạo mật khẩu tự động"
		'
		'cmdExcel
		'
		Me.cmdExcel.Image = My.Resources.Resources.Excel
		Me.cmdExcel.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.cmdExcel.Name = "cmdExcel"
		Me.cmdExcel.Size = New System.Drawing.Size(97, 24)
		Me.cmdExcel.Text = "Xuất Excel"
		'
		'cmdClose
		'
		Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.Size = New System.Drawing.Size(49, 24)
		Me.cmdClose.Text = "Thoát"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Font = New System.Drawing.Font("Arial", 10.0!)
		Me.Label2.Location = New System.Drawing.Point(488, 39)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(95, 18)
		Me.Label2.TabIndex = 60
		Me.Label2.Text = "Phòng ban:"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtUserName
		'
		Me.txtUserName.Location = New System.Drawing.Point(139, 37)
		Me.txtUserName.Name = "txtUserName"
		Me.txtUserName.Size = New System.Drawing.Size(93, 23)
		Me.txtUserName.TabIndex = 59
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Font = New System.Drawing.Font("Arial", 10.0!)
		Me.Label1.Location = New System.Drawing.Point(14, 39)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(119, 18)
		Me.Label1.TabIndex = 58
		Me.Label1.Text = "Tên đăng nhập:"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtHo_ten
		'
		Me.txtHo_ten.Location = New System.Drawing.Point(317, 37)
		Me.txtHo_ten.Name = "txtHo_ten"
		Me.txtHo_ten.Size = New System.Drawing.Size(165, 23)
		Me.txtHo_ten.TabIndex = 57
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Font = New System.Drawing.Font("Arial", 10.0!)
		Me.Label3.Location = New System.Drawing.Point(240, 39)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(70, 18)
		Me.Label3.TabIndex = 56
		Me.Label3.Text = "Họ tên:"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtSo_nguoi_dung
		'
		Me.txtSo_nguoi_dung.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtSo_nguoi_dung.BackColor = System.Drawing.Color.Transparent
		Me.txtSo_nguoi_dung.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
		Me.txtSo_nguoi_dung.ForeColor = System.Drawing.Color.Maroon
		Me.txtSo_nguoi_dung.Location = New System.Drawing.Point(931, 39)
		Me.txtSo_nguoi_dung.Name = "txtSo_nguoi_dung"
		Me.txtSo_nguoi_dung.Size = New System.Drawing.Size(34, 18)
		Me.txtSo_nguoi_dung.TabIndex = 63
		Me.txtSo_nguoi_dung.Text = "0"
		Me.txtSo_nguoi_dung.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblTong_so
		'
		Me.lblTong_so.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblTong_so.BackColor = System.Drawing.Color.Transparent
		Me.lblTong_so.Font = New System.Drawing.Font("Arial", 10.0!)
		Me.lblTong_so.Location = New System.Drawing.Point(767, 39)
		Me.lblTong_so.Name = "lblTong_so"
		Me.lblTong_so.Size = New System.Drawing.Size(163, 18)
		Me.lblTong_so.TabIndex = 62
		Me.lblTong_so.Text = "Tổng số người dùng:"
		Me.lblTong_so.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'cmbPhong_ban
		'
		Me.cmbPhong_ban.DropDownWidth = 250
		Me.cmbPhong_ban.FormattingEnabled = True
		Me.cmbPhong_ban.Items.AddRange(New Object() {"Nghỉ hưu", "Nghỉ việc", "Nghỉ thai sản", "Nghỉ việc tạm thời", "Thuyên chuyển", "Lên lương"})
		Me.cmbPhong_ban.Location = New System.Drawing.Point(589, 36)
		Me.cmbPhong_ban.Name = "cmbPhong_ban"
		Me.cmbPhong_ban.Size = New System.Drawing.Size(190, 24)
		Me.cmbPhong_ban.TabIndex = 356
		'
		'grdViewUser
		'
		Me.grdViewUser.AllowUserToAddRows = False
		Me.grdViewUser.AllowUserToDeleteRows = False
		Me.grdViewUser.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.grdViewUser.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
		Me.grdViewUser.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.grdViewUser.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.grdViewUser.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ho_ten, Me.Ma_can_bo, Me.Ten_phong_ban, Me.UserName, Me.PassWord})
		Me.grdViewUser.Location = New System.Drawing.Point(0, 66)
		Me.grdViewUser.Name = "grdViewUser"
		Me.grdViewUser.RowHeadersWidth = 25
		Me.grdViewUser.Size = New System.Drawing.Size(967, 509)
		Me.grdViewUser.TabIndex = 357
		'
		'Ho_ten
		'
		Me.Ho_ten.DataPropertyName = "Ho_ten"
		Me.Ho_ten.HeaderText = "Họ và tên"
		Me.Ho_ten.Name = "Ho_ten"
		Me.Ho_ten.ReadOnly = True
		'
		'Ma_can_bo
		'
		Me.Ma_can_bo.DataPropertyName = "Ma_can_bo"
		Me.Ma_can_bo.HeaderText = "Mã cán bộ"
		Me.Ma_can_bo.Name = "Ma_can_bo"
		Me.Ma_can_bo.ReadOnly = True
		'
		'Ten_phong_ban
		'
		Me.Ten_phong_ban.DataPropertyName = "Ten_phong_ban"
		Me.Ten_phong_ban.HeaderText = "Phòng ban"
		Me.Ten_phong_ban.Name = "Ten_phong_ban"
		Me.Ten_phong_ban.ReadOnly = True
		'
		'UserName
		'
		Me.UserName.DataPropertyName = "UserName"
		Me.UserName.HeaderText = "Tên đăng nhập"
		Me.UserName.Name = "UserName"
		'
		'PassWord
		'
		Me.PassWord.DataPropertyName = "PassWord"
		Me.PassWord.HeaderText = "Mật khẩu"
		Me.PassWord.Name = "PassWord"
		'
		'frmCanBoListUser
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(965, 554)
		Me.Controls.Add(Me.grdViewUser)
		Me.Controls.Add(Me.cmbPhong_ban)
		Me.Controls.Add(Me.txtSo_nguoi_dung)
		Me.Controls.Add(Me.lblTong_so)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.txtUserName)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.txtHo_ten)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.ToolStrip1)
		Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Name = "frmCanBoListUser"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Cấp quyền đăng nhập cho cán bộ"
		Me.ToolStrip1.ResumeLayout(False)
		Me.ToolStrip1.PerformLayout()
		CType(Me.grdViewUser, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
	Public WithEvents cmdLuu As System.Windows.Forms.ToolStripButton
	Friend WithEvents cmdCreateTenDangNhap As System.Windows.Forms.ToolStripButton
	Public WithEvents cmdCreateMatKhau As System.Windows.Forms.ToolStripButton
	Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
	Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents txtUserName As System.Windows.Forms.TextBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents txtHo_ten As System.Windows.Forms.TextBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents txtSo_nguoi_dung As System.Windows.Forms.Label
	Friend WithEvents lblTong_so As System.Windows.Forms.Label
	Friend WithEvents cmbPhong_ban As System.Windows.Forms.ComboBox
	Friend WithEvents grdViewUser As System.Windows.Forms.DataGridView
	Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Ma_can_bo As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Ten_phong_ban As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents UserName As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents PassWord As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMoodleUserSinhVien
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMoodleUserSinhVien))
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdCreateUserMoodle = New System.Windows.Forms.ToolStripButton()
        Me.cmdDeleteUserMoodle = New System.Windows.Forms.ToolStripButton()
        Me.cmdImportData = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdAddLop = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdImportSinhVien = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExportExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.tabSinhVien = New System.Windows.Forms.TabControl()
        Me.SinhVien = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtKy_hieu_tai_khoan = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMa_sv = New System.Windows.Forms.TextBox()
        Me.txtSo_sv = New System.Windows.Forms.Label()
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.grdViewDanhSachSinhVien = New System.Windows.Forms.DataGridView()
        Me.lblTong_so = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.UserMoodle = New System.Windows.Forms.TabPage()
        Me.txtUser = New System.Windows.Forms.TextBox()
        Me.lblUsers = New System.Windows.Forms.Label()
        Me.chkAll1 = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.grdViewUserMoodle = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.username = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lastname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.firstname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fullname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.department = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trvLop = New UniSystem.TreeViewLop()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Email = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Mat_khau = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreateUserResult = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1.SuspendLayout()
        Me.tabSinhVien.SuspendLayout()
        Me.SinhVien.SuspendLayout()
        CType(Me.grdViewDanhSachSinhVien, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UserMoodle.SuspendLayout()
        CType(Me.grdViewUserMoodle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdCreateUserMoodle, Me.cmdDeleteUserMoodle, Me.cmdImportData, Me.cmdExportExcel, Me.cmdClose})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdCreateUserMoodle
        '
        resources.ApplyResources(Me.cmdCreateUserMoodle, "cmdCreateUserMoodle")
        Me.cmdCreateUserMoodle.Image = My.Resources.Resources.Add
        Me.cmdCreateUserMoodle.Name = "cmdCreateUserMoodle"
        '
        'cmdDeleteUserMoodle
        '
        resources.ApplyResources(Me.cmdDeleteUserMoodle, "cmdDeleteUserMoodle")
        Me.cmdDeleteUserMoodle.Image = My.Resources.Resources.Delete
        Me.cmdDeleteUserMoodle.Name = "cmdDeleteUserMoodle"
        '
        'cmdImportData
        '
        Me.cmdImportData.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAddLop, Me.cmdImportSinhVien})
        Me.cmdImportData.Image = My.Resources.Resources.Import
        resources.ApplyResources(Me.cmdImportData, "cmdImportData")
        Me.cmdImportData.Name = "cmdImportData"
        '
        'cmdAddLop
        '
        Me.cmdAddLop.Image = My.Resources.Resources.Add
        Me.cmdAddLop.Name = "cmdAddLop"
        resources.ApplyResources(Me.cmdAddLop, "cmdAddLop")
        '
        'cmdImportSinhVien
        '
        Me.cmdImportSinhVien.Image = My.Resources.Resources.Import
        Me.cmdImportSinhVien.Name = "cmdImportSinhVien"
        resources.ApplyResources(Me.cmdImportSinhVien, "cmdImportSinhVien")
        '
        'cmdExportExcel
        '
        Me.cmdExportExcel.Image = My.Resources.Resources.Excel
        resources.ApplyResources(Me.cmdExportExcel, "cmdExportExcel")
        Me.cmdExportExcel.Name = "cmdExportExcel"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'tabSinhVien
        '
        resources.ApplyResources(Me.tabSinhVien, "tabSinhVien")
        Me.tabSinhVien.Controls.Add(Me.SinhVien)
        Me.tabSinhVien.Controls.Add(Me.UserMoodle)
        Me.tabSinhVien.Name = "tabSinhVien"
        Me.tabSinhVien.SelectedIndex = 0
        '
        'SinhVien
        '
        Me.SinhVien.Controls.Add(Me.Label4)
        Me.SinhVien.Controls.Add(Me.txtKy_hieu_tai_khoan)
        Me.SinhVien.Controls.Add(Me.Label3)
        Me.SinhVien.Controls.Add(Me.Label2)
        Me.SinhVien.Controls.Add(Me.txtMa_sv)
        Me.SinhVien.Controls.Add(Me.txtSo_sv)
        Me.SinhVien.Controls.Add(Me.chkAll)
        Me.SinhVien.Controls.Add(Me.grdViewDanhSachSinhVien)
        Me.SinhVien.Controls.Add(Me.lblTong_so)
        Me.SinhVien.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.SinhVien, "SinhVien")
        Me.SinhVien.Name = "SinhVien"
        Me.SinhVien.UseVisualStyleBackColor = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'txtKy_hieu_tai_khoan
        '
        resources.ApplyResources(Me.txtKy_hieu_tai_khoan, "txtKy_hieu_tai_khoan")
        Me.txtKy_hieu_tai_khoan.Name = "txtKy_hieu_tai_khoan"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Name = "Label2"
        '
        'txtMa_sv
        '
        resources.ApplyResources(Me.txtMa_sv, "txtMa_sv")
        Me.txtMa_sv.Name = "txtMa_sv"
        '
        'txtSo_sv
        '
        resources.ApplyResources(Me.txtSo_sv, "txtSo_sv")
        Me.txtSo_sv.BackColor = System.Drawing.Color.Transparent
        Me.txtSo_sv.ForeColor = System.Drawing.Color.Maroon
        Me.txtSo_sv.Name = "txtSo_sv"
        '
        'chkAll
        '
        resources.ApplyResources(Me.chkAll, "chkAll")
        Me.chkAll.BackColor = System.Drawing.Color.Transparent
        Me.chkAll.Name = "chkAll"
        Me.chkAll.UseVisualStyleBackColor = False
        '
        'grdViewDanhSachSinhVien
        '
        Me.grdViewDanhSachSinhVien.AllowUserToAddRows = False
        Me.grdViewDanhSachSinhVien.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewDanhSachSinhVien, "grdViewDanhSachSinhVien")
        Me.grdViewDanhSachSinhVien.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDanhSachSinhVien.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle24.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDanhSachSinhVien.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle24
        Me.grdViewDanhSachSinhVien.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh, Me.Email, Me.Mat_khau, Me.CreateUserResult})
        Me.grdViewDanhSachSinhVien.Name = "grdViewDanhSachSinhVien"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDanhSachSinhVien.RowHeadersDefaultCellStyle = DataGridViewCellStyle25
        '
        'lblTong_so
        '
        resources.ApplyResources(Me.lblTong_so, "lblTong_so")
        Me.lblTong_so.BackColor = System.Drawing.Color.Transparent
        Me.lblTong_so.Name = "lblTong_so"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'UserMoodle
        '
        Me.UserMoodle.Controls.Add(Me.txtUser)
        Me.UserMoodle.Controls.Add(Me.lblUsers)
        Me.UserMoodle.Controls.Add(Me.chkAll1)
        Me.UserMoodle.Controls.Add(Me.Label6)
        Me.UserMoodle.Controls.Add(Me.Label7)
        Me.UserMoodle.Controls.Add(Me.grdViewUserMoodle)
        resources.ApplyResources(Me.UserMoodle, "UserMoodle")
        Me.UserMoodle.Name = "UserMoodle"
        Me.UserMoodle.UseVisualStyleBackColor = True
        '
        'txtUser
        '
        resources.ApplyResources(Me.txtUser, "txtUser")
        Me.txtUser.Name = "txtUser"
        '
        'lblUsers
        '
        resources.ApplyResources(Me.lblUsers, "lblUsers")
        Me.lblUsers.BackColor = System.Drawing.Color.Transparent
        Me.lblUsers.ForeColor = System.Drawing.Color.Maroon
        Me.lblUsers.Name = "lblUsers"
        '
        'chkAll1
        '
        resources.ApplyResources(Me.chkAll1, "chkAll1")
        Me.chkAll1.BackColor = System.Drawing.Color.Transparent
        Me.chkAll1.Name = "chkAll1"
        Me.chkAll1.UseVisualStyleBackColor = False
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Name = "Label7"
        '
        'grdViewUserMoodle
        '
        Me.grdViewUserMoodle.AllowUserToAddRows = False
        Me.grdViewUserMoodle.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewUserMoodle, "grdViewUserMoodle")
        Me.grdViewUserMoodle.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewUserMoodle.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle26.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewUserMoodle.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle26
        Me.grdViewUserMoodle.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.username, Me.lastname, Me.firstname, Me.fullname, Me.DataGridViewTextBoxColumn4, Me.department})
        Me.grdViewUserMoodle.Name = "grdViewUserMoodle"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle28.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle28.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewUserMoodle.RowHeadersDefaultCellStyle = DataGridViewCellStyle28
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.DataPropertyName = "Chon"
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn1, "DataGridViewCheckBoxColumn1")
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        '
        'username
        '
        Me.username.DataPropertyName = "username"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.username.DefaultCellStyle = DataGridViewCellStyle27
        resources.ApplyResources(Me.username, "username")
        Me.username.Name = "username"
        Me.username.ReadOnly = True
        '
        'lastname
        '
        Me.lastname.DataPropertyName = "lastname"
        resources.ApplyResources(Me.lastname, "lastname")
        Me.lastname.Name = "lastname"
        Me.lastname.ReadOnly = True
        '
        'firstname
        '
        Me.firstname.DataPropertyName = "firstname"
        resources.ApplyResources(Me.firstname, "firstname")
        Me.firstname.Name = "firstname"
        Me.firstname.ReadOnly = True
        '
        'fullname
        '
        Me.fullname.DataPropertyName = "fullname"
        resources.ApplyResources(Me.fullname, "fullname")
        Me.fullname.Name = "fullname"
        Me.fullname.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "email"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'department
        '
        Me.department.DataPropertyName = "department"
        resources.ApplyResources(Me.department, "department")
        Me.department.Name = "department"
        Me.department.ReadOnly = True
        '
        'trvLop
        '
        resources.ApplyResources(Me.trvLop, "trvLop")
        Me.trvLop.BackColor = System.Drawing.Color.Transparent
        Me.trvLop.dtLop = Nothing
        Me.trvLop.Name = "trvLop"
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        resources.ApplyResources(Me.Chon, "Chon")
        Me.Chon.Name = "Chon"
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.Ma_sv, "Ma_sv")
        Me.Ma_sv.Name = "Ma_sv"
        Me.Ma_sv.ReadOnly = True
        '
        'Ho_ten
        '
        Me.Ho_ten.DataPropertyName = "Ho_ten"
        resources.ApplyResources(Me.Ho_ten, "Ho_ten")
        Me.Ho_ten.Name = "Ho_ten"
        Me.Ho_ten.ReadOnly = True
        '
        'Ngay_sinh
        '
        Me.Ngay_sinh.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.Format = "dd/MM/yyyy"
        DataGridViewCellStyle21.NullValue = "   "
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle21
        resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.ReadOnly = True
        '
        'Email
        '
        Me.Email.DataPropertyName = "Email"
        resources.ApplyResources(Me.Email, "Email")
        Me.Email.Name = "Email"
        Me.Email.ReadOnly = True
        '
        'Mat_khau
        '
        Me.Mat_khau.DataPropertyName = "Mat_khau"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Mat_khau.DefaultCellStyle = DataGridViewCellStyle22
        resources.ApplyResources(Me.Mat_khau, "Mat_khau")
        Me.Mat_khau.Name = "Mat_khau"
        Me.Mat_khau.ReadOnly = True
        '
        'CreateUserResult
        '
        Me.CreateUserResult.DataPropertyName = "CreateUserResult"
        resources.ApplyResources(Me.CreateUserResult, "CreateUserResult")
        Me.CreateUserResult.Name = "CreateUserResult"
        Me.CreateUserResult.ReadOnly = True
        '
        'frmMoodleUserSinhVien
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.tabSinhVien)
        Me.Controls.Add(Me.trvLop)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmMoodleUserSinhVien"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.tabSinhVien.ResumeLayout(False)
        Me.SinhVien.ResumeLayout(False)
        Me.SinhVien.PerformLayout()
        CType(Me.grdViewDanhSachSinhVien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UserMoodle.ResumeLayout(False)
        Me.UserMoodle.PerformLayout()
        CType(Me.grdViewUserMoodle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents trvLop As UniSystem.TreeViewLop
    Friend WithEvents cmdExportExcel As System.Windows.Forms.ToolStripButton
    Public WithEvents cmdCreateUserMoodle As System.Windows.Forms.ToolStripButton
    Friend WithEvents tabSinhVien As System.Windows.Forms.TabControl
    Friend WithEvents SinhVien As System.Windows.Forms.TabPage
    Friend WithEvents UserMoodle As System.Windows.Forms.TabPage
    Friend WithEvents txtMa_sv As System.Windows.Forms.TextBox
    Friend WithEvents txtSo_sv As System.Windows.Forms.Label
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents grdViewDanhSachSinhVien As System.Windows.Forms.DataGridView
    Friend WithEvents lblTong_so As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtKy_hieu_tai_khoan As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents grdViewUserMoodle As System.Windows.Forms.DataGridView
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents lblUsers As System.Windows.Forms.Label
    Friend WithEvents chkAll1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents cmdDeleteUserMoodle As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents username As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lastname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents firstname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fullname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents department As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdImportData As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdAddLop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdImportSinhVien As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Email As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mat_khau As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreateUserResult As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

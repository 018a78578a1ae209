<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMoodleUserGiangVien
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMoodleUserGiangVien))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdCreateUserMoodle = New System.Windows.Forms.ToolStripButton()
        Me.cmdDeleteUserMoodle = New System.Windows.Forms.ToolStripButton()
        Me.cmdImportExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdExportExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.tabSinhVien = New System.Windows.Forms.TabControl()
        Me.GiangVien = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtHo_ten = New System.Windows.Forms.TextBox()
        Me.lblSo_gv = New System.Windows.Forms.Label()
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.grdViewDanhSachGiangVien = New System.Windows.Forms.DataGridView()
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
        Me.cmbKhoa = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Ma_cb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_dang_nhap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Email = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Mat_khau = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreateUserResult = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1.SuspendLayout()
        Me.tabSinhVien.SuspendLayout()
        Me.GiangVien.SuspendLayout()
        CType(Me.grdViewDanhSachGiangVien, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UserMoodle.SuspendLayout()
        CType(Me.grdViewUserMoodle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdCreateUserMoodle, Me.cmdDeleteUserMoodle, Me.cmdImportExcel, Me.cmdExportExcel, Me.cmdClose})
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
        'cmdImportExcel
        '
        Me.cmdImportExcel.Image = My.Resources.Resources.Import
        resources.ApplyResources(Me.cmdImportExcel, "cmdImportExcel")
        Me.cmdImportExcel.Name = "cmdImportExcel"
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
        Me.tabSinhVien.Controls.Add(Me.GiangVien)
        Me.tabSinhVien.Controls.Add(Me.UserMoodle)
        Me.tabSinhVien.Name = "tabSinhVien"
        Me.tabSinhVien.SelectedIndex = 0
        '
        'GiangVien
        '
        Me.GiangVien.Controls.Add(Me.Label2)
        Me.GiangVien.Controls.Add(Me.txtHo_ten)
        Me.GiangVien.Controls.Add(Me.lblSo_gv)
        Me.GiangVien.Controls.Add(Me.chkAll)
        Me.GiangVien.Controls.Add(Me.grdViewDanhSachGiangVien)
        Me.GiangVien.Controls.Add(Me.lblTong_so)
        Me.GiangVien.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GiangVien, "GiangVien")
        Me.GiangVien.Name = "GiangVien"
        Me.GiangVien.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Name = "Label2"
        '
        'txtHo_ten
        '
        resources.ApplyResources(Me.txtHo_ten, "txtHo_ten")
        Me.txtHo_ten.Name = "txtHo_ten"
        '
        'lblSo_gv
        '
        resources.ApplyResources(Me.lblSo_gv, "lblSo_gv")
        Me.lblSo_gv.BackColor = System.Drawing.Color.Transparent
        Me.lblSo_gv.ForeColor = System.Drawing.Color.Maroon
        Me.lblSo_gv.Name = "lblSo_gv"
        '
        'chkAll
        '
        resources.ApplyResources(Me.chkAll, "chkAll")
        Me.chkAll.BackColor = System.Drawing.Color.Transparent
        Me.chkAll.Name = "chkAll"
        Me.chkAll.UseVisualStyleBackColor = False
        '
        'grdViewDanhSachGiangVien
        '
        Me.grdViewDanhSachGiangVien.AllowUserToAddRows = False
        Me.grdViewDanhSachGiangVien.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewDanhSachGiangVien, "grdViewDanhSachGiangVien")
        Me.grdViewDanhSachGiangVien.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDanhSachGiangVien.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDanhSachGiangVien.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.grdViewDanhSachGiangVien.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ma_cb, Me.Ten_dang_nhap, Me.Ho_ten, Me.Ngay_sinh, Me.Email, Me.Mat_khau, Me.CreateUserResult})
        Me.grdViewDanhSachGiangVien.Name = "grdViewDanhSachGiangVien"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDanhSachGiangVien.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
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
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewUserMoodle.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.grdViewUserMoodle.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.username, Me.lastname, Me.firstname, Me.fullname, Me.DataGridViewTextBoxColumn4, Me.department})
        Me.grdViewUserMoodle.Name = "grdViewUserMoodle"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewUserMoodle.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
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
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.username.DefaultCellStyle = DataGridViewCellStyle11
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
        'cmbKhoa
        '
        Me.cmbKhoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbKhoa, "cmbKhoa")
        Me.cmbKhoa.Name = "cmbKhoa"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        resources.ApplyResources(Me.Chon, "Chon")
        Me.Chon.Name = "Chon"
        '
        'Ma_cb
        '
        Me.Ma_cb.DataPropertyName = "Ma_cb"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_cb.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Ma_cb, "Ma_cb")
        Me.Ma_cb.Name = "Ma_cb"
        Me.Ma_cb.ReadOnly = True
        '
        'Ten_dang_nhap
        '
        Me.Ten_dang_nhap.DataPropertyName = "Ten_dang_nhap"
        resources.ApplyResources(Me.Ten_dang_nhap, "Ten_dang_nhap")
        Me.Ten_dang_nhap.Name = "Ten_dang_nhap"
        Me.Ten_dang_nhap.ReadOnly = True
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
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Format = "dd/MM/yyyy"
        DataGridViewCellStyle4.NullValue = "   "
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle4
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
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Mat_khau.DefaultCellStyle = DataGridViewCellStyle5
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
        'frmMoodleUserGiangVien
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cmbKhoa)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tabSinhVien)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmMoodleUserGiangVien"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.tabSinhVien.ResumeLayout(False)
        Me.GiangVien.ResumeLayout(False)
        Me.GiangVien.PerformLayout()
        CType(Me.grdViewDanhSachGiangVien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UserMoodle.ResumeLayout(False)
        Me.UserMoodle.PerformLayout()
        CType(Me.grdViewUserMoodle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExportExcel As System.Windows.Forms.ToolStripButton
    Public WithEvents cmdCreateUserMoodle As System.Windows.Forms.ToolStripButton
    Friend WithEvents tabSinhVien As System.Windows.Forms.TabControl
    Friend WithEvents GiangVien As System.Windows.Forms.TabPage
    Friend WithEvents UserMoodle As System.Windows.Forms.TabPage
    Friend WithEvents txtHo_ten As System.Windows.Forms.TextBox
    Friend WithEvents lblSo_gv As System.Windows.Forms.Label
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents grdViewDanhSachGiangVien As System.Windows.Forms.DataGridView
    Friend WithEvents lblTong_so As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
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
    Friend WithEvents cmbKhoa As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdImportExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ma_cb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_dang_nhap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Email As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mat_khau As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreateUserResult As System.Windows.Forms.DataGridViewTextBoxColumn

End Class

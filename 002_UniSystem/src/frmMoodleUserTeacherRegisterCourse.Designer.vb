<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMoodleUserTeacherRegisterCourse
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMoodleUserTeacherRegisterCourse))
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdRegisterCourse = New System.Windows.Forms.ToolStripButton()
        Me.cmdRemoveCourse = New System.Windows.Forms.ToolStripButton()
        Me.cmdExportExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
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
        Me.cmbCategories = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbCourses = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbKhoa = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grdViewUserMoodle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdRegisterCourse, Me.cmdRemoveCourse, Me.cmdExportExcel, Me.cmdClose})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdRegisterCourse
        '
        resources.ApplyResources(Me.cmdRegisterCourse, "cmdRegisterCourse")
        Me.cmdRegisterCourse.Image = My.Resources.Resources.Add
        Me.cmdRegisterCourse.Name = "cmdRegisterCourse"
        '
        'cmdRemoveCourse
        '
        resources.ApplyResources(Me.cmdRemoveCourse, "cmdRemoveCourse")
        Me.cmdRemoveCourse.Image = My.Resources.Resources.Delete
        Me.cmdRemoveCourse.Name = "cmdRemoveCourse"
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
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewUserMoodle.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.grdViewUserMoodle.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.username, Me.lastname, Me.firstname, Me.fullname, Me.DataGridViewTextBoxColumn4, Me.department})
        Me.grdViewUserMoodle.Name = "grdViewUserMoodle"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewUserMoodle.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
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
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.username.DefaultCellStyle = DataGridViewCellStyle13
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
        'cmbCategories
        '
        Me.cmbCategories.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbCategories, "cmbCategories")
        Me.cmbCategories.Name = "cmbCategories"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'cmbCourses
        '
        resources.ApplyResources(Me.cmbCourses, "cmbCourses")
        Me.cmbCourses.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCourses.Name = "cmbCourses"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cmbKhoa
        '
        Me.cmbKhoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbKhoa, "cmbKhoa")
        Me.cmbKhoa.Name = "cmbKhoa"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'frmMoodleUserTeacherRegisterCourse
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cmbKhoa)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbCourses)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbCategories)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.grdViewUserMoodle)
        Me.Controls.Add(Me.txtUser)
        Me.Controls.Add(Me.lblUsers)
        Me.Controls.Add(Me.chkAll1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label7)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmMoodleUserTeacherRegisterCourse"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grdViewUserMoodle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExportExcel As System.Windows.Forms.ToolStripButton
    Public WithEvents cmdRegisterCourse As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents lblUsers As System.Windows.Forms.Label
    Friend WithEvents chkAll1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents cmdRemoveCourse As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdViewUserMoodle As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents username As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lastname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents firstname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fullname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents department As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmbCategories As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbCourses As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbKhoa As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class

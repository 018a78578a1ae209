<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGiaoVien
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGiaoVien))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.cmbChucDanh = New System.Windows.Forms.ComboBox
        Me.cmbChucVu = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbKhoa = New System.Windows.Forms.ComboBox
        Me.txtMaCanBo = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtHoTen = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbHocHam = New System.Windows.Forms.ComboBox
        Me.cmbHocVi = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.rdbNam = New System.Windows.Forms.RadioButton
        Me.rdbNu = New System.Windows.Forms.RadioButton
        Me.dtpNgaySinh = New System.Windows.Forms.DateTimePicker
        Me.cmbBoMon = New System.Windows.Forms.ComboBox
        Me.lblBoMon = New System.Windows.Forms.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.chkNot_active = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtSo_dien_thoai = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtDia_chi_lien_he = New System.Windows.Forms.TextBox
        Me.chkCo_huu = New System.Windows.Forms.CheckBox
        Me.chkKiem_giang = New System.Windows.Forms.CheckBox
        Me.chkThinh_giang = New System.Windows.Forms.CheckBox
        Me.ToolStrip1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdClose})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdAdd
        '
        resources.ApplyResources(Me.cmdAdd, "cmdAdd")
        Me.cmdAdd.Image = My.Resources.Resources.Save
        Me.cmdAdd.Name = "cmdAdd"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'cmbChucDanh
        '
        Me.cmbChucDanh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbChucDanh, "cmbChucDanh")
        Me.cmbChucDanh.Name = "cmbChucDanh"
        '
        'cmbChucVu
        '
        Me.cmbChucVu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbChucVu, "cmbChucVu")
        Me.cmbChucVu.Name = "cmbChucVu"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'cmbKhoa
        '
        Me.cmbKhoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbKhoa, "cmbKhoa")
        Me.cmbKhoa.Name = "cmbKhoa"
        '
        'txtMaCanBo
        '
        Me.txtMaCanBo.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtMaCanBo, "txtMaCanBo")
        Me.txtMaCanBo.Name = "txtMaCanBo"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txtHoTen
        '
        Me.txtHoTen.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtHoTen, "txtHoTen")
        Me.txtHoTen.Name = "txtHoTen"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'cmbHocHam
        '
        Me.cmbHocHam.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbHocHam, "cmbHocHam")
        Me.cmbHocHam.Name = "cmbHocHam"
        '
        'cmbHocVi
        '
        Me.cmbHocVi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbHocVi, "cmbHocVi")
        Me.cmbHocVi.Name = "cmbHocVi"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'rdbNam
        '
        resources.ApplyResources(Me.rdbNam, "rdbNam")
        Me.rdbNam.Name = "rdbNam"
        Me.rdbNam.TabStop = True
        Me.rdbNam.UseVisualStyleBackColor = True
        '
        'rdbNu
        '
        resources.ApplyResources(Me.rdbNu, "rdbNu")
        Me.rdbNu.Name = "rdbNu"
        Me.rdbNu.TabStop = True
        Me.rdbNu.UseVisualStyleBackColor = True
        '
        'dtpNgaySinh
        '
        Me.dtpNgaySinh.Checked = False
        resources.ApplyResources(Me.dtpNgaySinh, "dtpNgaySinh")
        Me.dtpNgaySinh.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpNgaySinh.Name = "dtpNgaySinh"
        Me.dtpNgaySinh.ShowCheckBox = True
        '
        'cmbBoMon
        '
        Me.cmbBoMon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbBoMon, "cmbBoMon")
        Me.cmbBoMon.Name = "cmbBoMon"
        '
        'lblBoMon
        '
        resources.ApplyResources(Me.lblBoMon, "lblBoMon")
        Me.lblBoMon.Name = "lblBoMon"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'chkNot_active
        '
        resources.ApplyResources(Me.chkNot_active, "chkNot_active")
        Me.chkNot_active.Name = "chkNot_active"
        Me.chkNot_active.UseVisualStyleBackColor = True
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'txtSo_dien_thoai
        '
        Me.txtSo_dien_thoai.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtSo_dien_thoai, "txtSo_dien_thoai")
        Me.txtSo_dien_thoai.Name = "txtSo_dien_thoai"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtEmail, "txtEmail")
        Me.txtEmail.Name = "txtEmail"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'txtDia_chi_lien_he
        '
        Me.txtDia_chi_lien_he.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtDia_chi_lien_he, "txtDia_chi_lien_he")
        Me.txtDia_chi_lien_he.Name = "txtDia_chi_lien_he"
        '
        'chkCo_huu
        '
        resources.ApplyResources(Me.chkCo_huu, "chkCo_huu")
        Me.chkCo_huu.Name = "chkCo_huu"
        Me.chkCo_huu.UseVisualStyleBackColor = True
        '
        'chkKiem_giang
        '
        resources.ApplyResources(Me.chkKiem_giang, "chkKiem_giang")
        Me.chkKiem_giang.Name = "chkKiem_giang"
        Me.chkKiem_giang.UseVisualStyleBackColor = True
        '
        'chkThinh_giang
        '
        resources.ApplyResources(Me.chkThinh_giang, "chkThinh_giang")
        Me.chkThinh_giang.Name = "chkThinh_giang"
        Me.chkThinh_giang.UseVisualStyleBackColor = True
        '
        'frmGiaoVien
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.chkThinh_giang)
        Me.Controls.Add(Me.chkKiem_giang)
        Me.Controls.Add(Me.chkCo_huu)
        Me.Controls.Add(Me.chkNot_active)
        Me.Controls.Add(Me.cmbBoMon)
        Me.Controls.Add(Me.lblBoMon)
        Me.Controls.Add(Me.dtpNgaySinh)
        Me.Controls.Add(Me.rdbNu)
        Me.Controls.Add(Me.rdbNam)
        Me.Controls.Add(Me.cmbHocHam)
        Me.Controls.Add(Me.cmbHocVi)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.cmbChucDanh)
        Me.Controls.Add(Me.cmbChucVu)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbKhoa)
        Me.Controls.Add(Me.txtMaCanBo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtDia_chi_lien_he)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtSo_dien_thoai)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtHoTen)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frmGiaoVien"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Public WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbChucDanh As System.Windows.Forms.ComboBox
    Friend WithEvents cmbChucVu As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbKhoa As System.Windows.Forms.ComboBox
    Friend WithEvents txtMaCanBo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtHoTen As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbHocHam As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHocVi As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents rdbNam As System.Windows.Forms.RadioButton
    Friend WithEvents rdbNu As System.Windows.Forms.RadioButton
    Friend WithEvents dtpNgaySinh As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbBoMon As System.Windows.Forms.ComboBox
    Friend WithEvents lblBoMon As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents chkNot_active As System.Windows.Forms.CheckBox
    Friend WithEvents txtDia_chi_lien_he As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtSo_dien_thoai As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkThinh_giang As System.Windows.Forms.CheckBox
    Friend WithEvents chkKiem_giang As System.Windows.Forms.CheckBox
    Friend WithEvents chkCo_huu As System.Windows.Forms.CheckBox
End Class

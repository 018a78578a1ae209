<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUsersList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUsersList))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton
        Me.cmdGan_quyen = New System.Windows.Forms.ToolStripButton
        Me.cmdXem_chuc_nang = New System.Windows.Forms.ToolStripButton
        Me.cmdGan_lop = New System.Windows.Forms.ToolStripButton
        Me.cmdCoVan = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.grdViewVaiTro = New System.Windows.Forms.DataGridView
        Me.UserName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ma_can_bo_user = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FullName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Email = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_phong = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_nhom = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Active = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.txtHo_ten = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtUserName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtPhongban = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtSo_nguoi_dung = New System.Windows.Forms.Label
        Me.lblTong_so = New System.Windows.Forms.Label
        Me.cmdChangePassWord = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdViewVaiTro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdEdit, Me.cmdDelete, Me.cmdGan_quyen, Me.cmdChangePassWord, Me.cmdXem_chuc_nang, Me.cmdGan_lop, Me.cmdCoVan, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdAdd
        '
        resources.ApplyResources(Me.cmdAdd, "cmdAdd")
        Me.cmdAdd.Name = "cmdAdd"
        '
        'cmdEdit
        '
        Me.cmdEdit.Image = My.Resources.Resources.Edit
        resources.ApplyResources(Me.cmdEdit, "cmdEdit")
        Me.cmdEdit.Name = "cmdEdit"
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = My.Resources.Resources.Delete
        resources.ApplyResources(Me.cmdDelete, "cmdDelete")
        Me.cmdDelete.Name = "cmdDelete"
        '
        'cmdGan_quyen
        '
        Me.cmdGan_quyen.Image = My.Resources.Resources.Add
        resources.ApplyResources(Me.cmdGan_quyen, "cmdGan_quyen")
        Me.cmdGan_quyen.Name = "cmdGan_quyen"
        '
        'cmdXem_chuc_nang
        '
        Me.cmdXem_chuc_nang.Image = My.Resources.Resources.user_function_list
        resources.ApplyResources(Me.cmdXem_chuc_nang, "cmdXem_chuc_nang")
        Me.cmdXem_chuc_nang.Name = "cmdXem_chuc_nang"
        '
        'cmdGan_lop
        '
        Me.cmdGan_lop.Image = My.Resources.Resources.ChuyenLop
        resources.ApplyResources(Me.cmdGan_lop, "cmdGan_lop")
        Me.cmdGan_lop.Name = "cmdGan_lop"
        '
        'cmdCoVan
        '
        Me.cmdCoVan.Image = My.Resources.Resources.User
        resources.ApplyResources(Me.cmdCoVan, "cmdCoVan")
        Me.cmdCoVan.Name = "cmdCoVan"
        '
        'cmdClose
        '
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'grdViewVaiTro
        '
        Me.grdViewVaiTro.AllowUserToAddRows = False
        Me.grdViewVaiTro.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewVaiTro, "grdViewVaiTro")
        Me.grdViewVaiTro.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewVaiTro.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewVaiTro.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.UserName, Me.Ma_can_bo_user, Me.FullName, Me.Email, Me.Ten_phong, Me.Ten_nhom, Me.Active})
        Me.grdViewVaiTro.Name = "grdViewVaiTro"
        Me.grdViewVaiTro.ReadOnly = True
        '
        'UserName
        '
        Me.UserName.DataPropertyName = "UserName"
        Me.UserName.FillWeight = 10.91065!
        resources.ApplyResources(Me.UserName, "UserName")
        Me.UserName.Name = "UserName"
        Me.UserName.ReadOnly = True
        '
        'Ma_can_bo_user
        '
        Me.Ma_can_bo_user.DataPropertyName = "Ma_can_bo_user"
        Me.Ma_can_bo_user.FillWeight = 20.0!
        resources.ApplyResources(Me.Ma_can_bo_user, "Ma_can_bo_user")
        Me.Ma_can_bo_user.Name = "Ma_can_bo_user"
        Me.Ma_can_bo_user.ReadOnly = True
        '
        'FullName
        '
        Me.FullName.DataPropertyName = "FullName"
        Me.FullName.FillWeight = 10.91065!
        resources.ApplyResources(Me.FullName, "FullName")
        Me.FullName.Name = "FullName"
        Me.FullName.ReadOnly = True
        '
        'Email
        '
        Me.Email.DataPropertyName = "Email"
        resources.ApplyResources(Me.Email, "Email")
        Me.Email.Name = "Email"
        Me.Email.ReadOnly = True
        '
        'Ten_phong
        '
        Me.Ten_phong.DataPropertyName = "Phong_ban"
        Me.Ten_phong.FillWeight = 10.91065!
        resources.ApplyResources(Me.Ten_phong, "Ten_phong")
        Me.Ten_phong.Name = "Ten_phong"
        Me.Ten_phong.ReadOnly = True
        '
        'Ten_nhom
        '
        Me.Ten_nhom.DataPropertyName = "GroupName"
        Me.Ten_nhom.FillWeight = 10.91065!
        resources.ApplyResources(Me.Ten_nhom, "Ten_nhom")
        Me.Ten_nhom.Name = "Ten_nhom"
        Me.Ten_nhom.ReadOnly = True
        '
        'Active
        '
        Me.Active.DataPropertyName = "Active"
        Me.Active.FillWeight = 10.91065!
        resources.ApplyResources(Me.Active, "Active")
        Me.Active.Name = "Active"
        Me.Active.ReadOnly = True
        '
        'txtHo_ten
        '
        resources.ApplyResources(Me.txtHo_ten, "txtHo_ten")
        Me.txtHo_ten.Name = "txtHo_ten"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtUserName
        '
        resources.ApplyResources(Me.txtUserName, "txtUserName")
        Me.txtUserName.Name = "txtUserName"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtPhongban
        '
        resources.ApplyResources(Me.txtPhongban, "txtPhongban")
        Me.txtPhongban.Name = "txtPhongban"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtSo_nguoi_dung
        '
        resources.ApplyResources(Me.txtSo_nguoi_dung, "txtSo_nguoi_dung")
        Me.txtSo_nguoi_dung.BackColor = System.Drawing.Color.Transparent
        Me.txtSo_nguoi_dung.ForeColor = System.Drawing.Color.Maroon
        Me.txtSo_nguoi_dung.Name = "txtSo_nguoi_dung"
        '
        'lblTong_so
        '
        resources.ApplyResources(Me.lblTong_so, "lblTong_so")
        Me.lblTong_so.BackColor = System.Drawing.Color.Transparent
        Me.lblTong_so.Name = "lblTong_so"
        '
        'cmdChangePassWord
        '
        Me.cmdChangePassWord.Image = My.Resources.Resources.DangNhap
        resources.ApplyResources(Me.cmdChangePassWord, "cmdChangePassWord")
        Me.cmdChangePassWord.Name = "cmdChangePassWord"
        '
        'frmUsersList
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.txtSo_nguoi_dung)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.txtPhongban)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtUserName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtHo_ten)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.grdViewVaiTro)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.Name = "frmUsersList"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdViewVaiTro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Public WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdGan_quyen As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdViewVaiTro As System.Windows.Forms.DataGridView
    Friend WithEvents cmdGan_lop As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCoVan As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtHo_ten As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPhongban As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSo_nguoi_dung As System.Windows.Forms.Label
    Friend WithEvents lblTong_so As System.Windows.Forms.Label
    Friend WithEvents cmdXem_chuc_nang As System.Windows.Forms.ToolStripButton
    Friend WithEvents UserName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_can_bo_user As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FullName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Email As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_phong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_nhom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Active As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdChangePassWord As System.Windows.Forms.ToolStripButton

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMonHocList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMonHocList))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton
        Me.cmdBo_mon = New System.Windows.Forms.ToolStripButton
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdUpdate_MonHoctrung = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.grdDanhsachHocPhan = New System.Windows.Forms.DataGridView
        Me.txtTen_mon = New System.Windows.Forms.TextBox
        Me.txtKy_hieu = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbID_nhom = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmbID_he = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.ID_mon = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ky_hieu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_mon = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Chat_luong_cao = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.HP_thuc_hanh = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Mon_chung_chi = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdDanhsachHocPhan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdAdd, Me.cmdEdit, Me.cmdDelete, Me.cmdBo_mon, Me.cmdExcel, Me.cmdUpdate_MonHoctrung, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSave
        '
        Me.cmdSave.Image = My.Resources.Resources.Save
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdAdd
        '
        Me.cmdAdd.Image = My.Resources.Resources.Add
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
        'cmdBo_mon
        '
        Me.cmdBo_mon.Image = My.Resources.Resources.DanhMuc
        resources.ApplyResources(Me.cmdBo_mon, "cmdBo_mon")
        Me.cmdBo_mon.Name = "cmdBo_mon"
        '
        'cmdExcel
        '
        Me.cmdExcel.Image = My.Resources.Resources.excel
        resources.ApplyResources(Me.cmdExcel, "cmdExcel")
        Me.cmdExcel.Name = "cmdExcel"
        '
        'cmdUpdate_MonHoctrung
        '
        Me.cmdUpdate_MonHoctrung.Image = My.Resources.Resources.Import
        resources.ApplyResources(Me.cmdUpdate_MonHoctrung, "cmdUpdate_MonHoctrung")
        Me.cmdUpdate_MonHoctrung.Name = "cmdUpdate_MonHoctrung"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'grdDanhsachHocPhan
        '
        Me.grdDanhsachHocPhan.AllowUserToAddRows = False
        Me.grdDanhsachHocPhan.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdDanhsachHocPhan, "grdDanhsachHocPhan")
        Me.grdDanhsachHocPhan.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdDanhsachHocPhan.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID_mon, Me.Ky_hieu, Me.Ten_mon, Me.Chat_luong_cao, Me.HP_thuc_hanh, Me.Mon_chung_chi})
        Me.grdDanhsachHocPhan.Name = "grdDanhsachHocPhan"
        '
        'txtTen_mon
        '
        resources.ApplyResources(Me.txtTen_mon, "txtTen_mon")
        Me.txtTen_mon.Name = "txtTen_mon"
        '
        'txtKy_hieu
        '
        resources.ApplyResources(Me.txtKy_hieu, "txtKy_hieu")
        Me.txtKy_hieu.Name = "txtKy_hieu"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Name = "Label6"
        '
        'cmbID_nhom
        '
        resources.ApplyResources(Me.cmbID_nhom, "cmbID_nhom")
        Me.cmbID_nhom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_nhom.FormattingEnabled = True
        Me.cmbID_nhom.Name = "cmbID_nhom"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Name = "Label8"
        '
        'cmbID_he
        '
        Me.cmbID_he.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_he.FormattingEnabled = True
        resources.ApplyResources(Me.cmbID_he, "cmbID_he")
        Me.cmbID_he.Name = "cmbID_he"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Name = "Label7"
        '
        'ID_mon
        '
        Me.ID_mon.DataPropertyName = "ID_mon"
        resources.ApplyResources(Me.ID_mon, "ID_mon")
        Me.ID_mon.Name = "ID_mon"
        '
        'Ky_hieu
        '
        Me.Ky_hieu.DataPropertyName = "ky_hieu"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ky_hieu.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.Ky_hieu, "Ky_hieu")
        Me.Ky_hieu.Name = "Ky_hieu"
        Me.Ky_hieu.ReadOnly = True
        '
        'Ten_mon
        '
        Me.Ten_mon.DataPropertyName = "ten_mon"
        resources.ApplyResources(Me.Ten_mon, "Ten_mon")
        Me.Ten_mon.Name = "Ten_mon"
        Me.Ten_mon.ReadOnly = True
        '
        'Chat_luong_cao
        '
        Me.Chat_luong_cao.DataPropertyName = "Chat_luong_cao"
        resources.ApplyResources(Me.Chat_luong_cao, "Chat_luong_cao")
        Me.Chat_luong_cao.Name = "Chat_luong_cao"
        Me.Chat_luong_cao.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Chat_luong_cao.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'HP_thuc_hanh
        '
        Me.HP_thuc_hanh.DataPropertyName = "HP_thuc_hanh"
        resources.ApplyResources(Me.HP_thuc_hanh, "HP_thuc_hanh")
        Me.HP_thuc_hanh.Name = "HP_thuc_hanh"
        Me.HP_thuc_hanh.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.HP_thuc_hanh.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Mon_chung_chi
        '
        Me.Mon_chung_chi.DataPropertyName = "Mon_chung_chi"
        resources.ApplyResources(Me.Mon_chung_chi, "Mon_chung_chi")
        Me.Mon_chung_chi.Name = "Mon_chung_chi"
        Me.Mon_chung_chi.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Mon_chung_chi.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'frmMonHocList
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cmbID_nhom)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmbID_he)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtTen_mon)
        Me.Controls.Add(Me.txtKy_hieu)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.grdDanhsachHocPhan)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.Name = "frmMonHocList"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdDanhsachHocPhan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdDanhsachHocPhan As System.Windows.Forms.DataGridView
    Friend WithEvents txtTen_mon As System.Windows.Forms.TextBox
    Friend WithEvents txtKy_hieu As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbID_nhom As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbID_he As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdBo_mon As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdUpdate_MonHoctrung As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ID_mon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ky_hieu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_mon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chat_luong_cao As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents HP_thuc_hanh As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Mon_chung_chi As System.Windows.Forms.DataGridViewCheckBoxColumn

End Class

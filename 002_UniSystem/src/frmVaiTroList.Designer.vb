<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVaiTroList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVaiTroList))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.grdViewVaiTro = New System.Windows.Forms.DataGridView
        Me.Ten_vai_tro = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Mo_ta = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton
        Me.cmdGan_quyen = New System.Windows.Forms.ToolStripButton
        Me.cmdNguoidung = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdViewVaiTro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdEdit, Me.cmdDelete, Me.cmdGan_quyen, Me.cmdNguoidung, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'grdViewVaiTro
        '
        Me.grdViewVaiTro.AllowUserToAddRows = False
        Me.grdViewVaiTro.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewVaiTro, "grdViewVaiTro")
        Me.grdViewVaiTro.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grdViewVaiTro.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewVaiTro.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewVaiTro.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ten_vai_tro, Me.Mo_ta, Me.Column1})
        Me.grdViewVaiTro.Name = "grdViewVaiTro"
        Me.grdViewVaiTro.ReadOnly = True
        '
        'Ten_vai_tro
        '
        Me.Ten_vai_tro.DataPropertyName = "Ten_vai_tro"
        resources.ApplyResources(Me.Ten_vai_tro, "Ten_vai_tro")
        Me.Ten_vai_tro.Name = "Ten_vai_tro"
        Me.Ten_vai_tro.ReadOnly = True
        '
        'Mo_ta
        '
        Me.Mo_ta.DataPropertyName = "Mo_ta"
        resources.ApplyResources(Me.Mo_ta, "Mo_ta")
        Me.Mo_ta.Name = "Mo_ta"
        Me.Mo_ta.ReadOnly = True
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "ID_Vai_Tro"
        resources.ApplyResources(Me.Column1, "Column1")
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'cmdAdd
        '
        resources.ApplyResources(Me.cmdAdd, "cmdAdd")
        Me.cmdAdd.Image = My.Resources.Resources.Add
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
        Me.cmdGan_quyen.Image = My.Resources.Resources.Cancel
        resources.ApplyResources(Me.cmdGan_quyen, "cmdGan_quyen")
        Me.cmdGan_quyen.Name = "cmdGan_quyen"
        '
        'cmdNguoidung
        '
        Me.cmdNguoidung.Image = My.Resources.Resources.list_add_user
        resources.ApplyResources(Me.cmdNguoidung, "cmdNguoidung")
        Me.cmdNguoidung.Name = "cmdNguoidung"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'frmVaiTroList
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.grdViewVaiTro)
        Me.Controls.Add(Me.ToolStrip)
        Me.Name = "frmVaiTroList"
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
    Friend WithEvents Ten_vai_tro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mo_ta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdNguoidung As System.Windows.Forms.ToolStripButton
End Class

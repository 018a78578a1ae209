<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUsersFunction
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUsersFunction))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.grdViewChucNang = New System.Windows.Forms.DataGridView
        Me.Phan_he = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_quyen = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Them = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Sua = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Xoa = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.cmbPhan_he = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdViewChucNang, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'grdViewChucNang
        '
        Me.grdViewChucNang.AllowUserToAddRows = False
        Me.grdViewChucNang.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewChucNang, "grdViewChucNang")
        Me.grdViewChucNang.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewChucNang.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.grdViewChucNang.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Phan_he, Me.Ten_quyen, Me.Them, Me.Sua, Me.Xoa})
        Me.grdViewChucNang.Name = "grdViewChucNang"
        '
        'Phan_he
        '
        Me.Phan_he.DataPropertyName = "Phan_he"
        resources.ApplyResources(Me.Phan_he, "Phan_he")
        Me.Phan_he.Name = "Phan_he"
        '
        'Ten_quyen
        '
        Me.Ten_quyen.DataPropertyName = "Ten_Quyen"
        resources.ApplyResources(Me.Ten_quyen, "Ten_quyen")
        Me.Ten_quyen.Name = "Ten_quyen"
        Me.Ten_quyen.ReadOnly = True
        Me.Ten_quyen.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Ten_quyen.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Them
        '
        Me.Them.DataPropertyName = "Them"
        resources.ApplyResources(Me.Them, "Them")
        Me.Them.Name = "Them"
        '
        'Sua
        '
        Me.Sua.DataPropertyName = "Sua"
        resources.ApplyResources(Me.Sua, "Sua")
        Me.Sua.Name = "Sua"
        '
        'Xoa
        '
        Me.Xoa.DataPropertyName = "Xoa"
        resources.ApplyResources(Me.Xoa, "Xoa")
        Me.Xoa.Name = "Xoa"
        '
        'cmbPhan_he
        '
        Me.cmbPhan_he.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPhan_he.FormattingEnabled = True
        resources.ApplyResources(Me.cmbPhan_he, "cmbPhan_he")
        Me.cmbPhan_he.Name = "cmbPhan_he"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'frmUsersFunction
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmbPhan_he)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grdViewChucNang)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUsersFunction"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdViewChucNang, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdViewChucNang As System.Windows.Forms.DataGridView
    Friend WithEvents Phan_he As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_quyen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Them As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Sua As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Xoa As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents cmbPhan_he As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class

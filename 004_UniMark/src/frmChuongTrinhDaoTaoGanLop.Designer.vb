<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChuongTrinhDaoTaoGanLop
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChuongTrinhDaoTaoGanLop))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.btnUpdateCTDT = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.grdViewLop = New System.Windows.Forms.DataGridView()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nien_khoa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkAll1 = New System.Windows.Forms.CheckBox()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdViewLop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.btnUpdateCTDT, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSave
        '
        Me.cmdSave.Image = My.Resources.Resources.Save
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Name = "cmdSave"
        '
        'btnUpdateCTDT
        '
        Me.btnUpdateCTDT.Image = My.Resources.Resources.CauHinh
        resources.ApplyResources(Me.btnUpdateCTDT, "btnUpdateCTDT")
        Me.btnUpdateCTDT.Name = "btnUpdateCTDT"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'grdViewLop
        '
        Me.grdViewLop.AllowUserToAddRows = False
        Me.grdViewLop.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewLop, "grdViewLop")
        Me.grdViewLop.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.grdViewLop.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewLop.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewLop.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ten_lop, Me.Nien_khoa})
        Me.grdViewLop.Name = "grdViewLop"
        Me.grdViewLop.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        resources.ApplyResources(Me.Chon, "Chon")
        Me.Chon.Name = "Chon"
        Me.Chon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Chon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Ten_lop
        '
        Me.Ten_lop.DataPropertyName = "Ten_lop"
        resources.ApplyResources(Me.Ten_lop, "Ten_lop")
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.ReadOnly = True
        '
        'Nien_khoa
        '
        Me.Nien_khoa.DataPropertyName = "Nien_khoa"
        resources.ApplyResources(Me.Nien_khoa, "Nien_khoa")
        Me.Nien_khoa.Name = "Nien_khoa"
        Me.Nien_khoa.ReadOnly = True
        '
        'chkAll1
        '
        resources.ApplyResources(Me.chkAll1, "chkAll1")
        Me.chkAll1.BackColor = System.Drawing.Color.Transparent
        Me.chkAll1.Name = "chkAll1"
        Me.chkAll1.UseVisualStyleBackColor = False
        '
        'frmChuongTrinhDaoTaoGanLop
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.chkAll1)
        Me.Controls.Add(Me.grdViewLop)
        Me.Controls.Add(Me.ToolStrip)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmChuongTrinhDaoTaoGanLop"
        Me.Tag = "0"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdViewLop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdViewLop As System.Windows.Forms.DataGridView
    Friend WithEvents chkAll1 As System.Windows.Forms.CheckBox
    Friend WithEvents btnUpdateCTDT As System.Windows.Forms.ToolStripButton
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ten_lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nien_khoa As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVaiTroNguoidung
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVaiTroNguoidung))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.grdViewNguoidung = New System.Windows.Forms.DataGridView()
        Me.UserName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FullName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_phong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Trang_thai = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdViewNguoidung, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.cmdClose.Image = Global.UniSystem.My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'grdViewNguoidung
        '
        Me.grdViewNguoidung.AllowUserToAddRows = False
        Me.grdViewNguoidung.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewNguoidung, "grdViewNguoidung")
        Me.grdViewNguoidung.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewNguoidung.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.UserName, Me.FullName, Me.Ten_phong, Me.Trang_thai})
        Me.grdViewNguoidung.Name = "grdViewNguoidung"
        Me.grdViewNguoidung.ReadOnly = True
        '
        'UserName
        '
        Me.UserName.DataPropertyName = "UserName"
        resources.ApplyResources(Me.UserName, "UserName")
        Me.UserName.Name = "UserName"
        Me.UserName.ReadOnly = True
        '
        'FullName
        '
        Me.FullName.DataPropertyName = "FullName"
        resources.ApplyResources(Me.FullName, "FullName")
        Me.FullName.Name = "FullName"
        Me.FullName.ReadOnly = True
        '
        'Ten_phong
        '
        Me.Ten_phong.DataPropertyName = "Phong_ban"
        resources.ApplyResources(Me.Ten_phong, "Ten_phong")
        Me.Ten_phong.Name = "Ten_phong"
        Me.Ten_phong.ReadOnly = True
        '
        'Trang_thai
        '
        Me.Trang_thai.DataPropertyName = "Trang_thai"
        resources.ApplyResources(Me.Trang_thai, "Trang_thai")
        Me.Trang_thai.Name = "Trang_thai"
        Me.Trang_thai.ReadOnly = True
        '
        'frmVaiTroNguoidung
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grdViewNguoidung)
        Me.Controls.Add(Me.ToolStrip)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVaiTroNguoidung"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdViewNguoidung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdViewNguoidung As System.Windows.Forms.DataGridView
    Friend WithEvents UserName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FullName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_phong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Trang_thai As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

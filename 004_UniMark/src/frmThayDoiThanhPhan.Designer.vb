<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmThayDoiThanhPhan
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmThayDoiThanhPhan))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.grdViewTP = New System.Windows.Forms.DataGridView()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.STT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ky_hieu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_thanh_phan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ty_le = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ty_le_nhom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nhom_thanh_phan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID_thanh_phan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chuyen_can = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Thuc_hanh = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdViewTP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdAdd, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSave
        '
        Me.cmdSave.Image = Global.UniMark.My.Resources.Resources.Save
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdAdd
        '
        Me.cmdAdd.Image = Global.UniMark.My.Resources.Resources.Add
        resources.ApplyResources(Me.cmdAdd, "cmdAdd")
        Me.cmdAdd.Name = "cmdAdd"
        '
        'cmdClose
        '
        Me.cmdClose.Image = Global.UniMark.My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'grdViewTP
        '
        Me.grdViewTP.AllowUserToAddRows = False
        Me.grdViewTP.AllowUserToDeleteRows = False
        Me.grdViewTP.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewTP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewTP.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.STT, Me.Ky_hieu, Me.Ten_thanh_phan, Me.Ty_le, Me.Ty_le_nhom, Me.Nhom_thanh_phan, Me.ID_thanh_phan, Me.Chuyen_can, Me.Thuc_hanh})
        resources.ApplyResources(Me.grdViewTP, "grdViewTP")
        Me.grdViewTP.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grdViewTP.GridColor = System.Drawing.SystemColors.ControlLight
        Me.grdViewTP.Name = "grdViewTP"
        Me.grdViewTP.RowHeadersVisible = False
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        resources.ApplyResources(Me.Chon, "Chon")
        Me.Chon.Name = "Chon"
        Me.Chon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Chon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'STT
        '
        Me.STT.DataPropertyName = "STT"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.STT.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.STT, "STT")
        Me.STT.Name = "STT"
        '
        'Ky_hieu
        '
        Me.Ky_hieu.DataPropertyName = "Ky_hieu"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ky_hieu.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.Ky_hieu, "Ky_hieu")
        Me.Ky_hieu.Name = "Ky_hieu"
        '
        'Ten_thanh_phan
        '
        Me.Ten_thanh_phan.DataPropertyName = "Ten_thanh_phan"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ten_thanh_phan.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.Ten_thanh_phan, "Ten_thanh_phan")
        Me.Ten_thanh_phan.Name = "Ten_thanh_phan"
        '
        'Ty_le
        '
        Me.Ty_le.DataPropertyName = "Ty_le"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ty_le.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.Ty_le, "Ty_le")
        Me.Ty_le.Name = "Ty_le"
        '
        'Ty_le_nhom
        '
        Me.Ty_le_nhom.DataPropertyName = "Ty_le_nhom"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ty_le_nhom.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.Ty_le_nhom, "Ty_le_nhom")
        Me.Ty_le_nhom.Name = "Ty_le_nhom"
        '
        'Nhom_thanh_phan
        '
        Me.Nhom_thanh_phan.DataPropertyName = "Nhom_thanh_phan"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Nhom_thanh_phan.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.Nhom_thanh_phan, "Nhom_thanh_phan")
        Me.Nhom_thanh_phan.Name = "Nhom_thanh_phan"
        '
        'ID_thanh_phan
        '
        Me.ID_thanh_phan.DataPropertyName = "ID_thanh_phan"
        resources.ApplyResources(Me.ID_thanh_phan, "ID_thanh_phan")
        Me.ID_thanh_phan.Name = "ID_thanh_phan"
        '
        'Chuyen_can
        '
        Me.Chuyen_can.DataPropertyName = "Chuyen_can"
        Me.Chuyen_can.FalseValue = "false"
        resources.ApplyResources(Me.Chuyen_can, "Chuyen_can")
        Me.Chuyen_can.Name = "Chuyen_can"
        Me.Chuyen_can.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Chuyen_can.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Chuyen_can.TrueValue = "True"
        '
        'Thuc_hanh
        '
        Me.Thuc_hanh.DataPropertyName = "Thuc_hanh"
        Me.Thuc_hanh.FalseValue = "false"
        resources.ApplyResources(Me.Thuc_hanh, "Thuc_hanh")
        Me.Thuc_hanh.Name = "Thuc_hanh"
        Me.Thuc_hanh.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Thuc_hanh.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Thuc_hanh.TrueValue = "True"
        '
        'frmThayDoiThanhPhan
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grdViewTP)
        Me.Controls.Add(Me.ToolStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmThayDoiThanhPhan"
        Me.Tag = "0"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdViewTP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdViewTP As System.Windows.Forms.DataGridView
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents STT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ky_hieu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_thanh_phan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ty_le As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ty_le_nhom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nhom_thanh_phan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID_thanh_phan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chuyen_can As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Thuc_hanh As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class

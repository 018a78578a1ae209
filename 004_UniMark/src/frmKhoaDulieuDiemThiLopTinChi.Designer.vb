<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKhoaDulieuDiemThiLopTinChi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKhoaDulieuDiemThiLopTinChi))
        Me.C1Report1 = New C1.C1Report.C1Report
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.trvLopTinChi = New UniMark.TreeViewLopTinChi
        Me.grdViewDiem = New System.Windows.Forms.DataGridView
        Me.cmdUnLock = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdLock = New System.Windows.Forms.ToolStripButton
        Me.cmdLocked_HP = New System.Windows.Forms.ToolStripButton
        Me.cmdUnLocked_HP = New System.Windows.Forms.ToolStripButton
        Me.chkAll = New System.Windows.Forms.CheckBox
        Me.cmbOrder = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmbLan_hoc = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbHienThi = New System.Windows.Forms.ComboBox
        Me.cmbLan_thi = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtSo_sv = New System.Windows.Forms.Label
        Me.lblTongSo = New System.Windows.Forms.Label
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewDiem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'C1Report1
        '
        Me.C1Report1.ReportDefinition = resources.GetString("C1Report1.ReportDefinition")
        Me.C1Report1.ReportName = "C1Report1"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'trvLopTinChi
        '
        resources.ApplyResources(Me.trvLopTinChi, "trvLopTinChi")
        Me.trvLopTinChi.BackColor = System.Drawing.Color.Transparent
        Me.trvLopTinChi.dsID_lop_tc = ""
        Me.trvLopTinChi.dsTen_lop_tc = ""
        Me.trvLopTinChi.ID_he = 0
        Me.trvLopTinChi.ID_lop_tc = 0
        Me.trvLopTinChi.ID_mon = 0
        Me.trvLopTinChi.ID_mon_tc = 0
        Me.trvLopTinChi.ID_mon_tc_thi = 0
        Me.trvLopTinChi.Name = "trvLopTinChi"
        Me.trvLopTinChi.Ten_khoa = ""
        Me.trvLopTinChi.Ten_lop_tc = ""
        Me.trvLopTinChi.Ten_mon = ""
        '
        'grdViewDiem
        '
        Me.grdViewDiem.AllowUserToAddRows = False
        Me.grdViewDiem.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewDiem, "grdViewDiem")
        Me.grdViewDiem.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDiem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewDiem.Name = "grdViewDiem"
        Me.grdViewDiem.RowHeadersVisible = False
        '
        'cmdUnLock
        '
        Me.cmdUnLock.Image = My.Resources.Resources.DangNhap
        resources.ApplyResources(Me.cmdUnLock, "cmdUnLock")
        Me.cmdUnLock.Name = "cmdUnLock"
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdLock, Me.cmdUnLock, Me.cmdLocked_HP, Me.cmdUnLocked_HP, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdLock
        '
        Me.cmdLock.Image = My.Resources.Resources.KhoaDuLieu
        resources.ApplyResources(Me.cmdLock, "cmdLock")
        Me.cmdLock.Name = "cmdLock"
        '
        'cmdLocked_HP
        '
        Me.cmdLocked_HP.Image = My.Resources.Resources.Locked
        resources.ApplyResources(Me.cmdLocked_HP, "cmdLocked_HP")
        Me.cmdLocked_HP.Name = "cmdLocked_HP"
        '
        'cmdUnLocked_HP
        '
        Me.cmdUnLocked_HP.Image = My.Resources.Resources.DangNhap
        resources.ApplyResources(Me.cmdUnLocked_HP, "cmdUnLocked_HP")
        Me.cmdUnLocked_HP.Name = "cmdUnLocked_HP"
        '
        'chkAll
        '
        resources.ApplyResources(Me.chkAll, "chkAll")
        Me.chkAll.BackColor = System.Drawing.Color.Transparent
        Me.chkAll.Name = "chkAll"
        Me.chkAll.UseVisualStyleBackColor = False
        '
        'cmbOrder
        '
        Me.cmbOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOrder.Items.AddRange(New Object() {resources.GetString("cmbOrder.Items"), resources.GetString("cmbOrder.Items1")})
        resources.ApplyResources(Me.cmbOrder, "cmbOrder")
        Me.cmbOrder.Name = "cmbOrder"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'cmbLan_hoc
        '
        Me.cmbLan_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbLan_hoc, "cmbLan_hoc")
        Me.cmbLan_hoc.Name = "cmbLan_hoc"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'cmbHienThi
        '
        Me.cmbHienThi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHienThi.FormattingEnabled = True
        Me.cmbHienThi.Items.AddRange(New Object() {resources.GetString("cmbHienThi.Items"), resources.GetString("cmbHienThi.Items1"), resources.GetString("cmbHienThi.Items2")})
        resources.ApplyResources(Me.cmbHienThi, "cmbHienThi")
        Me.cmbHienThi.Name = "cmbHienThi"
        '
        'cmbLan_thi
        '
        Me.cmbLan_thi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbLan_thi, "cmbLan_thi")
        Me.cmbLan_thi.Name = "cmbLan_thi"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtSo_sv
        '
        resources.ApplyResources(Me.txtSo_sv, "txtSo_sv")
        Me.txtSo_sv.BackColor = System.Drawing.Color.Transparent
        Me.txtSo_sv.ForeColor = System.Drawing.Color.DarkRed
        Me.txtSo_sv.Name = "txtSo_sv"
        '
        'lblTongSo
        '
        resources.ApplyResources(Me.lblTongSo, "lblTongSo")
        Me.lblTongSo.BackColor = System.Drawing.Color.Transparent
        Me.lblTongSo.Name = "lblTongSo"
        '
        'frmKhoaDulieuDiemThiLopTinChi
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.txtSo_sv)
        Me.Controls.Add(Me.lblTongSo)
        Me.Controls.Add(Me.cmbOrder)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmbLan_hoc)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbHienThi)
        Me.Controls.Add(Me.cmbLan_thi)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.trvLopTinChi)
        Me.Controls.Add(Me.grdViewDiem)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.Name = "frmKhoaDulieuDiemThiLopTinChi"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewDiem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents C1Report1 As C1.C1Report.C1Report
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents trvLopTinChi As UniMark.TreeViewLopTinChi
    Friend WithEvents grdViewDiem As System.Windows.Forms.DataGridView
    Friend WithEvents cmdUnLock As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdLock As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents cmbOrder As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbLan_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbHienThi As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLan_thi As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSo_sv As System.Windows.Forms.Label
    Friend WithEvents lblTongSo As System.Windows.Forms.Label
    Friend WithEvents cmdLocked_HP As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdUnLocked_HP As System.Windows.Forms.ToolStripButton

End Class

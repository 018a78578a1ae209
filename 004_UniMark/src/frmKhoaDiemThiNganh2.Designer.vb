<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKhoaDiemThiNganh2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKhoaDiemThiNganh2))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdLock = New System.Windows.Forms.ToolStripButton()
        Me.cmdUnLock = New System.Windows.Forms.ToolStripButton()
        Me.cmdLocked_HP = New System.Windows.Forms.ToolStripButton()
        Me.cmdUnLocked_HP = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.cmbID_mon = New System.Windows.Forms.ComboBox()
        Me.lblLoai_chungchi = New System.Windows.Forms.Label()
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox()
        Me.lblLan_cap = New System.Windows.Forms.Label()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbLan_thi = New System.Windows.Forms.ComboBox()
        Me.grdViewDiem = New System.Windows.Forms.DataGridView()
        Me.C1Report1 = New C1.C1Report.C1Report()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbID_ngoai_ngu = New System.Windows.Forms.ComboBox()
        Me.cmbKy_hieu = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbNam_hoc_Thi = New System.Windows.Forms.ComboBox()
        Me.cmbHoc_ky_Thi = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.lblTong_so_sv = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbOrder = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbHien_thi = New System.Windows.Forms.ComboBox()
        Me.cmbLan_hoc = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TreeViewNganh2 = New UniMark.TreeViewNganh2()
        Me.chkCheck_All = New System.Windows.Forms.CheckBox()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdViewDiem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'cmdUnLock
        '
        Me.cmdUnLock.Image = My.Resources.Resources.DangNhap
        resources.ApplyResources(Me.cmdUnLock, "cmdUnLock")
        Me.cmdUnLock.Name = "cmdUnLock"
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
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'cmbID_mon
        '
        resources.ApplyResources(Me.cmbID_mon, "cmbID_mon")
        Me.cmbID_mon.Name = "cmbID_mon"
        '
        'lblLoai_chungchi
        '
        Me.lblLoai_chungchi.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblLoai_chungchi, "lblLoai_chungchi")
        Me.lblLoai_chungchi.Name = "lblLoai_chungchi"
        '
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbHoc_ky, "cmbHoc_ky")
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        '
        'lblLan_cap
        '
        Me.lblLan_cap.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblLan_cap, "lblLan_cap")
        Me.lblLan_cap.Name = "lblLan_cap"
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbNam_hoc, "cmbNam_hoc")
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'cmbLan_thi
        '
        Me.cmbLan_thi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbLan_thi, "cmbLan_thi")
        Me.cmbLan_thi.Name = "cmbLan_thi"
        '
        'grdViewDiem
        '
        Me.grdViewDiem.AllowUserToAddRows = False
        Me.grdViewDiem.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewDiem, "grdViewDiem")
        Me.grdViewDiem.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDiem.Name = "grdViewDiem"
        Me.grdViewDiem.RowHeadersVisible = False
        Me.grdViewDiem.ShowCellErrors = False
        Me.grdViewDiem.ShowRowErrors = False
        '
        'C1Report1
        '
        Me.C1Report1.ReportDefinition = resources.GetString("C1Report1.ReportDefinition")
        Me.C1Report1.ReportName = "C1Report1"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
        '
        'cmbID_ngoai_ngu
        '
        resources.ApplyResources(Me.cmbID_ngoai_ngu, "cmbID_ngoai_ngu")
        Me.cmbID_ngoai_ngu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_ngoai_ngu.FormattingEnabled = True
        Me.cmbID_ngoai_ngu.Items.AddRange(New Object() {resources.GetString("cmbID_ngoai_ngu.Items"), resources.GetString("cmbID_ngoai_ngu.Items1"), resources.GetString("cmbID_ngoai_ngu.Items2"), resources.GetString("cmbID_ngoai_ngu.Items3"), resources.GetString("cmbID_ngoai_ngu.Items4")})
        Me.cmbID_ngoai_ngu.Name = "cmbID_ngoai_ngu"
        '
        'cmbKy_hieu
        '
        Me.cmbKy_hieu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKy_hieu.FormattingEnabled = True
        Me.cmbKy_hieu.Items.AddRange(New Object() {resources.GetString("cmbKy_hieu.Items"), resources.GetString("cmbKy_hieu.Items1"), resources.GetString("cmbKy_hieu.Items2"), resources.GetString("cmbKy_hieu.Items3"), resources.GetString("cmbKy_hieu.Items4")})
        resources.ApplyResources(Me.cmbKy_hieu, "cmbKy_hieu")
        Me.cmbKy_hieu.Name = "cmbKy_hieu"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'cmbNam_hoc_Thi
        '
        Me.cmbNam_hoc_Thi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbNam_hoc_Thi, "cmbNam_hoc_Thi")
        Me.cmbNam_hoc_Thi.Name = "cmbNam_hoc_Thi"
        '
        'cmbHoc_ky_Thi
        '
        Me.cmbHoc_ky_Thi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbHoc_ky_Thi, "cmbHoc_ky_Thi")
        Me.cmbHoc_ky_Thi.Name = "cmbHoc_ky_Thi"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'chkAll
        '
        Me.chkAll.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkAll, "chkAll")
        Me.chkAll.Name = "chkAll"
        Me.chkAll.UseVisualStyleBackColor = False
        '
        'lblTong_so_sv
        '
        resources.ApplyResources(Me.lblTong_so_sv, "lblTong_so_sv")
        Me.lblTong_so_sv.BackColor = System.Drawing.Color.Transparent
        Me.lblTong_so_sv.Name = "lblTong_so_sv"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Name = "Label7"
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
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'cmbHien_thi
        '
        Me.cmbHien_thi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHien_thi.Items.AddRange(New Object() {resources.GetString("cmbHien_thi.Items"), resources.GetString("cmbHien_thi.Items1"), resources.GetString("cmbHien_thi.Items2")})
        resources.ApplyResources(Me.cmbHien_thi, "cmbHien_thi")
        Me.cmbHien_thi.Name = "cmbHien_thi"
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
        'TreeViewNganh2
        '
        resources.ApplyResources(Me.TreeViewNganh2, "TreeViewNganh2")
        Me.TreeViewNganh2.BackColor = System.Drawing.Color.Transparent
        Me.TreeViewNganh2.Name = "TreeViewNganh2"
        '
        'chkCheck_All
        '
        resources.ApplyResources(Me.chkCheck_All, "chkCheck_All")
        Me.chkCheck_All.BackColor = System.Drawing.Color.Transparent
        Me.chkCheck_All.Name = "chkCheck_All"
        Me.chkCheck_All.UseVisualStyleBackColor = False
        '
        'frmKhoaDiemThiNganh2
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.chkCheck_All)
        Me.Controls.Add(Me.cmbLan_hoc)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmbHien_thi)
        Me.Controls.Add(Me.cmbOrder)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblTong_so_sv)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.grdViewDiem)
        Me.Controls.Add(Me.cmbID_ngoai_ngu)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.cmbNam_hoc_Thi)
        Me.Controls.Add(Me.cmbHoc_ky_Thi)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbKy_hieu)
        Me.Controls.Add(Me.TreeViewNganh2)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.cmbLan_thi)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbID_mon)
        Me.Controls.Add(Me.lblLoai_chungchi)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.lblLan_cap)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label5)
        Me.KeyPreview = True
        Me.Name = "frmKhoaDiemThiNganh2"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdViewDiem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents TreeViewNganh2 As UniMark.TreeViewNganh2
    Friend WithEvents cmbID_mon As System.Windows.Forms.ComboBox
    Friend WithEvents lblLoai_chungchi As System.Windows.Forms.Label
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents lblLan_cap As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbLan_thi As System.Windows.Forms.ComboBox
    Friend WithEvents grdViewDiem As System.Windows.Forms.DataGridView
    Friend WithEvents C1Report1 As C1.C1Report.C1Report
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbID_ngoai_ngu As System.Windows.Forms.ComboBox
    Friend WithEvents cmbKy_hieu As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc_Thi As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHoc_ky_Thi As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents lblTong_so_sv As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdLock As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbOrder As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbHien_thi As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLan_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmdLocked_HP As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdUnLocked_HP As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdUnLock As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkCheck_All As System.Windows.Forms.CheckBox
End Class

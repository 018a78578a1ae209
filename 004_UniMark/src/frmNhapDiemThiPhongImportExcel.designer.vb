<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNhapDiemThiPhongImportExcel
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNhapDiemThiPhongImportExcel))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("")
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.chkNot_show_all = New System.Windows.Forms.CheckBox()
        Me.grdViewDiem = New System.Windows.Forms.DataGridView()
        Me.C1Report1 = New C1.C1Report.C1Report()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbID_ngoai_ngu = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbHien_thi = New System.Windows.Forms.ComboBox()
        Me.chkTinhLaiDiem = New System.Windows.Forms.CheckBox()
        Me.cmbLan_hoc = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbOrder = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtSo_sv = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblCot_diem = New System.Windows.Forms.Label()
        Me.cmbCot_SBD = New System.Windows.Forms.ComboBox()
        Me.cmbCot_diem = New System.Windows.Forms.ComboBox()
        Me.cmdOpen = New System.Windows.Forms.Button()
        Me.lblCot_ma = New System.Windows.Forms.Label()
        Me.cmbChonFile = New System.Windows.Forms.ComboBox()
        Me.lblBang_tinh = New System.Windows.Forms.Label()
        Me.dlgOpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.trvPhongThi = New UniMark.TreeViewPhongThi()
        Me.radThiLT = New System.Windows.Forms.RadioButton()
        Me.radThiTH = New System.Windows.Forms.RadioButton()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdViewDiem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSave
        '
        Me.cmdSave.Image = My.Resources.Resources.Save
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'chkNot_show_all
        '
        Me.chkNot_show_all.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkNot_show_all, "chkNot_show_all")
        Me.chkNot_show_all.Name = "chkNot_show_all"
        Me.chkNot_show_all.UseVisualStyleBackColor = False
        '
        'grdViewDiem
        '
        Me.grdViewDiem.AllowUserToAddRows = False
        Me.grdViewDiem.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewDiem, "grdViewDiem")
        Me.grdViewDiem.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDiem.Name = "grdViewDiem"
        '
        'C1Report1
        '
        Me.C1Report1.ReportDefinition = resources.GetString("C1Report1.ReportDefinition")
        Me.C1Report1.ReportName = "C1Report1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'cmbID_ngoai_ngu
        '
        resources.ApplyResources(Me.cmbID_ngoai_ngu, "cmbID_ngoai_ngu")
        Me.cmbID_ngoai_ngu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_ngoai_ngu.FormattingEnabled = True
        Me.cmbID_ngoai_ngu.Items.AddRange(New Object() {resources.GetString("cmbID_ngoai_ngu.Items"), resources.GetString("cmbID_ngoai_ngu.Items1"), resources.GetString("cmbID_ngoai_ngu.Items2"), resources.GetString("cmbID_ngoai_ngu.Items3")})
        Me.cmbID_ngoai_ngu.Name = "cmbID_ngoai_ngu"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'cmbHien_thi
        '
        Me.cmbHien_thi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHien_thi.FormattingEnabled = True
        Me.cmbHien_thi.Items.AddRange(New Object() {resources.GetString("cmbHien_thi.Items"), resources.GetString("cmbHien_thi.Items1"), resources.GetString("cmbHien_thi.Items2")})
        resources.ApplyResources(Me.cmbHien_thi, "cmbHien_thi")
        Me.cmbHien_thi.Name = "cmbHien_thi"
        '
        'chkTinhLaiDiem
        '
        Me.chkTinhLaiDiem.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkTinhLaiDiem, "chkTinhLaiDiem")
        Me.chkTinhLaiDiem.Name = "chkTinhLaiDiem"
        Me.chkTinhLaiDiem.UseVisualStyleBackColor = False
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
        'cmbOrder
        '
        Me.cmbOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOrder.Items.AddRange(New Object() {resources.GetString("cmbOrder.Items"), resources.GetString("cmbOrder.Items1"), resources.GetString("cmbOrder.Items2")})
        resources.ApplyResources(Me.cmbOrder, "cmbOrder")
        Me.cmbOrder.Name = "cmbOrder"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'txtSo_sv
        '
        resources.ApplyResources(Me.txtSo_sv, "txtSo_sv")
        Me.txtSo_sv.BackColor = System.Drawing.Color.Transparent
        Me.txtSo_sv.Name = "txtSo_sv"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Name = "Label7"
        '
        'lblCot_diem
        '
        Me.lblCot_diem.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblCot_diem, "lblCot_diem")
        Me.lblCot_diem.Name = "lblCot_diem"
        '
        'cmbCot_SBD
        '
        Me.cmbCot_SBD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbCot_SBD, "cmbCot_SBD")
        Me.cmbCot_SBD.Name = "cmbCot_SBD"
        '
        'cmbCot_diem
        '
        Me.cmbCot_diem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbCot_diem, "cmbCot_diem")
        Me.cmbCot_diem.Name = "cmbCot_diem"
        '
        'cmdOpen
        '
        resources.ApplyResources(Me.cmdOpen, "cmdOpen")
        Me.cmdOpen.ForeColor = System.Drawing.Color.Brown
        Me.cmdOpen.Name = "cmdOpen"
        '
        'lblCot_ma
        '
        Me.lblCot_ma.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblCot_ma, "lblCot_ma")
        Me.lblCot_ma.Name = "lblCot_ma"
        '
        'cmbChonFile
        '
        Me.cmbChonFile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbChonFile, "cmbChonFile")
        Me.cmbChonFile.Name = "cmbChonFile"
        '
        'lblBang_tinh
        '
        Me.lblBang_tinh.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblBang_tinh, "lblBang_tinh")
        Me.lblBang_tinh.Name = "lblBang_tinh"
        '
        'trvPhongThi
        '
        resources.ApplyResources(Me.trvPhongThi, "trvPhongThi")
        Me.trvPhongThi.BackColor = System.Drawing.Color.Transparent
        Me.trvPhongThi.ID_he = 0
        Me.trvPhongThi.Name = "trvPhongThi"
        TreeNode1.Name = ""
        resources.ApplyResources(TreeNode1, "TreeNode1")
        Me.trvPhongThi.Node = TreeNode1
        '
        'radThiLT
        '
        resources.ApplyResources(Me.radThiLT, "radThiLT")
        Me.radThiLT.Checked = True
        Me.radThiLT.Name = "radThiLT"
        Me.radThiLT.TabStop = True
        Me.radThiLT.UseVisualStyleBackColor = True
        '
        'radThiTH
        '
        resources.ApplyResources(Me.radThiTH, "radThiTH")
        Me.radThiTH.Name = "radThiTH"
        Me.radThiTH.UseVisualStyleBackColor = True
        '
        'frmNhapDiemThiPhongImportExcel
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.radThiTH)
        Me.Controls.Add(Me.radThiLT)
        Me.Controls.Add(Me.lblCot_diem)
        Me.Controls.Add(Me.cmbCot_SBD)
        Me.Controls.Add(Me.cmbCot_diem)
        Me.Controls.Add(Me.cmdOpen)
        Me.Controls.Add(Me.lblCot_ma)
        Me.Controls.Add(Me.cmbChonFile)
        Me.Controls.Add(Me.lblBang_tinh)
        Me.Controls.Add(Me.txtSo_sv)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmbOrder)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.grdViewDiem)
        Me.Controls.Add(Me.cmbLan_hoc)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.chkTinhLaiDiem)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbHien_thi)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbID_ngoai_ngu)
        Me.Controls.Add(Me.trvPhongThi)
        Me.Controls.Add(Me.chkNot_show_all)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.Name = "frmNhapDiemThiPhongImportExcel"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdViewDiem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkNot_show_all As System.Windows.Forms.CheckBox
    Friend WithEvents grdViewDiem As System.Windows.Forms.DataGridView
    Friend WithEvents trvPhongThi As UniMark.TreeViewPhongThi
    Friend WithEvents C1Report1 As C1.C1Report.C1Report
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbID_ngoai_ngu As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbHien_thi As System.Windows.Forms.ComboBox
    Friend WithEvents chkTinhLaiDiem As System.Windows.Forms.CheckBox
    Friend WithEvents cmbLan_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbOrder As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtSo_sv As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblCot_diem As System.Windows.Forms.Label
    Friend WithEvents cmbCot_SBD As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCot_diem As System.Windows.Forms.ComboBox
    Friend WithEvents cmdOpen As System.Windows.Forms.Button
    Friend WithEvents lblCot_ma As System.Windows.Forms.Label
    Friend WithEvents cmbChonFile As System.Windows.Forms.ComboBox
    Friend WithEvents lblBang_tinh As System.Windows.Forms.Label
    Friend WithEvents dlgOpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents radThiLT As System.Windows.Forms.RadioButton
    Friend WithEvents radThiTH As System.Windows.Forms.RadioButton
End Class

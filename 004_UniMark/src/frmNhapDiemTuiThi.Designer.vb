<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNhapDiemTuiThi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNhapDiemTuiThi))
        Me.chkNot_show_all = New System.Windows.Forms.CheckBox
        Me.grdViewDiem = New System.Windows.Forms.DataGridView
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdLock = New System.Windows.Forms.ToolStripButton
        Me.cmdUnLock = New System.Windows.Forms.ToolStripButton
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton
        Me.cmdPrint_sochu = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrint_DayDu = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrint_tinchi_daydu = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintThiSochu = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdGhiChuKyHieu = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.C1Report1 = New C1.C1Report.C1Report
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbID_ngoai_ngu = New System.Windows.Forms.ComboBox
        Me.trvPhongThi = New UniMark.TreeViewTuiThi
        Me.chkTinhLaiDiem = New System.Windows.Forms.CheckBox
        Me.cmbLan_hoc = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtSo_sv = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbHien_thi = New System.Windows.Forms.ComboBox
        CType(Me.grdViewDiem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkNot_show_all
        '
        resources.ApplyResources(Me.chkNot_show_all, "chkNot_show_all")
        Me.chkNot_show_all.BackColor = System.Drawing.Color.Transparent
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
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdLock, Me.cmdUnLock, Me.cmdDelete, Me.cmdGhiChuKyHieu, Me.cmdExcel, Me.cmdPrint, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSave
        '
        Me.cmdSave.Image = My.Resources.Resources.Save
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdLock
        '
        Me.cmdLock.Image = My.Resources.Resources.KhoaDuLieu
        resources.ApplyResources(Me.cmdLock, "cmdLock")
        Me.cmdLock.Name = "cmdLock"
        '
        'cmdUnLock
        '
        Me.cmdUnLock.Image = My.Resources.Resources.MoKhoaDuLieu
        resources.ApplyResources(Me.cmdUnLock, "cmdUnLock")
        Me.cmdUnLock.Name = "cmdUnLock"
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = My.Resources.Resources.Delete
        resources.ApplyResources(Me.cmdDelete, "cmdDelete")
        Me.cmdDelete.Name = "cmdDelete"
        '
        'cmdExcel
        '
        Me.cmdExcel.Image = My.Resources.Resources.excel
        resources.ApplyResources(Me.cmdExcel, "cmdExcel")
        Me.cmdExcel.Name = "cmdExcel"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrint_sochu, Me.cmdPrint_DayDu, Me.cmdPrint_tinchi_daydu, Me.cmdPrintThiSochu})
        Me.cmdPrint.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdPrint_sochu
        '
        Me.cmdPrint_sochu.Image = My.Resources.Resources.Print
        Me.cmdPrint_sochu.Name = "cmdPrint_sochu"
        resources.ApplyResources(Me.cmdPrint_sochu, "cmdPrint_sochu")
        '
        'cmdPrint_DayDu
        '
        Me.cmdPrint_DayDu.Image = My.Resources.Resources.Print
        Me.cmdPrint_DayDu.Name = "cmdPrint_DayDu"
        resources.ApplyResources(Me.cmdPrint_DayDu, "cmdPrint_DayDu")
        '
        'cmdPrint_tinchi_daydu
        '
        Me.cmdPrint_tinchi_daydu.Image = My.Resources.Resources.Print
        Me.cmdPrint_tinchi_daydu.Name = "cmdPrint_tinchi_daydu"
        resources.ApplyResources(Me.cmdPrint_tinchi_daydu, "cmdPrint_tinchi_daydu")
        '
        'cmdPrintThiSochu
        '
        Me.cmdPrintThiSochu.Image = My.Resources.Resources.Print
        Me.cmdPrintThiSochu.Name = "cmdPrintThiSochu"
        resources.ApplyResources(Me.cmdPrintThiSochu, "cmdPrintThiSochu")
        '
        'cmdGhiChuKyHieu
        '
        Me.cmdGhiChuKyHieu.Image = My.Resources.Resources.tasks
        resources.ApplyResources(Me.cmdGhiChuKyHieu, "cmdGhiChuKyHieu")
        Me.cmdGhiChuKyHieu.Name = "cmdGhiChuKyHieu"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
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
        'trvPhongThi
        '
        resources.ApplyResources(Me.trvPhongThi, "trvPhongThi")
        Me.trvPhongThi.BackColor = System.Drawing.Color.Transparent
        Me.trvPhongThi.ID_he = 0
        Me.trvPhongThi.Name = "trvPhongThi"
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
        'frmNhapDiemTuiThi
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.grdViewDiem)
        Me.Controls.Add(Me.txtSo_sv)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbHien_thi)
        Me.Controls.Add(Me.cmbLan_hoc)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.chkTinhLaiDiem)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbID_ngoai_ngu)
        Me.Controls.Add(Me.trvPhongThi)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.chkNot_show_all)
        Me.KeyPreview = True
        Me.Name = "frmNhapDiemTuiThi"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grdViewDiem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkNot_show_all As System.Windows.Forms.CheckBox
    Friend WithEvents grdViewDiem As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrint_sochu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_DayDu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdGhiChuKyHieu As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents C1Report1 As C1.C1Report.C1Report
    Friend WithEvents trvPhongThi As UniMark.TreeViewTuiThi
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbID_ngoai_ngu As System.Windows.Forms.ComboBox
    Friend WithEvents cmdLock As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrint_tinchi_daydu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintThiSochu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkTinhLaiDiem As System.Windows.Forms.CheckBox
    Friend WithEvents cmbLan_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtSo_sv As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbHien_thi As System.Windows.Forms.ComboBox
    Friend WithEvents cmdUnLock As System.Windows.Forms.ToolStripButton
End Class

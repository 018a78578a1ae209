<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNhapDiemThiLopKeHoach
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNhapDiemThiLopKeHoach))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdLock = New System.Windows.Forms.ToolStripButton
        Me.cmdUnLock = New System.Windows.Forms.ToolStripButton
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton
        Me.cmdPrintBangChamDiemThiLyThuyet = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintBangDiemQuaTrinhHocPhanLyThuyet = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintBangDiemQuaTrinhHocPhanThucHanh = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintThisoChu = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdBangKetQuaA4Ngang = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdBangDiemThiCaiThien = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton
        Me.cmdKy_hieu = New System.Windows.Forms.ToolStripButton
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.grdViewDiem = New System.Windows.Forms.DataGridView
        Me.C1Report1 = New C1.C1Report.C1Report
        Me.cmbLan_thi = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbHienThi = New System.Windows.Forms.ComboBox
        Me.lblTongSo = New System.Windows.Forms.Label
        Me.txtSo_sv = New System.Windows.Forms.Label
        Me.chkTinhLaiDiem = New System.Windows.Forms.CheckBox
        Me.cmbLan_hoc = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmbOrder = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.trvLopKeHoach = New UniMark.TreeViewLopKeHoach
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdViewDiem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdLock, Me.cmdUnLock, Me.cmdDelete, Me.cmdKy_hieu, Me.cmdPrint, Me.cmdExcel, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSave
        '
        Me.cmdSave.Image = Global.UniMark.My.Resources.Resources.Save
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdLock
        '
        Me.cmdLock.Image = Global.UniMark.My.Resources.Resources.KhoaDuLieu
        resources.ApplyResources(Me.cmdLock, "cmdLock")
        Me.cmdLock.Name = "cmdLock"
        '
        'cmdUnLock
        '
        Me.cmdUnLock.Image = Global.UniMark.My.Resources.Resources.MoKhoaDuLieu
        resources.ApplyResources(Me.cmdUnLock, "cmdUnLock")
        Me.cmdUnLock.Name = "cmdUnLock"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrintBangChamDiemThiLyThuyet, Me.cmdPrintBangDiemQuaTrinhHocPhanLyThuyet, Me.cmdPrintBangDiemQuaTrinhHocPhanThucHanh, Me.cmdPrintThisoChu, Me.cmdBangKetQuaA4Ngang, Me.cmdBangDiemThiCaiThien})
        Me.cmdPrint.Image = Global.UniMark.My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdPrintBangChamDiemThiLyThuyet
        '
        Me.cmdPrintBangChamDiemThiLyThuyet.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdPrintBangChamDiemThiLyThuyet.Name = "cmdPrintBangChamDiemThiLyThuyet"
        resources.ApplyResources(Me.cmdPrintBangChamDiemThiLyThuyet, "cmdPrintBangChamDiemThiLyThuyet")
        '
        'cmdPrintBangDiemQuaTrinhHocPhanLyThuyet
        '
        Me.cmdPrintBangDiemQuaTrinhHocPhanLyThuyet.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdPrintBangDiemQuaTrinhHocPhanLyThuyet.Name = "cmdPrintBangDiemQuaTrinhHocPhanLyThuyet"
        resources.ApplyResources(Me.cmdPrintBangDiemQuaTrinhHocPhanLyThuyet, "cmdPrintBangDiemQuaTrinhHocPhanLyThuyet")
        '
        'cmdPrintBangDiemQuaTrinhHocPhanThucHanh
        '
        Me.cmdPrintBangDiemQuaTrinhHocPhanThucHanh.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdPrintBangDiemQuaTrinhHocPhanThucHanh.Name = "cmdPrintBangDiemQuaTrinhHocPhanThucHanh"
        resources.ApplyResources(Me.cmdPrintBangDiemQuaTrinhHocPhanThucHanh, "cmdPrintBangDiemQuaTrinhHocPhanThucHanh")
        '
        'cmdPrintThisoChu
        '
        Me.cmdPrintThisoChu.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdPrintThisoChu.Name = "cmdPrintThisoChu"
        resources.ApplyResources(Me.cmdPrintThisoChu, "cmdPrintThisoChu")
        '
        'cmdBangKetQuaA4Ngang
        '
        Me.cmdBangKetQuaA4Ngang.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdBangKetQuaA4Ngang.Name = "cmdBangKetQuaA4Ngang"
        resources.ApplyResources(Me.cmdBangKetQuaA4Ngang, "cmdBangKetQuaA4Ngang")
        '
        'cmdBangDiemThiCaiThien
        '
        Me.cmdBangDiemThiCaiThien.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdBangDiemThiCaiThien.Name = "cmdBangDiemThiCaiThien"
        resources.ApplyResources(Me.cmdBangDiemThiCaiThien, "cmdBangDiemThiCaiThien")
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = Global.UniMark.My.Resources.Resources.Delete
        resources.ApplyResources(Me.cmdDelete, "cmdDelete")
        Me.cmdDelete.Name = "cmdDelete"
        '
        'cmdKy_hieu
        '
        Me.cmdKy_hieu.Image = Global.UniMark.My.Resources.Resources.tasks
        resources.ApplyResources(Me.cmdKy_hieu, "cmdKy_hieu")
        Me.cmdKy_hieu.Name = "cmdKy_hieu"
        '
        'cmdExcel
        '
        Me.cmdExcel.Image = Global.UniMark.My.Resources.Resources.excel
        resources.ApplyResources(Me.cmdExcel, "cmdExcel")
        Me.cmdExcel.Name = "cmdExcel"
        '
        'cmdClose
        '
        Me.cmdClose.Image = Global.UniMark.My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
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
        'lblTongSo
        '
        resources.ApplyResources(Me.lblTongSo, "lblTongSo")
        Me.lblTongSo.BackColor = System.Drawing.Color.Transparent
        Me.lblTongSo.Name = "lblTongSo"
        '
        'txtSo_sv
        '
        resources.ApplyResources(Me.txtSo_sv, "txtSo_sv")
        Me.txtSo_sv.BackColor = System.Drawing.Color.Transparent
        Me.txtSo_sv.ForeColor = System.Drawing.Color.DarkRed
        Me.txtSo_sv.Name = "txtSo_sv"
        '
        'chkTinhLaiDiem
        '
        resources.ApplyResources(Me.chkTinhLaiDiem, "chkTinhLaiDiem")
        Me.chkTinhLaiDiem.BackColor = System.Drawing.Color.Transparent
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
        'trvLopKeHoach
        '
        resources.ApplyResources(Me.trvLopKeHoach, "trvLopKeHoach")
        Me.trvLopKeHoach.BackColor = System.Drawing.Color.Transparent
        Me.trvLopKeHoach.dsID_lop = ""
        Me.trvLopKeHoach.dsTen_lop = ""
        Me.trvLopKeHoach.ID_he = 0
        Me.trvLopKeHoach.ID_lop = 0
        Me.trvLopKeHoach.ID_mon = 0
        Me.trvLopKeHoach.Name = "trvLopKeHoach"
        Me.trvLopKeHoach.Ten_khoa = ""
        Me.trvLopKeHoach.Ten_lop = ""
        Me.trvLopKeHoach.Ten_mon = ""
        '
        'frmNhapDiemThiLopKeHoach
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.trvLopKeHoach)
        Me.Controls.Add(Me.cmbOrder)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmbLan_hoc)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtSo_sv)
        Me.Controls.Add(Me.lblTongSo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbHienThi)
        Me.Controls.Add(Me.cmbLan_thi)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.grdViewDiem)
        Me.Controls.Add(Me.chkTinhLaiDiem)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.Name = "frmNhapDiemThiLopKeHoach"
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
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdViewDiem As System.Windows.Forms.DataGridView
    Friend WithEvents C1Report1 As C1.C1Report.C1Report
    Friend WithEvents cmbLan_thi As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbHienThi As System.Windows.Forms.ComboBox
    Friend WithEvents cmdLock As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrintBangChamDiemThiLyThuyet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintBangDiemQuaTrinhHocPhanLyThuyet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintBangDiemQuaTrinhHocPhanThucHanh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintThisoChu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblTongSo As System.Windows.Forms.Label
    Friend WithEvents txtSo_sv As System.Windows.Forms.Label
    Friend WithEvents chkTinhLaiDiem As System.Windows.Forms.CheckBox
    Friend WithEvents cmbLan_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbOrder As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdBangKetQuaA4Ngang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdUnLock As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdBangDiemThiCaiThien As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdKy_hieu As System.Windows.Forms.ToolStripButton
    Friend WithEvents trvLopKeHoach As UniMark.TreeViewLopKeHoach
End Class

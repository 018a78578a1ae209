<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNhapDiemThanhPhanLopKeHoach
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNhapDiemThanhPhanLopKeHoach))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdLock = New System.Windows.Forms.ToolStripButton()
        Me.cmdUnLock = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.cmdThanh_phan_diem = New System.Windows.Forms.ToolStripButton()
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdPint_ds_diem_danh = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmdPrint_ds_lop = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_ds_nhieu_lop = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdBangDiemA4Ngang = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.grdViewDiem = New System.Windows.Forms.DataGridView()
        Me.Trang_thai = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C1Report1 = New C1.C1Report.C1Report()
        Me.chkDefaultChuyenCan = New System.Windows.Forms.CheckBox()
        Me.lblTong_so_sv = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkTinhLaiDiem = New System.Windows.Forms.CheckBox()
        Me.cmbLan_kiem_tra = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbHien_thi = New System.Windows.Forms.ComboBox()
        Me.cmbOrder = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkCap_nhat_dieu_kien_thi = New System.Windows.Forms.CheckBox()
        Me.cmbLan_hoc = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.trvLopKeHoach = New UniMark.TreeViewLopKeHoach()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdViewDiem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdLock, Me.cmdUnLock, Me.cmdDelete, Me.cmdThanh_phan_diem, Me.cmdExcel, Me.cmdPrint, Me.cmdClose})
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
        'cmdThanh_phan_diem
        '
        Me.cmdThanh_phan_diem.Image = My.Resources.Resources.tasks
        resources.ApplyResources(Me.cmdThanh_phan_diem, "cmdThanh_phan_diem")
        Me.cmdThanh_phan_diem.Name = "cmdThanh_phan_diem"
        '
        'cmdExcel
        '
        Me.cmdExcel.Image = My.Resources.Resources.excel
        resources.ApplyResources(Me.cmdExcel, "cmdExcel")
        Me.cmdExcel.Name = "cmdExcel"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPint_ds_diem_danh, Me.CmdPrint_ds_lop, Me.cmdPrint_ds_nhieu_lop, Me.cmdBangDiemA4Ngang})
        Me.cmdPrint.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdPint_ds_diem_danh
        '
        Me.cmdPint_ds_diem_danh.Image = My.Resources.Resources.Print
        Me.cmdPint_ds_diem_danh.Name = "cmdPint_ds_diem_danh"
        resources.ApplyResources(Me.cmdPint_ds_diem_danh, "cmdPint_ds_diem_danh")
        '
        'CmdPrint_ds_lop
        '
        Me.CmdPrint_ds_lop.Image = My.Resources.Resources.Print
        Me.CmdPrint_ds_lop.Name = "CmdPrint_ds_lop"
        resources.ApplyResources(Me.CmdPrint_ds_lop, "CmdPrint_ds_lop")
        '
        'cmdPrint_ds_nhieu_lop
        '
        Me.cmdPrint_ds_nhieu_lop.Image = My.Resources.Resources.Print
        Me.cmdPrint_ds_nhieu_lop.Name = "cmdPrint_ds_nhieu_lop"
        resources.ApplyResources(Me.cmdPrint_ds_nhieu_lop, "cmdPrint_ds_nhieu_lop")
        '
        'cmdBangDiemA4Ngang
        '
        Me.cmdBangDiemA4Ngang.Image = My.Resources.Resources.Print
        Me.cmdBangDiemA4Ngang.Name = "cmdBangDiemA4Ngang"
        resources.ApplyResources(Me.cmdBangDiemA4Ngang, "cmdBangDiemA4Ngang")
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'grdViewDiem
        '
        Me.grdViewDiem.AllowUserToAddRows = False
        Me.grdViewDiem.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewDiem, "grdViewDiem")
        Me.grdViewDiem.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDiem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Trang_thai, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn5})
        Me.grdViewDiem.Name = "grdViewDiem"
        '
        'Trang_thai
        '
        resources.ApplyResources(Me.Trang_thai, "Trang_thai")
        Me.Trang_thai.Name = "Trang_thai"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Ma_sv"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Ho_ten"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "Ten_lop"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'C1Report1
        '
        Me.C1Report1.ReportDefinition = resources.GetString("C1Report1.ReportDefinition")
        Me.C1Report1.ReportName = "C1Report1"
        '
        'chkDefaultChuyenCan
        '
        resources.ApplyResources(Me.chkDefaultChuyenCan, "chkDefaultChuyenCan")
        Me.chkDefaultChuyenCan.BackColor = System.Drawing.Color.Transparent
        Me.chkDefaultChuyenCan.Name = "chkDefaultChuyenCan"
        Me.chkDefaultChuyenCan.UseVisualStyleBackColor = False
        '
        'lblTong_so_sv
        '
        resources.ApplyResources(Me.lblTong_so_sv, "lblTong_so_sv")
        Me.lblTong_so_sv.BackColor = System.Drawing.Color.Transparent
        Me.lblTong_so_sv.Name = "lblTong_so_sv"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'chkTinhLaiDiem
        '
        Me.chkTinhLaiDiem.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkTinhLaiDiem, "chkTinhLaiDiem")
        Me.chkTinhLaiDiem.Name = "chkTinhLaiDiem"
        Me.chkTinhLaiDiem.UseVisualStyleBackColor = False
        '
        'cmbLan_kiem_tra
        '
        Me.cmbLan_kiem_tra.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbLan_kiem_tra, "cmbLan_kiem_tra")
        Me.cmbLan_kiem_tra.Name = "cmbLan_kiem_tra"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'cmbHien_thi
        '
        Me.cmbHien_thi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHien_thi.Items.AddRange(New Object() {resources.GetString("cmbHien_thi.Items"), resources.GetString("cmbHien_thi.Items1"), resources.GetString("cmbHien_thi.Items2"), resources.GetString("cmbHien_thi.Items3")})
        resources.ApplyResources(Me.cmbHien_thi, "cmbHien_thi")
        Me.cmbHien_thi.Name = "cmbHien_thi"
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
        'chkCap_nhat_dieu_kien_thi
        '
        Me.chkCap_nhat_dieu_kien_thi.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkCap_nhat_dieu_kien_thi, "chkCap_nhat_dieu_kien_thi")
        Me.chkCap_nhat_dieu_kien_thi.Name = "chkCap_nhat_dieu_kien_thi"
        Me.chkCap_nhat_dieu_kien_thi.UseVisualStyleBackColor = False
        '
        'cmbLan_hoc
        '
        Me.cmbLan_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbLan_hoc, "cmbLan_hoc")
        Me.cmbLan_hoc.Name = "cmbLan_hoc"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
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
        'frmNhapDiemThanhPhanLopKeHoach
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.trvLopKeHoach)
        Me.Controls.Add(Me.grdViewDiem)
        Me.Controls.Add(Me.cmbLan_hoc)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.chkCap_nhat_dieu_kien_thi)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbHien_thi)
        Me.Controls.Add(Me.cmbOrder)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmbLan_kiem_tra)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblTong_so_sv)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.chkTinhLaiDiem)
        Me.Controls.Add(Me.chkDefaultChuyenCan)
        Me.KeyPreview = True
        Me.Name = "frmNhapDiemThanhPhanLopKeHoach"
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
    Friend WithEvents cmdThanh_phan_diem As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdViewDiem As System.Windows.Forms.DataGridView
    Friend WithEvents C1Report1 As C1.C1Report.C1Report
    Friend WithEvents chkDefaultChuyenCan As System.Windows.Forms.CheckBox
    Friend WithEvents lblTong_so_sv As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdLock As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPint_ds_diem_danh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmdPrint_ds_lop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_ds_nhieu_lop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Trang_thai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkTinhLaiDiem As System.Windows.Forms.CheckBox
    Friend WithEvents cmbLan_kiem_tra As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbHien_thi As System.Windows.Forms.ComboBox
    Friend WithEvents cmbOrder As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkCap_nhat_dieu_kien_thi As System.Windows.Forms.CheckBox
    Friend WithEvents cmbLan_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdBangDiemA4Ngang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdUnLock As System.Windows.Forms.ToolStripButton
    Friend WithEvents trvLopKeHoach As UniMark.TreeViewLopKeHoach
End Class

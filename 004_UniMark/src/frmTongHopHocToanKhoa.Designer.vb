Partial Class frmTongHopHocToanKhoa
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTongHopHocToanKhoa))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdLocDiemTongHop = New System.Windows.Forms.ToolStripButton
        Me.cmdTongHop = New System.Windows.Forms.ToolStripButton
        Me.cmdThongKeXepLoai = New System.Windows.Forms.ToolStripButton
        Me.cmdViewBangDiem = New System.Windows.Forms.ToolStripButton
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton
        Me.cmdPrintA4To1 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintA4To2 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintA3 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintA3_TN = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintA3To = New System.Windows.Forms.ToolStripDropDownButton
        Me.cmdPrintA3To1 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintA3To2 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintA3To3 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintA3To4 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintA3To5 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintA3To6 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.fgTongHopToanKhoa = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.C1Report1 = New C1.C1Report.C1Report
        Me.chkGhi_chu = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblSo_sv = New System.Windows.Forms.Label
        Me.chkHien_thi_ten_mon = New System.Windows.Forms.CheckBox
        Me.lblSo_hoc_phan = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkHien_thi_mon_cc = New System.Windows.Forms.CheckBox
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.chkNo_thi_tot_nghiep = New System.Windows.Forms.CheckBox
        Me.chkNo_tot_nghiep = New System.Windows.Forms.CheckBox
        Me.chkMonKhongTinhTBCHT = New System.Windows.Forms.CheckBox
        Me.txtMa_ho_ten = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.cmbOrder = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkHien_thi_hp_khong_tinh_TBC = New System.Windows.Forms.CheckBox
        Me.HeKhoaKhoaLop1 = New UniMark.HeKhoaKhoaLop
        Me.chkHien_thi_cac_lan_diem = New System.Windows.Forms.CheckBox
        Me.cmbHienThiSinhVien = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbNam_hoc_TN = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblLan_cap = New System.Windows.Forms.Label
        Me.cmbDot = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbThang_diem = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbSo_to = New System.Windows.Forms.ComboBox
        Me.ToolStrip.SuspendLayout()
        CType(Me.fgTongHopToanKhoa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdLocDiemTongHop, Me.cmdTongHop, Me.cmdThongKeXepLoai, Me.cmdViewBangDiem, Me.cmdPrint, Me.cmdPrintA3To, Me.cmdExcel, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdLocDiemTongHop
        '
        Me.cmdLocDiemTongHop.Image = My.Resources.Resources.search_pointer
        resources.ApplyResources(Me.cmdLocDiemTongHop, "cmdLocDiemTongHop")
        Me.cmdLocDiemTongHop.Name = "cmdLocDiemTongHop"
        '
        'cmdTongHop
        '
        Me.cmdTongHop.Image = My.Resources.Resources.Import
        resources.ApplyResources(Me.cmdTongHop, "cmdTongHop")
        Me.cmdTongHop.Name = "cmdTongHop"
        '
        'cmdThongKeXepLoai
        '
        Me.cmdThongKeXepLoai.Image = My.Resources.Resources.stats
        resources.ApplyResources(Me.cmdThongKeXepLoai, "cmdThongKeXepLoai")
        Me.cmdThongKeXepLoai.Name = "cmdThongKeXepLoai"
        '
        'cmdViewBangDiem
        '
        Me.cmdViewBangDiem.Image = My.Resources.Resources.View
        resources.ApplyResources(Me.cmdViewBangDiem, "cmdViewBangDiem")
        Me.cmdViewBangDiem.Name = "cmdViewBangDiem"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrintA4To1, Me.cmdPrintA4To2, Me.cmdPrintA3, Me.cmdPrintA3_TN})
        Me.cmdPrint.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdPrintA4To1
        '
        Me.cmdPrintA4To1.Image = My.Resources.Resources.Print
        Me.cmdPrintA4To1.Name = "cmdPrintA4To1"
        resources.ApplyResources(Me.cmdPrintA4To1, "cmdPrintA4To1")
        '
        'cmdPrintA4To2
        '
        Me.cmdPrintA4To2.Image = My.Resources.Resources.Print
        Me.cmdPrintA4To2.Name = "cmdPrintA4To2"
        resources.ApplyResources(Me.cmdPrintA4To2, "cmdPrintA4To2")
        '
        'cmdPrintA3
        '
        Me.cmdPrintA3.Image = My.Resources.Resources.Print
        Me.cmdPrintA3.Name = "cmdPrintA3"
        resources.ApplyResources(Me.cmdPrintA3, "cmdPrintA3")
        '
        'cmdPrintA3_TN
        '
        Me.cmdPrintA3_TN.Image = My.Resources.Resources.Print
        Me.cmdPrintA3_TN.Name = "cmdPrintA3_TN"
        resources.ApplyResources(Me.cmdPrintA3_TN, "cmdPrintA3_TN")
        '
        'cmdPrintA3To
        '
        Me.cmdPrintA3To.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrintA3To1, Me.cmdPrintA3To2, Me.cmdPrintA3To3, Me.cmdPrintA3To4, Me.cmdPrintA3To5, Me.cmdPrintA3To6})
        Me.cmdPrintA3To.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrintA3To, "cmdPrintA3To")
        Me.cmdPrintA3To.Name = "cmdPrintA3To"
        '
        'cmdPrintA3To1
        '
        Me.cmdPrintA3To1.Image = My.Resources.Resources.Print
        Me.cmdPrintA3To1.Name = "cmdPrintA3To1"
        resources.ApplyResources(Me.cmdPrintA3To1, "cmdPrintA3To1")
        '
        'cmdPrintA3To2
        '
        Me.cmdPrintA3To2.Image = My.Resources.Resources.Print
        Me.cmdPrintA3To2.Name = "cmdPrintA3To2"
        resources.ApplyResources(Me.cmdPrintA3To2, "cmdPrintA3To2")
        '
        'cmdPrintA3To3
        '
        Me.cmdPrintA3To3.Image = My.Resources.Resources.Print
        Me.cmdPrintA3To3.Name = "cmdPrintA3To3"
        resources.ApplyResources(Me.cmdPrintA3To3, "cmdPrintA3To3")
        '
        'cmdPrintA3To4
        '
        Me.cmdPrintA3To4.Image = My.Resources.Resources.Print
        Me.cmdPrintA3To4.Name = "cmdPrintA3To4"
        resources.ApplyResources(Me.cmdPrintA3To4, "cmdPrintA3To4")
        '
        'cmdPrintA3To5
        '
        Me.cmdPrintA3To5.Image = My.Resources.Resources.Print
        Me.cmdPrintA3To5.Name = "cmdPrintA3To5"
        resources.ApplyResources(Me.cmdPrintA3To5, "cmdPrintA3To5")
        '
        'cmdPrintA3To6
        '
        Me.cmdPrintA3To6.Image = My.Resources.Resources.Print
        Me.cmdPrintA3To6.Name = "cmdPrintA3To6"
        resources.ApplyResources(Me.cmdPrintA3To6, "cmdPrintA3To6")
        '
        'cmdExcel
        '
        Me.cmdExcel.Image = My.Resources.Resources.excel
        resources.ApplyResources(Me.cmdExcel, "cmdExcel")
        Me.cmdExcel.Name = "cmdExcel"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'fgTongHopToanKhoa
        '
        Me.fgTongHopToanKhoa.AllowEditing = False
        Me.fgTongHopToanKhoa.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Both
        Me.fgTongHopToanKhoa.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        resources.ApplyResources(Me.fgTongHopToanKhoa, "fgTongHopToanKhoa")
        Me.fgTongHopToanKhoa.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D
        Me.fgTongHopToanKhoa.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.fgTongHopToanKhoa.Name = "fgTongHopToanKhoa"
        Me.fgTongHopToanKhoa.Rows.Count = 0
        Me.fgTongHopToanKhoa.Rows.DefaultSize = 22
        Me.fgTongHopToanKhoa.Rows.Fixed = 0
        Me.fgTongHopToanKhoa.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgTongHopToanKhoa.StyleInfo = resources.GetString("fgTongHopToanKhoa.StyleInfo")
        '
        'C1Report1
        '
        Me.C1Report1.ReportDefinition = resources.GetString("C1Report1.ReportDefinition")
        Me.C1Report1.ReportName = "C1Report1"
        '
        'chkGhi_chu
        '
        resources.ApplyResources(Me.chkGhi_chu, "chkGhi_chu")
        Me.chkGhi_chu.BackColor = System.Drawing.Color.Transparent
        Me.chkGhi_chu.Name = "chkGhi_chu"
        Me.chkGhi_chu.UseVisualStyleBackColor = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'lblSo_sv
        '
        resources.ApplyResources(Me.lblSo_sv, "lblSo_sv")
        Me.lblSo_sv.BackColor = System.Drawing.Color.Transparent
        Me.lblSo_sv.Name = "lblSo_sv"
        '
        'chkHien_thi_ten_mon
        '
        resources.ApplyResources(Me.chkHien_thi_ten_mon, "chkHien_thi_ten_mon")
        Me.chkHien_thi_ten_mon.BackColor = System.Drawing.Color.Transparent
        Me.chkHien_thi_ten_mon.Name = "chkHien_thi_ten_mon"
        Me.chkHien_thi_ten_mon.UseVisualStyleBackColor = False
        '
        'lblSo_hoc_phan
        '
        Me.lblSo_hoc_phan.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblSo_hoc_phan, "lblSo_hoc_phan")
        Me.lblSo_hoc_phan.Name = "lblSo_hoc_phan"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'chkHien_thi_mon_cc
        '
        Me.chkHien_thi_mon_cc.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkHien_thi_mon_cc, "chkHien_thi_mon_cc")
        Me.chkHien_thi_mon_cc.Name = "chkHien_thi_mon_cc"
        Me.chkHien_thi_mon_cc.UseVisualStyleBackColor = False
        '
        'chkNo_thi_tot_nghiep
        '
        Me.chkNo_thi_tot_nghiep.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkNo_thi_tot_nghiep, "chkNo_thi_tot_nghiep")
        Me.chkNo_thi_tot_nghiep.Name = "chkNo_thi_tot_nghiep"
        Me.chkNo_thi_tot_nghiep.UseVisualStyleBackColor = False
        '
        'chkNo_tot_nghiep
        '
        Me.chkNo_tot_nghiep.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkNo_tot_nghiep, "chkNo_tot_nghiep")
        Me.chkNo_tot_nghiep.Name = "chkNo_tot_nghiep"
        Me.chkNo_tot_nghiep.UseVisualStyleBackColor = False
        '
        'chkMonKhongTinhTBCHT
        '
        Me.chkMonKhongTinhTBCHT.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkMonKhongTinhTBCHT, "chkMonKhongTinhTBCHT")
        Me.chkMonKhongTinhTBCHT.Name = "chkMonKhongTinhTBCHT"
        Me.chkMonKhongTinhTBCHT.UseVisualStyleBackColor = False
        '
        'txtMa_ho_ten
        '
        resources.ApplyResources(Me.txtMa_ho_ten, "txtMa_ho_ten")
        Me.txtMa_ho_ten.Name = "txtMa_ho_ten"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'cmbOrder
        '
        Me.cmbOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOrder.Items.AddRange(New Object() {resources.GetString("cmbOrder.Items"), resources.GetString("cmbOrder.Items1"), resources.GetString("cmbOrder.Items2")})
        resources.ApplyResources(Me.cmbOrder, "cmbOrder")
        Me.cmbOrder.Name = "cmbOrder"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'chkHien_thi_hp_khong_tinh_TBC
        '
        resources.ApplyResources(Me.chkHien_thi_hp_khong_tinh_TBC, "chkHien_thi_hp_khong_tinh_TBC")
        Me.chkHien_thi_hp_khong_tinh_TBC.BackColor = System.Drawing.Color.Transparent
        Me.chkHien_thi_hp_khong_tinh_TBC.Name = "chkHien_thi_hp_khong_tinh_TBC"
        Me.chkHien_thi_hp_khong_tinh_TBC.UseVisualStyleBackColor = False
        '
        'HeKhoaKhoaLop1
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'chkHien_thi_cac_lan_diem
        '
        resources.ApplyResources(Me.chkHien_thi_cac_lan_diem, "chkHien_thi_cac_lan_diem")
        Me.chkHien_thi_cac_lan_diem.BackColor = System.Drawing.Color.Transparent
        Me.chkHien_thi_cac_lan_diem.Name = "chkHien_thi_cac_lan_diem"
        Me.chkHien_thi_cac_lan_diem.UseVisualStyleBackColor = False
        '
        'cmbHienThiSinhVien
        '
        resources.ApplyResources(Me.cmbHienThiSinhVien, "cmbHienThiSinhVien")
        Me.cmbHienThiSinhVien.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHienThiSinhVien.Items.AddRange(New Object() {resources.GetString("cmbHienThiSinhVien.Items"), resources.GetString("cmbHienThiSinhVien.Items1"), resources.GetString("cmbHienThiSinhVien.Items2"), resources.GetString("cmbHienThiSinhVien.Items3")})
        Me.cmbHienThiSinhVien.Name = "cmbHienThiSinhVien"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'cmbNam_hoc_TN
        '
        Me.cmbNam_hoc_TN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbNam_hoc_TN, "cmbNam_hoc_TN")
        Me.cmbNam_hoc_TN.Name = "cmbNam_hoc_TN"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'lblLan_cap
        '
        Me.lblLan_cap.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblLan_cap, "lblLan_cap")
        Me.lblLan_cap.Name = "lblLan_cap"
        '
        'cmbDot
        '
        Me.cmbDot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDot.Items.AddRange(New Object() {resources.GetString("cmbDot.Items"), resources.GetString("cmbDot.Items1"), resources.GetString("cmbDot.Items2"), resources.GetString("cmbDot.Items3"), resources.GetString("cmbDot.Items4"), resources.GetString("cmbDot.Items5"), resources.GetString("cmbDot.Items6"), resources.GetString("cmbDot.Items7"), resources.GetString("cmbDot.Items8"), resources.GetString("cmbDot.Items9")})
        resources.ApplyResources(Me.cmbDot, "cmbDot")
        Me.cmbDot.Name = "cmbDot"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'cmbThang_diem
        '
        Me.cmbThang_diem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbThang_diem.Items.AddRange(New Object() {resources.GetString("cmbThang_diem.Items"), resources.GetString("cmbThang_diem.Items1"), resources.GetString("cmbThang_diem.Items2"), resources.GetString("cmbThang_diem.Items3")})
        resources.ApplyResources(Me.cmbThang_diem, "cmbThang_diem")
        Me.cmbThang_diem.Name = "cmbThang_diem"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'cmbSo_to
        '
        Me.cmbSo_to.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSo_to.Items.AddRange(New Object() {resources.GetString("cmbSo_to.Items"), resources.GetString("cmbSo_to.Items1"), resources.GetString("cmbSo_to.Items2"), resources.GetString("cmbSo_to.Items3"), resources.GetString("cmbSo_to.Items4"), resources.GetString("cmbSo_to.Items5")})
        resources.ApplyResources(Me.cmbSo_to, "cmbSo_to")
        Me.cmbSo_to.Name = "cmbSo_to"
        '
        'frmTongHopHocToanKhoa
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbSo_to)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbThang_diem)
        Me.Controls.Add(Me.cmbNam_hoc_TN)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblLan_cap)
        Me.Controls.Add(Me.cmbDot)
        Me.Controls.Add(Me.cmbHienThiSinhVien)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkHien_thi_cac_lan_diem)
        Me.Controls.Add(Me.chkHien_thi_hp_khong_tinh_TBC)
        Me.Controls.Add(Me.txtMa_ho_ten)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.cmbOrder)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.fgTongHopToanKhoa)
        Me.Controls.Add(Me.chkMonKhongTinhTBCHT)
        Me.Controls.Add(Me.chkNo_tot_nghiep)
        Me.Controls.Add(Me.chkNo_thi_tot_nghiep)
        Me.Controls.Add(Me.chkHien_thi_mon_cc)
        Me.Controls.Add(Me.lblSo_hoc_phan)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chkHien_thi_ten_mon)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.lblSo_sv)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkGhi_chu)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.Name = "frmTongHopHocToanKhoa"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.fgTongHopToanKhoa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdTongHop As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents fgTongHopToanKhoa As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents C1Report1 As C1.C1Report.C1Report
    Friend WithEvents chkGhi_chu As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblSo_sv As System.Windows.Forms.Label
    Friend WithEvents HeKhoaKhoaLop1 As UniMark.HeKhoaKhoaLop
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrintA4To1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintA4To2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintA3 As System.Windows.Forms.ToolStripMenuItem
#End Region

End Class

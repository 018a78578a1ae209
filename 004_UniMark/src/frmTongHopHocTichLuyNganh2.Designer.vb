<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTongHopHocTichLuyNganh2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTongHopHocTichLuyNganh2))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdLocDiemTongHop = New System.Windows.Forms.ToolStripButton
        Me.cmdTongHop = New System.Windows.Forms.ToolStripButton
        Me.cmdViewBangDiem = New System.Windows.Forms.ToolStripButton
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton
        Me.cmdPrintA4To1 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintA4To2 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintA3 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.fgTongHopToanKhoa = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.C1Report1 = New C1.C1Report.C1Report
        Me.chkGhi_chu = New System.Windows.Forms.CheckBox
        Me.chkMonhoc = New System.Windows.Forms.CheckBox
        Me.cmbNam_thu = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbXep_hang = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbThang_diem = New System.Windows.Forms.ComboBox
        Me.labSo_ban_ghi = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.HeKhoaKhoaNganh21 = New UniMark.HeKhoaKhoaNganh2
        Me.txtMa_ho_ten = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.cmbOrder = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkHien_thi_hp_khong_tinh_TBC = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbKhoGiay = New System.Windows.Forms.ComboBox
        Me.ToolStrip.SuspendLayout()
        CType(Me.fgTongHopToanKhoa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdLocDiemTongHop, Me.cmdTongHop, Me.cmdViewBangDiem, Me.cmdPrint, Me.cmdExcel, Me.cmdClose})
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
        'cmdViewBangDiem
        '
        Me.cmdViewBangDiem.Image = My.Resources.Resources.View
        resources.ApplyResources(Me.cmdViewBangDiem, "cmdViewBangDiem")
        Me.cmdViewBangDiem.Name = "cmdViewBangDiem"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrintA4To1, Me.cmdPrintA4To2, Me.cmdPrintA3})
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
        Me.fgTongHopToanKhoa.BackColor = System.Drawing.Color.White
        Me.fgTongHopToanKhoa.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D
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
        'chkMonhoc
        '
        resources.ApplyResources(Me.chkMonhoc, "chkMonhoc")
        Me.chkMonhoc.BackColor = System.Drawing.Color.Transparent
        Me.chkMonhoc.Name = "chkMonhoc"
        Me.chkMonhoc.UseVisualStyleBackColor = False
        '
        'cmbNam_thu
        '
        Me.cmbNam_thu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_thu.Items.AddRange(New Object() {resources.GetString("cmbNam_thu.Items"), resources.GetString("cmbNam_thu.Items1"), resources.GetString("cmbNam_thu.Items2"), resources.GetString("cmbNam_thu.Items3"), resources.GetString("cmbNam_thu.Items4"), resources.GetString("cmbNam_thu.Items5")})
        resources.ApplyResources(Me.cmbNam_thu, "cmbNam_thu")
        Me.cmbNam_thu.Name = "cmbNam_thu"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'cmbXep_hang
        '
        Me.cmbXep_hang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbXep_hang.Items.AddRange(New Object() {resources.GetString("cmbXep_hang.Items"), resources.GetString("cmbXep_hang.Items1")})
        resources.ApplyResources(Me.cmbXep_hang, "cmbXep_hang")
        Me.cmbXep_hang.Name = "cmbXep_hang"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'cmbThang_diem
        '
        Me.cmbThang_diem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbThang_diem.Items.AddRange(New Object() {resources.GetString("cmbThang_diem.Items"), resources.GetString("cmbThang_diem.Items1"), resources.GetString("cmbThang_diem.Items2")})
        resources.ApplyResources(Me.cmbThang_diem, "cmbThang_diem")
        Me.cmbThang_diem.Name = "cmbThang_diem"
        '
        'labSo_ban_ghi
        '
        resources.ApplyResources(Me.labSo_ban_ghi, "labSo_ban_ghi")
        Me.labSo_ban_ghi.BackColor = System.Drawing.Color.Transparent
        Me.labSo_ban_ghi.Name = "labSo_ban_ghi"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Name = "Label5"
        '
        'HeKhoaKhoaNganh21
        '
        resources.ApplyResources(Me.HeKhoaKhoaNganh21, "HeKhoaKhoaNganh21")
        Me.HeKhoaKhoaNganh21.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaNganh21.Name = "HeKhoaKhoaNganh21"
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
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'cmbKhoGiay
        '
        Me.cmbKhoGiay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKhoGiay.Items.AddRange(New Object() {resources.GetString("cmbKhoGiay.Items"), resources.GetString("cmbKhoGiay.Items1")})
        resources.ApplyResources(Me.cmbKhoGiay, "cmbKhoGiay")
        Me.cmbKhoGiay.Name = "cmbKhoGiay"
        '
        'frmTongHopHocTichLuyNganh2
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbKhoGiay)
        Me.Controls.Add(Me.chkHien_thi_hp_khong_tinh_TBC)
        Me.Controls.Add(Me.txtMa_ho_ten)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.cmbOrder)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.HeKhoaKhoaNganh21)
        Me.Controls.Add(Me.labSo_ban_ghi)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbThang_diem)
        Me.Controls.Add(Me.cmbXep_hang)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbNam_thu)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkMonhoc)
        Me.Controls.Add(Me.chkGhi_chu)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.fgTongHopToanKhoa)
        Me.KeyPreview = True
        Me.Name = "frmTongHopHocTichLuyNganh2"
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
    Friend WithEvents chkMonhoc As System.Windows.Forms.CheckBox
    Friend WithEvents cmbNam_thu As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbXep_hang As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrintA4To1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintA4To2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintA3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cmdLocDiemTongHop As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdViewBangDiem As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbThang_diem As System.Windows.Forms.ComboBox
    Friend WithEvents labSo_ban_ghi As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents HeKhoaKhoaNganh21 As UniMark.HeKhoaKhoaNganh2
    Friend WithEvents txtMa_ho_ten As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbOrder As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkHien_thi_hp_khong_tinh_TBC As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbKhoGiay As System.Windows.Forms.ComboBox
End Class

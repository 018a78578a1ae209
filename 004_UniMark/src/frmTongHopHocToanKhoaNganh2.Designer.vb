<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTongHopHocToanKhoaNganh2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTongHopHocToanKhoaNganh2))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdLocDiemTongHop = New System.Windows.Forms.ToolStripButton()
        Me.cmdTongHop = New System.Windows.Forms.ToolStripButton()
        Me.cmdViewBangDiem = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdPrintA4To1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintA4To2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintA3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintA3_TN = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.fgTongHopToanKhoa = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.C1Report1 = New C1.C1Report.C1Report()
        Me.chkGhi_chu = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblSo_sv = New System.Windows.Forms.Label()
        Me.chkHien_thi_ten_mon = New System.Windows.Forms.CheckBox()
        Me.lblSo_hoc_phan = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkHien_thi_mon_cc = New System.Windows.Forms.CheckBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.chkNo_thi_tot_nghiep = New System.Windows.Forms.CheckBox()
        Me.chkNo_tot_nghiep = New System.Windows.Forms.CheckBox()
        Me.HeKhoaKhoaNganh21 = New UniMark.HeKhoaKhoaNganh2()
        Me.txtMa_ho_ten = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbOrder = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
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
        Me.cmdLocDiemTongHop.Image = My.Resources.search_pointer
        resources.ApplyResources(Me.cmdLocDiemTongHop, "cmdLocDiemTongHop")
        Me.cmdLocDiemTongHop.Name = "cmdLocDiemTongHop"
        '
        'cmdTongHop
        '
        Me.cmdTongHop.Image = My.Resources.Import
        resources.ApplyResources(Me.cmdTongHop, "cmdTongHop")
        Me.cmdTongHop.Name = "cmdTongHop"
        '
        'cmdViewBangDiem
        '
        Me.cmdViewBangDiem.Image = My.Resources.View
        resources.ApplyResources(Me.cmdViewBangDiem, "cmdViewBangDiem")
        Me.cmdViewBangDiem.Name = "cmdViewBangDiem"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrintA4To1, Me.cmdPrintA4To2, Me.cmdPrintA3, Me.cmdPrintA3_TN})
        Me.cmdPrint.Image = My.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdPrintA4To1
        '
        Me.cmdPrintA4To1.Image = My.Resources.Print
        Me.cmdPrintA4To1.Name = "cmdPrintA4To1"
        resources.ApplyResources(Me.cmdPrintA4To1, "cmdPrintA4To1")
        '
        'cmdPrintA4To2
        '
        Me.cmdPrintA4To2.Image = My.Resources.Print
        Me.cmdPrintA4To2.Name = "cmdPrintA4To2"
        resources.ApplyResources(Me.cmdPrintA4To2, "cmdPrintA4To2")
        '
        'cmdPrintA3
        '
        Me.cmdPrintA3.Image = My.Resources.Print
        Me.cmdPrintA3.Name = "cmdPrintA3"
        resources.ApplyResources(Me.cmdPrintA3, "cmdPrintA3")
        '
        'cmdPrintA3_TN
        '
        Me.cmdPrintA3_TN.Image = My.Resources.Print
        Me.cmdPrintA3_TN.Name = "cmdPrintA3_TN"
        resources.ApplyResources(Me.cmdPrintA3_TN, "cmdPrintA3_TN")
        '
        'cmdExcel
        '
        Me.cmdExcel.Image = My.Resources.excel
        resources.ApplyResources(Me.cmdExcel, "cmdExcel")
        Me.cmdExcel.Name = "cmdExcel"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Close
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
        resources.ApplyResources(Me.chkHien_thi_mon_cc, "chkHien_thi_mon_cc")
        Me.chkHien_thi_mon_cc.BackColor = System.Drawing.Color.Transparent
        Me.chkHien_thi_mon_cc.Name = "chkHien_thi_mon_cc"
        Me.chkHien_thi_mon_cc.UseVisualStyleBackColor = False
        '
        'chkNo_thi_tot_nghiep
        '
        resources.ApplyResources(Me.chkNo_thi_tot_nghiep, "chkNo_thi_tot_nghiep")
        Me.chkNo_thi_tot_nghiep.BackColor = System.Drawing.Color.Transparent
        Me.chkNo_thi_tot_nghiep.Name = "chkNo_thi_tot_nghiep"
        Me.chkNo_thi_tot_nghiep.UseVisualStyleBackColor = False
        '
        'chkNo_tot_nghiep
        '
        resources.ApplyResources(Me.chkNo_tot_nghiep, "chkNo_tot_nghiep")
        Me.chkNo_tot_nghiep.BackColor = System.Drawing.Color.Transparent
        Me.chkNo_tot_nghiep.Name = "chkNo_tot_nghiep"
        Me.chkNo_tot_nghiep.UseVisualStyleBackColor = False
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
        'frmTongHopHocToanKhoaNganh2
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.txtMa_ho_ten)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.cmbOrder)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.fgTongHopToanKhoa)
        Me.Controls.Add(Me.HeKhoaKhoaNganh21)
        Me.Controls.Add(Me.chkHien_thi_mon_cc)
        Me.Controls.Add(Me.lblSo_hoc_phan)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chkHien_thi_ten_mon)
        Me.Controls.Add(Me.lblSo_sv)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkGhi_chu)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.chkNo_tot_nghiep)
        Me.Controls.Add(Me.chkNo_thi_tot_nghiep)
        Me.KeyPreview = True
        Me.Name = "frmTongHopHocToanKhoaNganh2"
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
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrintA4To1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintA4To2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintA3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkHien_thi_ten_mon As System.Windows.Forms.CheckBox
    Friend WithEvents lblSo_hoc_phan As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkHien_thi_mon_cc As System.Windows.Forms.CheckBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cmdPrintA3_TN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkNo_thi_tot_nghiep As System.Windows.Forms.CheckBox
    Friend WithEvents chkNo_tot_nghiep As System.Windows.Forms.CheckBox
    Friend WithEvents cmdLocDiemTongHop As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdViewBangDiem As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeKhoaKhoaNganh21 As UniMark.HeKhoaKhoaNganh2
    Friend WithEvents txtMa_ho_ten As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbOrder As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class

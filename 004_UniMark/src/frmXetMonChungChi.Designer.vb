<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXetMonChungChi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmXetMonChungChi))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdSearch = New System.Windows.Forms.ToolStripButton
        Me.cmdTongHop = New System.Windows.Forms.ToolStripButton
        Me.cmdCap_cc = New System.Windows.Forms.ToolStripButton
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton
        Me.cmdPrintDanhSachDaCap = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintDanhSachChuaCap = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdDanhSachTongHop = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdDanhSachChiTiet = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdExcel = New System.Windows.Forms.ToolStripDropDownButton
        Me.cmdExcelDaCap = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdExcelChuaCap = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.ProgressBar = New System.Windows.Forms.ToolStripProgressBar
        Me.grdViewDanhSachDaCap = New System.Windows.Forms.DataGridView
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Gioi_tinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TBCHT41 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Lan_xet = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ghi_chu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.optAllNganh12 = New System.Windows.Forms.CheckBox
        Me.optAllNganh11 = New System.Windows.Forms.CheckBox
        Me.btnThem1 = New System.Windows.Forms.Button
        Me.btnXoa1 = New System.Windows.Forms.Button
        Me.grdViewDanhSachChuaCap = New System.Windows.Forms.DataGridView
        Me.DataGridViewCheckBoxColumn3 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay_sinh1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Gioi_tinh1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TBCHT4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ly_do = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label11 = New System.Windows.Forms.Label
        Me.labSo_sv = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbLan_xet1 = New System.Windows.Forms.ComboBox
        Me.C1Report1 = New C1.C1Report.C1Report
        Me.labSo_sv1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDiem_TBC_dat = New System.Windows.Forms.TextBox
        Me.cmbThang_diem = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkTung_hoc_phan = New System.Windows.Forms.CheckBox
        Me.chkTBC_hoc_phan = New System.Windows.Forms.CheckBox
        Me.txtDiem_HP_dat = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbID_chung_chi = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkSinhVienChuaDat = New System.Windows.Forms.CheckBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.HeKhoaKhoaLop1 = New UniMark.HeKhoaKhoaLop
        Me.HeKhoaKhoaNganh21 = New UniMark.HeKhoaKhoaNganh2
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdViewDanhSachDaCap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewDanhSachChuaCap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSearch, Me.cmdTongHop, Me.cmdCap_cc, Me.cmdPrint, Me.cmdExcel, Me.cmdClose, Me.ProgressBar})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSearch
        '
        Me.cmdSearch.Image = Global.UniMark.My.Resources.Resources.search_pointer
        resources.ApplyResources(Me.cmdSearch, "cmdSearch")
        Me.cmdSearch.Name = "cmdSearch"
        '
        'cmdTongHop
        '
        Me.cmdTongHop.Image = Global.UniMark.My.Resources.Resources.Import
        resources.ApplyResources(Me.cmdTongHop, "cmdTongHop")
        Me.cmdTongHop.Name = "cmdTongHop"
        '
        'cmdCap_cc
        '
        Me.cmdCap_cc.Image = Global.UniMark.My.Resources.Resources.LapSBD
        resources.ApplyResources(Me.cmdCap_cc, "cmdCap_cc")
        Me.cmdCap_cc.Name = "cmdCap_cc"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrintDanhSachDaCap, Me.cmdPrintDanhSachChuaCap, Me.cmdDanhSachTongHop, Me.cmdDanhSachChiTiet})
        Me.cmdPrint.Image = Global.UniMark.My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdPrintDanhSachDaCap
        '
        Me.cmdPrintDanhSachDaCap.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdPrintDanhSachDaCap.Name = "cmdPrintDanhSachDaCap"
        resources.ApplyResources(Me.cmdPrintDanhSachDaCap, "cmdPrintDanhSachDaCap")
        '
        'cmdPrintDanhSachChuaCap
        '
        Me.cmdPrintDanhSachChuaCap.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdPrintDanhSachChuaCap.Name = "cmdPrintDanhSachChuaCap"
        resources.ApplyResources(Me.cmdPrintDanhSachChuaCap, "cmdPrintDanhSachChuaCap")
        '
        'cmdDanhSachTongHop
        '
        Me.cmdDanhSachTongHop.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdDanhSachTongHop.Name = "cmdDanhSachTongHop"
        resources.ApplyResources(Me.cmdDanhSachTongHop, "cmdDanhSachTongHop")
        '
        'cmdDanhSachChiTiet
        '
        Me.cmdDanhSachChiTiet.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdDanhSachChiTiet.Name = "cmdDanhSachChiTiet"
        resources.ApplyResources(Me.cmdDanhSachChiTiet, "cmdDanhSachChiTiet")
        '
        'cmdExcel
        '
        Me.cmdExcel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdExcelDaCap, Me.cmdExcelChuaCap})
        Me.cmdExcel.Image = Global.UniMark.My.Resources.Resources.excel
        resources.ApplyResources(Me.cmdExcel, "cmdExcel")
        Me.cmdExcel.Name = "cmdExcel"
        '
        'cmdExcelDaCap
        '
        Me.cmdExcelDaCap.Image = Global.UniMark.My.Resources.Resources.excel
        Me.cmdExcelDaCap.Name = "cmdExcelDaCap"
        resources.ApplyResources(Me.cmdExcelDaCap, "cmdExcelDaCap")
        '
        'cmdExcelChuaCap
        '
        Me.cmdExcelChuaCap.Image = Global.UniMark.My.Resources.Resources.excel
        Me.cmdExcelChuaCap.Name = "cmdExcelChuaCap"
        resources.ApplyResources(Me.cmdExcelChuaCap, "cmdExcelChuaCap")
        '
        'cmdClose
        '
        Me.cmdClose.Image = Global.UniMark.My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'ProgressBar
        '
        Me.ProgressBar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ProgressBar.Name = "ProgressBar"
        resources.ApplyResources(Me.ProgressBar, "ProgressBar")
        '
        'grdViewDanhSachDaCap
        '
        Me.grdViewDanhSachDaCap.AllowUserToAddRows = False
        Me.grdViewDanhSachDaCap.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewDanhSachDaCap, "grdViewDanhSachDaCap")
        Me.grdViewDanhSachDaCap.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDanhSachDaCap.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDanhSachDaCap.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdViewDanhSachDaCap.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewDanhSachDaCap.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn2, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.Ngay_sinh, Me.Gioi_tinh, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.TBCHT41, Me.DataGridViewTextBoxColumn11, Me.Lan_xet, Me.Ghi_chu})
        Me.grdViewDanhSachDaCap.Name = "grdViewDanhSachDaCap"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDanhSachDaCap.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        '
        'DataGridViewCheckBoxColumn2
        '
        Me.DataGridViewCheckBoxColumn2.DataPropertyName = "Chon"
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn2, "DataGridViewCheckBoxColumn2")
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "Ho_ten"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'Ngay_sinh
        '
        Me.Ngay_sinh.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle18.Format = "dd/MM/yyyy"
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
        Me.Ngay_sinh.Name = "Ngay_sinh"
        '
        'Gioi_tinh
        '
        Me.Gioi_tinh.DataPropertyName = "Gioi_tinh"
        resources.ApplyResources(Me.Gioi_tinh, "Gioi_tinh")
        Me.Gioi_tinh.Name = "Gioi_tinh"
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "TBCHT"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.DataGridViewTextBoxColumn10, "DataGridViewTextBoxColumn10")
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'TBCHT41
        '
        Me.TBCHT41.DataPropertyName = "TBCHT4"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TBCHT41.DefaultCellStyle = DataGridViewCellStyle21
        resources.ApplyResources(Me.TBCHT41, "TBCHT41")
        Me.TBCHT41.Name = "TBCHT41"
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "Xep_hang"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle22
        resources.ApplyResources(Me.DataGridViewTextBoxColumn11, "DataGridViewTextBoxColumn11")
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        '
        'Lan_xet
        '
        Me.Lan_xet.DataPropertyName = "Lan_xet"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Lan_xet.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.Lan_xet, "Lan_xet")
        Me.Lan_xet.Name = "Lan_xet"
        '
        'Ghi_chu
        '
        Me.Ghi_chu.DataPropertyName = "Ghi_chu"
        resources.ApplyResources(Me.Ghi_chu, "Ghi_chu")
        Me.Ghi_chu.Name = "Ghi_chu"
        '
        'optAllNganh12
        '
        Me.optAllNganh12.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.optAllNganh12, "optAllNganh12")
        Me.optAllNganh12.Name = "optAllNganh12"
        Me.optAllNganh12.UseVisualStyleBackColor = False
        '
        'optAllNganh11
        '
        Me.optAllNganh11.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.optAllNganh11, "optAllNganh11")
        Me.optAllNganh11.Name = "optAllNganh11"
        Me.optAllNganh11.UseVisualStyleBackColor = False
        '
        'btnThem1
        '
        resources.ApplyResources(Me.btnThem1, "btnThem1")
        Me.btnThem1.BackColor = System.Drawing.Color.Transparent
        Me.btnThem1.ForeColor = System.Drawing.Color.Brown
        Me.btnThem1.Image = Global.UniMark.My.Resources.Resources.Add
        Me.btnThem1.Name = "btnThem1"
        Me.btnThem1.UseVisualStyleBackColor = False
        '
        'btnXoa1
        '
        resources.ApplyResources(Me.btnXoa1, "btnXoa1")
        Me.btnXoa1.BackColor = System.Drawing.Color.Transparent
        Me.btnXoa1.ForeColor = System.Drawing.Color.Brown
        Me.btnXoa1.Image = Global.UniMark.My.Resources.Resources.Delete
        Me.btnXoa1.Name = "btnXoa1"
        Me.btnXoa1.UseVisualStyleBackColor = False
        '
        'grdViewDanhSachChuaCap
        '
        Me.grdViewDanhSachChuaCap.AllowUserToAddRows = False
        Me.grdViewDanhSachChuaCap.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewDanhSachChuaCap, "grdViewDanhSachChuaCap")
        Me.grdViewDanhSachChuaCap.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDanhSachChuaCap.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDanhSachChuaCap.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.grdViewDanhSachChuaCap.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewDanhSachChuaCap.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn3, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.Ngay_sinh1, Me.Gioi_tinh1, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17, Me.TBCHT4, Me.DataGridViewTextBoxColumn18, Me.Ly_do})
        Me.grdViewDanhSachChuaCap.Name = "grdViewDanhSachChuaCap"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDanhSachChuaCap.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        '
        'DataGridViewCheckBoxColumn3
        '
        Me.DataGridViewCheckBoxColumn3.DataPropertyName = "Chon"
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn3, "DataGridViewCheckBoxColumn3")
        Me.DataGridViewCheckBoxColumn3.Name = "DataGridViewCheckBoxColumn3"
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.DataGridViewTextBoxColumn13, "DataGridViewTextBoxColumn13")
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "Ho_ten"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn14, "DataGridViewTextBoxColumn14")
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        '
        'Ngay_sinh1
        '
        Me.Ngay_sinh1.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle13.Format = "dd/MM/yyyy"
        Me.Ngay_sinh1.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.Ngay_sinh1, "Ngay_sinh1")
        Me.Ngay_sinh1.Name = "Ngay_sinh1"
        '
        'Gioi_tinh1
        '
        Me.Gioi_tinh1.DataPropertyName = "Gioi_tinh"
        resources.ApplyResources(Me.Gioi_tinh1, "Gioi_tinh1")
        Me.Gioi_tinh1.Name = "Gioi_tinh1"
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.DataGridViewTextBoxColumn16, "DataGridViewTextBoxColumn16")
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "TBCHT"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.DataGridViewTextBoxColumn17, "DataGridViewTextBoxColumn17")
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        '
        'TBCHT4
        '
        Me.TBCHT4.DataPropertyName = "TBCHT4"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TBCHT4.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.TBCHT4, "TBCHT4")
        Me.TBCHT4.Name = "TBCHT4"
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.DataPropertyName = "Xep_hang"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn18.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.DataGridViewTextBoxColumn18, "DataGridViewTextBoxColumn18")
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        '
        'Ly_do
        '
        Me.Ly_do.DataPropertyName = "Ly_do"
        resources.ApplyResources(Me.Ly_do, "Ly_do")
        Me.Ly_do.Name = "Ly_do"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'labSo_sv
        '
        resources.ApplyResources(Me.labSo_sv, "labSo_sv")
        Me.labSo_sv.BackColor = System.Drawing.Color.Transparent
        Me.labSo_sv.Name = "labSo_sv"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'cmbLan_xet1
        '
        Me.cmbLan_xet1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLan_xet1.Items.AddRange(New Object() {resources.GetString("cmbLan_xet1.Items"), resources.GetString("cmbLan_xet1.Items1"), resources.GetString("cmbLan_xet1.Items2"), resources.GetString("cmbLan_xet1.Items3"), resources.GetString("cmbLan_xet1.Items4"), resources.GetString("cmbLan_xet1.Items5"), resources.GetString("cmbLan_xet1.Items6"), resources.GetString("cmbLan_xet1.Items7"), resources.GetString("cmbLan_xet1.Items8"), resources.GetString("cmbLan_xet1.Items9")})
        resources.ApplyResources(Me.cmbLan_xet1, "cmbLan_xet1")
        Me.cmbLan_xet1.Name = "cmbLan_xet1"
        '
        'C1Report1
        '
        Me.C1Report1.ReportDefinition = resources.GetString("C1Report1.ReportDefinition")
        Me.C1Report1.ReportName = "C1Report1"
        '
        'labSo_sv1
        '
        resources.ApplyResources(Me.labSo_sv1, "labSo_sv1")
        Me.labSo_sv1.BackColor = System.Drawing.Color.Transparent
        Me.labSo_sv1.Name = "labSo_sv1"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtDiem_TBC_dat
        '
        resources.ApplyResources(Me.txtDiem_TBC_dat, "txtDiem_TBC_dat")
        Me.txtDiem_TBC_dat.Name = "txtDiem_TBC_dat"
        '
        'cmbThang_diem
        '
        Me.cmbThang_diem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbThang_diem.Items.AddRange(New Object() {resources.GetString("cmbThang_diem.Items"), resources.GetString("cmbThang_diem.Items1")})
        resources.ApplyResources(Me.cmbThang_diem, "cmbThang_diem")
        Me.cmbThang_diem.Name = "cmbThang_diem"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'chkTung_hoc_phan
        '
        resources.ApplyResources(Me.chkTung_hoc_phan, "chkTung_hoc_phan")
        Me.chkTung_hoc_phan.BackColor = System.Drawing.Color.Transparent
        Me.chkTung_hoc_phan.Name = "chkTung_hoc_phan"
        Me.chkTung_hoc_phan.UseVisualStyleBackColor = False
        '
        'chkTBC_hoc_phan
        '
        resources.ApplyResources(Me.chkTBC_hoc_phan, "chkTBC_hoc_phan")
        Me.chkTBC_hoc_phan.BackColor = System.Drawing.Color.Transparent
        Me.chkTBC_hoc_phan.Checked = True
        Me.chkTBC_hoc_phan.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTBC_hoc_phan.Name = "chkTBC_hoc_phan"
        Me.chkTBC_hoc_phan.UseVisualStyleBackColor = False
        '
        'txtDiem_HP_dat
        '
        resources.ApplyResources(Me.txtDiem_HP_dat, "txtDiem_HP_dat")
        Me.txtDiem_HP_dat.Name = "txtDiem_HP_dat"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'cmbID_chung_chi
        '
        Me.cmbID_chung_chi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_chung_chi.DropDownWidth = 350
        Me.cmbID_chung_chi.Items.AddRange(New Object() {resources.GetString("cmbID_chung_chi.Items"), resources.GetString("cmbID_chung_chi.Items1"), resources.GetString("cmbID_chung_chi.Items2")})
        resources.ApplyResources(Me.cmbID_chung_chi, "cmbID_chung_chi")
        Me.cmbID_chung_chi.Name = "cmbID_chung_chi"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'chkSinhVienChuaDat
        '
        resources.ApplyResources(Me.chkSinhVienChuaDat, "chkSinhVienChuaDat")
        Me.chkSinhVienChuaDat.BackColor = System.Drawing.Color.Transparent
        Me.chkSinhVienChuaDat.Name = "chkSinhVienChuaDat"
        Me.chkSinhVienChuaDat.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.ForeColor = System.Drawing.Color.Brown
        Me.btnSave.Image = Global.UniMark.My.Resources.Resources.Save
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbNam_hoc, "cmbNam_hoc")
        Me.cmbNam_hoc.Items.AddRange(New Object() {resources.GetString("cmbNam_hoc.Items"), resources.GetString("cmbNam_hoc.Items1")})
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'HeKhoaKhoaLop1
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'HeKhoaKhoaNganh21
        '
        resources.ApplyResources(Me.HeKhoaKhoaNganh21, "HeKhoaKhoaNganh21")
        Me.HeKhoaKhoaNganh21.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaNganh21.Name = "HeKhoaKhoaNganh21"
        '
        'frmXetMonChungChi
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.chkSinhVienChuaDat)
        Me.Controls.Add(Me.cmbID_chung_chi)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtDiem_HP_dat)
        Me.Controls.Add(Me.chkTBC_hoc_phan)
        Me.Controls.Add(Me.chkTung_hoc_phan)
        Me.Controls.Add(Me.cmbThang_diem)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtDiem_TBC_dat)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.labSo_sv1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbLan_xet1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.grdViewDanhSachDaCap)
        Me.Controls.Add(Me.optAllNganh12)
        Me.Controls.Add(Me.optAllNganh11)
        Me.Controls.Add(Me.btnThem1)
        Me.Controls.Add(Me.btnXoa1)
        Me.Controls.Add(Me.grdViewDanhSachChuaCap)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.labSo_sv)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.HeKhoaKhoaNganh21)
        Me.KeyPreview = True
        Me.Name = "frmXetMonChungChi"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdViewDanhSachDaCap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewDanhSachChuaCap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdTongHop As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdViewDanhSachDaCap As System.Windows.Forms.DataGridView
    Friend WithEvents optAllNganh12 As System.Windows.Forms.CheckBox
    Friend WithEvents optAllNganh11 As System.Windows.Forms.CheckBox
    Friend WithEvents btnThem1 As System.Windows.Forms.Button
    Friend WithEvents btnXoa1 As System.Windows.Forms.Button
    Friend WithEvents grdViewDanhSachChuaCap As System.Windows.Forms.DataGridView
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents labSo_sv As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbLan_xet1 As System.Windows.Forms.ComboBox
    Friend WithEvents C1Report1 As C1.C1Report.C1Report
    Friend WithEvents HeKhoaKhoaLop1 As UniMark.HeKhoaKhoaLop
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrintDanhSachDaCap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintDanhSachChuaCap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdExcelDaCap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdExcelChuaCap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents labSo_sv1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDiem_TBC_dat As System.Windows.Forms.TextBox
    Friend WithEvents cmdCap_cc As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbThang_diem As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents HeKhoaKhoaNganh21 As UniMark.HeKhoaKhoaNganh2
    Friend WithEvents chkTung_hoc_phan As System.Windows.Forms.CheckBox
    Friend WithEvents chkTBC_hoc_phan As System.Windows.Forms.CheckBox
    Friend WithEvents txtDiem_HP_dat As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbID_chung_chi As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkSinhVienChuaDat As System.Windows.Forms.CheckBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents DataGridViewCheckBoxColumn2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gioi_tinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TBCHT41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Lan_xet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn3 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gioi_tinh1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TBCHT4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ly_do As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdDanhSachTongHop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdDanhSachChiTiet As System.Windows.Forms.ToolStripMenuItem
End Class

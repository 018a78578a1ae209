<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXetDieuKienTotNghiepKhac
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
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdTongHop As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmXetDieuKienTotNghiepKhac))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdSearch = New System.Windows.Forms.ToolStripButton
        Me.cmdTongHop = New System.Windows.Forms.ToolStripButton
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton
        Me.cmdPrintDanhSachDaCap = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintDanhSachChuaCap = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdExcel = New System.Windows.Forms.ToolStripDropDownButton
        Me.cmdExcelDaCap = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdExcelChuaCap = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.ProgressBar = New System.Windows.Forms.ToolStripProgressBar
        Me.grdViewDanhSachDaXet = New System.Windows.Forms.DataGridView
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Gioi_tinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Noi_dung = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ly_do1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.optAllNganh12 = New System.Windows.Forms.CheckBox
        Me.optAllNganh11 = New System.Windows.Forms.CheckBox
        Me.btnThem1 = New System.Windows.Forms.Button
        Me.btnXoa1 = New System.Windows.Forms.Button
        Me.grdViewDanhSachChuaXet = New System.Windows.Forms.DataGridView
        Me.DataGridViewCheckBoxColumn3 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay_sinh1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Gioi_tinh1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Chung_chi_da_dat = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ly_do = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.labSo_sv = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.C1Report1 = New C1.C1Report.C1Report
        Me.labSo_sv1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.radDat_dang_cap2_chuyen_nganh = New System.Windows.Forms.RadioButton
        Me.radKhong_ap_dung_dc_chuyen_nganh = New System.Windows.Forms.RadioButton
        Me.radDat_dang_cap1_chuyen_nganh = New System.Windows.Forms.RadioButton
        Me.txtSo_dang_cap2_thay_the = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtSo_dang_cap1_thay_the = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtSo_chung_chi_dang_cap3 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbLoc = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdViewDanhSachDaXet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewDanhSachChuaXet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSearch, Me.cmdTongHop, Me.cmdPrint, Me.cmdExcel, Me.cmdClose, Me.ProgressBar})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(1136, 25)
        Me.ToolStrip.TabIndex = 135
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdSearch
        '
        Me.cmdSearch.Image = My.Resources.Resources.search_pointer
        Me.cmdSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(182, 22)
        Me.cmdSearch.Text = "Liệt kê danh sách đã xét"
        '
        'cmdTongHop
        '
        Me.cmdTongHop.Image = My.Resources.Resources.Import
        Me.cmdTongHop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdTongHop.Name = "cmdTongHop"
        Me.cmdTongHop.Size = New System.Drawing.Size(90, 22)
        Me.cmdTongHop.Text = "Tổng hợp"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrintDanhSachDaCap, Me.cmdPrintDanhSachChuaCap})
        Me.cmdPrint.Image = My.Resources.Resources.Print
        Me.cmdPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(103, 22)
        Me.cmdPrint.Text = "In báo cáo"
        '
        'cmdPrintDanhSachDaCap
        '
        Me.cmdPrintDanhSachDaCap.Image = My.Resources.Resources.Print
        Me.cmdPrintDanhSachDaCap.Name = "cmdPrintDanhSachDaCap"
        Me.cmdPrintDanhSachDaCap.Size = New System.Drawing.Size(274, 22)
        Me.cmdPrintDanhSachDaCap.Text = "Danh sách được cấp chứng chỉ"
        '
        'cmdPrintDanhSachChuaCap
        '
        Me.cmdPrintDanhSachChuaCap.Image = My.Resources.Resources.Print
        Me.cmdPrintDanhSachChuaCap.Name = "cmdPrintDanhSachChuaCap"
        Me.cmdPrintDanhSachChuaCap.Size = New System.Drawing.Size(274, 22)
        Me.cmdPrintDanhSachChuaCap.Text = "Danh sách chưa được cấp"
        '
        'cmdExcel
        '
        Me.cmdExcel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdExcelDaCap, Me.cmdExcelChuaCap})
        Me.cmdExcel.Image = My.Resources.Resources.excel
        Me.cmdExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(102, 22)
        Me.cmdExcel.Text = "Xuất Excel"
        '
        'cmdExcelDaCap
        '
        Me.cmdExcelDaCap.Image = My.Resources.Resources.excel
        Me.cmdExcelDaCap.Name = "cmdExcelDaCap"
        Me.cmdExcelDaCap.Size = New System.Drawing.Size(202, 22)
        Me.cmdExcelDaCap.Text = "Danh sách đã xét"
        '
        'cmdExcelChuaCap
        '
        Me.cmdExcelChuaCap.Image = My.Resources.Resources.excel
        Me.cmdExcelChuaCap.Name = "cmdExcelChuaCap"
        Me.cmdExcelChuaCap.Size = New System.Drawing.Size(202, 22)
        Me.cmdExcelChuaCap.Text = "Danh sách chưa xét"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(65, 22)
        Me.cmdClose.Text = "Thoát"
        '
        'ProgressBar
        '
        Me.ProgressBar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(300, 22)
        '
        'grdViewDanhSachDaXet
        '
        Me.grdViewDanhSachDaXet.AllowUserToAddRows = False
        Me.grdViewDanhSachDaXet.AllowUserToDeleteRows = False
        Me.grdViewDanhSachDaXet.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewDanhSachDaXet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDanhSachDaXet.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDanhSachDaXet.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.grdViewDanhSachDaXet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewDanhSachDaXet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn2, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.Ngay_sinh, Me.Gioi_tinh, Me.DataGridViewTextBoxColumn9, Me.Noi_dung, Me.Ly_do1})
        Me.grdViewDanhSachDaXet.Location = New System.Drawing.Point(0, 374)
        Me.grdViewDanhSachDaXet.Name = "grdViewDanhSachDaXet"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDanhSachDaXet.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdViewDanhSachDaXet.RowHeadersWidth = 25
        Me.grdViewDanhSachDaXet.Size = New System.Drawing.Size(1134, 189)
        Me.grdViewDanhSachDaXet.TabIndex = 145
        '
        'DataGridViewCheckBoxColumn2
        '
        Me.DataGridViewCheckBoxColumn2.DataPropertyName = "Chon"
        Me.DataGridViewCheckBoxColumn2.FalseValue = "False"
        Me.DataGridViewCheckBoxColumn2.HeaderText = "Chọn"
        Me.DataGridViewCheckBoxColumn2.MinimumWidth = 40
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        Me.DataGridViewCheckBoxColumn2.TrueValue = "True"
        Me.DataGridViewCheckBoxColumn2.Width = 45
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn7.HeaderText = "Mã SV"
        Me.DataGridViewTextBoxColumn7.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "Ho_ten"
        Me.DataGridViewTextBoxColumn8.HeaderText = "Họ và tên"
        Me.DataGridViewTextBoxColumn8.MinimumWidth = 150
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 170
        '
        'Ngay_sinh
        '
        Me.Ngay_sinh.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle11.Format = "dd/MM/yyyy"
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle11
        Me.Ngay_sinh.HeaderText = "Ngày sinh"
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.Width = 80
        '
        'Gioi_tinh
        '
        Me.Gioi_tinh.DataPropertyName = "Gioi_tinh"
        Me.Gioi_tinh.HeaderText = "Giới tính"
        Me.Gioi_tinh.Name = "Gioi_tinh"
        Me.Gioi_tinh.Width = 60
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewTextBoxColumn9.HeaderText = "Tên lớp"
        Me.DataGridViewTextBoxColumn9.MinimumWidth = 90
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 90
        '
        'Noi_dung
        '
        Me.Noi_dung.DataPropertyName = "Noi_dung"
        Me.Noi_dung.HeaderText = "Danh sách chứng chỉ đã đạt"
        Me.Noi_dung.MinimumWidth = 300
        Me.Noi_dung.Name = "Noi_dung"
        Me.Noi_dung.Width = 300
        '
        'Ly_do1
        '
        Me.Ly_do1.DataPropertyName = "Ly_do"
        Me.Ly_do1.HeaderText = "Lý do"
        Me.Ly_do1.MinimumWidth = 250
        Me.Ly_do1.Name = "Ly_do1"
        Me.Ly_do1.Width = 250
        '
        'optAllNganh12
        '
        Me.optAllNganh12.BackColor = System.Drawing.Color.Transparent
        Me.optAllNganh12.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAllNganh12.Location = New System.Drawing.Point(33, 350)
        Me.optAllNganh12.Name = "optAllNganh12"
        Me.optAllNganh12.Size = New System.Drawing.Size(102, 19)
        Me.optAllNganh12.TabIndex = 144
        Me.optAllNganh12.Text = "Chọn tất cả "
        Me.optAllNganh12.UseVisualStyleBackColor = False
        '
        'optAllNganh11
        '
        Me.optAllNganh11.BackColor = System.Drawing.Color.Transparent
        Me.optAllNganh11.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAllNganh11.Location = New System.Drawing.Point(33, 128)
        Me.optAllNganh11.Name = "optAllNganh11"
        Me.optAllNganh11.Size = New System.Drawing.Size(102, 24)
        Me.optAllNganh11.TabIndex = 143
        Me.optAllNganh11.Text = "Chọn tất cả "
        Me.optAllNganh11.UseVisualStyleBackColor = False
        '
        'btnThem1
        '
        Me.btnThem1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnThem1.BackColor = System.Drawing.Color.Transparent
        Me.btnThem1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnThem1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnThem1.ForeColor = System.Drawing.Color.Brown
        Me.btnThem1.Image = My.Resources.Resources.Add
        Me.btnThem1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnThem1.Location = New System.Drawing.Point(987, 345)
        Me.btnThem1.Name = "btnThem1"
        Me.btnThem1.Size = New System.Drawing.Size(67, 25)
        Me.btnThem1.TabIndex = 142
        Me.btnThem1.Text = "Thêm"
        Me.btnThem1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnThem1.UseVisualStyleBackColor = False
        '
        'btnXoa1
        '
        Me.btnXoa1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnXoa1.BackColor = System.Drawing.Color.Transparent
        Me.btnXoa1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnXoa1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnXoa1.ForeColor = System.Drawing.Color.Brown
        Me.btnXoa1.Image = My.Resources.Resources.Delete
        Me.btnXoa1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnXoa1.Location = New System.Drawing.Point(1059, 345)
        Me.btnXoa1.Name = "btnXoa1"
        Me.btnXoa1.Size = New System.Drawing.Size(67, 25)
        Me.btnXoa1.TabIndex = 141
        Me.btnXoa1.Text = "Xoá"
        Me.btnXoa1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnXoa1.UseVisualStyleBackColor = False
        '
        'grdViewDanhSachChuaXet
        '
        Me.grdViewDanhSachChuaXet.AllowUserToAddRows = False
        Me.grdViewDanhSachChuaXet.AllowUserToDeleteRows = False
        Me.grdViewDanhSachChuaXet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewDanhSachChuaXet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDanhSachChuaXet.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDanhSachChuaXet.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdViewDanhSachChuaXet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewDanhSachChuaXet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn3, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.Ngay_sinh1, Me.Gioi_tinh1, Me.DataGridViewTextBoxColumn16, Me.Chung_chi_da_dat, Me.Ly_do})
        Me.grdViewDanhSachChuaXet.Location = New System.Drawing.Point(0, 158)
        Me.grdViewDanhSachChuaXet.Name = "grdViewDanhSachChuaXet"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDanhSachChuaXet.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.grdViewDanhSachChuaXet.RowHeadersWidth = 25
        Me.grdViewDanhSachChuaXet.Size = New System.Drawing.Size(1134, 183)
        Me.grdViewDanhSachChuaXet.TabIndex = 140
        '
        'DataGridViewCheckBoxColumn3
        '
        Me.DataGridViewCheckBoxColumn3.DataPropertyName = "Chon"
        Me.DataGridViewCheckBoxColumn3.FalseValue = "False"
        Me.DataGridViewCheckBoxColumn3.HeaderText = "Chọn"
        Me.DataGridViewCheckBoxColumn3.MinimumWidth = 40
        Me.DataGridViewCheckBoxColumn3.Name = "DataGridViewCheckBoxColumn3"
        Me.DataGridViewCheckBoxColumn3.TrueValue = "True"
        Me.DataGridViewCheckBoxColumn3.Width = 45
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn13.HeaderText = "Mã SV"
        Me.DataGridViewTextBoxColumn13.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "Ho_ten"
        Me.DataGridViewTextBoxColumn14.HeaderText = "Họ và tên"
        Me.DataGridViewTextBoxColumn14.MinimumWidth = 150
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.Width = 170
        '
        'Ngay_sinh1
        '
        Me.Ngay_sinh1.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle5.Format = "dd/MM/yyyy"
        Me.Ngay_sinh1.DefaultCellStyle = DataGridViewCellStyle5
        Me.Ngay_sinh1.HeaderText = "Ngày sinh"
        Me.Ngay_sinh1.Name = "Ngay_sinh1"
        Me.Ngay_sinh1.Width = 80
        '
        'Gioi_tinh1
        '
        Me.Gioi_tinh1.DataPropertyName = "Gioi_tinh"
        Me.Gioi_tinh1.HeaderText = "Giới tính"
        Me.Gioi_tinh1.Name = "Gioi_tinh1"
        Me.Gioi_tinh1.Width = 60
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn16.HeaderText = "Tên lớp"
        Me.DataGridViewTextBoxColumn16.MinimumWidth = 90
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.Width = 90
        '
        'Chung_chi_da_dat
        '
        Me.Chung_chi_da_dat.DataPropertyName = "Chung_chi_da_dat"
        Me.Chung_chi_da_dat.HeaderText = "Danh sách chứng chỉ đã đạt"
        Me.Chung_chi_da_dat.MinimumWidth = 300
        Me.Chung_chi_da_dat.Name = "Chung_chi_da_dat"
        Me.Chung_chi_da_dat.ReadOnly = True
        Me.Chung_chi_da_dat.Width = 300
        '
        'Ly_do
        '
        Me.Ly_do.DataPropertyName = "Ly_do"
        Me.Ly_do.HeaderText = "Kết quả"
        Me.Ly_do.Name = "Ly_do"
        Me.Ly_do.Width = 280
        '
        'labSo_sv
        '
        Me.labSo_sv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labSo_sv.BackColor = System.Drawing.Color.Transparent
        Me.labSo_sv.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSo_sv.Location = New System.Drawing.Point(1084, 127)
        Me.labSo_sv.Name = "labSo_sv"
        Me.labSo_sv.Size = New System.Drawing.Size(40, 24)
        Me.labSo_sv.TabIndex = 137
        Me.labSo_sv.Text = "0"
        Me.labSo_sv.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(997, 127)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 24)
        Me.Label4.TabIndex = 136
        Me.Label4.Text = "Tống số SV:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1Report1
        '
        Me.C1Report1.ReportDefinition = resources.GetString("C1Report1.ReportDefinition")
        Me.C1Report1.ReportName = "C1Report1"
        '
        'labSo_sv1
        '
        Me.labSo_sv1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labSo_sv1.BackColor = System.Drawing.Color.Transparent
        Me.labSo_sv1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSo_sv1.Location = New System.Drawing.Point(899, 346)
        Me.labSo_sv1.Name = "labSo_sv1"
        Me.labSo_sv1.Size = New System.Drawing.Size(77, 23)
        Me.labSo_sv1.TabIndex = 153
        Me.labSo_sv1.Text = "0"
        Me.labSo_sv1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(753, 346)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(140, 23)
        Me.Label3.TabIndex = 152
        Me.Label3.Text = "Tống số SV: "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.radDat_dang_cap2_chuyen_nganh)
        Me.GroupBox1.Controls.Add(Me.radKhong_ap_dung_dc_chuyen_nganh)
        Me.GroupBox1.Controls.Add(Me.radDat_dang_cap1_chuyen_nganh)
        Me.GroupBox1.Controls.Add(Me.txtSo_dang_cap2_thay_the)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtSo_dang_cap1_thay_the)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtSo_chung_chi_dang_cap3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(2, 28)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1134, 93)
        Me.GroupBox1.TabIndex = 204
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Điều kiện xét đẳng cấp"
        '
        'radDat_dang_cap2_chuyen_nganh
        '
        Me.radDat_dang_cap2_chuyen_nganh.AutoSize = True
        Me.radDat_dang_cap2_chuyen_nganh.Checked = True
        Me.radDat_dang_cap2_chuyen_nganh.Location = New System.Drawing.Point(31, 66)
        Me.radDat_dang_cap2_chuyen_nganh.Name = "radDat_dang_cap2_chuyen_nganh"
        Me.radDat_dang_cap2_chuyen_nganh.Size = New System.Drawing.Size(242, 20)
        Me.radDat_dang_cap2_chuyen_nganh.TabIndex = 3
        Me.radDat_dang_cap2_chuyen_nganh.TabStop = True
        Me.radDat_dang_cap2_chuyen_nganh.Text = "Đạt đẳng cấp 1 hoặc 2 chuyên ngành"
        Me.radDat_dang_cap2_chuyen_nganh.UseVisualStyleBackColor = True
        '
        'radKhong_ap_dung_dc_chuyen_nganh
        '
        Me.radKhong_ap_dung_dc_chuyen_nganh.AutoSize = True
        Me.radKhong_ap_dung_dc_chuyen_nganh.Location = New System.Drawing.Point(31, 17)
        Me.radKhong_ap_dung_dc_chuyen_nganh.Name = "radKhong_ap_dung_dc_chuyen_nganh"
        Me.radKhong_ap_dung_dc_chuyen_nganh.Size = New System.Drawing.Size(299, 20)
        Me.radKhong_ap_dung_dc_chuyen_nganh.TabIndex = 3
        Me.radKhong_ap_dung_dc_chuyen_nganh.Text = "Không áp dụng đạt đẳng cấp 1,2 chuyên ngành"
        Me.radKhong_ap_dung_dc_chuyen_nganh.UseVisualStyleBackColor = True
        '
        'radDat_dang_cap1_chuyen_nganh
        '
        Me.radDat_dang_cap1_chuyen_nganh.AutoSize = True
        Me.radDat_dang_cap1_chuyen_nganh.Location = New System.Drawing.Point(31, 40)
        Me.radDat_dang_cap1_chuyen_nganh.Name = "radDat_dang_cap1_chuyen_nganh"
        Me.radDat_dang_cap1_chuyen_nganh.Size = New System.Drawing.Size(199, 20)
        Me.radDat_dang_cap1_chuyen_nganh.TabIndex = 3
        Me.radDat_dang_cap1_chuyen_nganh.Text = "Đạt đẳng cấp 1 chuyên ngành"
        Me.radDat_dang_cap1_chuyen_nganh.UseVisualStyleBackColor = True
        '
        'txtSo_dang_cap2_thay_the
        '
        Me.txtSo_dang_cap2_thay_the.Location = New System.Drawing.Point(645, 65)
        Me.txtSo_dang_cap2_thay_the.Name = "txtSo_dang_cap2_thay_the"
        Me.txtSo_dang_cap2_thay_the.Size = New System.Drawing.Size(124, 22)
        Me.txtSo_dang_cap2_thay_the.TabIndex = 2
        Me.txtSo_dang_cap2_thay_the.Text = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(354, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(290, 16)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Số đẳng cấp 1 hoặc 2 khác thay thế đẳng cấp 3:"
        '
        'txtSo_dang_cap1_thay_the
        '
        Me.txtSo_dang_cap1_thay_the.Location = New System.Drawing.Point(645, 39)
        Me.txtSo_dang_cap1_thay_the.Name = "txtSo_dang_cap1_thay_the"
        Me.txtSo_dang_cap1_thay_the.Size = New System.Drawing.Size(124, 22)
        Me.txtSo_dang_cap1_thay_the.TabIndex = 2
        Me.txtSo_dang_cap1_thay_the.Text = "0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(354, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(247, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Số đẳng cấp 1 khác thay thế đẳng cấp 3:"
        '
        'txtSo_chung_chi_dang_cap3
        '
        Me.txtSo_chung_chi_dang_cap3.Location = New System.Drawing.Point(975, 64)
        Me.txtSo_chung_chi_dang_cap3.Name = "txtSo_chung_chi_dang_cap3"
        Me.txtSo_chung_chi_dang_cap3.Size = New System.Drawing.Size(124, 22)
        Me.txtSo_chung_chi_dang_cap3.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(784, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(185, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Số đẳng cấp 3 trở lên cần đạt:"
        '
        'cmbLoc
        '
        Me.cmbLoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbLoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLoc.Items.AddRange(New Object() {"Tất cả", "Đạt", "Không đạt"})
        Me.cmbLoc.Location = New System.Drawing.Point(713, 127)
        Me.cmbLoc.Name = "cmbLoc"
        Me.cmbLoc.Size = New System.Drawing.Size(273, 24)
        Me.cmbLoc.TabIndex = 205
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(600, 127)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(107, 24)
        Me.Label7.TabIndex = 206
        Me.Label7.Text = "Lọc kết quả:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmXetDieuKienTotNghiepKhac
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(1136, 566)
        Me.Controls.Add(Me.cmbLoc)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.labSo_sv1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.grdViewDanhSachDaXet)
        Me.Controls.Add(Me.optAllNganh12)
        Me.Controls.Add(Me.optAllNganh11)
        Me.Controls.Add(Me.btnThem1)
        Me.Controls.Add(Me.btnXoa1)
        Me.Controls.Add(Me.grdViewDanhSachChuaXet)
        Me.Controls.Add(Me.labSo_sv)
        Me.Controls.Add(Me.Label4)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "frmXetDieuKienTotNghiepKhac"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Xét điều kiện tốt nghiệp khác"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdViewDanhSachDaXet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewDanhSachChuaXet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdViewDanhSachDaXet As System.Windows.Forms.DataGridView
    Friend WithEvents optAllNganh12 As System.Windows.Forms.CheckBox
    Friend WithEvents optAllNganh11 As System.Windows.Forms.CheckBox
    Friend WithEvents btnThem1 As System.Windows.Forms.Button
    Friend WithEvents btnXoa1 As System.Windows.Forms.Button
    Friend WithEvents grdViewDanhSachChuaXet As System.Windows.Forms.DataGridView
    Friend WithEvents labSo_sv As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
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
    Friend WithEvents cmdSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeKhoaKhoaNganh21 As UniMark.HeKhoaKhoaNganh2
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSo_chung_chi_dang_cap3 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents radDat_dang_cap2_chuyen_nganh As System.Windows.Forms.RadioButton
    Friend WithEvents radDat_dang_cap1_chuyen_nganh As System.Windows.Forms.RadioButton
    Friend WithEvents txtSo_dang_cap1_thay_the As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSo_dang_cap2_thay_the As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents radKhong_ap_dung_dc_chuyen_nganh As System.Windows.Forms.RadioButton
    Friend WithEvents cmbLoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewCheckBoxColumn3 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gioi_tinh1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chung_chi_da_dat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ly_do As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gioi_tinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Noi_dung As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ly_do1 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class

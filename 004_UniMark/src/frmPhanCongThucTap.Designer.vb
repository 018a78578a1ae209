<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPhanCongThucTap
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPhanCongThucTap))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.optAll1 = New System.Windows.Forms.CheckBox()
        Me.optAll = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.grdViewDanhSach = New System.Windows.Forms.DataGridView()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint = New System.Windows.Forms.ToolStripButton()
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.C1Report1 = New C1.C1Report.C1Report()
        Me.cmbNoiThucTap = New System.Windows.Forms.ComboBox()
        Me.lblMasv = New System.Windows.Forms.Label()
        Me.txtMa_sv = New System.Windows.Forms.TextBox()
        Me.lblHoTen = New System.Windows.Forms.Label()
        Me.txtHo_ten = New System.Windows.Forms.TextBox()
        Me.btnThem = New System.Windows.Forms.Button()
        Me.btnXoa = New System.Windows.Forms.Button()
        Me.cmbTo_thuc_tap = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grdViewNoiThucTap = New System.Windows.Forms.DataGridView()
        Me.Chon1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Ma_sv2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_lop2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Giao_vien_huong_dan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Noi_thuc_tap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tu_ngay_thuc_tap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Den_ngay_thuc_tap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dia_chi_thuc_tap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.To_thuc_tap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ghi_chu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmbDot_thuc_tap = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dtpDen_ngay_thuc_tap = New System.Windows.Forms.DateTimePicker()
        Me.dtpTu_ngay_thuc_tap = New System.Windows.Forms.DateTimePicker()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbID_bm = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbID_giao_vien = New System.Windows.Forms.ComboBox()
        Me.labSo_ban_ghi = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnDia_diem_add = New System.Windows.Forms.Button()
        Me.lblCheckNganh = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.HeKhoaKhoaLop1 = New UniMark.HeKhoaKhoaLop()
        CType(Me.grdViewDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewNoiThucTap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'optAll1
        '
        Me.optAll1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.optAll1, "optAll1")
        Me.optAll1.Name = "optAll1"
        Me.optAll1.UseVisualStyleBackColor = False
        '
        'optAll
        '
        Me.optAll.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.optAll, "optAll")
        Me.optAll.Name = "optAll"
        Me.optAll.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'grdViewDanhSach
        '
        Me.grdViewDanhSach.AllowUserToAddRows = False
        Me.grdViewDanhSach.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewDanhSach, "grdViewDanhSach")
        Me.grdViewDanhSach.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDanhSach.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDanhSach.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdViewDanhSach.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh, Me.Ten_lop})
        Me.grdViewDanhSach.Name = "grdViewDanhSach"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDanhSach.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        resources.ApplyResources(Me.Chon, "Chon")
        Me.Chon.Name = "Chon"
        Me.Chon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Chon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.Ma_sv, "Ma_sv")
        Me.Ma_sv.Name = "Ma_sv"
        Me.Ma_sv.ReadOnly = True
        '
        'Ho_ten
        '
        Me.Ho_ten.DataPropertyName = "Ho_ten"
        resources.ApplyResources(Me.Ho_ten, "Ho_ten")
        Me.Ho_ten.Name = "Ho_ten"
        Me.Ho_ten.ReadOnly = True
        '
        'Ngay_sinh
        '
        Me.Ngay_sinh.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "dd/MM/yyyy"
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.ReadOnly = True
        '
        'Ten_lop
        '
        Me.Ten_lop.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ten_lop.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Ten_lop, "Ten_lop")
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.ReadOnly = True
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdPrint, Me.cmdExcel, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSave
        '
        Me.cmdSave.Image = My.Resources.Resources.Save
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdPrint
        '
        Me.cmdPrint.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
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
        'C1Report1
        '
        Me.C1Report1.ReportDefinition = resources.GetString("C1Report1.ReportDefinition")
        Me.C1Report1.ReportName = "C1Report1"
        '
        'cmbNoiThucTap
        '
        Me.cmbNoiThucTap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNoiThucTap.FormattingEnabled = True
        resources.ApplyResources(Me.cmbNoiThucTap, "cmbNoiThucTap")
        Me.cmbNoiThucTap.Name = "cmbNoiThucTap"
        '
        'lblMasv
        '
        resources.ApplyResources(Me.lblMasv, "lblMasv")
        Me.lblMasv.BackColor = System.Drawing.Color.Transparent
        Me.lblMasv.Name = "lblMasv"
        '
        'txtMa_sv
        '
        resources.ApplyResources(Me.txtMa_sv, "txtMa_sv")
        Me.txtMa_sv.Name = "txtMa_sv"
        '
        'lblHoTen
        '
        resources.ApplyResources(Me.lblHoTen, "lblHoTen")
        Me.lblHoTen.BackColor = System.Drawing.Color.Transparent
        Me.lblHoTen.Name = "lblHoTen"
        '
        'txtHo_ten
        '
        resources.ApplyResources(Me.txtHo_ten, "txtHo_ten")
        Me.txtHo_ten.Name = "txtHo_ten"
        '
        'btnThem
        '
        resources.ApplyResources(Me.btnThem, "btnThem")
        Me.btnThem.BackColor = System.Drawing.Color.Transparent
        Me.btnThem.ForeColor = System.Drawing.Color.Brown
        Me.btnThem.Image = My.Resources.Resources.Add
        Me.btnThem.Name = "btnThem"
        Me.btnThem.UseVisualStyleBackColor = False
        '
        'btnXoa
        '
        resources.ApplyResources(Me.btnXoa, "btnXoa")
        Me.btnXoa.BackColor = System.Drawing.Color.Transparent
        Me.btnXoa.ForeColor = System.Drawing.Color.Brown
        Me.btnXoa.Image = My.Resources.Resources.Delete
        Me.btnXoa.Name = "btnXoa"
        Me.btnXoa.UseVisualStyleBackColor = False
        '
        'cmbTo_thuc_tap
        '
        Me.cmbTo_thuc_tap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTo_thuc_tap.FormattingEnabled = True
        Me.cmbTo_thuc_tap.Items.AddRange(New Object() {resources.GetString("cmbTo_thuc_tap.Items"), resources.GetString("cmbTo_thuc_tap.Items1"), resources.GetString("cmbTo_thuc_tap.Items2"), resources.GetString("cmbTo_thuc_tap.Items3"), resources.GetString("cmbTo_thuc_tap.Items4"), resources.GetString("cmbTo_thuc_tap.Items5"), resources.GetString("cmbTo_thuc_tap.Items6"), resources.GetString("cmbTo_thuc_tap.Items7"), resources.GetString("cmbTo_thuc_tap.Items8"), resources.GetString("cmbTo_thuc_tap.Items9"), resources.GetString("cmbTo_thuc_tap.Items10")})
        resources.ApplyResources(Me.cmbTo_thuc_tap, "cmbTo_thuc_tap")
        Me.cmbTo_thuc_tap.Name = "cmbTo_thuc_tap"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'grdViewNoiThucTap
        '
        Me.grdViewNoiThucTap.AllowUserToAddRows = False
        Me.grdViewNoiThucTap.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewNoiThucTap, "grdViewNoiThucTap")
        Me.grdViewNoiThucTap.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewNoiThucTap.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewNoiThucTap.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.grdViewNoiThucTap.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon1, Me.Ma_sv2, Me.Ho_ten2, Me.Ten_lop2, Me.Giao_vien_huong_dan, Me.Noi_thuc_tap, Me.Tu_ngay_thuc_tap, Me.Den_ngay_thuc_tap, Me.Dia_chi_thuc_tap, Me.To_thuc_tap, Me.Ghi_chu})
        Me.grdViewNoiThucTap.Name = "grdViewNoiThucTap"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewNoiThucTap.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        '
        'Chon1
        '
        Me.Chon1.DataPropertyName = "Chon"
        resources.ApplyResources(Me.Chon1, "Chon1")
        Me.Chon1.Name = "Chon1"
        Me.Chon1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Chon1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Ma_sv2
        '
        Me.Ma_sv2.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv2.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.Ma_sv2, "Ma_sv2")
        Me.Ma_sv2.Name = "Ma_sv2"
        Me.Ma_sv2.ReadOnly = True
        '
        'Ho_ten2
        '
        Me.Ho_ten2.DataPropertyName = "Ho_ten"
        resources.ApplyResources(Me.Ho_ten2, "Ho_ten2")
        Me.Ho_ten2.Name = "Ho_ten2"
        Me.Ho_ten2.ReadOnly = True
        '
        'Ten_lop2
        '
        Me.Ten_lop2.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ten_lop2.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.Ten_lop2, "Ten_lop2")
        Me.Ten_lop2.Name = "Ten_lop2"
        Me.Ten_lop2.ReadOnly = True
        '
        'Giao_vien_huong_dan
        '
        Me.Giao_vien_huong_dan.DataPropertyName = "Giao_vien_huong_dan"
        resources.ApplyResources(Me.Giao_vien_huong_dan, "Giao_vien_huong_dan")
        Me.Giao_vien_huong_dan.Name = "Giao_vien_huong_dan"
        Me.Giao_vien_huong_dan.ReadOnly = True
        '
        'Noi_thuc_tap
        '
        Me.Noi_thuc_tap.DataPropertyName = "Noi_thuc_tap"
        resources.ApplyResources(Me.Noi_thuc_tap, "Noi_thuc_tap")
        Me.Noi_thuc_tap.Name = "Noi_thuc_tap"
        Me.Noi_thuc_tap.ReadOnly = True
        '
        'Tu_ngay_thuc_tap
        '
        Me.Tu_ngay_thuc_tap.DataPropertyName = "Tu_ngay_thuc_tap"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.NullValue = Nothing
        Me.Tu_ngay_thuc_tap.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.Tu_ngay_thuc_tap, "Tu_ngay_thuc_tap")
        Me.Tu_ngay_thuc_tap.Name = "Tu_ngay_thuc_tap"
        Me.Tu_ngay_thuc_tap.ReadOnly = True
        '
        'Den_ngay_thuc_tap
        '
        Me.Den_ngay_thuc_tap.DataPropertyName = "Den_ngay_thuc_tap"
        resources.ApplyResources(Me.Den_ngay_thuc_tap, "Den_ngay_thuc_tap")
        Me.Den_ngay_thuc_tap.Name = "Den_ngay_thuc_tap"
        Me.Den_ngay_thuc_tap.ReadOnly = True
        '
        'Dia_chi_thuc_tap
        '
        Me.Dia_chi_thuc_tap.DataPropertyName = "Dia_chi_thuc_tap"
        resources.ApplyResources(Me.Dia_chi_thuc_tap, "Dia_chi_thuc_tap")
        Me.Dia_chi_thuc_tap.Name = "Dia_chi_thuc_tap"
        Me.Dia_chi_thuc_tap.ReadOnly = True
        '
        'To_thuc_tap
        '
        Me.To_thuc_tap.DataPropertyName = "To_thuc_tap"
        resources.ApplyResources(Me.To_thuc_tap, "To_thuc_tap")
        Me.To_thuc_tap.Name = "To_thuc_tap"
        '
        'Ghi_chu
        '
        Me.Ghi_chu.DataPropertyName = "Ghi_chu"
        resources.ApplyResources(Me.Ghi_chu, "Ghi_chu")
        Me.Ghi_chu.Name = "Ghi_chu"
        '
        'cmbDot_thuc_tap
        '
        Me.cmbDot_thuc_tap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDot_thuc_tap.FormattingEnabled = True
        Me.cmbDot_thuc_tap.Items.AddRange(New Object() {resources.GetString("cmbDot_thuc_tap.Items"), resources.GetString("cmbDot_thuc_tap.Items1"), resources.GetString("cmbDot_thuc_tap.Items2"), resources.GetString("cmbDot_thuc_tap.Items3"), resources.GetString("cmbDot_thuc_tap.Items4"), resources.GetString("cmbDot_thuc_tap.Items5"), resources.GetString("cmbDot_thuc_tap.Items6"), resources.GetString("cmbDot_thuc_tap.Items7"), resources.GetString("cmbDot_thuc_tap.Items8"), resources.GetString("cmbDot_thuc_tap.Items9")})
        resources.ApplyResources(Me.cmbDot_thuc_tap, "cmbDot_thuc_tap")
        Me.cmbDot_thuc_tap.Name = "cmbDot_thuc_tap"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbNam_hoc, "cmbNam_hoc")
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'dtpDen_ngay_thuc_tap
        '
        Me.dtpDen_ngay_thuc_tap.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDen_ngay_thuc_tap, "dtpDen_ngay_thuc_tap")
        Me.dtpDen_ngay_thuc_tap.Name = "dtpDen_ngay_thuc_tap"
        Me.dtpDen_ngay_thuc_tap.ShowCheckBox = True
        '
        'dtpTu_ngay_thuc_tap
        '
        Me.dtpTu_ngay_thuc_tap.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpTu_ngay_thuc_tap, "dtpTu_ngay_thuc_tap")
        Me.dtpTu_ngay_thuc_tap.Name = "dtpTu_ngay_thuc_tap"
        Me.dtpTu_ngay_thuc_tap.ShowCheckBox = True
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'cmbID_bm
        '
        Me.cmbID_bm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_bm.FormattingEnabled = True
        resources.ApplyResources(Me.cmbID_bm, "cmbID_bm")
        Me.cmbID_bm.Name = "cmbID_bm"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'cmbID_giao_vien
        '
        Me.cmbID_giao_vien.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_giao_vien.FormattingEnabled = True
        resources.ApplyResources(Me.cmbID_giao_vien, "cmbID_giao_vien")
        Me.cmbID_giao_vien.Name = "cmbID_giao_vien"
        '
        'labSo_ban_ghi
        '
        resources.ApplyResources(Me.labSo_ban_ghi, "labSo_ban_ghi")
        Me.labSo_ban_ghi.BackColor = System.Drawing.Color.Transparent
        Me.labSo_ban_ghi.Name = "labSo_ban_ghi"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Name = "Label7"
        '
        'btnDia_diem_add
        '
        Me.btnDia_diem_add.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnDia_diem_add, "btnDia_diem_add")
        Me.btnDia_diem_add.ForeColor = System.Drawing.Color.Brown
        Me.btnDia_diem_add.Image = My.Resources.Resources.Add
        Me.btnDia_diem_add.Name = "btnDia_diem_add"
        Me.btnDia_diem_add.UseVisualStyleBackColor = False
        '
        'lblCheckNganh
        '
        Me.lblCheckNganh.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblCheckNganh, "lblCheckNganh")
        Me.lblCheckNganh.ForeColor = System.Drawing.Color.Red
        Me.lblCheckNganh.Name = "lblCheckNganh"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Name = "Label8"
        '
        'HeKhoaKhoaLop1
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'frmPhanCongThucTap
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblCheckNganh)
        Me.Controls.Add(Me.labSo_ban_ghi)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.dtpDen_ngay_thuc_tap)
        Me.Controls.Add(Me.dtpTu_ngay_thuc_tap)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbDot_thuc_tap)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grdViewNoiThucTap)
        Me.Controls.Add(Me.cmbTo_thuc_tap)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnDia_diem_add)
        Me.Controls.Add(Me.btnThem)
        Me.Controls.Add(Me.btnXoa)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.txtHo_ten)
        Me.Controls.Add(Me.lblHoTen)
        Me.Controls.Add(Me.txtMa_sv)
        Me.Controls.Add(Me.lblMasv)
        Me.Controls.Add(Me.cmbID_giao_vien)
        Me.Controls.Add(Me.cmbID_bm)
        Me.Controls.Add(Me.cmbNoiThucTap)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.grdViewDanhSach)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.optAll)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.optAll1)
        Me.KeyPreview = True
        Me.Name = "frmPhanCongThucTap"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grdViewDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewNoiThucTap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents optAll1 As System.Windows.Forms.CheckBox
    Friend WithEvents optAll As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents grdViewDanhSach As System.Windows.Forms.DataGridView
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents C1Report1 As C1.C1Report.C1Report
    Friend WithEvents cmbNoiThucTap As System.Windows.Forms.ComboBox
    Friend WithEvents lblMasv As System.Windows.Forms.Label
    Friend WithEvents txtMa_sv As System.Windows.Forms.TextBox
    Friend WithEvents lblHoTen As System.Windows.Forms.Label
    Friend WithEvents txtHo_ten As System.Windows.Forms.TextBox
    Friend WithEvents HeKhoaKhoaLop1 As UniMark.HeKhoaKhoaLop
    Friend WithEvents btnThem As System.Windows.Forms.Button
    Friend WithEvents btnXoa As System.Windows.Forms.Button
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmbTo_thuc_tap As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdViewNoiThucTap As System.Windows.Forms.DataGridView
    Friend WithEvents cmbDot_thuc_tap As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtpDen_ngay_thuc_tap As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTu_ngay_thuc_tap As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbID_bm As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbID_giao_vien As System.Windows.Forms.ComboBox
    Friend WithEvents Chon1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ma_sv2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Giao_vien_huong_dan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Noi_thuc_tap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tu_ngay_thuc_tap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Den_ngay_thuc_tap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dia_chi_thuc_tap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents To_thuc_tap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents labSo_ban_ghi As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnDia_diem_add As System.Windows.Forms.Button
    Friend WithEvents lblCheckNganh As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class

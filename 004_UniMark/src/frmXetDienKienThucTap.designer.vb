<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXetDienKienThucTap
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmXetDienKienThucTap))
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.optAll1 = New System.Windows.Forms.CheckBox()
        Me.optAll = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.grdViewDanhSach = New System.Windows.Forms.DataGridView()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.btnSeach = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint = New System.Windows.Forms.ToolStripButton()
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.C1Report1 = New C1.C1Report.C1Report()
        Me.cmbMonThucTap = New System.Windows.Forms.ComboBox()
        Me.lblMasv = New System.Windows.Forms.Label()
        Me.txtMa_sv = New System.Windows.Forms.TextBox()
        Me.btnThem = New System.Windows.Forms.Button()
        Me.btnXoa = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grdViewThucTap = New System.Windows.Forms.DataGridView()
        Me.txtSo_tin_chi_tich_luy = New System.Windows.Forms.TextBox()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblLan_cap = New System.Windows.Forms.Label()
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox()
        Me.txtGhi_chu = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.labSo_ban_ghi = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblSo_ban_ghi1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbDanh_sach = New System.Windows.Forms.ComboBox()
        Me.chkHoan_thanh_mon_CN = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTBCHT_CN_dat = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtTBCHT10_dat = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtTBCHT4_CN = New System.Windows.Forms.TextBox()
        Me.HeKhoaKhoaLop1 = New UniMark.HeKhoaKhoaLop()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TBCHT10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TBCHT4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TBCHT10_mon_chuyen_nganh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TBCHT4_mon_chuyen_nganh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_tin_chi_tich_luy1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chon1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Ma_sv2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_lop2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Hoc_ky = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nam_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_mon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Du_dieu_kien_thuc_tap = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.So_tin_chi_tich_luy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ghi_chu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.grdViewDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewThucTap, System.ComponentModel.ISupportInitialize).BeginInit()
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
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle19.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDanhSach.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.grdViewDanhSach.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh, Me.Ten_lop, Me.TBCHT10, Me.TBCHT4, Me.TBCHT10_mon_chuyen_nganh, Me.TBCHT4_mon_chuyen_nganh, Me.So_tin_chi_tich_luy1})
        Me.grdViewDanhSach.Name = "grdViewDanhSach"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDanhSach.RowHeadersDefaultCellStyle = DataGridViewCellStyle20
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSeach, Me.cmdPrint, Me.cmdExcel, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'btnSeach
        '
        Me.btnSeach.Image = My.Resources.Resources.Search
        resources.ApplyResources(Me.btnSeach, "btnSeach")
        Me.btnSeach.Name = "btnSeach"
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
        'cmbMonThucTap
        '
        resources.ApplyResources(Me.cmbMonThucTap, "cmbMonThucTap")
        Me.cmbMonThucTap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMonThucTap.FormattingEnabled = True
        Me.cmbMonThucTap.Name = "cmbMonThucTap"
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
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'grdViewThucTap
        '
        Me.grdViewThucTap.AllowUserToAddRows = False
        Me.grdViewThucTap.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewThucTap, "grdViewThucTap")
        Me.grdViewThucTap.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewThucTap.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle21.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewThucTap.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.grdViewThucTap.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon1, Me.Ma_sv2, Me.Ho_ten2, Me.Ten_lop2, Me.Hoc_ky, Me.Nam_hoc, Me.Ten_mon, Me.Du_dieu_kien_thuc_tap, Me.So_tin_chi_tich_luy, Me.Ghi_chu})
        Me.grdViewThucTap.Name = "grdViewThucTap"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewThucTap.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        '
        'txtSo_tin_chi_tich_luy
        '
        resources.ApplyResources(Me.txtSo_tin_chi_tich_luy, "txtSo_tin_chi_tich_luy")
        Me.txtSo_tin_chi_tich_luy.Name = "txtSo_tin_chi_tich_luy"
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbNam_hoc, "cmbNam_hoc")
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'lblLan_cap
        '
        Me.lblLan_cap.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblLan_cap, "lblLan_cap")
        Me.lblLan_cap.Name = "lblLan_cap"
        '
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbHoc_ky, "cmbHoc_ky")
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        '
        'txtGhi_chu
        '
        resources.ApplyResources(Me.txtGhi_chu, "txtGhi_chu")
        Me.txtGhi_chu.Name = "txtGhi_chu"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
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
        'lblSo_ban_ghi1
        '
        resources.ApplyResources(Me.lblSo_ban_ghi1, "lblSo_ban_ghi1")
        Me.lblSo_ban_ghi1.BackColor = System.Drawing.Color.Transparent
        Me.lblSo_ban_ghi1.Name = "lblSo_ban_ghi1"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Name = "Label7"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'cmbDanh_sach
        '
        Me.cmbDanh_sach.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDanh_sach.Items.AddRange(New Object() {resources.GetString("cmbDanh_sach.Items"), resources.GetString("cmbDanh_sach.Items1"), resources.GetString("cmbDanh_sach.Items2")})
        resources.ApplyResources(Me.cmbDanh_sach, "cmbDanh_sach")
        Me.cmbDanh_sach.Name = "cmbDanh_sach"
        '
        'chkHoan_thanh_mon_CN
        '
        resources.ApplyResources(Me.chkHoan_thanh_mon_CN, "chkHoan_thanh_mon_CN")
        Me.chkHoan_thanh_mon_CN.BackColor = System.Drawing.Color.Transparent
        Me.chkHoan_thanh_mon_CN.Name = "chkHoan_thanh_mon_CN"
        Me.chkHoan_thanh_mon_CN.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'txtTBCHT_CN_dat
        '
        resources.ApplyResources(Me.txtTBCHT_CN_dat, "txtTBCHT_CN_dat")
        Me.txtTBCHT_CN_dat.Name = "txtTBCHT_CN_dat"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'txtTBCHT10_dat
        '
        resources.ApplyResources(Me.txtTBCHT10_dat, "txtTBCHT10_dat")
        Me.txtTBCHT10_dat.Name = "txtTBCHT10_dat"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'txtTBCHT4_CN
        '
        resources.ApplyResources(Me.txtTBCHT4_CN, "txtTBCHT4_CN")
        Me.txtTBCHT4_CN.Name = "txtTBCHT4_CN"
        '
        'HeKhoaKhoaLop1
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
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
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv.DefaultCellStyle = DataGridViewCellStyle16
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
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.Format = "dd/MM/yyyy"
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.ReadOnly = True
        '
        'Ten_lop
        '
        Me.Ten_lop.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ten_lop.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.Ten_lop, "Ten_lop")
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.ReadOnly = True
        '
        'TBCHT10
        '
        Me.TBCHT10.DataPropertyName = "TBCHT10"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TBCHT10.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.TBCHT10, "TBCHT10")
        Me.TBCHT10.Name = "TBCHT10"
        Me.TBCHT10.ReadOnly = True
        '
        'TBCHT4
        '
        Me.TBCHT4.DataPropertyName = "TBCHT4"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TBCHT4.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.TBCHT4, "TBCHT4")
        Me.TBCHT4.Name = "TBCHT4"
        Me.TBCHT4.ReadOnly = True
        '
        'TBCHT10_mon_chuyen_nganh
        '
        Me.TBCHT10_mon_chuyen_nganh.DataPropertyName = "TBCHT10_mon_chuyen_nganh"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TBCHT10_mon_chuyen_nganh.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.TBCHT10_mon_chuyen_nganh, "TBCHT10_mon_chuyen_nganh")
        Me.TBCHT10_mon_chuyen_nganh.Name = "TBCHT10_mon_chuyen_nganh"
        Me.TBCHT10_mon_chuyen_nganh.ReadOnly = True
        '
        'TBCHT4_mon_chuyen_nganh
        '
        Me.TBCHT4_mon_chuyen_nganh.DataPropertyName = "TBCHT4_mon_chuyen_nganh"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TBCHT4_mon_chuyen_nganh.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.TBCHT4_mon_chuyen_nganh, "TBCHT4_mon_chuyen_nganh")
        Me.TBCHT4_mon_chuyen_nganh.Name = "TBCHT4_mon_chuyen_nganh"
        Me.TBCHT4_mon_chuyen_nganh.ReadOnly = True
        '
        'So_tin_chi_tich_luy1
        '
        Me.So_tin_chi_tich_luy1.DataPropertyName = "Tong_so_hoc_trinh_tich_luy"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_tin_chi_tich_luy1.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.So_tin_chi_tich_luy1, "So_tin_chi_tich_luy1")
        Me.So_tin_chi_tich_luy1.Name = "So_tin_chi_tich_luy1"
        Me.So_tin_chi_tich_luy1.ReadOnly = True
        '
        'Chon1
        '
        Me.Chon1.DataPropertyName = "Chon"
        Me.Chon1.FalseValue = "0"
        resources.ApplyResources(Me.Chon1, "Chon1")
        Me.Chon1.Name = "Chon1"
        Me.Chon1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Chon1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Chon1.TrueValue = "1"
        '
        'Ma_sv2
        '
        Me.Ma_sv2.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv2.DefaultCellStyle = DataGridViewCellStyle4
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
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ten_lop2.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Ten_lop2, "Ten_lop2")
        Me.Ten_lop2.Name = "Ten_lop2"
        Me.Ten_lop2.ReadOnly = True
        '
        'Hoc_ky
        '
        Me.Hoc_ky.DataPropertyName = "Hoc_ky"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Hoc_ky.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Hoc_ky, "Hoc_ky")
        Me.Hoc_ky.Name = "Hoc_ky"
        Me.Hoc_ky.ReadOnly = True
        '
        'Nam_hoc
        '
        Me.Nam_hoc.DataPropertyName = "Nam_hoc"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Nam_hoc.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Nam_hoc, "Nam_hoc")
        Me.Nam_hoc.Name = "Nam_hoc"
        Me.Nam_hoc.ReadOnly = True
        '
        'Ten_mon
        '
        Me.Ten_mon.DataPropertyName = "Ten_mon"
        resources.ApplyResources(Me.Ten_mon, "Ten_mon")
        Me.Ten_mon.Name = "Ten_mon"
        '
        'Du_dieu_kien_thuc_tap
        '
        Me.Du_dieu_kien_thuc_tap.DataPropertyName = "Du_dieu_kien_thuc_tap"
        Me.Du_dieu_kien_thuc_tap.FalseValue = "False"
        resources.ApplyResources(Me.Du_dieu_kien_thuc_tap, "Du_dieu_kien_thuc_tap")
        Me.Du_dieu_kien_thuc_tap.Name = "Du_dieu_kien_thuc_tap"
        Me.Du_dieu_kien_thuc_tap.ReadOnly = True
        Me.Du_dieu_kien_thuc_tap.TrueValue = "True"
        '
        'So_tin_chi_tich_luy
        '
        Me.So_tin_chi_tich_luy.DataPropertyName = "So_tin_chi_tich_luy"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_tin_chi_tich_luy.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.So_tin_chi_tich_luy, "So_tin_chi_tich_luy")
        Me.So_tin_chi_tich_luy.Name = "So_tin_chi_tich_luy"
        Me.So_tin_chi_tich_luy.ReadOnly = True
        Me.So_tin_chi_tich_luy.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.So_tin_chi_tich_luy.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Ghi_chu
        '
        Me.Ghi_chu.DataPropertyName = "Ghi_chu"
        resources.ApplyResources(Me.Ghi_chu, "Ghi_chu")
        Me.Ghi_chu.Name = "Ghi_chu"
        '
        'frmXetDienKienThucTap
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.chkHoan_thanh_mon_CN)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbDanh_sach)
        Me.Controls.Add(Me.lblSo_ban_ghi1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.labSo_ban_ghi)
        Me.Controls.Add(Me.txtGhi_chu)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblLan_cap)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.txtTBCHT10_dat)
        Me.Controls.Add(Me.txtTBCHT4_CN)
        Me.Controls.Add(Me.txtTBCHT_CN_dat)
        Me.Controls.Add(Me.txtSo_tin_chi_tich_luy)
        Me.Controls.Add(Me.grdViewThucTap)
        Me.Controls.Add(Me.btnThem)
        Me.Controls.Add(Me.btnXoa)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.txtMa_sv)
        Me.Controls.Add(Me.lblMasv)
        Me.Controls.Add(Me.cmbMonThucTap)
        Me.Controls.Add(Me.grdViewDanhSach)
        Me.Controls.Add(Me.optAll)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.optAll1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label5)
        Me.KeyPreview = True
        Me.Name = "frmXetDienKienThucTap"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grdViewDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewThucTap, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents cmbMonThucTap As System.Windows.Forms.ComboBox
    Friend WithEvents lblMasv As System.Windows.Forms.Label
    Friend WithEvents txtMa_sv As System.Windows.Forms.TextBox
    Friend WithEvents HeKhoaKhoaLop1 As UniMark.HeKhoaKhoaLop
    Friend WithEvents btnThem As System.Windows.Forms.Button
    Friend WithEvents btnXoa As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grdViewThucTap As System.Windows.Forms.DataGridView
    Friend WithEvents txtSo_tin_chi_tich_luy As System.Windows.Forms.TextBox
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblLan_cap As System.Windows.Forms.Label
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents txtGhi_chu As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnSeach As System.Windows.Forms.ToolStripButton
    Friend WithEvents labSo_ban_ghi As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblSo_ban_ghi1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbDanh_sach As System.Windows.Forms.ComboBox
    Friend WithEvents chkHoan_thanh_mon_CN As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtTBCHT_CN_dat As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtTBCHT10_dat As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtTBCHT4_CN As System.Windows.Forms.TextBox
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TBCHT10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TBCHT4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TBCHT10_mon_chuyen_nganh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TBCHT4_mon_chuyen_nganh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_tin_chi_tich_luy1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chon1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ma_sv2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hoc_ky As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nam_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_mon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Du_dieu_kien_thuc_tap As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents So_tin_chi_tich_luy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

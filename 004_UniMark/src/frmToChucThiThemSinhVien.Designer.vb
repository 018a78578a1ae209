<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmToChucThiThemSinhVien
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmToChucThiThemSinhVien))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdSeach = New System.Windows.Forms.ToolStripButton()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.grdViewDanhSach = New System.Windows.Forms.DataGridView()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dot = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_lop_tc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nop_tien_thi_lai = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Hoc_ky_thi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nam_hoc_thi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TBCMH1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TBCMH_max = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmbLocTheo = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkAll1 = New System.Windows.Forms.CheckBox()
        Me.chkAll2 = New System.Windows.Forms.CheckBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnDel = New System.Windows.Forms.Button()
        Me.lblSo_sv_chon = New System.Windows.Forms.Label()
        Me.lblTong_so = New System.Windows.Forms.Label()
        Me.lblSo_sv = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtMa_sv = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbLan_xet_thi_tot_nghiep = New System.Windows.Forms.ComboBox()
        Me.lblDot = New System.Windows.Forms.Label()
        Me.cmbDot = New System.Windows.Forms.ComboBox()
        Me.txtLop_tc = New System.Windows.Forms.TextBox()
        Me.lblLop_tc = New System.Windows.Forms.Label()
        Me.grdViewDanhSachChon = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkNop_tien_thi_lai = New System.Windows.Forms.CheckBox()
        Me.HeKhoaKhoaLop1 = New UniMark.HeKhoaKhoaLop()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbTo = New System.Windows.Forms.ComboBox()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdViewDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewDanhSachChon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.cmdSeach, Me.cmdSave, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'cmdSeach
        '
        Me.cmdSeach.Image = My.Resources.Resources.search_pointer
        resources.ApplyResources(Me.cmdSeach, "cmdSeach")
        Me.cmdSeach.Name = "cmdSeach"
        '
        'cmdSave
        '
        Me.cmdSave.Image = My.Resources.Resources.Save
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'grdViewDanhSach
        '
        Me.grdViewDanhSach.AllowUserToAddRows = False
        Me.grdViewDanhSach.AllowUserToDeleteRows = False
        Me.grdViewDanhSach.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.grdViewDanhSach, "grdViewDanhSach")
        Me.grdViewDanhSach.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh, Me.Ten_lop, Me.Dot, Me.Ten_lop_tc, Me.Nop_tien_thi_lai, Me.Hoc_ky_thi, Me.Nam_hoc_thi, Me.TBCMH1, Me.TBCMH_max})
        Me.grdViewDanhSach.Name = "grdViewDanhSach"
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        Me.Chon.FalseValue = "False"
        Me.Chon.Frozen = True
        resources.ApplyResources(Me.Chon, "Chon")
        Me.Chon.Name = "Chon"
        Me.Chon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Chon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Chon.TrueValue = "True"
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv.DefaultCellStyle = DataGridViewCellStyle7
        Me.Ma_sv.Frozen = True
        resources.ApplyResources(Me.Ma_sv, "Ma_sv")
        Me.Ma_sv.Name = "Ma_sv"
        Me.Ma_sv.ReadOnly = True
        '
        'Ho_ten
        '
        Me.Ho_ten.DataPropertyName = "Ho_ten"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ho_ten.DefaultCellStyle = DataGridViewCellStyle14
        Me.Ho_ten.Frozen = True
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
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ten_lop.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.Ten_lop, "Ten_lop")
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.ReadOnly = True
        '
        'Dot
        '
        Me.Dot.DataPropertyName = "Dot"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Dot.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.Dot, "Dot")
        Me.Dot.Name = "Dot"
        Me.Dot.ReadOnly = True
        '
        'Ten_lop_tc
        '
        Me.Ten_lop_tc.DataPropertyName = "Ten_lop_tc"
        resources.ApplyResources(Me.Ten_lop_tc, "Ten_lop_tc")
        Me.Ten_lop_tc.Name = "Ten_lop_tc"
        Me.Ten_lop_tc.ReadOnly = True
        '
        'Nop_tien_thi_lai
        '
        Me.Nop_tien_thi_lai.DataPropertyName = "Nop_tien_thi_lai"
        resources.ApplyResources(Me.Nop_tien_thi_lai, "Nop_tien_thi_lai")
        Me.Nop_tien_thi_lai.Name = "Nop_tien_thi_lai"
        '
        'Hoc_ky_thi
        '
        Me.Hoc_ky_thi.DataPropertyName = "Hoc_ky_thi"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Hoc_ky_thi.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.Hoc_ky_thi, "Hoc_ky_thi")
        Me.Hoc_ky_thi.Name = "Hoc_ky_thi"
        Me.Hoc_ky_thi.ReadOnly = True
        '
        'Nam_hoc_thi
        '
        Me.Nam_hoc_thi.DataPropertyName = "Nam_hoc_thi"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Nam_hoc_thi.DefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.Nam_hoc_thi, "Nam_hoc_thi")
        Me.Nam_hoc_thi.Name = "Nam_hoc_thi"
        Me.Nam_hoc_thi.ReadOnly = True
        '
        'TBCMH1
        '
        Me.TBCMH1.DataPropertyName = "TBCMH1"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TBCMH1.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.TBCMH1, "TBCMH1")
        Me.TBCMH1.Name = "TBCMH1"
        Me.TBCMH1.ReadOnly = True
        '
        'TBCMH_max
        '
        Me.TBCMH_max.DataPropertyName = "TBCMH_max"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TBCMH_max.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.TBCMH_max, "TBCMH_max")
        Me.TBCMH_max.Name = "TBCMH_max"
        Me.TBCMH_max.ReadOnly = True
        '
        'cmbLocTheo
        '
        Me.cmbLocTheo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLocTheo.FormattingEnabled = True
        Me.cmbLocTheo.Items.AddRange(New Object() {resources.GetString("cmbLocTheo.Items"), resources.GetString("cmbLocTheo.Items1"), resources.GetString("cmbLocTheo.Items2"), resources.GetString("cmbLocTheo.Items3"), resources.GetString("cmbLocTheo.Items4")})
        resources.ApplyResources(Me.cmbLocTheo, "cmbLocTheo")
        Me.cmbLocTheo.Name = "cmbLocTheo"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'chkAll1
        '
        resources.ApplyResources(Me.chkAll1, "chkAll1")
        Me.chkAll1.BackColor = System.Drawing.Color.Transparent
        Me.chkAll1.Name = "chkAll1"
        Me.chkAll1.UseVisualStyleBackColor = False
        '
        'chkAll2
        '
        resources.ApplyResources(Me.chkAll2, "chkAll2")
        Me.chkAll2.BackColor = System.Drawing.Color.Transparent
        Me.chkAll2.Name = "chkAll2"
        Me.chkAll2.UseVisualStyleBackColor = False
        '
        'btnAdd
        '
        resources.ApplyResources(Me.btnAdd, "btnAdd")
        Me.btnAdd.BackColor = System.Drawing.Color.Transparent
        Me.btnAdd.ForeColor = System.Drawing.Color.Brown
        Me.btnAdd.Image = My.Resources.Resources.Add
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'btnDel
        '
        resources.ApplyResources(Me.btnDel, "btnDel")
        Me.btnDel.BackColor = System.Drawing.Color.Transparent
        Me.btnDel.ForeColor = System.Drawing.Color.Brown
        Me.btnDel.Image = My.Resources.Resources.Delete
        Me.btnDel.Name = "btnDel"
        Me.btnDel.UseVisualStyleBackColor = False
        '
        'lblSo_sv_chon
        '
        resources.ApplyResources(Me.lblSo_sv_chon, "lblSo_sv_chon")
        Me.lblSo_sv_chon.BackColor = System.Drawing.Color.Transparent
        Me.lblSo_sv_chon.ForeColor = System.Drawing.Color.Maroon
        Me.lblSo_sv_chon.Name = "lblSo_sv_chon"
        '
        'lblTong_so
        '
        resources.ApplyResources(Me.lblTong_so, "lblTong_so")
        Me.lblTong_so.BackColor = System.Drawing.Color.Transparent
        Me.lblTong_so.Name = "lblTong_so"
        '
        'lblSo_sv
        '
        resources.ApplyResources(Me.lblSo_sv, "lblSo_sv")
        Me.lblSo_sv.BackColor = System.Drawing.Color.Transparent
        Me.lblSo_sv.ForeColor = System.Drawing.Color.Maroon
        Me.lblSo_sv.Name = "lblSo_sv"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'txtMa_sv
        '
        resources.ApplyResources(Me.txtMa_sv, "txtMa_sv")
        Me.txtMa_sv.Name = "txtMa_sv"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbHoc_ky, "cmbHoc_ky")
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbNam_hoc, "cmbNam_hoc")
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Name = "Label7"
        '
        'cmbLan_xet_thi_tot_nghiep
        '
        Me.cmbLan_xet_thi_tot_nghiep.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLan_xet_thi_tot_nghiep.FormattingEnabled = True
        Me.cmbLan_xet_thi_tot_nghiep.Items.AddRange(New Object() {resources.GetString("cmbLan_xet_thi_tot_nghiep.Items"), resources.GetString("cmbLan_xet_thi_tot_nghiep.Items1"), resources.GetString("cmbLan_xet_thi_tot_nghiep.Items2"), resources.GetString("cmbLan_xet_thi_tot_nghiep.Items3"), resources.GetString("cmbLan_xet_thi_tot_nghiep.Items4"), resources.GetString("cmbLan_xet_thi_tot_nghiep.Items5"), resources.GetString("cmbLan_xet_thi_tot_nghiep.Items6"), resources.GetString("cmbLan_xet_thi_tot_nghiep.Items7"), resources.GetString("cmbLan_xet_thi_tot_nghiep.Items8"), resources.GetString("cmbLan_xet_thi_tot_nghiep.Items9")})
        resources.ApplyResources(Me.cmbLan_xet_thi_tot_nghiep, "cmbLan_xet_thi_tot_nghiep")
        Me.cmbLan_xet_thi_tot_nghiep.Name = "cmbLan_xet_thi_tot_nghiep"
        '
        'lblDot
        '
        resources.ApplyResources(Me.lblDot, "lblDot")
        Me.lblDot.BackColor = System.Drawing.Color.Transparent
        Me.lblDot.Name = "lblDot"
        '
        'cmbDot
        '
        Me.cmbDot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDot.FormattingEnabled = True
        Me.cmbDot.Items.AddRange(New Object() {resources.GetString("cmbDot.Items"), resources.GetString("cmbDot.Items1"), resources.GetString("cmbDot.Items2"), resources.GetString("cmbDot.Items3"), resources.GetString("cmbDot.Items4"), resources.GetString("cmbDot.Items5"), resources.GetString("cmbDot.Items6"), resources.GetString("cmbDot.Items7"), resources.GetString("cmbDot.Items8"), resources.GetString("cmbDot.Items9")})
        resources.ApplyResources(Me.cmbDot, "cmbDot")
        Me.cmbDot.Name = "cmbDot"
        '
        'txtLop_tc
        '
        resources.ApplyResources(Me.txtLop_tc, "txtLop_tc")
        Me.txtLop_tc.Name = "txtLop_tc"
        '
        'lblLop_tc
        '
        Me.lblLop_tc.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblLop_tc, "lblLop_tc")
        Me.lblLop_tc.Name = "lblLop_tc"
        '
        'grdViewDanhSachChon
        '
        Me.grdViewDanhSachChon.AllowUserToAddRows = False
        Me.grdViewDanhSachChon.AllowUserToDeleteRows = False
        Me.grdViewDanhSachChon.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.grdViewDanhSachChon, "grdViewDanhSachChon")
        Me.grdViewDanhSachChon.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10})
        Me.grdViewDanhSachChon.Name = "grdViewDanhSachChon"
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.DataPropertyName = "Chon"
        Me.DataGridViewCheckBoxColumn1.FalseValue = "False"
        Me.DataGridViewCheckBoxColumn1.Frozen = True
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn1, "DataGridViewCheckBoxColumn1")
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn1.TrueValue = "True"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn1.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Ho_ten"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn2.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Format = "dd/MM/yyyy"
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "Dot"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "Ten_lop_tc"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "Hoc_ky_thi"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "Nam_hoc_thi"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "TBCMH1"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "TBCMH_max"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.DataGridViewTextBoxColumn10, "DataGridViewTextBoxColumn10")
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'chkNop_tien_thi_lai
        '
        resources.ApplyResources(Me.chkNop_tien_thi_lai, "chkNop_tien_thi_lai")
        Me.chkNop_tien_thi_lai.BackColor = System.Drawing.Color.Transparent
        Me.chkNop_tien_thi_lai.Name = "chkNop_tien_thi_lai"
        Me.chkNop_tien_thi_lai.UseVisualStyleBackColor = False
        '
        'HeKhoaKhoaLop1
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'cmbTo
        '
        Me.cmbTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTo.FormattingEnabled = True
        Me.cmbTo.Items.AddRange(New Object() {resources.GetString("cmbTo.Items"), resources.GetString("cmbTo.Items1"), resources.GetString("cmbTo.Items2"), resources.GetString("cmbTo.Items3"), resources.GetString("cmbTo.Items4"), resources.GetString("cmbTo.Items5"), resources.GetString("cmbTo.Items6"), resources.GetString("cmbTo.Items7"), resources.GetString("cmbTo.Items8"), resources.GetString("cmbTo.Items9")})
        resources.ApplyResources(Me.cmbTo, "cmbTo")
        Me.cmbTo.Name = "cmbTo"
        '
        'frmToChucThiThemSinhVien
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbTo)
        Me.Controls.Add(Me.chkNop_tien_thi_lai)
        Me.Controls.Add(Me.grdViewDanhSachChon)
        Me.Controls.Add(Me.txtLop_tc)
        Me.Controls.Add(Me.lblLop_tc)
        Me.Controls.Add(Me.lblDot)
        Me.Controls.Add(Me.cmbDot)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmbLan_xet_thi_tot_nghiep)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.txtMa_sv)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblSo_sv)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblSo_sv_chon)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnDel)
        Me.Controls.Add(Me.chkAll2)
        Me.Controls.Add(Me.chkAll1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbLocTheo)
        Me.Controls.Add(Me.grdViewDanhSach)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmToChucThiThemSinhVien"
        Me.Tag = "0"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdViewDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewDanhSachChon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdViewDanhSach As System.Windows.Forms.DataGridView
    Friend WithEvents cmbLocTheo As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkAll1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAll2 As System.Windows.Forms.CheckBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents lblSo_sv_chon As System.Windows.Forms.Label
    Friend WithEvents lblTong_so As System.Windows.Forms.Label
    Friend WithEvents lblSo_sv As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtMa_sv As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents HeKhoaKhoaLop1 As UniMark.HeKhoaKhoaLop
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbLan_xet_thi_tot_nghiep As System.Windows.Forms.ComboBox
    Friend WithEvents lblDot As System.Windows.Forms.Label
    Friend WithEvents cmbDot As System.Windows.Forms.ComboBox
    Friend WithEvents txtLop_tc As System.Windows.Forms.TextBox
    Friend WithEvents lblLop_tc As System.Windows.Forms.Label
    Friend WithEvents cmdSeach As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdViewDanhSachChon As System.Windows.Forms.DataGridView
    Friend WithEvents chkNop_tien_thi_lai As System.Windows.Forms.CheckBox
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dot As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop_tc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nop_tien_thi_lai As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Hoc_ky_thi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nam_hoc_thi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TBCMH1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TBCMH_max As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbTo As System.Windows.Forms.ComboBox
End Class

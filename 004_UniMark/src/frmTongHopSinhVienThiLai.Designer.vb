<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTongHopSinhVienThiLai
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTongHopSinhVienThiLai))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblLan_cap = New System.Windows.Forms.Label()
        Me.C1Report1 = New C1.C1Report.C1Report()
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdTongHop = New System.Windows.Forms.ToolStripButton()
        Me.cmdDangKyHocLai1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdDangKyHocLai = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdDangKyThiNangDiem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdDSDaDangKyHocLai1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdDSDaDangKyHocLai = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdDSDaDangKyThiCaiThien = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdPrint_TungHocPhan = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_NhieuHocPhan = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintHocLaiTungHocPhan = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintHocLaiNhieuHocPhan = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintTongHopHocPhanThiLai = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintTongHopHocPhanHocLai = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmbExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.grdViewDanhsachChitiet = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbHienThi = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbID_mon = New System.Windows.Forms.ComboBox()
        Me.labSo_sv = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkAllSV = New System.Windows.Forms.CheckBox()
        Me.lblLan_hoc = New System.Windows.Forms.Label()
        Me.cmbLan_hoc = New System.Windows.Forms.ComboBox()
        Me.txtHo_ten = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.HeKhoaKhoaLop1 = New UniMark.HeKhoaKhoaLop()
        Me.txtTen_lop_tc = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ky_hieu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_mon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_hoc_trinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_lop_tc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem_thi_lan1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem_thuc_hanh_lan1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TBCMH1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ghi_chu_lan1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TBCMH_max = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_lan_da_thi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lan_hoc_hp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Hoc_ky_hp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nam_hoc_hp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdViewDanhsachChitiet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'C1Report1
        '
        Me.C1Report1.ReportDefinition = resources.GetString("C1Report1.ReportDefinition")
        Me.C1Report1.ReportName = "C1Report1"
        '
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbHoc_ky, "cmbHoc_ky")
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdTongHop, Me.cmdDangKyHocLai1, Me.cmdDSDaDangKyHocLai1, Me.cmdPrint, Me.cmbExcel, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdTongHop
        '
        Me.cmdTongHop.Image = My.Resources.Resources.Import
        resources.ApplyResources(Me.cmdTongHop, "cmdTongHop")
        Me.cmdTongHop.Name = "cmdTongHop"
        '
        'cmdDangKyHocLai1
        '
        Me.cmdDangKyHocLai1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdDangKyHocLai, Me.cmdDangKyThiNangDiem})
        Me.cmdDangKyHocLai1.Image = My.Resources.Resources.Add
        resources.ApplyResources(Me.cmdDangKyHocLai1, "cmdDangKyHocLai1")
        Me.cmdDangKyHocLai1.Name = "cmdDangKyHocLai1"
        '
        'cmdDangKyHocLai
        '
        Me.cmdDangKyHocLai.Image = My.Resources.Resources.Add
        Me.cmdDangKyHocLai.Name = "cmdDangKyHocLai"
        resources.ApplyResources(Me.cmdDangKyHocLai, "cmdDangKyHocLai")
        '
        'cmdDangKyThiNangDiem
        '
        Me.cmdDangKyThiNangDiem.Image = My.Resources.Resources.Add
        Me.cmdDangKyThiNangDiem.Name = "cmdDangKyThiNangDiem"
        resources.ApplyResources(Me.cmdDangKyThiNangDiem, "cmdDangKyThiNangDiem")
        '
        'cmdDSDaDangKyHocLai1
        '
        Me.cmdDSDaDangKyHocLai1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdDSDaDangKyHocLai, Me.cmdDSDaDangKyThiCaiThien})
        Me.cmdDSDaDangKyHocLai1.Image = My.Resources.Resources.View
        resources.ApplyResources(Me.cmdDSDaDangKyHocLai1, "cmdDSDaDangKyHocLai1")
        Me.cmdDSDaDangKyHocLai1.Name = "cmdDSDaDangKyHocLai1"
        '
        'cmdDSDaDangKyHocLai
        '
        Me.cmdDSDaDangKyHocLai.Image = My.Resources.Resources.View
        Me.cmdDSDaDangKyHocLai.Name = "cmdDSDaDangKyHocLai"
        resources.ApplyResources(Me.cmdDSDaDangKyHocLai, "cmdDSDaDangKyHocLai")
        '
        'cmdDSDaDangKyThiCaiThien
        '
        Me.cmdDSDaDangKyThiCaiThien.Image = My.Resources.Resources.View
        Me.cmdDSDaDangKyThiCaiThien.Name = "cmdDSDaDangKyThiCaiThien"
        resources.ApplyResources(Me.cmdDSDaDangKyThiCaiThien, "cmdDSDaDangKyThiCaiThien")
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrint_TungHocPhan, Me.cmdPrint_NhieuHocPhan, Me.cmdPrintHocLaiTungHocPhan, Me.cmdPrintHocLaiNhieuHocPhan, Me.cmdPrintTongHopHocPhanThiLai, Me.cmdPrintTongHopHocPhanHocLai})
        Me.cmdPrint.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdPrint_TungHocPhan
        '
        Me.cmdPrint_TungHocPhan.Image = My.Resources.Resources.Print
        Me.cmdPrint_TungHocPhan.Name = "cmdPrint_TungHocPhan"
        resources.ApplyResources(Me.cmdPrint_TungHocPhan, "cmdPrint_TungHocPhan")
        '
        'cmdPrint_NhieuHocPhan
        '
        Me.cmdPrint_NhieuHocPhan.Image = My.Resources.Resources.Print
        Me.cmdPrint_NhieuHocPhan.Name = "cmdPrint_NhieuHocPhan"
        resources.ApplyResources(Me.cmdPrint_NhieuHocPhan, "cmdPrint_NhieuHocPhan")
        '
        'cmdPrintHocLaiTungHocPhan
        '
        Me.cmdPrintHocLaiTungHocPhan.Image = My.Resources.Resources.Print
        Me.cmdPrintHocLaiTungHocPhan.Name = "cmdPrintHocLaiTungHocPhan"
        resources.ApplyResources(Me.cmdPrintHocLaiTungHocPhan, "cmdPrintHocLaiTungHocPhan")
        '
        'cmdPrintHocLaiNhieuHocPhan
        '
        Me.cmdPrintHocLaiNhieuHocPhan.Image = My.Resources.Resources.Print
        Me.cmdPrintHocLaiNhieuHocPhan.Name = "cmdPrintHocLaiNhieuHocPhan"
        resources.ApplyResources(Me.cmdPrintHocLaiNhieuHocPhan, "cmdPrintHocLaiNhieuHocPhan")
        '
        'cmdPrintTongHopHocPhanThiLai
        '
        Me.cmdPrintTongHopHocPhanThiLai.Image = My.Resources.Resources.Print
        Me.cmdPrintTongHopHocPhanThiLai.Name = "cmdPrintTongHopHocPhanThiLai"
        resources.ApplyResources(Me.cmdPrintTongHopHocPhanThiLai, "cmdPrintTongHopHocPhanThiLai")
        '
        'cmdPrintTongHopHocPhanHocLai
        '
        Me.cmdPrintTongHopHocPhanHocLai.Image = My.Resources.Resources.Print
        Me.cmdPrintTongHopHocPhanHocLai.Name = "cmdPrintTongHopHocPhanHocLai"
        resources.ApplyResources(Me.cmdPrintTongHopHocPhanHocLai, "cmdPrintTongHopHocPhanHocLai")
        '
        'cmbExcel
        '
        Me.cmbExcel.Image = My.Resources.Resources.excel
        resources.ApplyResources(Me.cmbExcel, "cmbExcel")
        Me.cmbExcel.Name = "cmbExcel"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'grdViewDanhsachChitiet
        '
        Me.grdViewDanhsachChitiet.AllowUserToAddRows = False
        Me.grdViewDanhsachChitiet.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewDanhsachChitiet, "grdViewDanhsachChitiet")
        Me.grdViewDanhsachChitiet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDanhsachChitiet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.Ky_hieu, Me.Ten_mon, Me.So_hoc_trinh, Me.Ten_lop_tc, Me.Diem_thi_lan1, Me.Diem_thuc_hanh_lan1, Me.TBCMH1, Me.Ghi_chu_lan1, Me.TBCMH_max, Me.So_lan_da_thi, Me.Lan_hoc_hp, Me.Hoc_ky_hp, Me.Nam_hoc_hp})
        Me.grdViewDanhsachChitiet.Name = "grdViewDanhsachChitiet"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'cmbHienThi
        '
        Me.cmbHienThi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHienThi.Items.AddRange(New Object() {resources.GetString("cmbHienThi.Items"), resources.GetString("cmbHienThi.Items1"), resources.GetString("cmbHienThi.Items2"), resources.GetString("cmbHienThi.Items3"), resources.GetString("cmbHienThi.Items4"), resources.GetString("cmbHienThi.Items5"), resources.GetString("cmbHienThi.Items6")})
        resources.ApplyResources(Me.cmbHienThi, "cmbHienThi")
        Me.cmbHienThi.Name = "cmbHienThi"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'cmbID_mon
        '
        resources.ApplyResources(Me.cmbID_mon, "cmbID_mon")
        Me.cmbID_mon.Name = "cmbID_mon"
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
        'chkAllSV
        '
        Me.chkAllSV.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkAllSV, "chkAllSV")
        Me.chkAllSV.Name = "chkAllSV"
        Me.chkAllSV.UseVisualStyleBackColor = False
        '
        'lblLan_hoc
        '
        Me.lblLan_hoc.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblLan_hoc, "lblLan_hoc")
        Me.lblLan_hoc.Name = "lblLan_hoc"
        '
        'cmbLan_hoc
        '
        Me.cmbLan_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLan_hoc.Items.AddRange(New Object() {resources.GetString("cmbLan_hoc.Items"), resources.GetString("cmbLan_hoc.Items1"), resources.GetString("cmbLan_hoc.Items2"), resources.GetString("cmbLan_hoc.Items3"), resources.GetString("cmbLan_hoc.Items4"), resources.GetString("cmbLan_hoc.Items5"), resources.GetString("cmbLan_hoc.Items6"), resources.GetString("cmbLan_hoc.Items7"), resources.GetString("cmbLan_hoc.Items8"), resources.GetString("cmbLan_hoc.Items9")})
        resources.ApplyResources(Me.cmbLan_hoc, "cmbLan_hoc")
        Me.cmbLan_hoc.Name = "cmbLan_hoc"
        '
        'txtHo_ten
        '
        resources.ApplyResources(Me.txtHo_ten, "txtHo_ten")
        Me.txtHo_ten.Name = "txtHo_ten"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'HeKhoaKhoaLop1
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'txtTen_lop_tc
        '
        resources.ApplyResources(Me.txtTen_lop_tc, "txtTen_lop_tc")
        Me.txtTen_lop_tc.Name = "txtTen_lop_tc"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        Me.Chon.Frozen = True
        resources.ApplyResources(Me.Chon, "Chon")
        Me.Chon.Name = "Chon"
        Me.Chon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Chon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn2.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Ho_ten"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn3.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Format = "dd/MM/yyyy"
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'Ky_hieu
        '
        Me.Ky_hieu.DataPropertyName = "Ky_hieu"
        resources.ApplyResources(Me.Ky_hieu, "Ky_hieu")
        Me.Ky_hieu.Name = "Ky_hieu"
        '
        'Ten_mon
        '
        Me.Ten_mon.DataPropertyName = "Ten_mon"
        resources.ApplyResources(Me.Ten_mon, "Ten_mon")
        Me.Ten_mon.Name = "Ten_mon"
        '
        'So_hoc_trinh
        '
        Me.So_hoc_trinh.DataPropertyName = "So_hoc_trinh"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_hoc_trinh.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.So_hoc_trinh, "So_hoc_trinh")
        Me.So_hoc_trinh.Name = "So_hoc_trinh"
        '
        'Ten_lop_tc
        '
        Me.Ten_lop_tc.DataPropertyName = "Ten_lop_tc"
        resources.ApplyResources(Me.Ten_lop_tc, "Ten_lop_tc")
        Me.Ten_lop_tc.Name = "Ten_lop_tc"
        '
        'Diem_thi_lan1
        '
        Me.Diem_thi_lan1.DataPropertyName = "Diem_thi_lan1"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.Format = "N1"
        Me.Diem_thi_lan1.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.Diem_thi_lan1, "Diem_thi_lan1")
        Me.Diem_thi_lan1.Name = "Diem_thi_lan1"
        '
        'Diem_thuc_hanh_lan1
        '
        Me.Diem_thuc_hanh_lan1.DataPropertyName = "Diem_thuc_hanh_lan1"
        resources.ApplyResources(Me.Diem_thuc_hanh_lan1, "Diem_thuc_hanh_lan1")
        Me.Diem_thuc_hanh_lan1.Name = "Diem_thuc_hanh_lan1"
        '
        'TBCMH1
        '
        Me.TBCMH1.DataPropertyName = "TBCMH1"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TBCMH1.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.TBCMH1, "TBCMH1")
        Me.TBCMH1.Name = "TBCMH1"
        '
        'Ghi_chu_lan1
        '
        Me.Ghi_chu_lan1.DataPropertyName = "Ghi_chu_lan1"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ghi_chu_lan1.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.Ghi_chu_lan1, "Ghi_chu_lan1")
        Me.Ghi_chu_lan1.Name = "Ghi_chu_lan1"
        Me.Ghi_chu_lan1.ReadOnly = True
        '
        'TBCMH_max
        '
        Me.TBCMH_max.DataPropertyName = "TBCMH_max"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TBCMH_max.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.TBCMH_max, "TBCMH_max")
        Me.TBCMH_max.Name = "TBCMH_max"
        '
        'So_lan_da_thi
        '
        Me.So_lan_da_thi.DataPropertyName = "So_lan_da_thi"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_lan_da_thi.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.So_lan_da_thi, "So_lan_da_thi")
        Me.So_lan_da_thi.Name = "So_lan_da_thi"
        Me.So_lan_da_thi.ReadOnly = True
        '
        'Lan_hoc_hp
        '
        Me.Lan_hoc_hp.DataPropertyName = "Lan_hoc_hp"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Lan_hoc_hp.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Lan_hoc_hp, "Lan_hoc_hp")
        Me.Lan_hoc_hp.Name = "Lan_hoc_hp"
        '
        'Hoc_ky_hp
        '
        Me.Hoc_ky_hp.DataPropertyName = "Hoc_ky_hp"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Hoc_ky_hp.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Hoc_ky_hp, "Hoc_ky_hp")
        Me.Hoc_ky_hp.Name = "Hoc_ky_hp"
        '
        'Nam_hoc_hp
        '
        Me.Nam_hoc_hp.DataPropertyName = "Nam_hoc_hp"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Nam_hoc_hp.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Nam_hoc_hp, "Nam_hoc_hp")
        Me.Nam_hoc_hp.Name = "Nam_hoc_hp"
        '
        'frmTongHopSinhVienThiLai
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.txtTen_lop_tc)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtHo_ten)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbLan_hoc)
        Me.Controls.Add(Me.labSo_sv)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbID_mon)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.cmbHienThi)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkAllSV)
        Me.Controls.Add(Me.lblLan_cap)
        Me.Controls.Add(Me.lblLan_hoc)
        Me.Controls.Add(Me.grdViewDanhsachChitiet)
        Me.KeyPreview = True
        Me.Name = "frmTongHopSinhVienThiLai"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdViewDanhsachChitiet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblLan_cap As System.Windows.Forms.Label
    Friend WithEvents C1Report1 As C1.C1Report.C1Report
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdViewDanhsachChitiet As System.Windows.Forms.DataGridView
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrint_TungHocPhan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_NhieuHocPhan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbHienThi As System.Windows.Forms.ComboBox
    Friend WithEvents HeKhoaKhoaLop1 As UniMark.HeKhoaKhoaLop
    Friend WithEvents cmdTongHop As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbID_mon As System.Windows.Forms.ComboBox
    Friend WithEvents cmbExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents labSo_sv As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkAllSV As System.Windows.Forms.CheckBox
    Friend WithEvents cmdDangKyHocLai1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdDangKyHocLai As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdDangKyThiNangDiem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdDSDaDangKyHocLai1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdDSDaDangKyHocLai As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdDSDaDangKyThiCaiThien As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblLan_hoc As System.Windows.Forms.Label
    Friend WithEvents cmbLan_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents cmdPrintHocLaiTungHocPhan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtHo_ten As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdPrintHocLaiNhieuHocPhan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintTongHopHocPhanThiLai As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintTongHopHocPhanHocLai As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtTen_lop_tc As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ky_hieu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_mon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_hoc_trinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop_tc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem_thi_lan1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem_thuc_hanh_lan1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TBCMH1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu_lan1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TBCMH_max As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_lan_da_thi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Lan_hoc_hp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hoc_ky_hp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nam_hoc_hp As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

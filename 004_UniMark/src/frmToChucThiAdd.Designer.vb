<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmToChucThiAdd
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmToChucThiAdd))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmbLan_hoc = New System.Windows.Forms.ComboBox
        Me.lblLan_hoc = New System.Windows.Forms.Label
        Me.txtKy_hieu_SBD = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtSo_sv_ke_hoach_thi = New System.Windows.Forms.TextBox
        Me.lblSo_sv_ke_hoach = New System.Windows.Forms.Label
        Me.optTinChi = New System.Windows.Forms.RadioButton
        Me.optNienChe = New System.Windows.Forms.RadioButton
        Me.cmbDen_tiet = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.chkHienThiAll = New System.Windows.Forms.CheckBox
        Me.cmbOrder = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.cmdXep_phong = New System.Windows.Forms.ComboBox
        Me.cmbTu_tiet = New System.Windows.Forms.ComboBox
        Me.txtGio_thi = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmbCa = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmbDot_thi = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmbLan_thi = New System.Windows.Forms.ComboBox
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmbID_mon = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.dtpNgay_thi = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnChonNhieuMon = New System.Windows.Forms.Button
        Me.chkChonNhieuMon = New System.Windows.Forms.CheckBox
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdUpdate_LichThi = New System.Windows.Forms.ToolStripButton
        Me.cmdAdd_sinh_vien = New System.Windows.Forms.ToolStripButton
        Me.cmdDelete_sinh_vien = New System.Windows.Forms.ToolStripButton
        Me.cmdAdd_SVHL1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.cmdAdd_SVHL = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdAdd_SVTCT = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdLap_so_bao_danh = New System.Windows.Forms.ToolStripButton
        Me.cmdChon_phongthi = New System.Windows.Forms.ToolStripButton
        Me.cmdToChucThi = New System.Windows.Forms.ToolStripButton
        Me.cmdKiemTraTrungLichSinhVien = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.grdViewDanhSachThi = New System.Windows.Forms.DataGridView
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.So_bao_danh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_phong = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ghi_chu_thi = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.txtSo_sv = New System.Windows.Forms.Label
        Me.lblTong_so = New System.Windows.Forms.Label
        Me.chkAll = New System.Windows.Forms.CheckBox
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.HeKhoaKhoaLop1 = New UniMark.HeKhoaKhoaLop
        Me.chkLoai_sv_khong_dudk_thi = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdViewDanhSachThi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.cmbLan_hoc)
        Me.GroupBox1.Controls.Add(Me.lblLan_hoc)
        Me.GroupBox1.Controls.Add(Me.txtKy_hieu_SBD)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtSo_sv_ke_hoach_thi)
        Me.GroupBox1.Controls.Add(Me.lblSo_sv_ke_hoach)
        Me.GroupBox1.Controls.Add(Me.optTinChi)
        Me.GroupBox1.Controls.Add(Me.optNienChe)
        Me.GroupBox1.Controls.Add(Me.cmbDen_tiet)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.chkHienThiAll)
        Me.GroupBox1.Controls.Add(Me.cmbOrder)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.cmdXep_phong)
        Me.GroupBox1.Controls.Add(Me.cmbTu_tiet)
        Me.GroupBox1.Controls.Add(Me.txtGio_thi)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.cmbCa)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.cmbDot_thi)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.cmbLan_thi)
        Me.GroupBox1.Controls.Add(Me.cmbHoc_ky)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.cmbID_mon)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.dtpNgay_thi)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cmbNam_hoc)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'cmbLan_hoc
        '
        Me.cmbLan_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLan_hoc.Items.AddRange(New Object() {resources.GetString("cmbLan_hoc.Items"), resources.GetString("cmbLan_hoc.Items1"), resources.GetString("cmbLan_hoc.Items2"), resources.GetString("cmbLan_hoc.Items3"), resources.GetString("cmbLan_hoc.Items4"), resources.GetString("cmbLan_hoc.Items5"), resources.GetString("cmbLan_hoc.Items6"), resources.GetString("cmbLan_hoc.Items7"), resources.GetString("cmbLan_hoc.Items8"), resources.GetString("cmbLan_hoc.Items9"), resources.GetString("cmbLan_hoc.Items10"), resources.GetString("cmbLan_hoc.Items11"), resources.GetString("cmbLan_hoc.Items12"), resources.GetString("cmbLan_hoc.Items13"), resources.GetString("cmbLan_hoc.Items14")})
        resources.ApplyResources(Me.cmbLan_hoc, "cmbLan_hoc")
        Me.cmbLan_hoc.Name = "cmbLan_hoc"
        '
        'lblLan_hoc
        '
        resources.ApplyResources(Me.lblLan_hoc, "lblLan_hoc")
        Me.lblLan_hoc.Name = "lblLan_hoc"
        '
        'txtKy_hieu_SBD
        '
        resources.ApplyResources(Me.txtKy_hieu_SBD, "txtKy_hieu_SBD")
        Me.txtKy_hieu_SBD.Name = "txtKy_hieu_SBD"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'txtSo_sv_ke_hoach_thi
        '
        resources.ApplyResources(Me.txtSo_sv_ke_hoach_thi, "txtSo_sv_ke_hoach_thi")
        Me.txtSo_sv_ke_hoach_thi.Name = "txtSo_sv_ke_hoach_thi"
        '
        'lblSo_sv_ke_hoach
        '
        resources.ApplyResources(Me.lblSo_sv_ke_hoach, "lblSo_sv_ke_hoach")
        Me.lblSo_sv_ke_hoach.Name = "lblSo_sv_ke_hoach"
        '
        'optTinChi
        '
        resources.ApplyResources(Me.optTinChi, "optTinChi")
        Me.optTinChi.Name = "optTinChi"
        Me.optTinChi.UseVisualStyleBackColor = True
        '
        'optNienChe
        '
        resources.ApplyResources(Me.optNienChe, "optNienChe")
        Me.optNienChe.Checked = True
        Me.optNienChe.Name = "optNienChe"
        Me.optNienChe.TabStop = True
        Me.optNienChe.UseVisualStyleBackColor = True
        '
        'cmbDen_tiet
        '
        Me.cmbDen_tiet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDen_tiet.Items.AddRange(New Object() {resources.GetString("cmbDen_tiet.Items"), resources.GetString("cmbDen_tiet.Items1"), resources.GetString("cmbDen_tiet.Items2"), resources.GetString("cmbDen_tiet.Items3"), resources.GetString("cmbDen_tiet.Items4"), resources.GetString("cmbDen_tiet.Items5"), resources.GetString("cmbDen_tiet.Items6"), resources.GetString("cmbDen_tiet.Items7"), resources.GetString("cmbDen_tiet.Items8"), resources.GetString("cmbDen_tiet.Items9"), resources.GetString("cmbDen_tiet.Items10"), resources.GetString("cmbDen_tiet.Items11")})
        resources.ApplyResources(Me.cmbDen_tiet, "cmbDen_tiet")
        Me.cmbDen_tiet.Name = "cmbDen_tiet"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'chkHienThiAll
        '
        resources.ApplyResources(Me.chkHienThiAll, "chkHienThiAll")
        Me.chkHienThiAll.Name = "chkHienThiAll"
        Me.chkHienThiAll.UseVisualStyleBackColor = True
        '
        'cmbOrder
        '
        Me.cmbOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOrder.Items.AddRange(New Object() {resources.GetString("cmbOrder.Items"), resources.GetString("cmbOrder.Items1"), resources.GetString("cmbOrder.Items2"), resources.GetString("cmbOrder.Items3"), resources.GetString("cmbOrder.Items4")})
        resources.ApplyResources(Me.cmbOrder, "cmbOrder")
        Me.cmbOrder.Name = "cmbOrder"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'cmdXep_phong
        '
        Me.cmdXep_phong.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmdXep_phong, "cmdXep_phong")
        Me.cmdXep_phong.Items.AddRange(New Object() {resources.GetString("cmdXep_phong.Items"), resources.GetString("cmdXep_phong.Items1")})
        Me.cmdXep_phong.Name = "cmdXep_phong"
        '
        'cmbTu_tiet
        '
        Me.cmbTu_tiet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTu_tiet.Items.AddRange(New Object() {resources.GetString("cmbTu_tiet.Items"), resources.GetString("cmbTu_tiet.Items1"), resources.GetString("cmbTu_tiet.Items2"), resources.GetString("cmbTu_tiet.Items3"), resources.GetString("cmbTu_tiet.Items4"), resources.GetString("cmbTu_tiet.Items5"), resources.GetString("cmbTu_tiet.Items6"), resources.GetString("cmbTu_tiet.Items7"), resources.GetString("cmbTu_tiet.Items8"), resources.GetString("cmbTu_tiet.Items9"), resources.GetString("cmbTu_tiet.Items10"), resources.GetString("cmbTu_tiet.Items11")})
        resources.ApplyResources(Me.cmbTu_tiet, "cmbTu_tiet")
        Me.cmbTu_tiet.Name = "cmbTu_tiet"
        '
        'txtGio_thi
        '
        resources.ApplyResources(Me.txtGio_thi, "txtGio_thi")
        Me.txtGio_thi.Name = "txtGio_thi"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'cmbCa
        '
        Me.cmbCa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCa.Items.AddRange(New Object() {resources.GetString("cmbCa.Items"), resources.GetString("cmbCa.Items1"), resources.GetString("cmbCa.Items2")})
        resources.ApplyResources(Me.cmbCa, "cmbCa")
        Me.cmbCa.Name = "cmbCa"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'cmbDot_thi
        '
        Me.cmbDot_thi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDot_thi.Items.AddRange(New Object() {resources.GetString("cmbDot_thi.Items"), resources.GetString("cmbDot_thi.Items1"), resources.GetString("cmbDot_thi.Items2"), resources.GetString("cmbDot_thi.Items3"), resources.GetString("cmbDot_thi.Items4"), resources.GetString("cmbDot_thi.Items5"), resources.GetString("cmbDot_thi.Items6"), resources.GetString("cmbDot_thi.Items7"), resources.GetString("cmbDot_thi.Items8"), resources.GetString("cmbDot_thi.Items9"), resources.GetString("cmbDot_thi.Items10"), resources.GetString("cmbDot_thi.Items11"), resources.GetString("cmbDot_thi.Items12"), resources.GetString("cmbDot_thi.Items13"), resources.GetString("cmbDot_thi.Items14"), resources.GetString("cmbDot_thi.Items15"), resources.GetString("cmbDot_thi.Items16"), resources.GetString("cmbDot_thi.Items17"), resources.GetString("cmbDot_thi.Items18"), resources.GetString("cmbDot_thi.Items19"), resources.GetString("cmbDot_thi.Items20"), resources.GetString("cmbDot_thi.Items21"), resources.GetString("cmbDot_thi.Items22"), resources.GetString("cmbDot_thi.Items23"), resources.GetString("cmbDot_thi.Items24"), resources.GetString("cmbDot_thi.Items25"), resources.GetString("cmbDot_thi.Items26"), resources.GetString("cmbDot_thi.Items27"), resources.GetString("cmbDot_thi.Items28"), resources.GetString("cmbDot_thi.Items29"), resources.GetString("cmbDot_thi.Items30"), resources.GetString("cmbDot_thi.Items31"), resources.GetString("cmbDot_thi.Items32"), resources.GetString("cmbDot_thi.Items33"), resources.GetString("cmbDot_thi.Items34"), resources.GetString("cmbDot_thi.Items35"), resources.GetString("cmbDot_thi.Items36"), resources.GetString("cmbDot_thi.Items37"), resources.GetString("cmbDot_thi.Items38"), resources.GetString("cmbDot_thi.Items39"), resources.GetString("cmbDot_thi.Items40"), resources.GetString("cmbDot_thi.Items41"), resources.GetString("cmbDot_thi.Items42"), resources.GetString("cmbDot_thi.Items43"), resources.GetString("cmbDot_thi.Items44"), resources.GetString("cmbDot_thi.Items45"), resources.GetString("cmbDot_thi.Items46"), resources.GetString("cmbDot_thi.Items47"), resources.GetString("cmbDot_thi.Items48"), resources.GetString("cmbDot_thi.Items49"), resources.GetString("cmbDot_thi.Items50"), resources.GetString("cmbDot_thi.Items51"), resources.GetString("cmbDot_thi.Items52"), resources.GetString("cmbDot_thi.Items53"), resources.GetString("cmbDot_thi.Items54"), resources.GetString("cmbDot_thi.Items55"), resources.GetString("cmbDot_thi.Items56"), resources.GetString("cmbDot_thi.Items57"), resources.GetString("cmbDot_thi.Items58"), resources.GetString("cmbDot_thi.Items59"), resources.GetString("cmbDot_thi.Items60"), resources.GetString("cmbDot_thi.Items61"), resources.GetString("cmbDot_thi.Items62"), resources.GetString("cmbDot_thi.Items63"), resources.GetString("cmbDot_thi.Items64"), resources.GetString("cmbDot_thi.Items65"), resources.GetString("cmbDot_thi.Items66"), resources.GetString("cmbDot_thi.Items67"), resources.GetString("cmbDot_thi.Items68"), resources.GetString("cmbDot_thi.Items69"), resources.GetString("cmbDot_thi.Items70"), resources.GetString("cmbDot_thi.Items71"), resources.GetString("cmbDot_thi.Items72"), resources.GetString("cmbDot_thi.Items73"), resources.GetString("cmbDot_thi.Items74"), resources.GetString("cmbDot_thi.Items75"), resources.GetString("cmbDot_thi.Items76"), resources.GetString("cmbDot_thi.Items77"), resources.GetString("cmbDot_thi.Items78"), resources.GetString("cmbDot_thi.Items79")})
        resources.ApplyResources(Me.cmbDot_thi, "cmbDot_thi")
        Me.cmbDot_thi.Name = "cmbDot_thi"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'cmbLan_thi
        '
        Me.cmbLan_thi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbLan_thi, "cmbLan_thi")
        Me.cmbLan_thi.Name = "cmbLan_thi"
        '
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbHoc_ky, "cmbHoc_ky")
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'cmbID_mon
        '
        resources.ApplyResources(Me.cmbID_mon, "cmbID_mon")
        Me.cmbID_mon.DropDownWidth = 500
        Me.cmbID_mon.Name = "cmbID_mon"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'dtpNgay_thi
        '
        resources.ApplyResources(Me.dtpNgay_thi, "dtpNgay_thi")
        Me.dtpNgay_thi.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpNgay_thi.Name = "dtpNgay_thi"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbNam_hoc, "cmbNam_hoc")
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'btnChonNhieuMon
        '
        resources.ApplyResources(Me.btnChonNhieuMon, "btnChonNhieuMon")
        Me.btnChonNhieuMon.Name = "btnChonNhieuMon"
        Me.btnChonNhieuMon.UseVisualStyleBackColor = True
        '
        'chkChonNhieuMon
        '
        resources.ApplyResources(Me.chkChonNhieuMon, "chkChonNhieuMon")
        Me.chkChonNhieuMon.Name = "chkChonNhieuMon"
        Me.chkChonNhieuMon.UseVisualStyleBackColor = True
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdUpdate_LichThi, Me.cmdAdd_sinh_vien, Me.cmdDelete_sinh_vien, Me.cmdAdd_SVHL1, Me.cmdLap_so_bao_danh, Me.cmdChon_phongthi, Me.cmdToChucThi, Me.cmdKiemTraTrungLichSinhVien, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdUpdate_LichThi
        '
        Me.cmdUpdate_LichThi.Image = My.Resources.Resources.Save
        resources.ApplyResources(Me.cmdUpdate_LichThi, "cmdUpdate_LichThi")
        Me.cmdUpdate_LichThi.Name = "cmdUpdate_LichThi"
        '
        'cmdAdd_sinh_vien
        '
        Me.cmdAdd_sinh_vien.Image = My.Resources.Resources.Add
        resources.ApplyResources(Me.cmdAdd_sinh_vien, "cmdAdd_sinh_vien")
        Me.cmdAdd_sinh_vien.Name = "cmdAdd_sinh_vien"
        '
        'cmdDelete_sinh_vien
        '
        Me.cmdDelete_sinh_vien.Image = My.Resources.Resources.Delete
        resources.ApplyResources(Me.cmdDelete_sinh_vien, "cmdDelete_sinh_vien")
        Me.cmdDelete_sinh_vien.Name = "cmdDelete_sinh_vien"
        '
        'cmdAdd_SVHL1
        '
        Me.cmdAdd_SVHL1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd_SVHL, Me.cmdAdd_SVTCT})
        Me.cmdAdd_SVHL1.Image = My.Resources.Resources.Add
        resources.ApplyResources(Me.cmdAdd_SVHL1, "cmdAdd_SVHL1")
        Me.cmdAdd_SVHL1.Name = "cmdAdd_SVHL1"
        '
        'cmdAdd_SVHL
        '
        Me.cmdAdd_SVHL.Image = My.Resources.Resources.Add
        Me.cmdAdd_SVHL.Name = "cmdAdd_SVHL"
        resources.ApplyResources(Me.cmdAdd_SVHL, "cmdAdd_SVHL")
        '
        'cmdAdd_SVTCT
        '
        Me.cmdAdd_SVTCT.Image = My.Resources.Resources.Add
        Me.cmdAdd_SVTCT.Name = "cmdAdd_SVTCT"
        resources.ApplyResources(Me.cmdAdd_SVTCT, "cmdAdd_SVTCT")
        '
        'cmdLap_so_bao_danh
        '
        Me.cmdLap_so_bao_danh.Image = My.Resources.Resources.LapSBD
        resources.ApplyResources(Me.cmdLap_so_bao_danh, "cmdLap_so_bao_danh")
        Me.cmdLap_so_bao_danh.Name = "cmdLap_so_bao_danh"
        '
        'cmdChon_phongthi
        '
        Me.cmdChon_phongthi.Image = My.Resources.Resources.PhongHoc
        resources.ApplyResources(Me.cmdChon_phongthi, "cmdChon_phongthi")
        Me.cmdChon_phongthi.Name = "cmdChon_phongthi"
        '
        'cmdToChucThi
        '
        Me.cmdToChucThi.Image = My.Resources.Resources.Import
        resources.ApplyResources(Me.cmdToChucThi, "cmdToChucThi")
        Me.cmdToChucThi.Name = "cmdToChucThi"
        '
        'cmdKiemTraTrungLichSinhVien
        '
        Me.cmdKiemTraTrungLichSinhVien.Image = My.Resources.Resources.DoiChieuDuLieu
        resources.ApplyResources(Me.cmdKiemTraTrungLichSinhVien, "cmdKiemTraTrungLichSinhVien")
        Me.cmdKiemTraTrungLichSinhVien.Name = "cmdKiemTraTrungLichSinhVien"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'grdViewDanhSachThi
        '
        Me.grdViewDanhSachThi.AllowUserToAddRows = False
        Me.grdViewDanhSachThi.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewDanhSachThi, "grdViewDanhSachThi")
        Me.grdViewDanhSachThi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDanhSachThi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewDanhSachThi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.So_bao_danh, Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh, Me.Ten_lop, Me.Ten_phong, Me.Ghi_chu_thi})
        Me.grdViewDanhSachThi.Name = "grdViewDanhSachThi"
        Me.grdViewDanhSachThi.RowHeadersVisible = False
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
        'So_bao_danh
        '
        Me.So_bao_danh.DataPropertyName = "So_bao_danh"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_bao_danh.DefaultCellStyle = DataGridViewCellStyle1
        Me.So_bao_danh.Frozen = True
        resources.ApplyResources(Me.So_bao_danh, "So_bao_danh")
        Me.So_bao_danh.Name = "So_bao_danh"
        Me.So_bao_danh.ReadOnly = True
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv.DefaultCellStyle = DataGridViewCellStyle2
        Me.Ma_sv.Frozen = True
        resources.ApplyResources(Me.Ma_sv, "Ma_sv")
        Me.Ma_sv.Name = "Ma_sv"
        Me.Ma_sv.ReadOnly = True
        '
        'Ho_ten
        '
        Me.Ho_ten.DataPropertyName = "Ho_ten"
        Me.Ho_ten.Frozen = True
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
        Me.Ngay_sinh.Frozen = True
        resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.ReadOnly = True
        '
        'Ten_lop
        '
        Me.Ten_lop.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ten_lop.DefaultCellStyle = DataGridViewCellStyle4
        Me.Ten_lop.Frozen = True
        resources.ApplyResources(Me.Ten_lop, "Ten_lop")
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.ReadOnly = True
        '
        'Ten_phong
        '
        Me.Ten_phong.DataPropertyName = "Ten_phong"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ten_phong.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Ten_phong, "Ten_phong")
        Me.Ten_phong.Name = "Ten_phong"
        Me.Ten_phong.ReadOnly = True
        '
        'Ghi_chu_thi
        '
        Me.Ghi_chu_thi.DataPropertyName = "Ghi_chu_thi"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ghi_chu_thi.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Ghi_chu_thi, "Ghi_chu_thi")
        Me.Ghi_chu_thi.Name = "Ghi_chu_thi"
        '
        'txtSo_sv
        '
        resources.ApplyResources(Me.txtSo_sv, "txtSo_sv")
        Me.txtSo_sv.BackColor = System.Drawing.Color.Transparent
        Me.txtSo_sv.ForeColor = System.Drawing.Color.Maroon
        Me.txtSo_sv.Name = "txtSo_sv"
        '
        'lblTong_so
        '
        resources.ApplyResources(Me.lblTong_so, "lblTong_so")
        Me.lblTong_so.BackColor = System.Drawing.Color.Transparent
        Me.lblTong_so.Name = "lblTong_so"
        '
        'chkAll
        '
        resources.ApplyResources(Me.chkAll, "chkAll")
        Me.chkAll.BackColor = System.Drawing.Color.Transparent
        Me.chkAll.Name = "chkAll"
        Me.chkAll.UseVisualStyleBackColor = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'HeKhoaKhoaLop1
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'chkLoai_sv_khong_dudk_thi
        '
        resources.ApplyResources(Me.chkLoai_sv_khong_dudk_thi, "chkLoai_sv_khong_dudk_thi")
        Me.chkLoai_sv_khong_dudk_thi.BackColor = System.Drawing.Color.Transparent
        Me.chkLoai_sv_khong_dudk_thi.Name = "chkLoai_sv_khong_dudk_thi"
        Me.chkLoai_sv_khong_dudk_thi.UseVisualStyleBackColor = False
        '
        'frmToChucThiAdd
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.chkLoai_sv_khong_dudk_thi)
        Me.Controls.Add(Me.grdViewDanhSachThi)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.txtSo_sv)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnChonNhieuMon)
        Me.Controls.Add(Me.chkChonNhieuMon)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmToChucThiAdd"
        Me.Tag = "0"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdViewDanhSachThi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbDot_thi As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbLan_thi As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbID_mon As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtpNgay_thi As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbOrder As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdAdd_sinh_vien As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete_sinh_vien As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdViewDanhSachThi As System.Windows.Forms.DataGridView
    Friend WithEvents txtSo_sv As System.Windows.Forms.Label
    Friend WithEvents lblTong_so As System.Windows.Forms.Label
    Friend WithEvents cmdLap_so_bao_danh As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkHienThiAll As System.Windows.Forms.CheckBox
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents cmbTu_tiet As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbCa As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents txtGio_thi As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmdKiemTraTrungLichSinhVien As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeKhoaKhoaLop1 As UniMark.HeKhoaKhoaLop
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmdXep_phong As System.Windows.Forms.ComboBox
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents So_bao_danh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_phong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu_thi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdChon_phongthi As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdToChucThi As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnChonNhieuMon As System.Windows.Forms.Button
    Friend WithEvents chkChonNhieuMon As System.Windows.Forms.CheckBox
    Friend WithEvents cmdUpdate_LichThi As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdAdd_SVHL1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdAdd_SVHL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdAdd_SVTCT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbDen_tiet As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents optTinChi As System.Windows.Forms.RadioButton
    Friend WithEvents optNienChe As System.Windows.Forms.RadioButton
    Friend WithEvents txtSo_sv_ke_hoach_thi As System.Windows.Forms.TextBox
    Friend WithEvents lblSo_sv_ke_hoach As System.Windows.Forms.Label
    Friend WithEvents txtKy_hieu_SBD As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkLoai_sv_khong_dudk_thi As System.Windows.Forms.CheckBox
    Friend WithEvents cmbLan_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents lblLan_hoc As System.Windows.Forms.Label
End Class

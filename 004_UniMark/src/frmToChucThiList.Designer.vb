Partial Class frmToChucThiList
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmToChucThiList))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdSearch = New System.Windows.Forms.ToolStripButton()
        Me.cmdToChucThi = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdLapKeHoachThi = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdLapDanhSachThi = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdSuaTheoPhongThi = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdSuaTheoMonThi = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdDeletePhongThi = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdDeleteMonThi = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdKeHoachGiangDay = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdLuuSoBaiThi = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdCapNhatDieuKienThi = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdNo_HP_tin_chi = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdNo_HP_nien_che = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdNo_HocTap = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdCheckLich = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdCheckLichPhong = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdCheckLichSinhVien = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPhanGiamThi = New System.Windows.Forms.ToolStripButton()
        Me.cmdGanPhongThucTe = New System.Windows.Forms.ToolStripButton()
        Me.cmdPhucKhao = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdDanhSachTheoDotThiKhongHienThiTenMon = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintTheoPhong = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintTheoDot = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdDanhsachPK = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdDS_goi_sv = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdDS_goi_sv_TN = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdDS_sv_phong_thi_TN = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdDS_sv_Dot_thi_TN = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdDiemThiThucHanh = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdLyThuyetCN = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_ThiVD = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdDanhSachThiLan2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdTongHopTheoMon = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdTongHopTheoPhongThi = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdExcel = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdExcelPhong = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExcelDS = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.lblSo_sv = New System.Windows.Forms.Label()
        Me.lblTong_so = New System.Windows.Forms.Label()
        Me.chkAllSV = New System.Windows.Forms.CheckBox()
        Me.grdViewDanhSachSinhVien = New System.Windows.Forms.DataGridView()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.So_bao_danh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_khoa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Khoa_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chuyen_nganh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Hoc_ky_thi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nam_hoc_thi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_phong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ky_hieu_thi = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Ghi_chu_thi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C1Report1 = New C1.C1Report.C1Report()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMa_sv = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbOrder = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtHo_ten = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grdViewDanhSachPhongThi = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dot_thi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_sv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_sv_thi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_giam_thi1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_giam_thi2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_giam_thi3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_giam_thi4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkAllPhong = New System.Windows.Forms.CheckBox()
        Me.lblSo_phong = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbLan_thi = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbCa = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.dtpNgay_thi = New System.Windows.Forms.DateTimePicker()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtTen_mon = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.chkInLuon = New System.Windows.Forms.CheckBox()
        Me.cmbDot_thi = New System.Windows.Forms.ComboBox()
        Me.lblDot_thi = New System.Windows.Forms.Label()
        Me.dtpTu_ngay = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dtpDen_ngay = New System.Windows.Forms.DateTimePicker()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnLapSBD = New System.Windows.Forms.Button()
        Me.btnLuuSBD = New System.Windows.Forms.Button()
        Me.btnDelete_sinh_vien = New System.Windows.Forms.Button()
        Me.btnAdd_sinh_vien = New System.Windows.Forms.Button()
        Me.chkMon_chung = New System.Windows.Forms.CheckBox()
        Me.cmbHienThiSV = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.HeKhoaKhoaLop1 = New UniMark.HeKhoaKhoaLop()
        Me.cmdTongHopTheoGiamThi = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdViewDanhSachSinhVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewDanhSachPhongThi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSearch, Me.cmdToChucThi, Me.cmdCapNhatDieuKienThi, Me.cmdCheckLich, Me.cmdPhanGiamThi, Me.cmdGanPhongThucTe, Me.cmdPhucKhao, Me.cmdPrint, Me.ToolStripSeparator1, Me.cmdExcel, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSearch
        '
        Me.cmdSearch.Image = My.Resources.Resources.search_pointer
        resources.ApplyResources(Me.cmdSearch, "cmdSearch")
        Me.cmdSearch.Name = "cmdSearch"
        '
        'cmdToChucThi
        '
        Me.cmdToChucThi.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdLapKeHoachThi, Me.cmdLapDanhSachThi, Me.cmdSuaTheoPhongThi, Me.cmdSuaTheoMonThi, Me.cmdDeletePhongThi, Me.cmdDeleteMonThi, Me.cmdKeHoachGiangDay, Me.cmdLuuSoBaiThi})
        Me.cmdToChucThi.Image = My.Resources.Resources.Import
        resources.ApplyResources(Me.cmdToChucThi, "cmdToChucThi")
        Me.cmdToChucThi.Name = "cmdToChucThi"
        '
        'cmdLapKeHoachThi
        '
        Me.cmdLapKeHoachThi.Image = My.Resources.Resources.ChuongTrinhDaoTao
        Me.cmdLapKeHoachThi.Name = "cmdLapKeHoachThi"
        resources.ApplyResources(Me.cmdLapKeHoachThi, "cmdLapKeHoachThi")
        '
        'cmdLapDanhSachThi
        '
        Me.cmdLapDanhSachThi.Image = My.Resources.Resources.user_male_add
        Me.cmdLapDanhSachThi.Name = "cmdLapDanhSachThi"
        resources.ApplyResources(Me.cmdLapDanhSachThi, "cmdLapDanhSachThi")
        '
        'cmdSuaTheoPhongThi
        '
        Me.cmdSuaTheoPhongThi.Image = My.Resources.Resources.Edit
        Me.cmdSuaTheoPhongThi.Name = "cmdSuaTheoPhongThi"
        resources.ApplyResources(Me.cmdSuaTheoPhongThi, "cmdSuaTheoPhongThi")
        '
        'cmdSuaTheoMonThi
        '
        Me.cmdSuaTheoMonThi.Image = My.Resources.Resources.Edit
        Me.cmdSuaTheoMonThi.Name = "cmdSuaTheoMonThi"
        resources.ApplyResources(Me.cmdSuaTheoMonThi, "cmdSuaTheoMonThi")
        '
        'cmdDeletePhongThi
        '
        Me.cmdDeletePhongThi.Image = My.Resources.Resources.Delete
        Me.cmdDeletePhongThi.Name = "cmdDeletePhongThi"
        resources.ApplyResources(Me.cmdDeletePhongThi, "cmdDeletePhongThi")
        '
        'cmdDeleteMonThi
        '
        Me.cmdDeleteMonThi.Image = My.Resources.Resources.Delete
        Me.cmdDeleteMonThi.Name = "cmdDeleteMonThi"
        resources.ApplyResources(Me.cmdDeleteMonThi, "cmdDeleteMonThi")
        '
        'cmdKeHoachGiangDay
        '
        Me.cmdKeHoachGiangDay.Image = My.Resources.Resources.checkmark
        Me.cmdKeHoachGiangDay.Name = "cmdKeHoachGiangDay"
        resources.ApplyResources(Me.cmdKeHoachGiangDay, "cmdKeHoachGiangDay")
        '
        'cmdLuuSoBaiThi
        '
        Me.cmdLuuSoBaiThi.Image = My.Resources.Resources.Save
        Me.cmdLuuSoBaiThi.Name = "cmdLuuSoBaiThi"
        resources.ApplyResources(Me.cmdLuuSoBaiThi, "cmdLuuSoBaiThi")
        '
        'cmdCapNhatDieuKienThi
        '
        Me.cmdCapNhatDieuKienThi.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdNo_HP_tin_chi, Me.cmdNo_HP_nien_che, Me.cmdNo_HocTap})
        Me.cmdCapNhatDieuKienThi.Image = My.Resources.Resources.CauHinh
        resources.ApplyResources(Me.cmdCapNhatDieuKienThi, "cmdCapNhatDieuKienThi")
        Me.cmdCapNhatDieuKienThi.Name = "cmdCapNhatDieuKienThi"
        '
        'cmdNo_HP_tin_chi
        '
        Me.cmdNo_HP_tin_chi.Image = My.Resources.Resources.currency_dollar_red24
        Me.cmdNo_HP_tin_chi.Name = "cmdNo_HP_tin_chi"
        resources.ApplyResources(Me.cmdNo_HP_tin_chi, "cmdNo_HP_tin_chi")
        '
        'cmdNo_HP_nien_che
        '
        Me.cmdNo_HP_nien_che.Image = My.Resources.Resources.currency_dollar_red24
        Me.cmdNo_HP_nien_che.Name = "cmdNo_HP_nien_che"
        resources.ApplyResources(Me.cmdNo_HP_nien_che, "cmdNo_HP_nien_che")
        '
        'cmdNo_HocTap
        '
        Me.cmdNo_HocTap.Image = My.Resources.Resources.Edit
        Me.cmdNo_HocTap.Name = "cmdNo_HocTap"
        resources.ApplyResources(Me.cmdNo_HocTap, "cmdNo_HocTap")
        '
        'cmdCheckLich
        '
        Me.cmdCheckLich.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdCheckLichPhong, Me.cmdCheckLichSinhVien})
        Me.cmdCheckLich.Image = My.Resources.Resources.ok
        resources.ApplyResources(Me.cmdCheckLich, "cmdCheckLich")
        Me.cmdCheckLich.Name = "cmdCheckLich"
        '
        'cmdCheckLichPhong
        '
        Me.cmdCheckLichPhong.Image = My.Resources.Resources.PhongHoc
        Me.cmdCheckLichPhong.Name = "cmdCheckLichPhong"
        resources.ApplyResources(Me.cmdCheckLichPhong, "cmdCheckLichPhong")
        '
        'cmdCheckLichSinhVien
        '
        Me.cmdCheckLichSinhVien.Image = My.Resources.Resources.HosoSV
        Me.cmdCheckLichSinhVien.Name = "cmdCheckLichSinhVien"
        resources.ApplyResources(Me.cmdCheckLichSinhVien, "cmdCheckLichSinhVien")
        '
        'cmdPhanGiamThi
        '
        Me.cmdPhanGiamThi.Image = My.Resources.Resources.LapSBD
        resources.ApplyResources(Me.cmdPhanGiamThi, "cmdPhanGiamThi")
        Me.cmdPhanGiamThi.Name = "cmdPhanGiamThi"
        '
        'cmdGanPhongThucTe
        '
        Me.cmdGanPhongThucTe.Image = My.Resources.Resources.PhongHoc
        resources.ApplyResources(Me.cmdGanPhongThucTe, "cmdGanPhongThucTe")
        Me.cmdGanPhongThucTe.Name = "cmdGanPhongThucTe"
        '
        'cmdPhucKhao
        '
        Me.cmdPhucKhao.Image = My.Resources.Resources.XetDuyet
        resources.ApplyResources(Me.cmdPhucKhao, "cmdPhucKhao")
        Me.cmdPhucKhao.Name = "cmdPhucKhao"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdDanhSachTheoDotThiKhongHienThiTenMon, Me.cmdPrintTheoPhong, Me.cmdPrintTheoDot, Me.cmdDanhsachPK, Me.cmdDS_goi_sv, Me.cmdDS_goi_sv_TN, Me.cmdDS_sv_phong_thi_TN, Me.cmdDS_sv_Dot_thi_TN, Me.cmdDiemThiThucHanh, Me.cmdLyThuyetCN, Me.cmdPrint_ThiVD, Me.cmdDanhSachThiLan2, Me.cmdTongHopTheoMon, Me.cmdTongHopTheoPhongThi, Me.cmdTongHopTheoGiamThi})
        Me.cmdPrint.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdDanhSachTheoDotThiKhongHienThiTenMon
        '
        Me.cmdDanhSachTheoDotThiKhongHienThiTenMon.Image = My.Resources.Resources.Print
        Me.cmdDanhSachTheoDotThiKhongHienThiTenMon.Name = "cmdDanhSachTheoDotThiKhongHienThiTenMon"
        resources.ApplyResources(Me.cmdDanhSachTheoDotThiKhongHienThiTenMon, "cmdDanhSachTheoDotThiKhongHienThiTenMon")
        '
        'cmdPrintTheoPhong
        '
        Me.cmdPrintTheoPhong.Image = My.Resources.Resources.Print
        Me.cmdPrintTheoPhong.Name = "cmdPrintTheoPhong"
        resources.ApplyResources(Me.cmdPrintTheoPhong, "cmdPrintTheoPhong")
        '
        'cmdPrintTheoDot
        '
        Me.cmdPrintTheoDot.Image = My.Resources.Resources.Print
        Me.cmdPrintTheoDot.Name = "cmdPrintTheoDot"
        resources.ApplyResources(Me.cmdPrintTheoDot, "cmdPrintTheoDot")
        '
        'cmdDanhsachPK
        '
        Me.cmdDanhsachPK.Image = My.Resources.Resources.Print
        Me.cmdDanhsachPK.Name = "cmdDanhsachPK"
        resources.ApplyResources(Me.cmdDanhsachPK, "cmdDanhsachPK")
        '
        'cmdDS_goi_sv
        '
        Me.cmdDS_goi_sv.Image = My.Resources.Resources.Print
        Me.cmdDS_goi_sv.Name = "cmdDS_goi_sv"
        resources.ApplyResources(Me.cmdDS_goi_sv, "cmdDS_goi_sv")
        '
        'cmdDS_goi_sv_TN
        '
        Me.cmdDS_goi_sv_TN.Image = My.Resources.Resources.Print
        Me.cmdDS_goi_sv_TN.Name = "cmdDS_goi_sv_TN"
        resources.ApplyResources(Me.cmdDS_goi_sv_TN, "cmdDS_goi_sv_TN")
        '
        'cmdDS_sv_phong_thi_TN
        '
        Me.cmdDS_sv_phong_thi_TN.Image = My.Resources.Resources.Print
        Me.cmdDS_sv_phong_thi_TN.Name = "cmdDS_sv_phong_thi_TN"
        resources.ApplyResources(Me.cmdDS_sv_phong_thi_TN, "cmdDS_sv_phong_thi_TN")
        '
        'cmdDS_sv_Dot_thi_TN
        '
        Me.cmdDS_sv_Dot_thi_TN.Image = My.Resources.Resources.Print
        Me.cmdDS_sv_Dot_thi_TN.Name = "cmdDS_sv_Dot_thi_TN"
        resources.ApplyResources(Me.cmdDS_sv_Dot_thi_TN, "cmdDS_sv_Dot_thi_TN")
        '
        'cmdDiemThiThucHanh
        '
        Me.cmdDiemThiThucHanh.Image = My.Resources.Resources.Print
        Me.cmdDiemThiThucHanh.Name = "cmdDiemThiThucHanh"
        resources.ApplyResources(Me.cmdDiemThiThucHanh, "cmdDiemThiThucHanh")
        '
        'cmdLyThuyetCN
        '
        Me.cmdLyThuyetCN.Image = My.Resources.Resources.Print
        Me.cmdLyThuyetCN.Name = "cmdLyThuyetCN"
        resources.ApplyResources(Me.cmdLyThuyetCN, "cmdLyThuyetCN")
        '
        'cmdPrint_ThiVD
        '
        Me.cmdPrint_ThiVD.Image = My.Resources.Resources.Print
        Me.cmdPrint_ThiVD.Name = "cmdPrint_ThiVD"
        resources.ApplyResources(Me.cmdPrint_ThiVD, "cmdPrint_ThiVD")
        '
        'cmdDanhSachThiLan2
        '
        Me.cmdDanhSachThiLan2.Image = My.Resources.Resources.Print
        Me.cmdDanhSachThiLan2.Name = "cmdDanhSachThiLan2"
        resources.ApplyResources(Me.cmdDanhSachThiLan2, "cmdDanhSachThiLan2")
        '
        'cmdTongHopTheoMon
        '
        Me.cmdTongHopTheoMon.Image = My.Resources.Resources.Print
        Me.cmdTongHopTheoMon.Name = "cmdTongHopTheoMon"
        resources.ApplyResources(Me.cmdTongHopTheoMon, "cmdTongHopTheoMon")
        '
        'cmdTongHopTheoPhongThi
        '
        Me.cmdTongHopTheoPhongThi.Image = My.Resources.Resources.Print
        Me.cmdTongHopTheoPhongThi.Name = "cmdTongHopTheoPhongThi"
        resources.ApplyResources(Me.cmdTongHopTheoPhongThi, "cmdTongHopTheoPhongThi")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'cmdExcel
        '
        Me.cmdExcel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdExcelPhong, Me.cmdExcelDS})
        Me.cmdExcel.Image = My.Resources.Resources.excel
        resources.ApplyResources(Me.cmdExcel, "cmdExcel")
        Me.cmdExcel.Name = "cmdExcel"
        '
        'cmdExcelPhong
        '
        Me.cmdExcelPhong.Image = My.Resources.Resources.excel
        Me.cmdExcelPhong.Name = "cmdExcelPhong"
        resources.ApplyResources(Me.cmdExcelPhong, "cmdExcelPhong")
        '
        'cmdExcelDS
        '
        Me.cmdExcelDS.Image = My.Resources.Resources.excel
        Me.cmdExcelDS.Name = "cmdExcelDS"
        resources.ApplyResources(Me.cmdExcelDS, "cmdExcelDS")
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'lblSo_sv
        '
        resources.ApplyResources(Me.lblSo_sv, "lblSo_sv")
        Me.lblSo_sv.BackColor = System.Drawing.Color.Transparent
        Me.lblSo_sv.ForeColor = System.Drawing.Color.Maroon
        Me.lblSo_sv.Name = "lblSo_sv"
        '
        'lblTong_so
        '
        resources.ApplyResources(Me.lblTong_so, "lblTong_so")
        Me.lblTong_so.BackColor = System.Drawing.Color.Transparent
        Me.lblTong_so.Name = "lblTong_so"
        '
        'chkAllSV
        '
        resources.ApplyResources(Me.chkAllSV, "chkAllSV")
        Me.chkAllSV.BackColor = System.Drawing.Color.Transparent
        Me.chkAllSV.Name = "chkAllSV"
        Me.chkAllSV.UseVisualStyleBackColor = False
        '
        'grdViewDanhSachSinhVien
        '
        Me.grdViewDanhSachSinhVien.AllowUserToAddRows = False
        Me.grdViewDanhSachSinhVien.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewDanhSachSinhVien, "grdViewDanhSachSinhVien")
        Me.grdViewDanhSachSinhVien.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.grdViewDanhSachSinhVien.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDanhSachSinhVien.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewDanhSachSinhVien.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.So_bao_danh, Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh, Me.Ten_lop, Me.Ten_khoa, Me.Khoa_hoc, Me.Chuyen_nganh, Me.Hoc_ky_thi, Me.Nam_hoc_thi, Me.Ten_phong, Me.Ky_hieu_thi, Me.Ghi_chu_thi})
        Me.grdViewDanhSachSinhVien.Name = "grdViewDanhSachSinhVien"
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
        'So_bao_danh
        '
        Me.So_bao_danh.DataPropertyName = "So_bao_danh"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_bao_danh.DefaultCellStyle = DataGridViewCellStyle4
        Me.So_bao_danh.Frozen = True
        resources.ApplyResources(Me.So_bao_danh, "So_bao_danh")
        Me.So_bao_danh.Name = "So_bao_danh"
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv.DefaultCellStyle = DataGridViewCellStyle12
        Me.Ma_sv.Frozen = True
        resources.ApplyResources(Me.Ma_sv, "Ma_sv")
        Me.Ma_sv.Name = "Ma_sv"
        Me.Ma_sv.ReadOnly = True
        '
        'Ho_ten
        '
        Me.Ho_ten.DataPropertyName = "Ho_ten"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ho_ten.DefaultCellStyle = DataGridViewCellStyle13
        Me.Ho_ten.Frozen = True
        resources.ApplyResources(Me.Ho_ten, "Ho_ten")
        Me.Ho_ten.Name = "Ho_ten"
        Me.Ho_ten.ReadOnly = True
        '
        'Ngay_sinh
        '
        Me.Ngay_sinh.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.Format = "d"
        DataGridViewCellStyle14.NullValue = Nothing
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle14
        Me.Ngay_sinh.Frozen = True
        resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.ReadOnly = True
        '
        'Ten_lop
        '
        Me.Ten_lop.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ten_lop.DefaultCellStyle = DataGridViewCellStyle15
        Me.Ten_lop.Frozen = True
        resources.ApplyResources(Me.Ten_lop, "Ten_lop")
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.ReadOnly = True
        '
        'Ten_khoa
        '
        Me.Ten_khoa.DataPropertyName = "Ten_khoa"
        resources.ApplyResources(Me.Ten_khoa, "Ten_khoa")
        Me.Ten_khoa.Name = "Ten_khoa"
        '
        'Khoa_hoc
        '
        Me.Khoa_hoc.DataPropertyName = "Khoa_hoc"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Khoa_hoc.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.Khoa_hoc, "Khoa_hoc")
        Me.Khoa_hoc.Name = "Khoa_hoc"
        '
        'Chuyen_nganh
        '
        Me.Chuyen_nganh.DataPropertyName = "Chuyen_nganh"
        resources.ApplyResources(Me.Chuyen_nganh, "Chuyen_nganh")
        Me.Chuyen_nganh.Name = "Chuyen_nganh"
        '
        'Hoc_ky_thi
        '
        Me.Hoc_ky_thi.DataPropertyName = "Hoc_ky_thi"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Hoc_ky_thi.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.Hoc_ky_thi, "Hoc_ky_thi")
        Me.Hoc_ky_thi.Name = "Hoc_ky_thi"
        '
        'Nam_hoc_thi
        '
        Me.Nam_hoc_thi.DataPropertyName = "Nam_hoc_thi"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Nam_hoc_thi.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.Nam_hoc_thi, "Nam_hoc_thi")
        Me.Nam_hoc_thi.Name = "Nam_hoc_thi"
        '
        'Ten_phong
        '
        Me.Ten_phong.DataPropertyName = "Ten_phong"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ten_phong.DefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.Ten_phong, "Ten_phong")
        Me.Ten_phong.Name = "Ten_phong"
        Me.Ten_phong.ReadOnly = True
        '
        'Ky_hieu_thi
        '
        Me.Ky_hieu_thi.DataPropertyName = "Ky_hieu_thi"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ky_hieu_thi.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.Ky_hieu_thi, "Ky_hieu_thi")
        Me.Ky_hieu_thi.Name = "Ky_hieu_thi"
        Me.Ky_hieu_thi.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Ky_hieu_thi.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Ghi_chu_thi
        '
        Me.Ghi_chu_thi.DataPropertyName = "Ghi_chu_thi"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ghi_chu_thi.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.Ghi_chu_thi, "Ghi_chu_thi")
        Me.Ghi_chu_thi.Name = "Ghi_chu_thi"
        '
        'C1Report1
        '
        Me.C1Report1.ReportDefinition = resources.GetString("C1Report1.ReportDefinition")
        Me.C1Report1.ReportName = "C1Report1"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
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
        'cmbOrder
        '
        resources.ApplyResources(Me.cmbOrder, "cmbOrder")
        Me.cmbOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOrder.Items.AddRange(New Object() {resources.GetString("cmbOrder.Items"), resources.GetString("cmbOrder.Items1"), resources.GetString("cmbOrder.Items2"), resources.GetString("cmbOrder.Items3"), resources.GetString("cmbOrder.Items4")})
        Me.cmbOrder.Name = "cmbOrder"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Name = "Label7"
        '
        'txtHo_ten
        '
        resources.ApplyResources(Me.txtHo_ten, "txtHo_ten")
        Me.txtHo_ten.Name = "txtHo_ten"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'grdViewDanhSachPhongThi
        '
        Me.grdViewDanhSachPhongThi.AllowUserToAddRows = False
        Me.grdViewDanhSachPhongThi.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewDanhSachPhongThi, "grdViewDanhSachPhongThi")
        Me.grdViewDanhSachPhongThi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDanhSachPhongThi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.Dot_thi, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn7, Me.So_sv, Me.So_sv_thi, Me.Ten_giam_thi1, Me.Ten_giam_thi2, Me.Ten_giam_thi3, Me.Ten_giam_thi4, Me.DataGridViewTextBoxColumn9})
        Me.grdViewDanhSachPhongThi.Name = "grdViewDanhSachPhongThi"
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
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Ky_hieu"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn1.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Ten_mon"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn2.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'Dot_thi
        '
        Me.Dot_thi.DataPropertyName = "Dot_thi"
        Me.Dot_thi.Frozen = True
        resources.ApplyResources(Me.Dot_thi, "Dot_thi")
        Me.Dot_thi.Name = "Dot_thi"
        Me.Dot_thi.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "Lan_thi"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "Ngay_thi"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.NullValue = Nothing
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Ten_ca"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "Gio_thi"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "Ten_phong"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'So_sv
        '
        Me.So_sv.DataPropertyName = "So_sv"
        resources.ApplyResources(Me.So_sv, "So_sv")
        Me.So_sv.Name = "So_sv"
        '
        'So_sv_thi
        '
        Me.So_sv_thi.DataPropertyName = "So_sv_thi"
        resources.ApplyResources(Me.So_sv_thi, "So_sv_thi")
        Me.So_sv_thi.Name = "So_sv_thi"
        '
        'Ten_giam_thi1
        '
        Me.Ten_giam_thi1.DataPropertyName = "Ten_giam_thi1"
        resources.ApplyResources(Me.Ten_giam_thi1, "Ten_giam_thi1")
        Me.Ten_giam_thi1.Name = "Ten_giam_thi1"
        '
        'Ten_giam_thi2
        '
        Me.Ten_giam_thi2.DataPropertyName = "Ten_giam_thi2"
        resources.ApplyResources(Me.Ten_giam_thi2, "Ten_giam_thi2")
        Me.Ten_giam_thi2.Name = "Ten_giam_thi2"
        '
        'Ten_giam_thi3
        '
        Me.Ten_giam_thi3.DataPropertyName = "Ten_giam_thi3"
        resources.ApplyResources(Me.Ten_giam_thi3, "Ten_giam_thi3")
        Me.Ten_giam_thi3.Name = "Ten_giam_thi3"
        '
        'Ten_giam_thi4
        '
        Me.Ten_giam_thi4.DataPropertyName = "Ten_giam_thi4"
        resources.ApplyResources(Me.Ten_giam_thi4, "Ten_giam_thi4")
        Me.Ten_giam_thi4.Name = "Ten_giam_thi4"
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "Ghi_chu_thi"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        '
        'chkAllPhong
        '
        resources.ApplyResources(Me.chkAllPhong, "chkAllPhong")
        Me.chkAllPhong.BackColor = System.Drawing.Color.Transparent
        Me.chkAllPhong.Name = "chkAllPhong"
        Me.chkAllPhong.UseVisualStyleBackColor = False
        '
        'lblSo_phong
        '
        resources.ApplyResources(Me.lblSo_phong, "lblSo_phong")
        Me.lblSo_phong.BackColor = System.Drawing.Color.Transparent
        Me.lblSo_phong.ForeColor = System.Drawing.Color.Maroon
        Me.lblSo_phong.Name = "lblSo_phong"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Name = "Label5"
        '
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbHoc_ky, "cmbHoc_ky")
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbNam_hoc, "cmbNam_hoc")
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'cmbLan_thi
        '
        Me.cmbLan_thi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbLan_thi, "cmbLan_thi")
        Me.cmbLan_thi.Name = "cmbLan_thi"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'cmbCa
        '
        Me.cmbCa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCa.Items.AddRange(New Object() {resources.GetString("cmbCa.Items"), resources.GetString("cmbCa.Items1"), resources.GetString("cmbCa.Items2")})
        resources.ApplyResources(Me.cmbCa, "cmbCa")
        Me.cmbCa.Name = "cmbCa"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'dtpNgay_thi
        '
        Me.dtpNgay_thi.Checked = False
        resources.ApplyResources(Me.dtpNgay_thi, "dtpNgay_thi")
        Me.dtpNgay_thi.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpNgay_thi.Name = "dtpNgay_thi"
        Me.dtpNgay_thi.ShowCheckBox = True
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'txtTen_mon
        '
        resources.ApplyResources(Me.txtTen_mon, "txtTen_mon")
        Me.txtTen_mon.Name = "txtTen_mon"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'chkInLuon
        '
        resources.ApplyResources(Me.chkInLuon, "chkInLuon")
        Me.chkInLuon.BackColor = System.Drawing.Color.Transparent
        Me.chkInLuon.Name = "chkInLuon"
        Me.chkInLuon.UseVisualStyleBackColor = False
        '
        'cmbDot_thi
        '
        Me.cmbDot_thi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDot_thi.Items.AddRange(New Object() {resources.GetString("cmbDot_thi.Items"), resources.GetString("cmbDot_thi.Items1"), resources.GetString("cmbDot_thi.Items2"), resources.GetString("cmbDot_thi.Items3"), resources.GetString("cmbDot_thi.Items4"), resources.GetString("cmbDot_thi.Items5"), resources.GetString("cmbDot_thi.Items6"), resources.GetString("cmbDot_thi.Items7"), resources.GetString("cmbDot_thi.Items8"), resources.GetString("cmbDot_thi.Items9"), resources.GetString("cmbDot_thi.Items10"), resources.GetString("cmbDot_thi.Items11"), resources.GetString("cmbDot_thi.Items12"), resources.GetString("cmbDot_thi.Items13"), resources.GetString("cmbDot_thi.Items14"), resources.GetString("cmbDot_thi.Items15"), resources.GetString("cmbDot_thi.Items16"), resources.GetString("cmbDot_thi.Items17"), resources.GetString("cmbDot_thi.Items18"), resources.GetString("cmbDot_thi.Items19"), resources.GetString("cmbDot_thi.Items20"), resources.GetString("cmbDot_thi.Items21"), resources.GetString("cmbDot_thi.Items22"), resources.GetString("cmbDot_thi.Items23"), resources.GetString("cmbDot_thi.Items24"), resources.GetString("cmbDot_thi.Items25"), resources.GetString("cmbDot_thi.Items26"), resources.GetString("cmbDot_thi.Items27"), resources.GetString("cmbDot_thi.Items28"), resources.GetString("cmbDot_thi.Items29"), resources.GetString("cmbDot_thi.Items30"), resources.GetString("cmbDot_thi.Items31"), resources.GetString("cmbDot_thi.Items32"), resources.GetString("cmbDot_thi.Items33"), resources.GetString("cmbDot_thi.Items34"), resources.GetString("cmbDot_thi.Items35"), resources.GetString("cmbDot_thi.Items36"), resources.GetString("cmbDot_thi.Items37"), resources.GetString("cmbDot_thi.Items38"), resources.GetString("cmbDot_thi.Items39"), resources.GetString("cmbDot_thi.Items40"), resources.GetString("cmbDot_thi.Items41"), resources.GetString("cmbDot_thi.Items42"), resources.GetString("cmbDot_thi.Items43"), resources.GetString("cmbDot_thi.Items44"), resources.GetString("cmbDot_thi.Items45"), resources.GetString("cmbDot_thi.Items46"), resources.GetString("cmbDot_thi.Items47"), resources.GetString("cmbDot_thi.Items48"), resources.GetString("cmbDot_thi.Items49"), resources.GetString("cmbDot_thi.Items50"), resources.GetString("cmbDot_thi.Items51"), resources.GetString("cmbDot_thi.Items52"), resources.GetString("cmbDot_thi.Items53"), resources.GetString("cmbDot_thi.Items54"), resources.GetString("cmbDot_thi.Items55"), resources.GetString("cmbDot_thi.Items56"), resources.GetString("cmbDot_thi.Items57"), resources.GetString("cmbDot_thi.Items58"), resources.GetString("cmbDot_thi.Items59"), resources.GetString("cmbDot_thi.Items60"), resources.GetString("cmbDot_thi.Items61"), resources.GetString("cmbDot_thi.Items62"), resources.GetString("cmbDot_thi.Items63"), resources.GetString("cmbDot_thi.Items64"), resources.GetString("cmbDot_thi.Items65"), resources.GetString("cmbDot_thi.Items66"), resources.GetString("cmbDot_thi.Items67"), resources.GetString("cmbDot_thi.Items68"), resources.GetString("cmbDot_thi.Items69"), resources.GetString("cmbDot_thi.Items70"), resources.GetString("cmbDot_thi.Items71"), resources.GetString("cmbDot_thi.Items72"), resources.GetString("cmbDot_thi.Items73"), resources.GetString("cmbDot_thi.Items74"), resources.GetString("cmbDot_thi.Items75"), resources.GetString("cmbDot_thi.Items76"), resources.GetString("cmbDot_thi.Items77"), resources.GetString("cmbDot_thi.Items78"), resources.GetString("cmbDot_thi.Items79")})
        resources.ApplyResources(Me.cmbDot_thi, "cmbDot_thi")
        Me.cmbDot_thi.Name = "cmbDot_thi"
        '
        'lblDot_thi
        '
        Me.lblDot_thi.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblDot_thi, "lblDot_thi")
        Me.lblDot_thi.Name = "lblDot_thi"
        '
        'dtpTu_ngay
        '
        Me.dtpTu_ngay.Checked = False
        resources.ApplyResources(Me.dtpTu_ngay, "dtpTu_ngay")
        Me.dtpTu_ngay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTu_ngay.Name = "dtpTu_ngay"
        Me.dtpTu_ngay.ShowCheckBox = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'dtpDen_ngay
        '
        Me.dtpDen_ngay.Checked = False
        resources.ApplyResources(Me.dtpDen_ngay, "dtpDen_ngay")
        Me.dtpDen_ngay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDen_ngay.Name = "dtpDen_ngay"
        Me.dtpDen_ngay.ShowCheckBox = True
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'btnLapSBD
        '
        resources.ApplyResources(Me.btnLapSBD, "btnLapSBD")
        Me.btnLapSBD.BackColor = System.Drawing.Color.Transparent
        Me.btnLapSBD.ForeColor = System.Drawing.Color.Black
        Me.btnLapSBD.Image = My.Resources.Resources.ChuyenLop
        Me.btnLapSBD.Name = "btnLapSBD"
        Me.btnLapSBD.UseVisualStyleBackColor = False
        '
        'btnLuuSBD
        '
        resources.ApplyResources(Me.btnLuuSBD, "btnLuuSBD")
        Me.btnLuuSBD.BackColor = System.Drawing.Color.Transparent
        Me.btnLuuSBD.ForeColor = System.Drawing.Color.Black
        Me.btnLuuSBD.Image = My.Resources.Resources.Save
        Me.btnLuuSBD.Name = "btnLuuSBD"
        Me.btnLuuSBD.UseVisualStyleBackColor = False
        '
        'btnDelete_sinh_vien
        '
        resources.ApplyResources(Me.btnDelete_sinh_vien, "btnDelete_sinh_vien")
        Me.btnDelete_sinh_vien.BackColor = System.Drawing.Color.Transparent
        Me.btnDelete_sinh_vien.ForeColor = System.Drawing.Color.Black
        Me.btnDelete_sinh_vien.Image = My.Resources.Resources.Delete
        Me.btnDelete_sinh_vien.Name = "btnDelete_sinh_vien"
        Me.btnDelete_sinh_vien.UseVisualStyleBackColor = False
        '
        'btnAdd_sinh_vien
        '
        resources.ApplyResources(Me.btnAdd_sinh_vien, "btnAdd_sinh_vien")
        Me.btnAdd_sinh_vien.BackColor = System.Drawing.Color.Transparent
        Me.btnAdd_sinh_vien.ForeColor = System.Drawing.Color.Black
        Me.btnAdd_sinh_vien.Image = My.Resources.Resources.Add
        Me.btnAdd_sinh_vien.Name = "btnAdd_sinh_vien"
        Me.btnAdd_sinh_vien.UseVisualStyleBackColor = False
        '
        'chkMon_chung
        '
        resources.ApplyResources(Me.chkMon_chung, "chkMon_chung")
        Me.chkMon_chung.BackColor = System.Drawing.Color.Transparent
        Me.chkMon_chung.Name = "chkMon_chung"
        Me.chkMon_chung.UseVisualStyleBackColor = False
        '
        'cmbHienThiSV
        '
        resources.ApplyResources(Me.cmbHienThiSV, "cmbHienThiSV")
        Me.cmbHienThiSV.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHienThiSV.Items.AddRange(New Object() {resources.GetString("cmbHienThiSV.Items"), resources.GetString("cmbHienThiSV.Items1"), resources.GetString("cmbHienThiSV.Items2")})
        Me.cmbHienThiSV.Name = "cmbHienThiSV"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Name = "Label13"
        '
        'HeKhoaKhoaLop1
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'cmdTongHopTheoGiamThi
        '
        Me.cmdTongHopTheoGiamThi.Image = My.Resources.Resources.Print
        Me.cmdTongHopTheoGiamThi.Name = "cmdTongHopTheoGiamThi"
        resources.ApplyResources(Me.cmdTongHopTheoGiamThi, "cmdTongHopTheoGiamThi")
        '
        'frmToChucThiList
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cmbHienThiSV)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.chkMon_chung)
        Me.Controls.Add(Me.dtpDen_ngay)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.dtpTu_ngay)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbDot_thi)
        Me.Controls.Add(Me.lblDot_thi)
        Me.Controls.Add(Me.chkInLuon)
        Me.Controls.Add(Me.txtTen_mon)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.btnLapSBD)
        Me.Controls.Add(Me.btnLuuSBD)
        Me.Controls.Add(Me.btnDelete_sinh_vien)
        Me.Controls.Add(Me.btnAdd_sinh_vien)
        Me.Controls.Add(Me.cmbCa)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.dtpNgay_thi)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.cmbLan_thi)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblSo_phong)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.chkAllPhong)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.grdViewDanhSachPhongThi)
        Me.Controls.Add(Me.txtHo_ten)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbOrder)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtMa_sv)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkAllSV)
        Me.Controls.Add(Me.grdViewDanhSachSinhVien)
        Me.Controls.Add(Me.lblSo_sv)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.Name = "frmToChucThiList"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdViewDanhSachSinhVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewDanhSachPhongThi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

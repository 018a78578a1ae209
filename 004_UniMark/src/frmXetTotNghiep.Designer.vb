Partial Class frmXetTotNghiep
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmXetTotNghiep))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdSeach = New System.Windows.Forms.ToolStripButton()
        Me.cmdXet_tot_nghiep = New System.Windows.Forms.ToolStripButton()
        Me.cmdXulyKetQua = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdXetVot = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdChuyenChuaTotNghiep = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdThamTraVanBang = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdRa_truong = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdChua_Ra_truong = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdDanhSachDangKyXetTN = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdMoKhoaDuLieu = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdLock = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdUnLock = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdUnLocked_HP_All = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdLockDiemAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmbCapNhatThongTinVB = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdPrintDSTN_Mau1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintDSTN_Mau2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintDSChuaTN_Mau25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintDSChuaTN_Mau25_43 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPtrintKhenthuongTotNghiep = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintDSTN_Mau3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintDSTN_Mau4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintDSTN_Mau5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintDSTN_Mau6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintDSTongHopTotNghiep = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdPrint_bang_diem_TN = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintBangDiemToanKhoa = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintBangDiemToanKhoa2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintBangDiemToanKhoaMau2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintGiayChungNhanTN = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmbPrintGiayXacNhanBangDiem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintGiayChungNhanTNMau2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_bang_diem_Chua_TN = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintGiayChungNhanCTDT = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintPhulucVanbang = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintPhulucVanbangMau2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintPhulucVanbangMau3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabTotNghiep = New System.Windows.Forms.TabPage()
        Me.grdViewTotNghiep = New System.Windows.Forms.DataGridView()
        Me.chkAllTN = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.labSo_sv = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabChuaTotNghiep = New System.Windows.Forms.TabPage()
        Me.chkAllChuaTN = New System.Windows.Forms.CheckBox()
        Me.grdViewChuaTotNghiep = New System.Windows.Forms.DataGridView()
        Me.Chon1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Ma_sv1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_sinh1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Gioi_tinh1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chuyen_nganh1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_lop1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TBCHT_Tot_nghiep = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TBCHT_Tot_nghiep101 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Xep_loai_tot_nghiep = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tong_so_tin_chi_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ly_do = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblSV_CTN = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabCapPhatVanBang = New System.Windows.Forms.TabPage()
        Me.btnUpdate_Quoc_tich = New System.Windows.Forms.Button()
        Me.cmbID_quoc_tich = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.btnUpdate_Ngay_nhap_hoc = New System.Windows.Forms.Button()
        Me.dtpNgay_nhap_hoc = New System.Windows.Forms.DateTimePicker()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.dtpNgay_vao_so = New System.Windows.Forms.DateTimePicker()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtSo_ky_tu_vao_so = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtDau_so_vao_so = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtDuoi_so_vao_so = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtTu_so_vao_so = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.btnLap_so_vao_so = New System.Windows.Forms.Button()
        Me.txtSo_ky_tu = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtDau_so_bang = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDuoi_so_bang = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.chkAllCapVB = New System.Windows.Forms.CheckBox()
        Me.grdViewTotNghiepCapPhat = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.imgLock1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dan_toc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Quoc_tich = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_nhap_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Noi_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TBCHT_Tot_nghiep10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_hieu_bang = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_quyet_dinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_quyet_dinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_vao_so = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_cap_bang = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreateUserName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreateDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtSo_quyet_dinh = New System.Windows.Forms.TextBox()
        Me.lblSo_sv_cap_phat = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnLap_so_vb = New System.Windows.Forms.Button()
        Me.txtDen_so = New System.Windows.Forms.TextBox()
        Me.txtTu_so = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dtpNgay_quyet_dinh = New System.Windows.Forms.DateTimePicker()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabInVanBang = New System.Windows.Forms.TabPage()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.cmbMauPhoi = New System.Windows.Forms.ComboBox()
        Me.labSo_sv_in_bang = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtNoi_ky_en = New System.Windows.Forms.TextBox()
        Me.btnInMauBang = New System.Windows.Forms.Button()
        Me.btXemMauBang = New System.Windows.Forms.Button()
        Me.chkCheckInBang = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtNguoi_ky = New System.Windows.Forms.TextBox()
        Me.dtpNgay_ky = New System.Windows.Forms.DateTimePicker()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtNoi_ky = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtHinh_thuc_dt = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtTen_truong = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtHieu_truong = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtHinh_thuc_dt_en = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtTen_truong_en = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtHieu_truong_en = New System.Windows.Forms.TextBox()
        Me.grdViewTotNghiepInBang = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.So_hieu_bang1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_hieu_bang_ban_sao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_vao_so_ban_sao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nam_tot_nghiep = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten_en = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_sinh_en = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Phai_en = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_nganh_en = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Xep_loai_tot_nghiep_en = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabTraGiayToTN = New System.Windows.Forms.TabPage()
        Me.btnTraGiayTo = New System.Windows.Forms.Button()
        Me.dtpBan_sao_BTN_ngay_tra = New System.Windows.Forms.DateTimePicker()
        Me.chkBanSaoBTN = New System.Windows.Forms.CheckBox()
        Me.dtpBang_TN_ngay_tra = New System.Windows.Forms.DateTimePicker()
        Me.chkBangTN = New System.Windows.Forms.CheckBox()
        Me.dtpBang_diem_TN_ngay_tra = New System.Windows.Forms.DateTimePicker()
        Me.chkBangDiem = New System.Windows.Forms.CheckBox()
        Me.chkTraGiayTo = New System.Windows.Forms.CheckBox()
        Me.grdViewTraGiayTo = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Bang_diem_TN1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Bang_diem_TN_ngay_tra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Bang_TN = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Bang_TN_ngay_tra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ban_sao_BTN = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Ban_sao_BTN_ngay_tra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkPrint = New System.Windows.Forms.CheckBox()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbLan_thu = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtMa_ho_ten = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.cmbOrder = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.chkExportPDF = New System.Windows.Forms.CheckBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.cmbID_tinh_dau_thau = New System.Windows.Forms.ComboBox()
        Me.lblID_tinh_dau_thau = New System.Windows.Forms.Label()
        Me.HeKhoaKhoaLop1 = New UniMark.HeKhoaKhoaLop()
        Me.HeKhoaKhoaNganh21 = New UniMark.HeKhoaKhoaNganh2()
        Me.ToolStrip.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabTotNghiep.SuspendLayout()
        CType(Me.grdViewTotNghiep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabChuaTotNghiep.SuspendLayout()
        CType(Me.grdViewChuaTotNghiep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabCapPhatVanBang.SuspendLayout()
        CType(Me.grdViewTotNghiepCapPhat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabInVanBang.SuspendLayout()
        CType(Me.grdViewTotNghiepInBang, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabTraGiayToTN.SuspendLayout()
        CType(Me.grdViewTraGiayTo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSeach, Me.cmdXet_tot_nghiep, Me.cmdXulyKetQua, Me.cmdMoKhoaDuLieu, Me.cmbCapNhatThongTinVB, Me.cmdPrint1, Me.cmdPrint2, Me.cmdExcel, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSeach
        '
        Me.cmdSeach.Image = My.Resources.Resources.search_pointer
        resources.ApplyResources(Me.cmdSeach, "cmdSeach")
        Me.cmdSeach.Name = "cmdSeach"
        '
        'cmdXet_tot_nghiep
        '
        Me.cmdXet_tot_nghiep.Image = My.Resources.Resources.Import
        resources.ApplyResources(Me.cmdXet_tot_nghiep, "cmdXet_tot_nghiep")
        Me.cmdXet_tot_nghiep.Name = "cmdXet_tot_nghiep"
        '
        'cmdXulyKetQua
        '
        Me.cmdXulyKetQua.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdDelete, Me.cmdXetVot, Me.cmdChuyenChuaTotNghiep, Me.cmdThamTraVanBang, Me.cmdRa_truong, Me.cmdChua_Ra_truong, Me.cmdDanhSachDangKyXetTN})
        Me.cmdXulyKetQua.Image = My.Resources.Resources.DoiChieuDuLieu
        resources.ApplyResources(Me.cmdXulyKetQua, "cmdXulyKetQua")
        Me.cmdXulyKetQua.Name = "cmdXulyKetQua"
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = My.Resources.Resources.Delete
        Me.cmdDelete.Name = "cmdDelete"
        resources.ApplyResources(Me.cmdDelete, "cmdDelete")
        '
        'cmdXetVot
        '
        Me.cmdXetVot.Image = My.Resources.Resources.ChuyenLop
        Me.cmdXetVot.Name = "cmdXetVot"
        resources.ApplyResources(Me.cmdXetVot, "cmdXetVot")
        '
        'cmdChuyenChuaTotNghiep
        '
        Me.cmdChuyenChuaTotNghiep.Image = My.Resources.Resources.NhapTruong
        Me.cmdChuyenChuaTotNghiep.Name = "cmdChuyenChuaTotNghiep"
        resources.ApplyResources(Me.cmdChuyenChuaTotNghiep, "cmdChuyenChuaTotNghiep")
        '
        'cmdThamTraVanBang
        '
        Me.cmdThamTraVanBang.Image = My.Resources.Resources.CauHinh
        Me.cmdThamTraVanBang.Name = "cmdThamTraVanBang"
        resources.ApplyResources(Me.cmdThamTraVanBang, "cmdThamTraVanBang")
        '
        'cmdRa_truong
        '
        Me.cmdRa_truong.Image = My.Resources.Resources.RangBuocMonHoc
        Me.cmdRa_truong.Name = "cmdRa_truong"
        resources.ApplyResources(Me.cmdRa_truong, "cmdRa_truong")
        '
        'cmdChua_Ra_truong
        '
        Me.cmdChua_Ra_truong.Image = My.Resources.Resources.Close
        Me.cmdChua_Ra_truong.Name = "cmdChua_Ra_truong"
        resources.ApplyResources(Me.cmdChua_Ra_truong, "cmdChua_Ra_truong")
        '
        'cmdDanhSachDangKyXetTN
        '
        Me.cmdDanhSachDangKyXetTN.Image = My.Resources.Resources.Add
        Me.cmdDanhSachDangKyXetTN.Name = "cmdDanhSachDangKyXetTN"
        resources.ApplyResources(Me.cmdDanhSachDangKyXetTN, "cmdDanhSachDangKyXetTN")
        '
        'cmdMoKhoaDuLieu
        '
        Me.cmdMoKhoaDuLieu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdLock, Me.cmdUnLock, Me.cmdUnLocked_HP_All, Me.cmdLockDiemAll})
        Me.cmdMoKhoaDuLieu.Image = My.Resources.Resources.KhoaDuLieu
        resources.ApplyResources(Me.cmdMoKhoaDuLieu, "cmdMoKhoaDuLieu")
        Me.cmdMoKhoaDuLieu.Name = "cmdMoKhoaDuLieu"
        '
        'cmdLock
        '
        Me.cmdLock.Image = My.Resources.Resources.KhoaDuLieu
        Me.cmdLock.Name = "cmdLock"
        resources.ApplyResources(Me.cmdLock, "cmdLock")
        '
        'cmdUnLock
        '
        Me.cmdUnLock.Image = My.Resources.Resources.MoKhoaDuLieu
        Me.cmdUnLock.Name = "cmdUnLock"
        resources.ApplyResources(Me.cmdUnLock, "cmdUnLock")
        '
        'cmdUnLocked_HP_All
        '
        Me.cmdUnLocked_HP_All.Image = My.Resources.Resources.MoKhoaDuLieu
        Me.cmdUnLocked_HP_All.Name = "cmdUnLocked_HP_All"
        resources.ApplyResources(Me.cmdUnLocked_HP_All, "cmdUnLocked_HP_All")
        '
        'cmdLockDiemAll
        '
        Me.cmdLockDiemAll.Image = My.Resources.Resources.Locked
        Me.cmdLockDiemAll.Name = "cmdLockDiemAll"
        resources.ApplyResources(Me.cmdLockDiemAll, "cmdLockDiemAll")
        '
        'cmbCapNhatThongTinVB
        '
        Me.cmbCapNhatThongTinVB.Image = My.Resources.Resources.Save
        resources.ApplyResources(Me.cmbCapNhatThongTinVB, "cmbCapNhatThongTinVB")
        Me.cmbCapNhatThongTinVB.Name = "cmbCapNhatThongTinVB"
        '
        'cmdPrint1
        '
        Me.cmdPrint1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrintDSTN_Mau1, Me.cmdPrintDSTN_Mau2, Me.cmdPrintDSChuaTN_Mau25, Me.cmdPrintDSChuaTN_Mau25_43, Me.cmdPtrintKhenthuongTotNghiep, Me.cmdPrintDSTN_Mau3, Me.cmdPrintDSTN_Mau4, Me.cmdPrintDSTN_Mau5, Me.cmdPrintDSTN_Mau6, Me.cmdPrintDSTongHopTotNghiep})
        Me.cmdPrint1.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint1, "cmdPrint1")
        Me.cmdPrint1.Name = "cmdPrint1"
        '
        'cmdPrintDSTN_Mau1
        '
        Me.cmdPrintDSTN_Mau1.Image = My.Resources.Resources.Print
        Me.cmdPrintDSTN_Mau1.Name = "cmdPrintDSTN_Mau1"
        resources.ApplyResources(Me.cmdPrintDSTN_Mau1, "cmdPrintDSTN_Mau1")
        '
        'cmdPrintDSTN_Mau2
        '
        Me.cmdPrintDSTN_Mau2.Image = My.Resources.Resources.Print
        Me.cmdPrintDSTN_Mau2.Name = "cmdPrintDSTN_Mau2"
        resources.ApplyResources(Me.cmdPrintDSTN_Mau2, "cmdPrintDSTN_Mau2")
        '
        'cmdPrintDSChuaTN_Mau25
        '
        Me.cmdPrintDSChuaTN_Mau25.Image = My.Resources.Resources.Print
        Me.cmdPrintDSChuaTN_Mau25.Name = "cmdPrintDSChuaTN_Mau25"
        resources.ApplyResources(Me.cmdPrintDSChuaTN_Mau25, "cmdPrintDSChuaTN_Mau25")
        '
        'cmdPrintDSChuaTN_Mau25_43
        '
        Me.cmdPrintDSChuaTN_Mau25_43.Image = My.Resources.Resources.Print
        Me.cmdPrintDSChuaTN_Mau25_43.Name = "cmdPrintDSChuaTN_Mau25_43"
        resources.ApplyResources(Me.cmdPrintDSChuaTN_Mau25_43, "cmdPrintDSChuaTN_Mau25_43")
        '
        'cmdPtrintKhenthuongTotNghiep
        '
        Me.cmdPtrintKhenthuongTotNghiep.Image = My.Resources.Resources.Print
        Me.cmdPtrintKhenthuongTotNghiep.Name = "cmdPtrintKhenthuongTotNghiep"
        resources.ApplyResources(Me.cmdPtrintKhenthuongTotNghiep, "cmdPtrintKhenthuongTotNghiep")
        '
        'cmdPrintDSTN_Mau3
        '
        Me.cmdPrintDSTN_Mau3.Image = My.Resources.Resources.Print
        Me.cmdPrintDSTN_Mau3.Name = "cmdPrintDSTN_Mau3"
        resources.ApplyResources(Me.cmdPrintDSTN_Mau3, "cmdPrintDSTN_Mau3")
        '
        'cmdPrintDSTN_Mau4
        '
        Me.cmdPrintDSTN_Mau4.Image = My.Resources.Resources.Print
        Me.cmdPrintDSTN_Mau4.Name = "cmdPrintDSTN_Mau4"
        resources.ApplyResources(Me.cmdPrintDSTN_Mau4, "cmdPrintDSTN_Mau4")
        '
        'cmdPrintDSTN_Mau5
        '
        Me.cmdPrintDSTN_Mau5.Image = My.Resources.Resources.Print
        Me.cmdPrintDSTN_Mau5.Name = "cmdPrintDSTN_Mau5"
        resources.ApplyResources(Me.cmdPrintDSTN_Mau5, "cmdPrintDSTN_Mau5")
        '
        'cmdPrintDSTN_Mau6
        '
        Me.cmdPrintDSTN_Mau6.Image = My.Resources.Resources.Print
        Me.cmdPrintDSTN_Mau6.Name = "cmdPrintDSTN_Mau6"
        resources.ApplyResources(Me.cmdPrintDSTN_Mau6, "cmdPrintDSTN_Mau6")
        '
        'cmdPrintDSTongHopTotNghiep
        '
        Me.cmdPrintDSTongHopTotNghiep.Image = My.Resources.Resources.Print
        Me.cmdPrintDSTongHopTotNghiep.Name = "cmdPrintDSTongHopTotNghiep"
        resources.ApplyResources(Me.cmdPrintDSTongHopTotNghiep, "cmdPrintDSTongHopTotNghiep")
        '
        'cmdPrint2
        '
        Me.cmdPrint2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrint_bang_diem_TN, Me.cmdPrintBangDiemToanKhoa, Me.cmdPrintBangDiemToanKhoa2, Me.cmdPrintBangDiemToanKhoaMau2, Me.cmdPrintGiayChungNhanTN, Me.cmbPrintGiayXacNhanBangDiem10, Me.cmdPrintGiayChungNhanTNMau2, Me.cmdPrint_bang_diem_Chua_TN, Me.cmdPrintGiayChungNhanCTDT, Me.cmdPrintPhulucVanbang, Me.cmdPrintPhulucVanbangMau2, Me.cmdPrintPhulucVanbangMau3})
        Me.cmdPrint2.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint2, "cmdPrint2")
        Me.cmdPrint2.Name = "cmdPrint2"
        '
        'cmdPrint_bang_diem_TN
        '
        Me.cmdPrint_bang_diem_TN.Image = My.Resources.Resources.Print
        Me.cmdPrint_bang_diem_TN.Name = "cmdPrint_bang_diem_TN"
        resources.ApplyResources(Me.cmdPrint_bang_diem_TN, "cmdPrint_bang_diem_TN")
        '
        'cmdPrintBangDiemToanKhoa
        '
        Me.cmdPrintBangDiemToanKhoa.Image = My.Resources.Resources.Print
        Me.cmdPrintBangDiemToanKhoa.Name = "cmdPrintBangDiemToanKhoa"
        resources.ApplyResources(Me.cmdPrintBangDiemToanKhoa, "cmdPrintBangDiemToanKhoa")
        '
        'cmdPrintBangDiemToanKhoa2
        '
        Me.cmdPrintBangDiemToanKhoa2.Image = My.Resources.Resources.Print
        Me.cmdPrintBangDiemToanKhoa2.Name = "cmdPrintBangDiemToanKhoa2"
        resources.ApplyResources(Me.cmdPrintBangDiemToanKhoa2, "cmdPrintBangDiemToanKhoa2")
        '
        'cmdPrintBangDiemToanKhoaMau2
        '
        Me.cmdPrintBangDiemToanKhoaMau2.Image = My.Resources.Resources.Print
        Me.cmdPrintBangDiemToanKhoaMau2.Name = "cmdPrintBangDiemToanKhoaMau2"
        resources.ApplyResources(Me.cmdPrintBangDiemToanKhoaMau2, "cmdPrintBangDiemToanKhoaMau2")
        '
        'cmdPrintGiayChungNhanTN
        '
        resources.ApplyResources(Me.cmdPrintGiayChungNhanTN, "cmdPrintGiayChungNhanTN")
        Me.cmdPrintGiayChungNhanTN.Name = "cmdPrintGiayChungNhanTN"
        '
        'cmbPrintGiayXacNhanBangDiem10
        '
        Me.cmbPrintGiayXacNhanBangDiem10.Image = My.Resources.Resources.Print
        Me.cmbPrintGiayXacNhanBangDiem10.Name = "cmbPrintGiayXacNhanBangDiem10"
        resources.ApplyResources(Me.cmbPrintGiayXacNhanBangDiem10, "cmbPrintGiayXacNhanBangDiem10")
        '
        'cmdPrintGiayChungNhanTNMau2
        '
        Me.cmdPrintGiayChungNhanTNMau2.Image = My.Resources.Resources.Print
        Me.cmdPrintGiayChungNhanTNMau2.Name = "cmdPrintGiayChungNhanTNMau2"
        resources.ApplyResources(Me.cmdPrintGiayChungNhanTNMau2, "cmdPrintGiayChungNhanTNMau2")
        '
        'cmdPrint_bang_diem_Chua_TN
        '
        Me.cmdPrint_bang_diem_Chua_TN.Image = My.Resources.Resources.Print
        Me.cmdPrint_bang_diem_Chua_TN.Name = "cmdPrint_bang_diem_Chua_TN"
        resources.ApplyResources(Me.cmdPrint_bang_diem_Chua_TN, "cmdPrint_bang_diem_Chua_TN")
        '
        'cmdPrintGiayChungNhanCTDT
        '
        Me.cmdPrintGiayChungNhanCTDT.Image = My.Resources.Resources.Print
        Me.cmdPrintGiayChungNhanCTDT.Name = "cmdPrintGiayChungNhanCTDT"
        resources.ApplyResources(Me.cmdPrintGiayChungNhanCTDT, "cmdPrintGiayChungNhanCTDT")
        '
        'cmdPrintPhulucVanbang
        '
        Me.cmdPrintPhulucVanbang.Image = My.Resources.Resources.Print
        Me.cmdPrintPhulucVanbang.Name = "cmdPrintPhulucVanbang"
        resources.ApplyResources(Me.cmdPrintPhulucVanbang, "cmdPrintPhulucVanbang")
        '
        'cmdPrintPhulucVanbangMau2
        '
        Me.cmdPrintPhulucVanbangMau2.Image = My.Resources.Resources.Print
        Me.cmdPrintPhulucVanbangMau2.Name = "cmdPrintPhulucVanbangMau2"
        resources.ApplyResources(Me.cmdPrintPhulucVanbangMau2, "cmdPrintPhulucVanbangMau2")
        '
        'cmdPrintPhulucVanbangMau3
        '
        Me.cmdPrintPhulucVanbangMau3.Image = My.Resources.Resources.Print
        Me.cmdPrintPhulucVanbangMau3.Name = "cmdPrintPhulucVanbangMau3"
        resources.ApplyResources(Me.cmdPrintPhulucVanbangMau3, "cmdPrintPhulucVanbangMau3")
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
        'TabControl1
        '
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.TabTotNghiep)
        Me.TabControl1.Controls.Add(Me.TabChuaTotNghiep)
        Me.TabControl1.Controls.Add(Me.TabCapPhatVanBang)
        Me.TabControl1.Controls.Add(Me.TabInVanBang)
        Me.TabControl1.Controls.Add(Me.TabTraGiayToTN)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabTotNghiep
        '
        Me.TabTotNghiep.Controls.Add(Me.grdViewTotNghiep)
        Me.TabTotNghiep.Controls.Add(Me.chkAllTN)
        Me.TabTotNghiep.Controls.Add(Me.Label10)
        Me.TabTotNghiep.Controls.Add(Me.ProgressBar)
        Me.TabTotNghiep.Controls.Add(Me.labSo_sv)
        Me.TabTotNghiep.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.TabTotNghiep, "TabTotNghiep")
        Me.TabTotNghiep.Name = "TabTotNghiep"
        Me.TabTotNghiep.UseVisualStyleBackColor = True
        '
        'grdViewTotNghiep
        '
        Me.grdViewTotNghiep.AllowUserToAddRows = False
        Me.grdViewTotNghiep.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewTotNghiep, "grdViewTotNghiep")
        Me.grdViewTotNghiep.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewTotNghiep.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdViewTotNghiep.Name = "grdViewTotNghiep"
        Me.grdViewTotNghiep.RowTemplate.Height = 30
        Me.grdViewTotNghiep.ShowCellErrors = False
        Me.grdViewTotNghiep.ShowCellToolTips = False
        '
        'chkAllTN
        '
        resources.ApplyResources(Me.chkAllTN, "chkAllTN")
        Me.chkAllTN.Name = "chkAllTN"
        Me.chkAllTN.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'ProgressBar
        '
        resources.ApplyResources(Me.ProgressBar, "ProgressBar")
        Me.ProgressBar.Name = "ProgressBar"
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
        'TabChuaTotNghiep
        '
        Me.TabChuaTotNghiep.Controls.Add(Me.chkAllChuaTN)
        Me.TabChuaTotNghiep.Controls.Add(Me.grdViewChuaTotNghiep)
        Me.TabChuaTotNghiep.Controls.Add(Me.lblSV_CTN)
        Me.TabChuaTotNghiep.Controls.Add(Me.Label3)
        resources.ApplyResources(Me.TabChuaTotNghiep, "TabChuaTotNghiep")
        Me.TabChuaTotNghiep.Name = "TabChuaTotNghiep"
        Me.TabChuaTotNghiep.UseVisualStyleBackColor = True
        '
        'chkAllChuaTN
        '
        resources.ApplyResources(Me.chkAllChuaTN, "chkAllChuaTN")
        Me.chkAllChuaTN.Name = "chkAllChuaTN"
        Me.chkAllChuaTN.UseVisualStyleBackColor = True
        '
        'grdViewChuaTotNghiep
        '
        Me.grdViewChuaTotNghiep.AllowUserToAddRows = False
        Me.grdViewChuaTotNghiep.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewChuaTotNghiep, "grdViewChuaTotNghiep")
        Me.grdViewChuaTotNghiep.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewChuaTotNghiep.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewChuaTotNghiep.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdViewChuaTotNghiep.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon1, Me.Ma_sv1, Me.Ho_ten1, Me.Ngay_sinh1, Me.Gioi_tinh1, Me.Chuyen_nganh1, Me.Ten_lop1, Me.TBCHT_Tot_nghiep, Me.TBCHT_Tot_nghiep101, Me.Xep_loai_tot_nghiep, Me.Tong_so_tin_chi_no, Me.Ly_do})
        Me.grdViewChuaTotNghiep.Name = "grdViewChuaTotNghiep"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewChuaTotNghiep.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        '
        'Chon1
        '
        Me.Chon1.DataPropertyName = "Chon"
        Me.Chon1.Frozen = True
        resources.ApplyResources(Me.Chon1, "Chon1")
        Me.Chon1.Name = "Chon1"
        Me.Chon1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Chon1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Ma_sv1
        '
        Me.Ma_sv1.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv1.DefaultCellStyle = DataGridViewCellStyle3
        Me.Ma_sv1.Frozen = True
        resources.ApplyResources(Me.Ma_sv1, "Ma_sv1")
        Me.Ma_sv1.Name = "Ma_sv1"
        Me.Ma_sv1.ReadOnly = True
        '
        'Ho_ten1
        '
        Me.Ho_ten1.DataPropertyName = "Ho_ten"
        Me.Ho_ten1.Frozen = True
        resources.ApplyResources(Me.Ho_ten1, "Ho_ten1")
        Me.Ho_ten1.Name = "Ho_ten1"
        Me.Ho_ten1.ReadOnly = True
        '
        'Ngay_sinh1
        '
        Me.Ngay_sinh1.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Format = "dd/MM/yyyy"
        Me.Ngay_sinh1.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Ngay_sinh1, "Ngay_sinh1")
        Me.Ngay_sinh1.Name = "Ngay_sinh1"
        Me.Ngay_sinh1.ReadOnly = True
        '
        'Gioi_tinh1
        '
        Me.Gioi_tinh1.DataPropertyName = "Gioi_tinh"
        resources.ApplyResources(Me.Gioi_tinh1, "Gioi_tinh1")
        Me.Gioi_tinh1.Name = "Gioi_tinh1"
        Me.Gioi_tinh1.ReadOnly = True
        '
        'Chuyen_nganh1
        '
        Me.Chuyen_nganh1.DataPropertyName = "Chuyen_nganh"
        resources.ApplyResources(Me.Chuyen_nganh1, "Chuyen_nganh1")
        Me.Chuyen_nganh1.Name = "Chuyen_nganh1"
        Me.Chuyen_nganh1.ReadOnly = True
        '
        'Ten_lop1
        '
        Me.Ten_lop1.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ten_lop1.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Ten_lop1, "Ten_lop1")
        Me.Ten_lop1.Name = "Ten_lop1"
        Me.Ten_lop1.ReadOnly = True
        '
        'TBCHT_Tot_nghiep
        '
        Me.TBCHT_Tot_nghiep.DataPropertyName = "TBCHT_Tot_nghiep"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TBCHT_Tot_nghiep.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.TBCHT_Tot_nghiep, "TBCHT_Tot_nghiep")
        Me.TBCHT_Tot_nghiep.Name = "TBCHT_Tot_nghiep"
        Me.TBCHT_Tot_nghiep.ReadOnly = True
        '
        'TBCHT_Tot_nghiep101
        '
        Me.TBCHT_Tot_nghiep101.DataPropertyName = "TBCHT_Tot_nghiep10"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TBCHT_Tot_nghiep101.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.TBCHT_Tot_nghiep101, "TBCHT_Tot_nghiep101")
        Me.TBCHT_Tot_nghiep101.Name = "TBCHT_Tot_nghiep101"
        Me.TBCHT_Tot_nghiep101.ReadOnly = True
        '
        'Xep_loai_tot_nghiep
        '
        Me.Xep_loai_tot_nghiep.DataPropertyName = "Xep_loai_tot_nghiep"
        resources.ApplyResources(Me.Xep_loai_tot_nghiep, "Xep_loai_tot_nghiep")
        Me.Xep_loai_tot_nghiep.Name = "Xep_loai_tot_nghiep"
        Me.Xep_loai_tot_nghiep.ReadOnly = True
        '
        'Tong_so_tin_chi_no
        '
        Me.Tong_so_tin_chi_no.DataPropertyName = "Tong_so_tin_chi_no"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.Format = "N1"
        Me.Tong_so_tin_chi_no.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.Tong_so_tin_chi_no, "Tong_so_tin_chi_no")
        Me.Tong_so_tin_chi_no.Name = "Tong_so_tin_chi_no"
        '
        'Ly_do
        '
        Me.Ly_do.DataPropertyName = "Ly_do"
        resources.ApplyResources(Me.Ly_do, "Ly_do")
        Me.Ly_do.Name = "Ly_do"
        Me.Ly_do.ReadOnly = True
        '
        'lblSV_CTN
        '
        resources.ApplyResources(Me.lblSV_CTN, "lblSV_CTN")
        Me.lblSV_CTN.BackColor = System.Drawing.Color.Transparent
        Me.lblSV_CTN.Name = "lblSV_CTN"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
        '
        'TabCapPhatVanBang
        '
        Me.TabCapPhatVanBang.Controls.Add(Me.btnUpdate_Quoc_tich)
        Me.TabCapPhatVanBang.Controls.Add(Me.cmbID_quoc_tich)
        Me.TabCapPhatVanBang.Controls.Add(Me.Label34)
        Me.TabCapPhatVanBang.Controls.Add(Me.btnUpdate_Ngay_nhap_hoc)
        Me.TabCapPhatVanBang.Controls.Add(Me.dtpNgay_nhap_hoc)
        Me.TabCapPhatVanBang.Controls.Add(Me.Label33)
        Me.TabCapPhatVanBang.Controls.Add(Me.dtpNgay_vao_so)
        Me.TabCapPhatVanBang.Controls.Add(Me.Label27)
        Me.TabCapPhatVanBang.Controls.Add(Me.txtSo_ky_tu_vao_so)
        Me.TabCapPhatVanBang.Controls.Add(Me.Label23)
        Me.TabCapPhatVanBang.Controls.Add(Me.txtDau_so_vao_so)
        Me.TabCapPhatVanBang.Controls.Add(Me.Label24)
        Me.TabCapPhatVanBang.Controls.Add(Me.txtDuoi_so_vao_so)
        Me.TabCapPhatVanBang.Controls.Add(Me.Label25)
        Me.TabCapPhatVanBang.Controls.Add(Me.txtTu_so_vao_so)
        Me.TabCapPhatVanBang.Controls.Add(Me.Label26)
        Me.TabCapPhatVanBang.Controls.Add(Me.btnLap_so_vao_so)
        Me.TabCapPhatVanBang.Controls.Add(Me.txtSo_ky_tu)
        Me.TabCapPhatVanBang.Controls.Add(Me.Label22)
        Me.TabCapPhatVanBang.Controls.Add(Me.txtDau_so_bang)
        Me.TabCapPhatVanBang.Controls.Add(Me.Label6)
        Me.TabCapPhatVanBang.Controls.Add(Me.txtDuoi_so_bang)
        Me.TabCapPhatVanBang.Controls.Add(Me.Label21)
        Me.TabCapPhatVanBang.Controls.Add(Me.chkAllCapVB)
        Me.TabCapPhatVanBang.Controls.Add(Me.grdViewTotNghiepCapPhat)
        Me.TabCapPhatVanBang.Controls.Add(Me.txtSo_quyet_dinh)
        Me.TabCapPhatVanBang.Controls.Add(Me.lblSo_sv_cap_phat)
        Me.TabCapPhatVanBang.Controls.Add(Me.Label9)
        Me.TabCapPhatVanBang.Controls.Add(Me.Label2)
        Me.TabCapPhatVanBang.Controls.Add(Me.btnLap_so_vb)
        Me.TabCapPhatVanBang.Controls.Add(Me.txtDen_so)
        Me.TabCapPhatVanBang.Controls.Add(Me.txtTu_so)
        Me.TabCapPhatVanBang.Controls.Add(Me.Label8)
        Me.TabCapPhatVanBang.Controls.Add(Me.dtpNgay_quyet_dinh)
        Me.TabCapPhatVanBang.Controls.Add(Me.Label13)
        Me.TabCapPhatVanBang.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.TabCapPhatVanBang, "TabCapPhatVanBang")
        Me.TabCapPhatVanBang.Name = "TabCapPhatVanBang"
        Me.TabCapPhatVanBang.UseVisualStyleBackColor = True
        '
        'btnUpdate_Quoc_tich
        '
        resources.ApplyResources(Me.btnUpdate_Quoc_tich, "btnUpdate_Quoc_tich")
        Me.btnUpdate_Quoc_tich.Image = My.Resources.Resources.Save
        Me.btnUpdate_Quoc_tich.Name = "btnUpdate_Quoc_tich"
        Me.btnUpdate_Quoc_tich.UseVisualStyleBackColor = True
        '
        'cmbID_quoc_tich
        '
        Me.cmbID_quoc_tich.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.cmbID_quoc_tich, "cmbID_quoc_tich")
        Me.cmbID_quoc_tich.ForeColor = System.Drawing.Color.Navy
        Me.cmbID_quoc_tich.Name = "cmbID_quoc_tich"
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Name = "Label34"
        '
        'btnUpdate_Ngay_nhap_hoc
        '
        resources.ApplyResources(Me.btnUpdate_Ngay_nhap_hoc, "btnUpdate_Ngay_nhap_hoc")
        Me.btnUpdate_Ngay_nhap_hoc.Image = My.Resources.Resources.Save
        Me.btnUpdate_Ngay_nhap_hoc.Name = "btnUpdate_Ngay_nhap_hoc"
        Me.btnUpdate_Ngay_nhap_hoc.UseVisualStyleBackColor = True
        '
        'dtpNgay_nhap_hoc
        '
        Me.dtpNgay_nhap_hoc.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpNgay_nhap_hoc, "dtpNgay_nhap_hoc")
        Me.dtpNgay_nhap_hoc.Name = "dtpNgay_nhap_hoc"
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'dtpNgay_vao_so
        '
        Me.dtpNgay_vao_so.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpNgay_vao_so, "dtpNgay_vao_so")
        Me.dtpNgay_vao_so.Name = "dtpNgay_vao_so"
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'txtSo_ky_tu_vao_so
        '
        Me.txtSo_ky_tu_vao_so.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtSo_ky_tu_vao_so, "txtSo_ky_tu_vao_so")
        Me.txtSo_ky_tu_vao_so.Name = "txtSo_ky_tu_vao_so"
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'txtDau_so_vao_so
        '
        resources.ApplyResources(Me.txtDau_so_vao_so, "txtDau_so_vao_so")
        Me.txtDau_so_vao_so.Name = "txtDau_so_vao_so"
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'txtDuoi_so_vao_so
        '
        resources.ApplyResources(Me.txtDuoi_so_vao_so, "txtDuoi_so_vao_so")
        Me.txtDuoi_so_vao_so.Name = "txtDuoi_so_vao_so"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'txtTu_so_vao_so
        '
        resources.ApplyResources(Me.txtTu_so_vao_so, "txtTu_so_vao_so")
        Me.txtTu_so_vao_so.Name = "txtTu_so_vao_so"
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'btnLap_so_vao_so
        '
        resources.ApplyResources(Me.btnLap_so_vao_so, "btnLap_so_vao_so")
        Me.btnLap_so_vao_so.Image = My.Resources.Resources.Add
        Me.btnLap_so_vao_so.Name = "btnLap_so_vao_so"
        Me.btnLap_so_vao_so.UseVisualStyleBackColor = True
        '
        'txtSo_ky_tu
        '
        Me.txtSo_ky_tu.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtSo_ky_tu, "txtSo_ky_tu")
        Me.txtSo_ky_tu.Name = "txtSo_ky_tu"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'txtDau_so_bang
        '
        resources.ApplyResources(Me.txtDau_so_bang, "txtDau_so_bang")
        Me.txtDau_so_bang.Name = "txtDau_so_bang"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'txtDuoi_so_bang
        '
        resources.ApplyResources(Me.txtDuoi_so_bang, "txtDuoi_so_bang")
        Me.txtDuoi_so_bang.Name = "txtDuoi_so_bang"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'chkAllCapVB
        '
        resources.ApplyResources(Me.chkAllCapVB, "chkAllCapVB")
        Me.chkAllCapVB.Name = "chkAllCapVB"
        Me.chkAllCapVB.UseVisualStyleBackColor = True
        '
        'grdViewTotNghiepCapPhat
        '
        Me.grdViewTotNghiepCapPhat.AllowUserToAddRows = False
        Me.grdViewTotNghiepCapPhat.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewTotNghiepCapPhat, "grdViewTotNghiepCapPhat")
        Me.grdViewTotNghiepCapPhat.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewTotNghiepCapPhat.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewTotNghiepCapPhat.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.grdViewTotNghiepCapPhat.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.imgLock1, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.Dan_toc, Me.Quoc_tich, Me.Ngay_nhap_hoc, Me.Noi_sinh, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.TBCHT_Tot_nghiep10, Me.DataGridViewTextBoxColumn8, Me.So_hieu_bang, Me.So_quyet_dinh, Me.Ngay_quyet_dinh, Me.So_vao_so, Me.Ngay_cap_bang, Me.CreateUserName, Me.CreateDate})
        Me.grdViewTotNghiepCapPhat.Name = "grdViewTotNghiepCapPhat"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewTotNghiepCapPhat.RowHeadersDefaultCellStyle = DataGridViewCellStyle21
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.DataPropertyName = "Chon"
        Me.DataGridViewCheckBoxColumn1.Frozen = True
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn1, "DataGridViewCheckBoxColumn1")
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'imgLock1
        '
        Me.imgLock1.Frozen = True
        resources.ApplyResources(Me.imgLock1, "imgLock1")
        Me.imgLock1.Name = "imgLock1"
        Me.imgLock1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.imgLock1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn1.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Ho_ten"
        Me.DataGridViewTextBoxColumn2.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.Format = "dd/MM/yyyy"
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "Gioi_tinh"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'Dan_toc
        '
        Me.Dan_toc.DataPropertyName = "Dan_toc"
        resources.ApplyResources(Me.Dan_toc, "Dan_toc")
        Me.Dan_toc.Name = "Dan_toc"
        '
        'Quoc_tich
        '
        Me.Quoc_tich.DataPropertyName = "Quoc_tich"
        resources.ApplyResources(Me.Quoc_tich, "Quoc_tich")
        Me.Quoc_tich.Name = "Quoc_tich"
        '
        'Ngay_nhap_hoc
        '
        Me.Ngay_nhap_hoc.DataPropertyName = "Ngay_nhap_hoc"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.Format = "dd/MM/yyyy"
        Me.Ngay_nhap_hoc.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.Ngay_nhap_hoc, "Ngay_nhap_hoc")
        Me.Ngay_nhap_hoc.Name = "Ngay_nhap_hoc"
        '
        'Noi_sinh
        '
        Me.Noi_sinh.DataPropertyName = "Noi_sinh"
        resources.ApplyResources(Me.Noi_sinh, "Noi_sinh")
        Me.Noi_sinh.Name = "Noi_sinh"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "Chuyen_nganh"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "TBCHT_Tot_nghiep"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'TBCHT_Tot_nghiep10
        '
        Me.TBCHT_Tot_nghiep10.DataPropertyName = "TBCHT_Tot_nghiep10"
        resources.ApplyResources(Me.TBCHT_Tot_nghiep10, "TBCHT_Tot_nghiep10")
        Me.TBCHT_Tot_nghiep10.Name = "TBCHT_Tot_nghiep10"
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "Xep_loai_tot_nghiep"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'So_hieu_bang
        '
        Me.So_hieu_bang.DataPropertyName = "So_hieu_bang"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_hieu_bang.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.So_hieu_bang, "So_hieu_bang")
        Me.So_hieu_bang.Name = "So_hieu_bang"
        '
        'So_quyet_dinh
        '
        Me.So_quyet_dinh.DataPropertyName = "So_quyet_dinh"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_quyet_dinh.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.So_quyet_dinh, "So_quyet_dinh")
        Me.So_quyet_dinh.Name = "So_quyet_dinh"
        '
        'Ngay_quyet_dinh
        '
        Me.Ngay_quyet_dinh.DataPropertyName = "Ngay_quyet_dinh"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.Format = "dd/MM/yyyy"
        DataGridViewCellStyle18.NullValue = Nothing
        Me.Ngay_quyet_dinh.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.Ngay_quyet_dinh, "Ngay_quyet_dinh")
        Me.Ngay_quyet_dinh.Name = "Ngay_quyet_dinh"
        '
        'So_vao_so
        '
        Me.So_vao_so.DataPropertyName = "So_vao_so"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_vao_so.DefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.So_vao_so, "So_vao_so")
        Me.So_vao_so.Name = "So_vao_so"
        '
        'Ngay_cap_bang
        '
        Me.Ngay_cap_bang.DataPropertyName = "Ngay_cap_bang"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.Format = "dd/MM/yyyy"
        Me.Ngay_cap_bang.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.Ngay_cap_bang, "Ngay_cap_bang")
        Me.Ngay_cap_bang.Name = "Ngay_cap_bang"
        '
        'CreateUserName
        '
        Me.CreateUserName.DataPropertyName = "CreateUserName"
        resources.ApplyResources(Me.CreateUserName, "CreateUserName")
        Me.CreateUserName.Name = "CreateUserName"
        '
        'CreateDate
        '
        Me.CreateDate.DataPropertyName = "CreateDate"
        resources.ApplyResources(Me.CreateDate, "CreateDate")
        Me.CreateDate.Name = "CreateDate"
        '
        'txtSo_quyet_dinh
        '
        resources.ApplyResources(Me.txtSo_quyet_dinh, "txtSo_quyet_dinh")
        Me.txtSo_quyet_dinh.Name = "txtSo_quyet_dinh"
        '
        'lblSo_sv_cap_phat
        '
        resources.ApplyResources(Me.lblSo_sv_cap_phat, "lblSo_sv_cap_phat")
        Me.lblSo_sv_cap_phat.BackColor = System.Drawing.Color.Transparent
        Me.lblSo_sv_cap_phat.Name = "lblSo_sv_cap_phat"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Name = "Label9"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'btnLap_so_vb
        '
        resources.ApplyResources(Me.btnLap_so_vb, "btnLap_so_vb")
        Me.btnLap_so_vb.Image = My.Resources.Resources.Add
        Me.btnLap_so_vb.Name = "btnLap_so_vb"
        Me.btnLap_so_vb.UseVisualStyleBackColor = True
        '
        'txtDen_so
        '
        Me.txtDen_so.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtDen_so, "txtDen_so")
        Me.txtDen_so.Name = "txtDen_so"
        Me.txtDen_so.ReadOnly = True
        '
        'txtTu_so
        '
        resources.ApplyResources(Me.txtTu_so, "txtTu_so")
        Me.txtTu_so.Name = "txtTu_so"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'dtpNgay_quyet_dinh
        '
        Me.dtpNgay_quyet_dinh.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpNgay_quyet_dinh, "dtpNgay_quyet_dinh")
        Me.dtpNgay_quyet_dinh.Name = "dtpNgay_quyet_dinh"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'TabInVanBang
        '
        Me.TabInVanBang.Controls.Add(Me.Label35)
        Me.TabInVanBang.Controls.Add(Me.Label29)
        Me.TabInVanBang.Controls.Add(Me.cmbMauPhoi)
        Me.TabInVanBang.Controls.Add(Me.labSo_sv_in_bang)
        Me.TabInVanBang.Controls.Add(Me.Label31)
        Me.TabInVanBang.Controls.Add(Me.Label28)
        Me.TabInVanBang.Controls.Add(Me.txtNoi_ky_en)
        Me.TabInVanBang.Controls.Add(Me.btnInMauBang)
        Me.TabInVanBang.Controls.Add(Me.btXemMauBang)
        Me.TabInVanBang.Controls.Add(Me.chkCheckInBang)
        Me.TabInVanBang.Controls.Add(Me.Label20)
        Me.TabInVanBang.Controls.Add(Me.txtNguoi_ky)
        Me.TabInVanBang.Controls.Add(Me.dtpNgay_ky)
        Me.TabInVanBang.Controls.Add(Me.Label19)
        Me.TabInVanBang.Controls.Add(Me.Label18)
        Me.TabInVanBang.Controls.Add(Me.txtNoi_ky)
        Me.TabInVanBang.Controls.Add(Me.Label15)
        Me.TabInVanBang.Controls.Add(Me.txtHinh_thuc_dt)
        Me.TabInVanBang.Controls.Add(Me.Label16)
        Me.TabInVanBang.Controls.Add(Me.txtTen_truong)
        Me.TabInVanBang.Controls.Add(Me.Label17)
        Me.TabInVanBang.Controls.Add(Me.txtHieu_truong)
        Me.TabInVanBang.Controls.Add(Me.Label14)
        Me.TabInVanBang.Controls.Add(Me.txtHinh_thuc_dt_en)
        Me.TabInVanBang.Controls.Add(Me.Label12)
        Me.TabInVanBang.Controls.Add(Me.txtTen_truong_en)
        Me.TabInVanBang.Controls.Add(Me.Label7)
        Me.TabInVanBang.Controls.Add(Me.txtHieu_truong_en)
        Me.TabInVanBang.Controls.Add(Me.grdViewTotNghiepInBang)
        resources.ApplyResources(Me.TabInVanBang, "TabInVanBang")
        Me.TabInVanBang.Name = "TabInVanBang"
        Me.TabInVanBang.UseVisualStyleBackColor = True
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.ForeColor = System.Drawing.Color.Red
        Me.Label35.Name = "Label35"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Name = "Label29"
        '
        'cmbMauPhoi
        '
        resources.ApplyResources(Me.cmbMauPhoi, "cmbMauPhoi")
        Me.cmbMauPhoi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMauPhoi.Items.AddRange(New Object() {resources.GetString("cmbMauPhoi.Items"), resources.GetString("cmbMauPhoi.Items1"), resources.GetString("cmbMauPhoi.Items2"), resources.GetString("cmbMauPhoi.Items3")})
        Me.cmbMauPhoi.Name = "cmbMauPhoi"
        '
        'labSo_sv_in_bang
        '
        resources.ApplyResources(Me.labSo_sv_in_bang, "labSo_sv_in_bang")
        Me.labSo_sv_in_bang.BackColor = System.Drawing.Color.Transparent
        Me.labSo_sv_in_bang.Name = "labSo_sv_in_bang"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Name = "Label31"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        '
        'txtNoi_ky_en
        '
        resources.ApplyResources(Me.txtNoi_ky_en, "txtNoi_ky_en")
        Me.txtNoi_ky_en.Name = "txtNoi_ky_en"
        '
        'btnInMauBang
        '
        resources.ApplyResources(Me.btnInMauBang, "btnInMauBang")
        Me.btnInMauBang.Image = My.Resources.Resources.Print
        Me.btnInMauBang.Name = "btnInMauBang"
        Me.btnInMauBang.UseVisualStyleBackColor = True
        '
        'btXemMauBang
        '
        resources.ApplyResources(Me.btXemMauBang, "btXemMauBang")
        Me.btXemMauBang.Image = My.Resources.Resources.search_pointer
        Me.btXemMauBang.Name = "btXemMauBang"
        Me.btXemMauBang.UseVisualStyleBackColor = True
        '
        'chkCheckInBang
        '
        resources.ApplyResources(Me.chkCheckInBang, "chkCheckInBang")
        Me.chkCheckInBang.Name = "chkCheckInBang"
        Me.chkCheckInBang.UseVisualStyleBackColor = True
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'txtNguoi_ky
        '
        resources.ApplyResources(Me.txtNguoi_ky, "txtNguoi_ky")
        Me.txtNguoi_ky.Name = "txtNguoi_ky"
        '
        'dtpNgay_ky
        '
        Me.dtpNgay_ky.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpNgay_ky, "dtpNgay_ky")
        Me.dtpNgay_ky.Name = "dtpNgay_ky"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'txtNoi_ky
        '
        resources.ApplyResources(Me.txtNoi_ky, "txtNoi_ky")
        Me.txtNoi_ky.Name = "txtNoi_ky"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'txtHinh_thuc_dt
        '
        resources.ApplyResources(Me.txtHinh_thuc_dt, "txtHinh_thuc_dt")
        Me.txtHinh_thuc_dt.Name = "txtHinh_thuc_dt"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'txtTen_truong
        '
        resources.ApplyResources(Me.txtTen_truong, "txtTen_truong")
        Me.txtTen_truong.Name = "txtTen_truong"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'txtHieu_truong
        '
        resources.ApplyResources(Me.txtHieu_truong, "txtHieu_truong")
        Me.txtHieu_truong.Name = "txtHieu_truong"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'txtHinh_thuc_dt_en
        '
        Me.txtHinh_thuc_dt_en.AcceptsReturn = True
        resources.ApplyResources(Me.txtHinh_thuc_dt_en, "txtHinh_thuc_dt_en")
        Me.txtHinh_thuc_dt_en.Name = "txtHinh_thuc_dt_en"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'txtTen_truong_en
        '
        resources.ApplyResources(Me.txtTen_truong_en, "txtTen_truong_en")
        Me.txtTen_truong_en.Name = "txtTen_truong_en"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'txtHieu_truong_en
        '
        resources.ApplyResources(Me.txtHieu_truong_en, "txtHieu_truong_en")
        Me.txtHieu_truong_en.Name = "txtHieu_truong_en"
        '
        'grdViewTotNghiepInBang
        '
        Me.grdViewTotNghiepInBang.AllowUserToAddRows = False
        Me.grdViewTotNghiepInBang.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewTotNghiepInBang, "grdViewTotNghiepInBang")
        Me.grdViewTotNghiepInBang.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewTotNghiepInBang.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle22.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewTotNghiepInBang.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.grdViewTotNghiepInBang.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn2, Me.So_hieu_bang1, Me.DataGridViewTextBoxColumn20, Me.So_hieu_bang_ban_sao, Me.So_vao_so_ban_sao, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.Nam_tot_nghiep, Me.DataGridViewTextBoxColumn16, Me.Ho_ten_en, Me.Ngay_sinh_en, Me.Phai_en, Me.Ten_nganh_en, Me.Xep_loai_tot_nghiep_en})
        Me.grdViewTotNghiepInBang.Name = "grdViewTotNghiepInBang"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewTotNghiepInBang.RowHeadersDefaultCellStyle = DataGridViewCellStyle25
        '
        'DataGridViewCheckBoxColumn2
        '
        Me.DataGridViewCheckBoxColumn2.DataPropertyName = "Chon"
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn2, "DataGridViewCheckBoxColumn2")
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        Me.DataGridViewCheckBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'So_hieu_bang1
        '
        Me.So_hieu_bang1.DataPropertyName = "So_hieu_bang"
        resources.ApplyResources(Me.So_hieu_bang1, "So_hieu_bang1")
        Me.So_hieu_bang1.Name = "So_hieu_bang1"
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.DataPropertyName = "So_vao_so"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn20.DefaultCellStyle = DataGridViewCellStyle23
        resources.ApplyResources(Me.DataGridViewTextBoxColumn20, "DataGridViewTextBoxColumn20")
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        '
        'So_hieu_bang_ban_sao
        '
        Me.So_hieu_bang_ban_sao.DataPropertyName = "So_hieu_bang_ban_sao"
        resources.ApplyResources(Me.So_hieu_bang_ban_sao, "So_hieu_bang_ban_sao")
        Me.So_hieu_bang_ban_sao.Name = "So_hieu_bang_ban_sao"
        '
        'So_vao_so_ban_sao
        '
        Me.So_vao_so_ban_sao.DataPropertyName = "So_vao_so_ban_sao"
        resources.ApplyResources(Me.So_vao_so_ban_sao, "So_vao_so_ban_sao")
        Me.So_vao_so_ban_sao.Name = "So_vao_so_ban_sao"
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "Ho_ten"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn10, "DataGridViewTextBoxColumn10")
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "Ngay_sinh_vn"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle24.Format = "dd/MM/yyyy"
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle24
        resources.ApplyResources(Me.DataGridViewTextBoxColumn11, "DataGridViewTextBoxColumn11")
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "Phai"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn12, "DataGridViewTextBoxColumn12")
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "Ten_nganh"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn13, "DataGridViewTextBoxColumn13")
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        '
        'Nam_tot_nghiep
        '
        Me.Nam_tot_nghiep.DataPropertyName = "Nam_tot_nghiep"
        resources.ApplyResources(Me.Nam_tot_nghiep, "Nam_tot_nghiep")
        Me.Nam_tot_nghiep.Name = "Nam_tot_nghiep"
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "Xep_loai_tot_nghiep"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn16, "DataGridViewTextBoxColumn16")
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        '
        'Ho_ten_en
        '
        Me.Ho_ten_en.DataPropertyName = "Ho_ten_en"
        resources.ApplyResources(Me.Ho_ten_en, "Ho_ten_en")
        Me.Ho_ten_en.Name = "Ho_ten_en"
        '
        'Ngay_sinh_en
        '
        Me.Ngay_sinh_en.DataPropertyName = "Ngay_sinh_en"
        resources.ApplyResources(Me.Ngay_sinh_en, "Ngay_sinh_en")
        Me.Ngay_sinh_en.Name = "Ngay_sinh_en"
        '
        'Phai_en
        '
        Me.Phai_en.DataPropertyName = "Phai_en"
        resources.ApplyResources(Me.Phai_en, "Phai_en")
        Me.Phai_en.Name = "Phai_en"
        '
        'Ten_nganh_en
        '
        Me.Ten_nganh_en.DataPropertyName = "Ten_nganh_en"
        resources.ApplyResources(Me.Ten_nganh_en, "Ten_nganh_en")
        Me.Ten_nganh_en.Name = "Ten_nganh_en"
        '
        'Xep_loai_tot_nghiep_en
        '
        Me.Xep_loai_tot_nghiep_en.DataPropertyName = "Xep_loai_tot_nghiep_en"
        resources.ApplyResources(Me.Xep_loai_tot_nghiep_en, "Xep_loai_tot_nghiep_en")
        Me.Xep_loai_tot_nghiep_en.Name = "Xep_loai_tot_nghiep_en"
        '
        'TabTraGiayToTN
        '
        Me.TabTraGiayToTN.Controls.Add(Me.btnTraGiayTo)
        Me.TabTraGiayToTN.Controls.Add(Me.dtpBan_sao_BTN_ngay_tra)
        Me.TabTraGiayToTN.Controls.Add(Me.chkBanSaoBTN)
        Me.TabTraGiayToTN.Controls.Add(Me.dtpBang_TN_ngay_tra)
        Me.TabTraGiayToTN.Controls.Add(Me.chkBangTN)
        Me.TabTraGiayToTN.Controls.Add(Me.dtpBang_diem_TN_ngay_tra)
        Me.TabTraGiayToTN.Controls.Add(Me.chkBangDiem)
        Me.TabTraGiayToTN.Controls.Add(Me.chkTraGiayTo)
        Me.TabTraGiayToTN.Controls.Add(Me.grdViewTraGiayTo)
        resources.ApplyResources(Me.TabTraGiayToTN, "TabTraGiayToTN")
        Me.TabTraGiayToTN.Name = "TabTraGiayToTN"
        Me.TabTraGiayToTN.UseVisualStyleBackColor = True
        '
        'btnTraGiayTo
        '
        resources.ApplyResources(Me.btnTraGiayTo, "btnTraGiayTo")
        Me.btnTraGiayTo.Image = My.Resources.Resources.checkmark
        Me.btnTraGiayTo.Name = "btnTraGiayTo"
        Me.btnTraGiayTo.UseVisualStyleBackColor = True
        '
        'dtpBan_sao_BTN_ngay_tra
        '
        Me.dtpBan_sao_BTN_ngay_tra.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpBan_sao_BTN_ngay_tra, "dtpBan_sao_BTN_ngay_tra")
        Me.dtpBan_sao_BTN_ngay_tra.Name = "dtpBan_sao_BTN_ngay_tra"
        '
        'chkBanSaoBTN
        '
        resources.ApplyResources(Me.chkBanSaoBTN, "chkBanSaoBTN")
        Me.chkBanSaoBTN.Name = "chkBanSaoBTN"
        Me.chkBanSaoBTN.UseVisualStyleBackColor = True
        '
        'dtpBang_TN_ngay_tra
        '
        Me.dtpBang_TN_ngay_tra.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpBang_TN_ngay_tra, "dtpBang_TN_ngay_tra")
        Me.dtpBang_TN_ngay_tra.Name = "dtpBang_TN_ngay_tra"
        '
        'chkBangTN
        '
        resources.ApplyResources(Me.chkBangTN, "chkBangTN")
        Me.chkBangTN.Name = "chkBangTN"
        Me.chkBangTN.UseVisualStyleBackColor = True
        '
        'dtpBang_diem_TN_ngay_tra
        '
        Me.dtpBang_diem_TN_ngay_tra.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpBang_diem_TN_ngay_tra, "dtpBang_diem_TN_ngay_tra")
        Me.dtpBang_diem_TN_ngay_tra.Name = "dtpBang_diem_TN_ngay_tra"
        '
        'chkBangDiem
        '
        resources.ApplyResources(Me.chkBangDiem, "chkBangDiem")
        Me.chkBangDiem.Name = "chkBangDiem"
        Me.chkBangDiem.UseVisualStyleBackColor = True
        '
        'chkTraGiayTo
        '
        resources.ApplyResources(Me.chkTraGiayTo, "chkTraGiayTo")
        Me.chkTraGiayTo.Name = "chkTraGiayTo"
        Me.chkTraGiayTo.UseVisualStyleBackColor = True
        '
        'grdViewTraGiayTo
        '
        Me.grdViewTraGiayTo.AllowUserToAddRows = False
        Me.grdViewTraGiayTo.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewTraGiayTo, "grdViewTraGiayTo")
        Me.grdViewTraGiayTo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewTraGiayTo.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle26.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewTraGiayTo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle26
        Me.grdViewTraGiayTo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn3, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn23, Me.DataGridViewTextBoxColumn27, Me.Bang_diem_TN1, Me.Bang_diem_TN_ngay_tra, Me.Bang_TN, Me.Bang_TN_ngay_tra, Me.Ban_sao_BTN, Me.Ban_sao_BTN_ngay_tra})
        Me.grdViewTraGiayTo.Name = "grdViewTraGiayTo"
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle34.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle34.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle34.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewTraGiayTo.RowHeadersDefaultCellStyle = DataGridViewCellStyle34
        '
        'DataGridViewCheckBoxColumn3
        '
        Me.DataGridViewCheckBoxColumn3.DataPropertyName = "Chon"
        Me.DataGridViewCheckBoxColumn3.Frozen = True
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn3, "DataGridViewCheckBoxColumn3")
        Me.DataGridViewCheckBoxColumn3.Name = "DataGridViewCheckBoxColumn3"
        Me.DataGridViewCheckBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle27
        Me.DataGridViewTextBoxColumn9.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "Ho_ten"
        Me.DataGridViewTextBoxColumn14.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn14, "DataGridViewTextBoxColumn14")
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle28.Format = "dd/MM/yyyy"
        Me.DataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle28
        resources.ApplyResources(Me.DataGridViewTextBoxColumn15, "DataGridViewTextBoxColumn15")
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "Gioi_tinh"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn17, "DataGridViewTextBoxColumn17")
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn23.DefaultCellStyle = DataGridViewCellStyle29
        resources.ApplyResources(Me.DataGridViewTextBoxColumn23, "DataGridViewTextBoxColumn23")
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.DataPropertyName = "So_hieu_bang"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn27.DefaultCellStyle = DataGridViewCellStyle30
        resources.ApplyResources(Me.DataGridViewTextBoxColumn27, "DataGridViewTextBoxColumn27")
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.ReadOnly = True
        '
        'Bang_diem_TN1
        '
        Me.Bang_diem_TN1.DataPropertyName = "Bang_diem_TN"
        Me.Bang_diem_TN1.FalseValue = "False"
        resources.ApplyResources(Me.Bang_diem_TN1, "Bang_diem_TN1")
        Me.Bang_diem_TN1.Name = "Bang_diem_TN1"
        Me.Bang_diem_TN1.ReadOnly = True
        Me.Bang_diem_TN1.TrueValue = "True"
        '
        'Bang_diem_TN_ngay_tra
        '
        Me.Bang_diem_TN_ngay_tra.DataPropertyName = "Bang_diem_TN_ngay_tra"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle31.Format = "dd/MM/yyyy"
        Me.Bang_diem_TN_ngay_tra.DefaultCellStyle = DataGridViewCellStyle31
        resources.ApplyResources(Me.Bang_diem_TN_ngay_tra, "Bang_diem_TN_ngay_tra")
        Me.Bang_diem_TN_ngay_tra.Name = "Bang_diem_TN_ngay_tra"
        Me.Bang_diem_TN_ngay_tra.ReadOnly = True
        '
        'Bang_TN
        '
        Me.Bang_TN.DataPropertyName = "Bang_TN"
        Me.Bang_TN.FalseValue = "False"
        resources.ApplyResources(Me.Bang_TN, "Bang_TN")
        Me.Bang_TN.Name = "Bang_TN"
        Me.Bang_TN.ReadOnly = True
        Me.Bang_TN.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Bang_TN.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Bang_TN.TrueValue = "True"
        '
        'Bang_TN_ngay_tra
        '
        Me.Bang_TN_ngay_tra.DataPropertyName = "Bang_TN_ngay_tra"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle32.Format = "dd/MM/yyyy"
        Me.Bang_TN_ngay_tra.DefaultCellStyle = DataGridViewCellStyle32
        resources.ApplyResources(Me.Bang_TN_ngay_tra, "Bang_TN_ngay_tra")
        Me.Bang_TN_ngay_tra.Name = "Bang_TN_ngay_tra"
        Me.Bang_TN_ngay_tra.ReadOnly = True
        '
        'Ban_sao_BTN
        '
        Me.Ban_sao_BTN.DataPropertyName = "Ban_sao_BTN"
        Me.Ban_sao_BTN.FalseValue = "False"
        resources.ApplyResources(Me.Ban_sao_BTN, "Ban_sao_BTN")
        Me.Ban_sao_BTN.Name = "Ban_sao_BTN"
        Me.Ban_sao_BTN.ReadOnly = True
        Me.Ban_sao_BTN.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Ban_sao_BTN.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Ban_sao_BTN.TrueValue = "True"
        '
        'Ban_sao_BTN_ngay_tra
        '
        Me.Ban_sao_BTN_ngay_tra.DataPropertyName = "Ban_sao_BTN_ngay_tra"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle33.Format = "dd/MM/yyyy"
        Me.Ban_sao_BTN_ngay_tra.DefaultCellStyle = DataGridViewCellStyle33
        resources.ApplyResources(Me.Ban_sao_BTN_ngay_tra, "Ban_sao_BTN_ngay_tra")
        Me.Ban_sao_BTN_ngay_tra.Name = "Ban_sao_BTN_ngay_tra"
        Me.Ban_sao_BTN_ngay_tra.ReadOnly = True
        '
        'chkPrint
        '
        resources.ApplyResources(Me.chkPrint, "chkPrint")
        Me.chkPrint.BackColor = System.Drawing.Color.Transparent
        Me.chkPrint.Name = "chkPrint"
        Me.chkPrint.UseVisualStyleBackColor = False
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_hoc.Items.AddRange(New Object() {resources.GetString("cmbNam_hoc.Items"), resources.GetString("cmbNam_hoc.Items1"), resources.GetString("cmbNam_hoc.Items2")})
        resources.ApplyResources(Me.cmbNam_hoc, "cmbNam_hoc")
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cmbLan_thu
        '
        Me.cmbLan_thu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLan_thu.Items.AddRange(New Object() {resources.GetString("cmbLan_thu.Items"), resources.GetString("cmbLan_thu.Items1"), resources.GetString("cmbLan_thu.Items2"), resources.GetString("cmbLan_thu.Items3"), resources.GetString("cmbLan_thu.Items4"), resources.GetString("cmbLan_thu.Items5"), resources.GetString("cmbLan_thu.Items6"), resources.GetString("cmbLan_thu.Items7"), resources.GetString("cmbLan_thu.Items8"), resources.GetString("cmbLan_thu.Items9"), resources.GetString("cmbLan_thu.Items10"), resources.GetString("cmbLan_thu.Items11"), resources.GetString("cmbLan_thu.Items12"), resources.GetString("cmbLan_thu.Items13"), resources.GetString("cmbLan_thu.Items14"), resources.GetString("cmbLan_thu.Items15"), resources.GetString("cmbLan_thu.Items16"), resources.GetString("cmbLan_thu.Items17"), resources.GetString("cmbLan_thu.Items18"), resources.GetString("cmbLan_thu.Items19")})
        resources.ApplyResources(Me.cmbLan_thu, "cmbLan_thu")
        Me.cmbLan_thu.Name = "cmbLan_thu"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'txtMa_ho_ten
        '
        resources.ApplyResources(Me.txtMa_ho_ten, "txtMa_ho_ten")
        Me.txtMa_ho_ten.Name = "txtMa_ho_ten"
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'cmbOrder
        '
        Me.cmbOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOrder.Items.AddRange(New Object() {resources.GetString("cmbOrder.Items"), resources.GetString("cmbOrder.Items1")})
        resources.ApplyResources(Me.cmbOrder, "cmbOrder")
        Me.cmbOrder.Name = "cmbOrder"
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'chkExportPDF
        '
        resources.ApplyResources(Me.chkExportPDF, "chkExportPDF")
        Me.chkExportPDF.BackColor = System.Drawing.Color.Transparent
        Me.chkExportPDF.Name = "chkExportPDF"
        Me.chkExportPDF.UseVisualStyleBackColor = False
        '
        'cmbID_tinh_dau_thau
        '
        Me.cmbID_tinh_dau_thau.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_tinh_dau_thau.DropDownWidth = 200
        Me.cmbID_tinh_dau_thau.Items.AddRange(New Object() {resources.GetString("cmbID_tinh_dau_thau.Items"), resources.GetString("cmbID_tinh_dau_thau.Items1")})
        resources.ApplyResources(Me.cmbID_tinh_dau_thau, "cmbID_tinh_dau_thau")
        Me.cmbID_tinh_dau_thau.Name = "cmbID_tinh_dau_thau"
        '
        'lblID_tinh_dau_thau
        '
        Me.lblID_tinh_dau_thau.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblID_tinh_dau_thau, "lblID_tinh_dau_thau")
        Me.lblID_tinh_dau_thau.Name = "lblID_tinh_dau_thau"
        '
        'HeKhoaKhoaLop1
        '
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'HeKhoaKhoaNganh21
        '
        Me.HeKhoaKhoaNganh21.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.HeKhoaKhoaNganh21, "HeKhoaKhoaNganh21")
        Me.HeKhoaKhoaNganh21.Name = "HeKhoaKhoaNganh21"
        '
        'frmXetTotNghiep
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cmbID_tinh_dau_thau)
        Me.Controls.Add(Me.lblID_tinh_dau_thau)
        Me.Controls.Add(Me.chkExportPDF)
        Me.Controls.Add(Me.cmbOrder)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.txtMa_ho_ten)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.chkPrint)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.cmbLan_thu)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.HeKhoaKhoaNganh21)
        Me.KeyPreview = True
        Me.Name = "frmXetTotNghiep"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabTotNghiep.ResumeLayout(False)
        Me.TabTotNghiep.PerformLayout()
        CType(Me.grdViewTotNghiep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabChuaTotNghiep.ResumeLayout(False)
        Me.TabChuaTotNghiep.PerformLayout()
        CType(Me.grdViewChuaTotNghiep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabCapPhatVanBang.ResumeLayout(False)
        Me.TabCapPhatVanBang.PerformLayout()
        CType(Me.grdViewTotNghiepCapPhat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabInVanBang.ResumeLayout(False)
        Me.TabInVanBang.PerformLayout()
        CType(Me.grdViewTotNghiepInBang, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabTraGiayToTN.ResumeLayout(False)
        Me.TabTraGiayToTN.PerformLayout()
        CType(Me.grdViewTraGiayTo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

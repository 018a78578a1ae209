Partial Class frmXetLuanVan
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmXetLuanVan))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdSearch = New System.Windows.Forms.ToolStripButton
        Me.cmdXetTuDong = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.cmdDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdRemoveToDoAn_KhoaLuan = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdRemoveToThiTotNghiep = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdRemoveToKhongThiTotNghiep = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdMoKhoaDuLieu = New System.Windows.Forms.ToolStripDropDownButton
        Me.cmdLock = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdUnLock = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton
        Me.PrinLuanVan = New System.Windows.Forms.ToolStripMenuItem
        Me.PrinThiTotNghiep = New System.Windows.Forms.ToolStripMenuItem
        Me.cmDSDuThi_TotNghiep = New System.Windows.Forms.ToolStripMenuItem
        Me.PrinNoThiTotNghiep = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.TabXetLuanVan = New System.Windows.Forms.TabControl
        Me.TabDieuKienXet = New System.Windows.Forms.TabPage
        Me.chkTinh_theo_sosv_du_dieu_kien = New System.Windows.Forms.CheckBox
        Me.txtPhan_tram_sv_lam_do_an = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbHoc_ky_xet = New System.Windows.Forms.ComboBox
        Me.cmbNam_hoc_xet = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkKhong_tinh_NoHP_khong_tinhTBC_thi_tot_nghiep = New System.Windows.Forms.CheckBox
        Me.chkKhong_vuot_thoi_gian_hoc_thi_tot_nghiep = New System.Windows.Forms.CheckBox
        Me.txtTBCHT4_thi_tot_nghiep = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtTBCHT10_thi_tot_nghiep = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtTong_so_tin_chi_duoc_no_chuyen_nganh_thi_tot_nghiep = New System.Windows.Forms.TextBox
        Me.txtTong_so_tin_chi_duoc_no_thi_tot_nghiep = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.chkKhong_no_khac_thi_tot_nghiep = New System.Windows.Forms.CheckBox
        Me.chkKhong_no_giay_to_thi_tot_nghiep = New System.Windows.Forms.CheckBox
        Me.chkKhong_no_hoc_phi_thi_tot_nghiep = New System.Windows.Forms.CheckBox
        Me.btnMucKyLuat2 = New System.Windows.Forms.Button
        Me.txtMuc_ky_luat_thi_tot_nghiep = New System.Windows.Forms.TextBox
        Me.chkKhong_no_hoc_phan_thi_tot_nghiep = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkKhong_tinh_NoHP_khong_tinhTBC_do_an_khoa_luan = New System.Windows.Forms.CheckBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtTong_so_tin_chi_duoc_no_chuyen_nganh_do_an_khoa_luan = New System.Windows.Forms.TextBox
        Me.txtTong_so_tin_chi_duoc_no_do_an_khoa_luan = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.chkKhong_no_khac_do_an_khoa_luan = New System.Windows.Forms.CheckBox
        Me.txtTBCHT10_do_an_khoa_luan_chuyen_nganh = New System.Windows.Forms.TextBox
        Me.chkKhong_no_giay_to_do_an_khoa_luan = New System.Windows.Forms.CheckBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.chkKhong_no_hoc_phi_do_an_khoa_luan = New System.Windows.Forms.CheckBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtTBCHP = New System.Windows.Forms.TextBox
        Me.txtTBCHT4_do_an_khoa_luan_chuyen_nganh = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtPhan_tram_hoc_phan_chua_dat_do_an_khoa_luan = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtDiem_ren_luyen_toan_khoa = New System.Windows.Forms.TextBox
        Me.txtTBCHT10_do_an_khoa_luan = New System.Windows.Forms.TextBox
        Me.btnMucKyLuat1 = New System.Windows.Forms.Button
        Me.txtMuc_ky_luat_do_an_khoa_luan = New System.Windows.Forms.TextBox
        Me.chkKhong_no_hoc_phan_do_an_khoa_luan = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtSo_tin_chi_dat_do_an_khoa_luan = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtSo_tin_chi_thi_lai_do_an_khoa_luan = New System.Windows.Forms.TextBox
        Me.txtTBCHT4_do_an_khoa_luan = New System.Windows.Forms.TextBox
        Me.lblDien_kien_TBCHT = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabLuanVan = New System.Windows.Forms.TabPage
        Me.chkAllKhoaLuan = New System.Windows.Forms.CheckBox
        Me.labSo_sv_DA_KL = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.grdViewLuanVan = New System.Windows.Forms.DataGridView
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.imgLock = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Locked = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Nam_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Lan_xet = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TBCHT10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Xep_hang = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TBCHT4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Xep_loai4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ghi_chu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CreateUserName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CreateDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TabThiTotNghiep = New System.Windows.Forms.TabPage
        Me.labSo_sv_ThiTN = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.grdViewThiTotNghiep = New System.Windows.Forms.DataGridView
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.imgLockTN = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Locked_thi_tn = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Nam_hoc1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.So_lan_thi = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.LockedTN = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.chkAllTN = New System.Windows.Forms.CheckBox
        Me.TabNoThiTotNghiep = New System.Windows.Forms.TabPage
        Me.chkAllNoTN = New System.Windows.Forms.CheckBox
        Me.labSo_sv_No_thiTN = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.grdViewNoThiTotNghiep = New System.Windows.Forms.DataGridView
        Me.Chon1 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblNoThi = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmbLan_thu = New System.Windows.Forms.ComboBox
        Me.txtMa_ho_ten = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.lblLan_thi = New System.Windows.Forms.Label
        Me.cmbLan_thi = New System.Windows.Forms.ComboBox
        Me.HeKhoaKhoaLop1 = New UniMark.HeKhoaKhoaLop
        Me.ToolStrip.SuspendLayout()
        Me.TabXetLuanVan.SuspendLayout()
        Me.TabDieuKienXet.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabLuanVan.SuspendLayout()
        CType(Me.grdViewLuanVan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabThiTotNghiep.SuspendLayout()
        CType(Me.grdViewThiTotNghiep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabNoThiTotNghiep.SuspendLayout()
        CType(Me.grdViewNoThiTotNghiep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSearch, Me.cmdXetTuDong, Me.ToolStripButton1, Me.cmdMoKhoaDuLieu, Me.cmdPrint, Me.cmdExcel, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSearch
        '
        Me.cmdSearch.Image = My.Resources.Resources.search_pointer
        resources.ApplyResources(Me.cmdSearch, "cmdSearch")
        Me.cmdSearch.Name = "cmdSearch"
        '
        'cmdXetTuDong
        '
        Me.cmdXetTuDong.Image = My.Resources.Resources.Import
        resources.ApplyResources(Me.cmdXetTuDong, "cmdXetTuDong")
        Me.cmdXetTuDong.Name = "cmdXetTuDong"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdDelete, Me.cmdRemoveToDoAn_KhoaLuan, Me.cmdRemoveToThiTotNghiep, Me.cmdRemoveToKhongThiTotNghiep})
        Me.ToolStripButton1.Image = My.Resources.Resources.DoiChieuDuLieu
        resources.ApplyResources(Me.ToolStripButton1, "ToolStripButton1")
        Me.ToolStripButton1.Name = "ToolStripButton1"
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = My.Resources.Resources.Delete
        Me.cmdDelete.Name = "cmdDelete"
        resources.ApplyResources(Me.cmdDelete, "cmdDelete")
        '
        'cmdRemoveToDoAn_KhoaLuan
        '
        Me.cmdRemoveToDoAn_KhoaLuan.Image = My.Resources.Resources.ChuyenLop
        Me.cmdRemoveToDoAn_KhoaLuan.Name = "cmdRemoveToDoAn_KhoaLuan"
        resources.ApplyResources(Me.cmdRemoveToDoAn_KhoaLuan, "cmdRemoveToDoAn_KhoaLuan")
        '
        'cmdRemoveToThiTotNghiep
        '
        Me.cmdRemoveToThiTotNghiep.Image = My.Resources.Resources.ChuyenLop
        Me.cmdRemoveToThiTotNghiep.Name = "cmdRemoveToThiTotNghiep"
        resources.ApplyResources(Me.cmdRemoveToThiTotNghiep, "cmdRemoveToThiTotNghiep")
        '
        'cmdRemoveToKhongThiTotNghiep
        '
        Me.cmdRemoveToKhongThiTotNghiep.Image = My.Resources.Resources.ChuyenLop
        Me.cmdRemoveToKhongThiTotNghiep.Name = "cmdRemoveToKhongThiTotNghiep"
        resources.ApplyResources(Me.cmdRemoveToKhongThiTotNghiep, "cmdRemoveToKhongThiTotNghiep")
        '
        'cmdMoKhoaDuLieu
        '
        Me.cmdMoKhoaDuLieu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdLock, Me.cmdUnLock})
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
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrinLuanVan, Me.PrinThiTotNghiep, Me.cmDSDuThi_TotNghiep, Me.PrinNoThiTotNghiep})
        Me.cmdPrint.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'PrinLuanVan
        '
        Me.PrinLuanVan.Image = My.Resources.Resources.Print
        Me.PrinLuanVan.Name = "PrinLuanVan"
        resources.ApplyResources(Me.PrinLuanVan, "PrinLuanVan")
        '
        'PrinThiTotNghiep
        '
        Me.PrinThiTotNghiep.Image = My.Resources.Resources.Print
        Me.PrinThiTotNghiep.Name = "PrinThiTotNghiep"
        resources.ApplyResources(Me.PrinThiTotNghiep, "PrinThiTotNghiep")
        '
        'cmDSDuThi_TotNghiep
        '
        Me.cmDSDuThi_TotNghiep.Image = My.Resources.Resources.Print
        Me.cmDSDuThi_TotNghiep.Name = "cmDSDuThi_TotNghiep"
        resources.ApplyResources(Me.cmDSDuThi_TotNghiep, "cmDSDuThi_TotNghiep")
        '
        'PrinNoThiTotNghiep
        '
        Me.PrinNoThiTotNghiep.Image = My.Resources.Resources.Print
        Me.PrinNoThiTotNghiep.Name = "PrinNoThiTotNghiep"
        resources.ApplyResources(Me.PrinNoThiTotNghiep, "PrinNoThiTotNghiep")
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
        'TabXetLuanVan
        '
        resources.ApplyResources(Me.TabXetLuanVan, "TabXetLuanVan")
        Me.TabXetLuanVan.Controls.Add(Me.TabDieuKienXet)
        Me.TabXetLuanVan.Controls.Add(Me.TabLuanVan)
        Me.TabXetLuanVan.Controls.Add(Me.TabThiTotNghiep)
        Me.TabXetLuanVan.Controls.Add(Me.TabNoThiTotNghiep)
        Me.TabXetLuanVan.Name = "TabXetLuanVan"
        Me.TabXetLuanVan.SelectedIndex = 0
        '
        'TabDieuKienXet
        '
        Me.TabDieuKienXet.Controls.Add(Me.chkTinh_theo_sosv_du_dieu_kien)
        Me.TabDieuKienXet.Controls.Add(Me.txtPhan_tram_sv_lam_do_an)
        Me.TabDieuKienXet.Controls.Add(Me.Label19)
        Me.TabDieuKienXet.Controls.Add(Me.Label3)
        Me.TabDieuKienXet.Controls.Add(Me.cmbHoc_ky_xet)
        Me.TabDieuKienXet.Controls.Add(Me.cmbNam_hoc_xet)
        Me.TabDieuKienXet.Controls.Add(Me.Label11)
        Me.TabDieuKienXet.Controls.Add(Me.GroupBox2)
        Me.TabDieuKienXet.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.TabDieuKienXet, "TabDieuKienXet")
        Me.TabDieuKienXet.Name = "TabDieuKienXet"
        Me.TabDieuKienXet.UseVisualStyleBackColor = True
        '
        'chkTinh_theo_sosv_du_dieu_kien
        '
        resources.ApplyResources(Me.chkTinh_theo_sosv_du_dieu_kien, "chkTinh_theo_sosv_du_dieu_kien")
        Me.chkTinh_theo_sosv_du_dieu_kien.Name = "chkTinh_theo_sosv_du_dieu_kien"
        Me.chkTinh_theo_sosv_du_dieu_kien.UseVisualStyleBackColor = True
        '
        'txtPhan_tram_sv_lam_do_an
        '
        resources.ApplyResources(Me.txtPhan_tram_sv_lam_do_an, "txtPhan_tram_sv_lam_do_an")
        Me.txtPhan_tram_sv_lam_do_an.Name = "txtPhan_tram_sv_lam_do_an"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'cmbHoc_ky_xet
        '
        Me.cmbHoc_ky_xet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbHoc_ky_xet, "cmbHoc_ky_xet")
        Me.cmbHoc_ky_xet.Name = "cmbHoc_ky_xet"
        '
        'cmbNam_hoc_xet
        '
        Me.cmbNam_hoc_xet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbNam_hoc_xet, "cmbNam_hoc_xet")
        Me.cmbNam_hoc_xet.Name = "cmbNam_hoc_xet"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.chkKhong_tinh_NoHP_khong_tinhTBC_thi_tot_nghiep)
        Me.GroupBox2.Controls.Add(Me.chkKhong_vuot_thoi_gian_hoc_thi_tot_nghiep)
        Me.GroupBox2.Controls.Add(Me.txtTBCHT4_thi_tot_nghiep)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.txtTBCHT10_thi_tot_nghiep)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.txtTong_so_tin_chi_duoc_no_chuyen_nganh_thi_tot_nghiep)
        Me.GroupBox2.Controls.Add(Me.txtTong_so_tin_chi_duoc_no_thi_tot_nghiep)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.chkKhong_no_khac_thi_tot_nghiep)
        Me.GroupBox2.Controls.Add(Me.chkKhong_no_giay_to_thi_tot_nghiep)
        Me.GroupBox2.Controls.Add(Me.chkKhong_no_hoc_phi_thi_tot_nghiep)
        Me.GroupBox2.Controls.Add(Me.btnMucKyLuat2)
        Me.GroupBox2.Controls.Add(Me.txtMuc_ky_luat_thi_tot_nghiep)
        Me.GroupBox2.Controls.Add(Me.chkKhong_no_hoc_phan_thi_tot_nghiep)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'chkKhong_tinh_NoHP_khong_tinhTBC_thi_tot_nghiep
        '
        resources.ApplyResources(Me.chkKhong_tinh_NoHP_khong_tinhTBC_thi_tot_nghiep, "chkKhong_tinh_NoHP_khong_tinhTBC_thi_tot_nghiep")
        Me.chkKhong_tinh_NoHP_khong_tinhTBC_thi_tot_nghiep.Name = "chkKhong_tinh_NoHP_khong_tinhTBC_thi_tot_nghiep"
        Me.chkKhong_tinh_NoHP_khong_tinhTBC_thi_tot_nghiep.UseVisualStyleBackColor = True
        '
        'chkKhong_vuot_thoi_gian_hoc_thi_tot_nghiep
        '
        resources.ApplyResources(Me.chkKhong_vuot_thoi_gian_hoc_thi_tot_nghiep, "chkKhong_vuot_thoi_gian_hoc_thi_tot_nghiep")
        Me.chkKhong_vuot_thoi_gian_hoc_thi_tot_nghiep.Name = "chkKhong_vuot_thoi_gian_hoc_thi_tot_nghiep"
        Me.chkKhong_vuot_thoi_gian_hoc_thi_tot_nghiep.UseVisualStyleBackColor = True
        '
        'txtTBCHT4_thi_tot_nghiep
        '
        resources.ApplyResources(Me.txtTBCHT4_thi_tot_nghiep, "txtTBCHT4_thi_tot_nghiep")
        Me.txtTBCHT4_thi_tot_nghiep.Name = "txtTBCHT4_thi_tot_nghiep"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'txtTBCHT10_thi_tot_nghiep
        '
        resources.ApplyResources(Me.txtTBCHT10_thi_tot_nghiep, "txtTBCHT10_thi_tot_nghiep")
        Me.txtTBCHT10_thi_tot_nghiep.Name = "txtTBCHT10_thi_tot_nghiep"
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'txtTong_so_tin_chi_duoc_no_chuyen_nganh_thi_tot_nghiep
        '
        resources.ApplyResources(Me.txtTong_so_tin_chi_duoc_no_chuyen_nganh_thi_tot_nghiep, "txtTong_so_tin_chi_duoc_no_chuyen_nganh_thi_tot_nghiep")
        Me.txtTong_so_tin_chi_duoc_no_chuyen_nganh_thi_tot_nghiep.Name = "txtTong_so_tin_chi_duoc_no_chuyen_nganh_thi_tot_nghiep"
        '
        'txtTong_so_tin_chi_duoc_no_thi_tot_nghiep
        '
        resources.ApplyResources(Me.txtTong_so_tin_chi_duoc_no_thi_tot_nghiep, "txtTong_so_tin_chi_duoc_no_thi_tot_nghiep")
        Me.txtTong_so_tin_chi_duoc_no_thi_tot_nghiep.Name = "txtTong_so_tin_chi_duoc_no_thi_tot_nghiep"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'chkKhong_no_khac_thi_tot_nghiep
        '
        resources.ApplyResources(Me.chkKhong_no_khac_thi_tot_nghiep, "chkKhong_no_khac_thi_tot_nghiep")
        Me.chkKhong_no_khac_thi_tot_nghiep.Name = "chkKhong_no_khac_thi_tot_nghiep"
        Me.chkKhong_no_khac_thi_tot_nghiep.UseVisualStyleBackColor = True
        '
        'chkKhong_no_giay_to_thi_tot_nghiep
        '
        resources.ApplyResources(Me.chkKhong_no_giay_to_thi_tot_nghiep, "chkKhong_no_giay_to_thi_tot_nghiep")
        Me.chkKhong_no_giay_to_thi_tot_nghiep.Name = "chkKhong_no_giay_to_thi_tot_nghiep"
        Me.chkKhong_no_giay_to_thi_tot_nghiep.UseVisualStyleBackColor = True
        '
        'chkKhong_no_hoc_phi_thi_tot_nghiep
        '
        resources.ApplyResources(Me.chkKhong_no_hoc_phi_thi_tot_nghiep, "chkKhong_no_hoc_phi_thi_tot_nghiep")
        Me.chkKhong_no_hoc_phi_thi_tot_nghiep.Name = "chkKhong_no_hoc_phi_thi_tot_nghiep"
        Me.chkKhong_no_hoc_phi_thi_tot_nghiep.UseVisualStyleBackColor = True
        '
        'btnMucKyLuat2
        '
        resources.ApplyResources(Me.btnMucKyLuat2, "btnMucKyLuat2")
        Me.btnMucKyLuat2.Name = "btnMucKyLuat2"
        Me.btnMucKyLuat2.UseVisualStyleBackColor = True
        '
        'txtMuc_ky_luat_thi_tot_nghiep
        '
        resources.ApplyResources(Me.txtMuc_ky_luat_thi_tot_nghiep, "txtMuc_ky_luat_thi_tot_nghiep")
        Me.txtMuc_ky_luat_thi_tot_nghiep.Name = "txtMuc_ky_luat_thi_tot_nghiep"
        '
        'chkKhong_no_hoc_phan_thi_tot_nghiep
        '
        resources.ApplyResources(Me.chkKhong_no_hoc_phan_thi_tot_nghiep, "chkKhong_no_hoc_phan_thi_tot_nghiep")
        Me.chkKhong_no_hoc_phan_thi_tot_nghiep.Checked = True
        Me.chkKhong_no_hoc_phan_thi_tot_nghiep.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKhong_no_hoc_phan_thi_tot_nghiep.Name = "chkKhong_no_hoc_phan_thi_tot_nghiep"
        Me.chkKhong_no_hoc_phan_thi_tot_nghiep.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.chkKhong_tinh_NoHP_khong_tinhTBC_do_an_khoa_luan)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.txtTong_so_tin_chi_duoc_no_chuyen_nganh_do_an_khoa_luan)
        Me.GroupBox1.Controls.Add(Me.txtTong_so_tin_chi_duoc_no_do_an_khoa_luan)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.chkKhong_no_khac_do_an_khoa_luan)
        Me.GroupBox1.Controls.Add(Me.txtTBCHT10_do_an_khoa_luan_chuyen_nganh)
        Me.GroupBox1.Controls.Add(Me.chkKhong_no_giay_to_do_an_khoa_luan)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.chkKhong_no_hoc_phi_do_an_khoa_luan)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.txtTBCHP)
        Me.GroupBox1.Controls.Add(Me.txtTBCHT4_do_an_khoa_luan_chuyen_nganh)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtPhan_tram_hoc_phan_chua_dat_do_an_khoa_luan)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txtDiem_ren_luyen_toan_khoa)
        Me.GroupBox1.Controls.Add(Me.txtTBCHT10_do_an_khoa_luan)
        Me.GroupBox1.Controls.Add(Me.btnMucKyLuat1)
        Me.GroupBox1.Controls.Add(Me.txtMuc_ky_luat_do_an_khoa_luan)
        Me.GroupBox1.Controls.Add(Me.chkKhong_no_hoc_phan_do_an_khoa_luan)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtSo_tin_chi_dat_do_an_khoa_luan)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtSo_tin_chi_thi_lai_do_an_khoa_luan)
        Me.GroupBox1.Controls.Add(Me.txtTBCHT4_do_an_khoa_luan)
        Me.GroupBox1.Controls.Add(Me.lblDien_kien_TBCHT)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'chkKhong_tinh_NoHP_khong_tinhTBC_do_an_khoa_luan
        '
        resources.ApplyResources(Me.chkKhong_tinh_NoHP_khong_tinhTBC_do_an_khoa_luan, "chkKhong_tinh_NoHP_khong_tinhTBC_do_an_khoa_luan")
        Me.chkKhong_tinh_NoHP_khong_tinhTBC_do_an_khoa_luan.Name = "chkKhong_tinh_NoHP_khong_tinhTBC_do_an_khoa_luan"
        Me.chkKhong_tinh_NoHP_khong_tinhTBC_do_an_khoa_luan.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'txtTong_so_tin_chi_duoc_no_chuyen_nganh_do_an_khoa_luan
        '
        resources.ApplyResources(Me.txtTong_so_tin_chi_duoc_no_chuyen_nganh_do_an_khoa_luan, "txtTong_so_tin_chi_duoc_no_chuyen_nganh_do_an_khoa_luan")
        Me.txtTong_so_tin_chi_duoc_no_chuyen_nganh_do_an_khoa_luan.Name = "txtTong_so_tin_chi_duoc_no_chuyen_nganh_do_an_khoa_luan"
        '
        'txtTong_so_tin_chi_duoc_no_do_an_khoa_luan
        '
        resources.ApplyResources(Me.txtTong_so_tin_chi_duoc_no_do_an_khoa_luan, "txtTong_so_tin_chi_duoc_no_do_an_khoa_luan")
        Me.txtTong_so_tin_chi_duoc_no_do_an_khoa_luan.Name = "txtTong_so_tin_chi_duoc_no_do_an_khoa_luan"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'chkKhong_no_khac_do_an_khoa_luan
        '
        resources.ApplyResources(Me.chkKhong_no_khac_do_an_khoa_luan, "chkKhong_no_khac_do_an_khoa_luan")
        Me.chkKhong_no_khac_do_an_khoa_luan.Name = "chkKhong_no_khac_do_an_khoa_luan"
        Me.chkKhong_no_khac_do_an_khoa_luan.UseVisualStyleBackColor = True
        '
        'txtTBCHT10_do_an_khoa_luan_chuyen_nganh
        '
        resources.ApplyResources(Me.txtTBCHT10_do_an_khoa_luan_chuyen_nganh, "txtTBCHT10_do_an_khoa_luan_chuyen_nganh")
        Me.txtTBCHT10_do_an_khoa_luan_chuyen_nganh.Name = "txtTBCHT10_do_an_khoa_luan_chuyen_nganh"
        '
        'chkKhong_no_giay_to_do_an_khoa_luan
        '
        resources.ApplyResources(Me.chkKhong_no_giay_to_do_an_khoa_luan, "chkKhong_no_giay_to_do_an_khoa_luan")
        Me.chkKhong_no_giay_to_do_an_khoa_luan.Name = "chkKhong_no_giay_to_do_an_khoa_luan"
        Me.chkKhong_no_giay_to_do_an_khoa_luan.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'chkKhong_no_hoc_phi_do_an_khoa_luan
        '
        resources.ApplyResources(Me.chkKhong_no_hoc_phi_do_an_khoa_luan, "chkKhong_no_hoc_phi_do_an_khoa_luan")
        Me.chkKhong_no_hoc_phi_do_an_khoa_luan.Name = "chkKhong_no_hoc_phi_do_an_khoa_luan"
        Me.chkKhong_no_hoc_phi_do_an_khoa_luan.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'txtTBCHP
        '
        resources.ApplyResources(Me.txtTBCHP, "txtTBCHP")
        Me.txtTBCHP.Name = "txtTBCHP"
        '
        'txtTBCHT4_do_an_khoa_luan_chuyen_nganh
        '
        resources.ApplyResources(Me.txtTBCHT4_do_an_khoa_luan_chuyen_nganh, "txtTBCHT4_do_an_khoa_luan_chuyen_nganh")
        Me.txtTBCHT4_do_an_khoa_luan_chuyen_nganh.Name = "txtTBCHT4_do_an_khoa_luan_chuyen_nganh"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'txtPhan_tram_hoc_phan_chua_dat_do_an_khoa_luan
        '
        resources.ApplyResources(Me.txtPhan_tram_hoc_phan_chua_dat_do_an_khoa_luan, "txtPhan_tram_hoc_phan_chua_dat_do_an_khoa_luan")
        Me.txtPhan_tram_hoc_phan_chua_dat_do_an_khoa_luan.Name = "txtPhan_tram_hoc_phan_chua_dat_do_an_khoa_luan"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'txtDiem_ren_luyen_toan_khoa
        '
        resources.ApplyResources(Me.txtDiem_ren_luyen_toan_khoa, "txtDiem_ren_luyen_toan_khoa")
        Me.txtDiem_ren_luyen_toan_khoa.Name = "txtDiem_ren_luyen_toan_khoa"
        '
        'txtTBCHT10_do_an_khoa_luan
        '
        resources.ApplyResources(Me.txtTBCHT10_do_an_khoa_luan, "txtTBCHT10_do_an_khoa_luan")
        Me.txtTBCHT10_do_an_khoa_luan.Name = "txtTBCHT10_do_an_khoa_luan"
        '
        'btnMucKyLuat1
        '
        resources.ApplyResources(Me.btnMucKyLuat1, "btnMucKyLuat1")
        Me.btnMucKyLuat1.Name = "btnMucKyLuat1"
        Me.btnMucKyLuat1.UseVisualStyleBackColor = True
        '
        'txtMuc_ky_luat_do_an_khoa_luan
        '
        resources.ApplyResources(Me.txtMuc_ky_luat_do_an_khoa_luan, "txtMuc_ky_luat_do_an_khoa_luan")
        Me.txtMuc_ky_luat_do_an_khoa_luan.Name = "txtMuc_ky_luat_do_an_khoa_luan"
        '
        'chkKhong_no_hoc_phan_do_an_khoa_luan
        '
        resources.ApplyResources(Me.chkKhong_no_hoc_phan_do_an_khoa_luan, "chkKhong_no_hoc_phan_do_an_khoa_luan")
        Me.chkKhong_no_hoc_phan_do_an_khoa_luan.Checked = True
        Me.chkKhong_no_hoc_phan_do_an_khoa_luan.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKhong_no_hoc_phan_do_an_khoa_luan.Name = "chkKhong_no_hoc_phan_do_an_khoa_luan"
        Me.chkKhong_no_hoc_phan_do_an_khoa_luan.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'txtSo_tin_chi_dat_do_an_khoa_luan
        '
        resources.ApplyResources(Me.txtSo_tin_chi_dat_do_an_khoa_luan, "txtSo_tin_chi_dat_do_an_khoa_luan")
        Me.txtSo_tin_chi_dat_do_an_khoa_luan.Name = "txtSo_tin_chi_dat_do_an_khoa_luan"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtSo_tin_chi_thi_lai_do_an_khoa_luan
        '
        resources.ApplyResources(Me.txtSo_tin_chi_thi_lai_do_an_khoa_luan, "txtSo_tin_chi_thi_lai_do_an_khoa_luan")
        Me.txtSo_tin_chi_thi_lai_do_an_khoa_luan.Name = "txtSo_tin_chi_thi_lai_do_an_khoa_luan"
        '
        'txtTBCHT4_do_an_khoa_luan
        '
        resources.ApplyResources(Me.txtTBCHT4_do_an_khoa_luan, "txtTBCHT4_do_an_khoa_luan")
        Me.txtTBCHT4_do_an_khoa_luan.Name = "txtTBCHT4_do_an_khoa_luan"
        '
        'lblDien_kien_TBCHT
        '
        Me.lblDien_kien_TBCHT.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblDien_kien_TBCHT, "lblDien_kien_TBCHT")
        Me.lblDien_kien_TBCHT.Name = "lblDien_kien_TBCHT"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'TabLuanVan
        '
        Me.TabLuanVan.Controls.Add(Me.chkAllKhoaLuan)
        Me.TabLuanVan.Controls.Add(Me.labSo_sv_DA_KL)
        Me.TabLuanVan.Controls.Add(Me.Label4)
        Me.TabLuanVan.Controls.Add(Me.grdViewLuanVan)
        resources.ApplyResources(Me.TabLuanVan, "TabLuanVan")
        Me.TabLuanVan.Name = "TabLuanVan"
        Me.TabLuanVan.UseVisualStyleBackColor = True
        '
        'chkAllKhoaLuan
        '
        resources.ApplyResources(Me.chkAllKhoaLuan, "chkAllKhoaLuan")
        Me.chkAllKhoaLuan.Name = "chkAllKhoaLuan"
        Me.chkAllKhoaLuan.UseVisualStyleBackColor = True
        '
        'labSo_sv_DA_KL
        '
        resources.ApplyResources(Me.labSo_sv_DA_KL, "labSo_sv_DA_KL")
        Me.labSo_sv_DA_KL.BackColor = System.Drawing.Color.Transparent
        Me.labSo_sv_DA_KL.Name = "labSo_sv_DA_KL"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'grdViewLuanVan
        '
        Me.grdViewLuanVan.AllowUserToAddRows = False
        Me.grdViewLuanVan.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewLuanVan, "grdViewLuanVan")
        Me.grdViewLuanVan.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewLuanVan.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewLuanVan.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdViewLuanVan.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.imgLock, Me.Locked, Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh, Me.Ten_lop, Me.Nam_hoc, Me.Lan_xet, Me.TBCHT10, Me.Xep_hang, Me.TBCHT4, Me.Xep_loai4, Me.Ghi_chu, Me.CreateUserName, Me.CreateDate})
        Me.grdViewLuanVan.Name = "grdViewLuanVan"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewLuanVan.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        Me.Chon.FalseValue = "False"
        Me.Chon.Frozen = True
        resources.ApplyResources(Me.Chon, "Chon")
        Me.Chon.Name = "Chon"
        Me.Chon.TrueValue = "True"
        '
        'imgLock
        '
        Me.imgLock.DataPropertyName = "imgLock"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.imgLock.DefaultCellStyle = DataGridViewCellStyle3
        Me.imgLock.Frozen = True
        resources.ApplyResources(Me.imgLock, "imgLock")
        Me.imgLock.Name = "imgLock"
        Me.imgLock.ReadOnly = True
        Me.imgLock.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Locked
        '
        Me.Locked.DataPropertyName = "Locked"
        Me.Locked.Frozen = True
        resources.ApplyResources(Me.Locked, "Locked")
        Me.Locked.Name = "Locked"
        Me.Locked.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv.DefaultCellStyle = DataGridViewCellStyle4
        Me.Ma_sv.Frozen = True
        resources.ApplyResources(Me.Ma_sv, "Ma_sv")
        Me.Ma_sv.Name = "Ma_sv"
        Me.Ma_sv.ReadOnly = True
        Me.Ma_sv.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Ho_ten
        '
        Me.Ho_ten.DataPropertyName = "Ho_ten"
        Me.Ho_ten.Frozen = True
        resources.ApplyResources(Me.Ho_ten, "Ho_ten")
        Me.Ho_ten.Name = "Ho_ten"
        Me.Ho_ten.ReadOnly = True
        Me.Ho_ten.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Ngay_sinh
        '
        Me.Ngay_sinh.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Format = "dd/MM/yyyy"
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.ReadOnly = True
        Me.Ngay_sinh.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Ten_lop
        '
        Me.Ten_lop.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ten_lop.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Ten_lop, "Ten_lop")
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.ReadOnly = True
        Me.Ten_lop.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Nam_hoc
        '
        Me.Nam_hoc.DataPropertyName = "Nam_hoc"
        resources.ApplyResources(Me.Nam_hoc, "Nam_hoc")
        Me.Nam_hoc.Name = "Nam_hoc"
        Me.Nam_hoc.ReadOnly = True
        '
        'Lan_xet
        '
        Me.Lan_xet.DataPropertyName = "Lan_xet"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Lan_xet.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.Lan_xet, "Lan_xet")
        Me.Lan_xet.Name = "Lan_xet"
        Me.Lan_xet.ReadOnly = True
        Me.Lan_xet.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TBCHT10
        '
        Me.TBCHT10.DataPropertyName = "TBCHT10"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TBCHT10.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.TBCHT10, "TBCHT10")
        Me.TBCHT10.Name = "TBCHT10"
        Me.TBCHT10.ReadOnly = True
        Me.TBCHT10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Xep_hang
        '
        Me.Xep_hang.DataPropertyName = "Xep_hang"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Xep_hang.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.Xep_hang, "Xep_hang")
        Me.Xep_hang.Name = "Xep_hang"
        Me.Xep_hang.ReadOnly = True
        Me.Xep_hang.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TBCHT4
        '
        Me.TBCHT4.DataPropertyName = "TBCHT4"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TBCHT4.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.TBCHT4, "TBCHT4")
        Me.TBCHT4.Name = "TBCHT4"
        '
        'Xep_loai4
        '
        Me.Xep_loai4.DataPropertyName = "Xep_loai4"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Xep_loai4.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.Xep_loai4, "Xep_loai4")
        Me.Xep_loai4.Name = "Xep_loai4"
        '
        'Ghi_chu
        '
        Me.Ghi_chu.DataPropertyName = "Ghi_chu"
        resources.ApplyResources(Me.Ghi_chu, "Ghi_chu")
        Me.Ghi_chu.Name = "Ghi_chu"
        Me.Ghi_chu.ReadOnly = True
        Me.Ghi_chu.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'CreateUserName
        '
        Me.CreateUserName.DataPropertyName = "CreateUserName"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.CreateUserName.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.CreateUserName, "CreateUserName")
        Me.CreateUserName.Name = "CreateUserName"
        '
        'CreateDate
        '
        Me.CreateDate.DataPropertyName = "CreateDate"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.CreateDate.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.CreateDate, "CreateDate")
        Me.CreateDate.Name = "CreateDate"
        '
        'TabThiTotNghiep
        '
        Me.TabThiTotNghiep.Controls.Add(Me.labSo_sv_ThiTN)
        Me.TabThiTotNghiep.Controls.Add(Me.Label12)
        Me.TabThiTotNghiep.Controls.Add(Me.grdViewThiTotNghiep)
        Me.TabThiTotNghiep.Controls.Add(Me.chkAllTN)
        resources.ApplyResources(Me.TabThiTotNghiep, "TabThiTotNghiep")
        Me.TabThiTotNghiep.Name = "TabThiTotNghiep"
        Me.TabThiTotNghiep.UseVisualStyleBackColor = True
        '
        'labSo_sv_ThiTN
        '
        resources.ApplyResources(Me.labSo_sv_ThiTN, "labSo_sv_ThiTN")
        Me.labSo_sv_ThiTN.BackColor = System.Drawing.Color.Transparent
        Me.labSo_sv_ThiTN.Name = "labSo_sv_ThiTN"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Name = "Label12"
        '
        'grdViewThiTotNghiep
        '
        Me.grdViewThiTotNghiep.AllowUserToAddRows = False
        Me.grdViewThiTotNghiep.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewThiTotNghiep, "grdViewThiTotNghiep")
        Me.grdViewThiTotNghiep.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewThiTotNghiep.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewThiTotNghiep.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.grdViewThiTotNghiep.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.imgLockTN, Me.Locked_thi_tn, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.Nam_hoc1, Me.DataGridViewTextBoxColumn6, Me.So_lan_thi, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.LockedTN})
        Me.grdViewThiTotNghiep.Name = "grdViewThiTotNghiep"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewThiTotNghiep.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.DataPropertyName = "Chon"
        Me.DataGridViewCheckBoxColumn1.FalseValue = "False"
        Me.DataGridViewCheckBoxColumn1.Frozen = True
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn1, "DataGridViewCheckBoxColumn1")
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.TrueValue = "True"
        '
        'imgLockTN
        '
        Me.imgLockTN.DataPropertyName = "imgLock"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.imgLockTN.DefaultCellStyle = DataGridViewCellStyle16
        Me.imgLockTN.Frozen = True
        resources.ApplyResources(Me.imgLockTN, "imgLockTN")
        Me.imgLockTN.Name = "imgLockTN"
        Me.imgLockTN.ReadOnly = True
        Me.imgLockTN.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Locked_thi_tn
        '
        Me.Locked_thi_tn.DataPropertyName = "Locked"
        Me.Locked_thi_tn.Frozen = True
        resources.ApplyResources(Me.Locked_thi_tn, "Locked_thi_tn")
        Me.Locked_thi_tn.Name = "Locked_thi_tn"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridViewTextBoxColumn2.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Ho_ten"
        Me.DataGridViewTextBoxColumn3.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.Format = "dd/MM/yyyy"
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridViewTextBoxColumn4.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridViewTextBoxColumn5.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Nam_hoc1
        '
        Me.Nam_hoc1.DataPropertyName = "Nam_hoc"
        Me.Nam_hoc1.Frozen = True
        resources.ApplyResources(Me.Nam_hoc1, "Nam_hoc1")
        Me.Nam_hoc1.Name = "Nam_hoc1"
        Me.Nam_hoc1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "Lan_xet"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewTextBoxColumn6.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'So_lan_thi
        '
        Me.So_lan_thi.DataPropertyName = "So_lan_thi"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_lan_thi.DefaultCellStyle = DataGridViewCellStyle21
        Me.So_lan_thi.Frozen = True
        resources.ApplyResources(Me.So_lan_thi, "So_lan_thi")
        Me.So_lan_thi.Name = "So_lan_thi"
        Me.So_lan_thi.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "TBCHT10"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle22
        Me.DataGridViewTextBoxColumn7.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "Xep_hang"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle23
        Me.DataGridViewTextBoxColumn8.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "TBCHT4"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle24
        Me.DataGridViewTextBoxColumn9.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "Xep_loai4"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle25
        Me.DataGridViewTextBoxColumn10.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn10, "DataGridViewTextBoxColumn10")
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "Ghi_chu"
        Me.DataGridViewTextBoxColumn11.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn11, "DataGridViewTextBoxColumn11")
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "CreateUserName"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle26
        Me.DataGridViewTextBoxColumn12.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn12, "DataGridViewTextBoxColumn12")
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "CreateDate"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle27
        Me.DataGridViewTextBoxColumn13.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn13, "DataGridViewTextBoxColumn13")
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        '
        'LockedTN
        '
        Me.LockedTN.DataPropertyName = "Locked"
        Me.LockedTN.Frozen = True
        resources.ApplyResources(Me.LockedTN, "LockedTN")
        Me.LockedTN.Name = "LockedTN"
        '
        'chkAllTN
        '
        resources.ApplyResources(Me.chkAllTN, "chkAllTN")
        Me.chkAllTN.Name = "chkAllTN"
        Me.chkAllTN.UseVisualStyleBackColor = True
        '
        'TabNoThiTotNghiep
        '
        Me.TabNoThiTotNghiep.Controls.Add(Me.chkAllNoTN)
        Me.TabNoThiTotNghiep.Controls.Add(Me.labSo_sv_No_thiTN)
        Me.TabNoThiTotNghiep.Controls.Add(Me.Label13)
        Me.TabNoThiTotNghiep.Controls.Add(Me.grdViewNoThiTotNghiep)
        Me.TabNoThiTotNghiep.Controls.Add(Me.lblNoThi)
        Me.TabNoThiTotNghiep.Controls.Add(Me.Label6)
        resources.ApplyResources(Me.TabNoThiTotNghiep, "TabNoThiTotNghiep")
        Me.TabNoThiTotNghiep.Name = "TabNoThiTotNghiep"
        Me.TabNoThiTotNghiep.UseVisualStyleBackColor = True
        '
        'chkAllNoTN
        '
        resources.ApplyResources(Me.chkAllNoTN, "chkAllNoTN")
        Me.chkAllNoTN.Name = "chkAllNoTN"
        Me.chkAllNoTN.UseVisualStyleBackColor = True
        '
        'labSo_sv_No_thiTN
        '
        resources.ApplyResources(Me.labSo_sv_No_thiTN, "labSo_sv_No_thiTN")
        Me.labSo_sv_No_thiTN.BackColor = System.Drawing.Color.Transparent
        Me.labSo_sv_No_thiTN.Name = "labSo_sv_No_thiTN"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Name = "Label13"
        '
        'grdViewNoThiTotNghiep
        '
        Me.grdViewNoThiTotNghiep.AllowUserToAddRows = False
        Me.grdViewNoThiTotNghiep.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewNoThiTotNghiep, "grdViewNoThiTotNghiep")
        Me.grdViewNoThiTotNghiep.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewNoThiTotNghiep.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle28.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewNoThiTotNghiep.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle28
        Me.grdViewNoThiTotNghiep.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon1, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn18, Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn20, Me.DataGridViewTextBoxColumn21, Me.DataGridViewTextBoxColumn22, Me.DataGridViewTextBoxColumn23, Me.DataGridViewTextBoxColumn24, Me.DataGridViewTextBoxColumn25, Me.DataGridViewTextBoxColumn26})
        Me.grdViewNoThiTotNghiep.Name = "grdViewNoThiTotNghiep"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle29.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewNoThiTotNghiep.RowHeadersDefaultCellStyle = DataGridViewCellStyle29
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
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle30
        Me.DataGridViewTextBoxColumn15.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn15, "DataGridViewTextBoxColumn15")
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "Ho_ten"
        Me.DataGridViewTextBoxColumn16.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn16, "DataGridViewTextBoxColumn16")
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle31.Format = "dd/MM/yyyy"
        Me.DataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle31
        resources.ApplyResources(Me.DataGridViewTextBoxColumn17, "DataGridViewTextBoxColumn17")
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn18.DefaultCellStyle = DataGridViewCellStyle32
        resources.ApplyResources(Me.DataGridViewTextBoxColumn18, "DataGridViewTextBoxColumn18")
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        Me.DataGridViewTextBoxColumn18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.DataPropertyName = "Lan_xet"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn19.DefaultCellStyle = DataGridViewCellStyle33
        resources.ApplyResources(Me.DataGridViewTextBoxColumn19, "DataGridViewTextBoxColumn19")
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        Me.DataGridViewTextBoxColumn19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.DataPropertyName = "TBCHT10"
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn20.DefaultCellStyle = DataGridViewCellStyle34
        resources.ApplyResources(Me.DataGridViewTextBoxColumn20, "DataGridViewTextBoxColumn20")
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.DataPropertyName = "Xep_hang"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn21.DefaultCellStyle = DataGridViewCellStyle35
        resources.ApplyResources(Me.DataGridViewTextBoxColumn21, "DataGridViewTextBoxColumn21")
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        Me.DataGridViewTextBoxColumn21.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.DataPropertyName = "TBCHT4"
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn22.DefaultCellStyle = DataGridViewCellStyle36
        resources.ApplyResources(Me.DataGridViewTextBoxColumn22, "DataGridViewTextBoxColumn22")
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.DataPropertyName = "Xep_loai4"
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn23.DefaultCellStyle = DataGridViewCellStyle37
        resources.ApplyResources(Me.DataGridViewTextBoxColumn23, "DataGridViewTextBoxColumn23")
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.DataPropertyName = "Ly_do"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn24, "DataGridViewTextBoxColumn24")
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.ReadOnly = True
        Me.DataGridViewTextBoxColumn24.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.DataPropertyName = "CreateUserName"
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn25.DefaultCellStyle = DataGridViewCellStyle38
        resources.ApplyResources(Me.DataGridViewTextBoxColumn25, "DataGridViewTextBoxColumn25")
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.DataPropertyName = "CreateDate"
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn26.DefaultCellStyle = DataGridViewCellStyle39
        resources.ApplyResources(Me.DataGridViewTextBoxColumn26, "DataGridViewTextBoxColumn26")
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        '
        'lblNoThi
        '
        resources.ApplyResources(Me.lblNoThi, "lblNoThi")
        Me.lblNoThi.BackColor = System.Drawing.Color.Transparent
        Me.lblNoThi.Name = "lblNoThi"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Name = "Label6"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_hoc.FormattingEnabled = True
        resources.ApplyResources(Me.cmbNam_hoc, "cmbNam_hoc")
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'cmbLan_thu
        '
        Me.cmbLan_thu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLan_thu.FormattingEnabled = True
        Me.cmbLan_thu.Items.AddRange(New Object() {resources.GetString("cmbLan_thu.Items"), resources.GetString("cmbLan_thu.Items1"), resources.GetString("cmbLan_thu.Items2"), resources.GetString("cmbLan_thu.Items3"), resources.GetString("cmbLan_thu.Items4"), resources.GetString("cmbLan_thu.Items5"), resources.GetString("cmbLan_thu.Items6"), resources.GetString("cmbLan_thu.Items7"), resources.GetString("cmbLan_thu.Items8"), resources.GetString("cmbLan_thu.Items9")})
        resources.ApplyResources(Me.cmbLan_thu, "cmbLan_thu")
        Me.cmbLan_thu.Name = "cmbLan_thu"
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
        'lblLan_thi
        '
        Me.lblLan_thi.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblLan_thi, "lblLan_thi")
        Me.lblLan_thi.Name = "lblLan_thi"
        '
        'cmbLan_thi
        '
        Me.cmbLan_thi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLan_thi.Items.AddRange(New Object() {resources.GetString("cmbLan_thi.Items"), resources.GetString("cmbLan_thi.Items1"), resources.GetString("cmbLan_thi.Items2")})
        resources.ApplyResources(Me.cmbLan_thi, "cmbLan_thi")
        Me.cmbLan_thi.Name = "cmbLan_thi"
        '
        'HeKhoaKhoaLop1
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'frmXetLuanVan
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.lblLan_thi)
        Me.Controls.Add(Me.txtMa_ho_ten)
        Me.Controls.Add(Me.cmbLan_thi)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.cmbLan_thu)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TabXetLuanVan)
        Me.KeyPreview = True
        Me.Name = "frmXetLuanVan"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabXetLuanVan.ResumeLayout(False)
        Me.TabDieuKienXet.ResumeLayout(False)
        Me.TabDieuKienXet.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabLuanVan.ResumeLayout(False)
        Me.TabLuanVan.PerformLayout()
        CType(Me.grdViewLuanVan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabThiTotNghiep.ResumeLayout(False)
        Me.TabThiTotNghiep.PerformLayout()
        CType(Me.grdViewThiTotNghiep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabNoThiTotNghiep.ResumeLayout(False)
        Me.TabNoThiTotNghiep.PerformLayout()
        CType(Me.grdViewNoThiTotNghiep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

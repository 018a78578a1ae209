Partial Class frmQuanlyNghiHuu
    Inherits System.Windows.Forms.Form

    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPanelDonViPhongBan As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel0Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Public WithEvents cmdAddQDNghiHuu As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdViewHoSo As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrint_ As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrint_DSCB_ChuanbiVehuu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdViewDanhSachDuKienXet As System.Windows.Forms.DataGridView
    Friend WithEvents uiPanelTruongHienThi As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel1Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents cmbTrang_thai_lam_viec As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtHo_ten As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DonViToChuc As DonViPhongBan
    Friend WithEvents TruongHienThi As TruongHienThi
    Friend WithEvents cmbLoai_hop_dong As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents dtpNgay_canh_bao As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents cmdSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrint_Quyetdinh_Nghihuu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ThongKeNamNu2 As ThongKeNamNu
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabXetVeHuu As System.Windows.Forms.TabPage
    Friend WithEvents TabDaVeHuu As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTuoiNu As System.Windows.Forms.TextBox
    Friend WithEvents txtTuoi_nam As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grdDanhSachDaXet As System.Windows.Forms.DataGridView
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents chkAll1 As System.Windows.Forms.CheckBox
    Friend WithEvents txtLy_do As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtNgay_canh_bao_truoc As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbDot_nghi_huu As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_nghi_huu As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents grdDanhSachNghiHuu As System.Windows.Forms.DataGridView
    Friend WithEvents cmdPrint_DSCB_DaVehuu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbThang_xet As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_xet As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbDot_xet As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim pnlDieuKien As New System.Windows.Forms.FlowLayoutPanel With {.Dock = System.Windows.Forms.DockStyle.Top, .AutoSize = True, .Name = "pnlDieuKien"}
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager()
        Me.uiPanelDonViPhongBan = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanel0Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdAddQDNghiHuu = New System.Windows.Forms.ToolStripButton()
        Me.cmdViewHoSo = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint_ = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdPrint_DSCB_ChuanbiVehuu = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.grdViewDanhSachDuKienXet = New System.Windows.Forms.DataGridView()
        Me.uiPanelTruongHienThi = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanel1Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.cmbTrang_thai_lam_viec = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtHo_ten = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DonViToChuc = New DonViPhongBan()
        Me.TruongHienThi = New TruongHienThi()
        Me.cmbLoai_hop_dong = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton()
        Me.dtpNgay_canh_bao = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdSearch = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint_Quyetdinh_Nghihuu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThongKeNamNu2 = New ThongKeNamNu()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabXetVeHuu = New System.Windows.Forms.TabPage()
        Me.TabDaVeHuu = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTuoiNu = New System.Windows.Forms.TextBox()
        Me.txtTuoi_nam = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grdDanhSachDaXet = New System.Windows.Forms.DataGridView()
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.chkAll1 = New System.Windows.Forms.CheckBox()
        Me.txtLy_do = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtNgay_canh_bao_truoc = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbDot_nghi_huu = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmbNam_nghi_huu = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.grdDanhSachNghiHuu = New System.Windows.Forms.DataGridView()
        Me.cmdPrint_DSCB_DaVehuu = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmbThang_xet = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbNam_xet = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbDot_xet = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtNamDongBHXH = New System.Windows.Forms.TextBox()
        Me.cmbThang_nghi_huu = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Ma_can_bo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tuoi_xet_nghi_huu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Gioi_tinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_phong_ban = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_chuc_vu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_nam_dong_bhxh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_nghi_huu_du_kien = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tuoi_xet_nghi_huu1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chuc_vu_truoc_khi_xet_nghi_huu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_nam_dong_bhxh1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_du_kien_nghi_huu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ly_do_xet_nghi_huu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chuc_vu_truoc_nghi_huu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_quyet_dinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_quyet_dinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Noi_dung_quyet_dinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ThongKeNamNu1 = New ThongKeNamNu()
        Me.dtpDen_ngay_canh_bao = New System.Windows.Forms.DateTimePicker()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.uiPanelDonViPhongBan.Name = "uiPanelDonViPhongBan"
        Me.uiPanelDonViPhongBan.Text = "Đơn vị - phòng ban"
        Me.uiPanel0Container.Name = "uiPanel0Container"
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.cmdAddQDNghiHuu.Name = "cmdAddQDNghiHuu"
        Me.cmdAddQDNghiHuu.Text = "Quyết định nghỉ hưu"
        Me.cmdViewHoSo.Name = "cmdViewHoSo"
        Me.cmdViewHoSo.Text = "Xem hồ sơ"
        Me.cmdPrint_.Name = "cmdPrint_"
        Me.cmdPrint_.Text = "In"
        Me.cmdPrint_DSCB_ChuanbiVehuu.Name = "cmdPrint_DSCB_ChuanbiVehuu"
        Me.cmdPrint_DSCB_ChuanbiVehuu.Text = "Danh sách chuẩn bị nghỉ hưu"
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Text = "Đóng"
        Me.grdViewDanhSachDuKienXet.Name = "grdViewDanhSachDuKienXet"
        Me.grdViewDanhSachDuKienXet.Dock = System.Windows.Forms.DockStyle.Top
        Me.grdViewDanhSachDuKienXet.Height = 260
        Me.uiPanelTruongHienThi.Name = "uiPanelTruongHienThi"
        Me.uiPanelTruongHienThi.Text = "Trường hiển thị"
        Me.uiPanel1Container.Name = "uiPanel1Container"
        Me.cmbTrang_thai_lam_viec.Name = "cmbTrang_thai_lam_viec"
        Me.Label7.Name = "Label7"
        Me.txtHo_ten.Name = "txtHo_ten"
        Me.Label6.Name = "Label6"
        Me.DonViToChuc.Name = "DonViToChuc"
        Me.DonViToChuc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TruongHienThi.Name = "TruongHienThi"
        Me.TruongHienThi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbLoai_hop_dong.Name = "cmbLoai_hop_dong"
        Me.Label3.Name = "Label3"
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Text = "Xuất Excel"
        Me.dtpNgay_canh_bao.Name = "dtpNgay_canh_bao"
        Me.Label1.Name = "Label1"
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Text = "Tìm kiếm"
        Me.cmdPrint_Quyetdinh_Nghihuu.Name = "cmdPrint_Quyetdinh_Nghihuu"
        Me.cmdPrint_Quyetdinh_Nghihuu.Text = "Quyết định nghỉ hưu"
        Me.ThongKeNamNu2.Name = "ThongKeNamNu2"
        Me.ThongKeNamNu2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ThongKeNamNu2.Height = 40
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabXetVeHuu.Name = "TabXetVeHuu"
        Me.TabXetVeHuu.Text = "Dự kiến nghỉ hưu"
        Me.TabDaVeHuu.Name = "TabDaVeHuu"
        Me.TabDaVeHuu.Text = "Đã nghỉ hưu"
        Me.Label4.Name = "Label4"
        Me.txtTuoiNu.Name = "txtTuoiNu"
        Me.txtTuoi_nam.Name = "txtTuoi_nam"
        Me.Label2.Name = "Label2"
        Me.grdDanhSachDaXet.Name = "grdDanhSachDaXet"
        Me.grdDanhSachDaXet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Text = "Chọn tất cả"
        Me.chkAll.AutoSize = True
        Me.chkAll1.Name = "chkAll1"
        Me.chkAll1.Text = "Chọn tất cả"
        Me.chkAll1.AutoSize = True
        Me.txtLy_do.Name = "txtLy_do"
        Me.Label8.Name = "Label8"
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Text = "Xóa khỏi danh sách"
        Me.btnDelete.AutoSize = True
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Text = "Thêm vào danh sách"
        Me.btnAdd.AutoSize = True
        Me.Label11.Name = "Label11"
        Me.txtNgay_canh_bao_truoc.Name = "txtNgay_canh_bao_truoc"
        Me.Label10.Name = "Label10"
        Me.cmbDot_nghi_huu.Name = "cmbDot_nghi_huu"
        Me.Label13.Name = "Label13"
        Me.cmbNam_nghi_huu.Name = "cmbNam_nghi_huu"
        Me.Label12.Name = "Label12"
        Me.grdDanhSachNghiHuu.Name = "grdDanhSachNghiHuu"
        Me.grdDanhSachNghiHuu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdPrint_DSCB_DaVehuu.Name = "cmdPrint_DSCB_DaVehuu"
        Me.cmdPrint_DSCB_DaVehuu.Text = "Danh sách đã nghỉ hưu"
        Me.cmbThang_xet.Name = "cmbThang_xet"
        Me.Label5.Name = "Label5"
        Me.cmbNam_xet.Name = "cmbNam_xet"
        Me.Label9.Name = "Label9"
        Me.cmbDot_xet.Name = "cmbDot_xet"
        Me.Label14.Name = "Label14"
        Me.Label15.Name = "Label15"
        Me.txtNamDongBHXH.Name = "txtNamDongBHXH"
        Me.cmbThang_nghi_huu.Name = "cmbThang_nghi_huu"
        Me.Label16.Name = "Label16"
        Me.Chon.Name = "Chon"
        Me.Chon.DataPropertyName = "Chon"
        Me.Chon.HeaderText = "Chọn"
        Me.Ma_can_bo.Name = "Ma_can_bo"
        Me.Ma_can_bo.DataPropertyName = "Ma_can_bo"
        Me.Ma_can_bo.HeaderText = "Mã cán bộ"
        Me.Ho_ten.Name = "Ho_ten"
        Me.Ho_ten.DataPropertyName = "Ho_ten"
        Me.Ho_ten.HeaderText = "Họ tên"
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.DataPropertyName = "Ngay_sinh"
        Me.Ngay_sinh.HeaderText = "Ngày sinh"
        Me.Tuoi_xet_nghi_huu.Name = "Tuoi_xet_nghi_huu"
        Me.Tuoi_xet_nghi_huu.DataPropertyName = "Tuoi_xet_nghi_huu"
        Me.Tuoi_xet_nghi_huu.HeaderText = "Tuổi nghỉ hưu"
        Me.Gioi_tinh.Name = "Gioi_tinh"
        Me.Gioi_tinh.DataPropertyName = "Gioi_tinh"
        Me.Gioi_tinh.HeaderText = "Giới tính"
        Me.Ten_phong_ban.Name = "Ten_phong_ban"
        Me.Ten_phong_ban.DataPropertyName = "Ten_phong_ban"
        Me.Ten_phong_ban.HeaderText = "Phòng ban"
        Me.Ten_chuc_vu.Name = "Ten_chuc_vu"
        Me.Ten_chuc_vu.DataPropertyName = "Ten_chuc_vu"
        Me.Ten_chuc_vu.HeaderText = "Chức vụ"
        Me.So_nam_dong_bhxh.Name = "So_nam_dong_bhxh"
        Me.So_nam_dong_bhxh.DataPropertyName = "So_nam_dong_bhxh"
        Me.So_nam_dong_bhxh.HeaderText = "Số năm đóng BHXH"
        Me.Ngay_nghi_huu_du_kien.Name = "Ngay_nghi_huu_du_kien"
        Me.Ngay_nghi_huu_du_kien.DataPropertyName = "Ngay_nghi_huu_du_kien"
        Me.Ngay_nghi_huu_du_kien.HeaderText = "Ngày nghỉ hưu dự kiến"
        Me.Tuoi_xet_nghi_huu1.Name = "Tuoi_xet_nghi_huu1"
        Me.Tuoi_xet_nghi_huu1.DataPropertyName = "Tuoi_xet_nghi_huu"
        Me.Tuoi_xet_nghi_huu1.HeaderText = "Tuổi nghỉ hưu"
        Me.Chuc_vu_truoc_khi_xet_nghi_huu.Name = "Chuc_vu_truoc_khi_xet_nghi_huu"
        Me.Chuc_vu_truoc_khi_xet_nghi_huu.DataPropertyName = "Chuc_vu_truoc_khi_xet_nghi_huu"
        Me.Chuc_vu_truoc_khi_xet_nghi_huu.HeaderText = "Chức vụ trước nghỉ hưu"
        Me.So_nam_dong_bhxh1.Name = "So_nam_dong_bhxh1"
        Me.So_nam_dong_bhxh1.DataPropertyName = "So_nam_dong_bhxh"
        Me.So_nam_dong_bhxh1.HeaderText = "Số năm đóng BHXH"
        Me.Ngay_du_kien_nghi_huu.Name = "Ngay_du_kien_nghi_huu"
        Me.Ngay_du_kien_nghi_huu.DataPropertyName = "Ngay_du_kien_nghi_huu"
        Me.Ngay_du_kien_nghi_huu.HeaderText = "Ngày nghỉ hưu dự kiến"
        Me.Ly_do_xet_nghi_huu.Name = "Ly_do_xet_nghi_huu"
        Me.Ly_do_xet_nghi_huu.DataPropertyName = "Ly_do_xet_nghi_huu"
        Me.Ly_do_xet_nghi_huu.HeaderText = "Lý do"
        Me.Chuc_vu_truoc_nghi_huu.Name = "Chuc_vu_truoc_nghi_huu"
        Me.Chuc_vu_truoc_nghi_huu.DataPropertyName = "Chuc_vu_truoc_nghi_huu"
        Me.Chuc_vu_truoc_nghi_huu.HeaderText = "Chức vụ trước nghỉ hưu"
        Me.So_quyet_dinh.Name = "So_quyet_dinh"
        Me.So_quyet_dinh.DataPropertyName = "So_quyet_dinh"
        Me.So_quyet_dinh.HeaderText = "Số quyết định"
        Me.Ngay_quyet_dinh.Name = "Ngay_quyet_dinh"
        Me.Ngay_quyet_dinh.DataPropertyName = "Ngay_quyet_dinh"
        Me.Ngay_quyet_dinh.HeaderText = "Ngày quyết định"
        Me.Noi_dung_quyet_dinh.Name = "Noi_dung_quyet_dinh"
        Me.Noi_dung_quyet_dinh.DataPropertyName = "Noi_dung_quyet_dinh"
        Me.Noi_dung_quyet_dinh.HeaderText = "Nội dung quyết định"
        Me.ThongKeNamNu1.Name = "ThongKeNamNu1"
        Me.ThongKeNamNu1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ThongKeNamNu1.Height = 40
        Me.dtpDen_ngay_canh_bao.Name = "dtpDen_ngay_canh_bao"
        Me.Label17.Name = "Label17"
        Me.ToolStrip1.Items.Add(Me.cmdAddQDNghiHuu)
        Me.ToolStrip1.Items.Add(Me.cmdViewHoSo)
        Me.ToolStrip1.Items.Add(Me.cmdPrint_)
        Me.cmdPrint_.DropDownItems.Add(Me.cmdPrint_DSCB_ChuanbiVehuu)
        Me.ToolStrip1.Items.Add(Me.cmdClose)
        Me.ToolStrip1.Items.Add(Me.cmdExcel)
        Me.ToolStrip1.Items.Add(Me.cmdSearch)
        Me.cmdPrint_.DropDownItems.Add(Me.cmdPrint_Quyetdinh_Nghihuu)
        Me.TabControl1.TabPages.Add(Me.TabXetVeHuu)
        Me.TabControl1.TabPages.Add(Me.TabDaVeHuu)
        Me.cmdPrint_.DropDownItems.Add(Me.cmdPrint_DSCB_DaVehuu)
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.DataPropertyName = "Chon"
        Me.DataGridViewCheckBoxColumn1.HeaderText = "Chọn"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Ma_can_bo"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Mã cán bộ"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Ho_ten"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Họ tên"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Ngay_sinh"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Ngày sinh"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "Gioi_tinh"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Giới tính"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "Ten_phong_ban"
        Me.DataGridViewTextBoxColumn5.HeaderText = "Phòng ban"
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        Me.DataGridViewCheckBoxColumn2.DataPropertyName = "Chon"
        Me.DataGridViewCheckBoxColumn2.HeaderText = "Chọn"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "Ma_can_bo"
        Me.DataGridViewTextBoxColumn6.HeaderText = "Mã cán bộ"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "Ho_ten"
        Me.DataGridViewTextBoxColumn7.HeaderText = "Họ tên"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "Ngay_sinh"
        Me.DataGridViewTextBoxColumn8.HeaderText = "Ngày sinh"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "Gioi_tinh"
        Me.DataGridViewTextBoxColumn9.HeaderText = "Giới tính"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "Ten_phong_ban"
        Me.DataGridViewTextBoxColumn10.HeaderText = "Phòng ban"
        Me.grdViewDanhSachDuKienXet.Columns.Add(Me.Chon)
        Me.grdViewDanhSachDuKienXet.Columns.Add(Me.Ma_can_bo)
        Me.grdViewDanhSachDuKienXet.Columns.Add(Me.Ho_ten)
        Me.grdViewDanhSachDuKienXet.Columns.Add(Me.Ngay_sinh)
        Me.grdViewDanhSachDuKienXet.Columns.Add(Me.Tuoi_xet_nghi_huu)
        Me.grdViewDanhSachDuKienXet.Columns.Add(Me.Gioi_tinh)
        Me.grdViewDanhSachDuKienXet.Columns.Add(Me.Ten_phong_ban)
        Me.grdViewDanhSachDuKienXet.Columns.Add(Me.Ten_chuc_vu)
        Me.grdViewDanhSachDuKienXet.Columns.Add(Me.So_nam_dong_bhxh)
        Me.grdViewDanhSachDuKienXet.Columns.Add(Me.Ngay_nghi_huu_du_kien)
        Me.grdDanhSachDaXet.Columns.Add(Me.DataGridViewCheckBoxColumn1)
        Me.grdDanhSachDaXet.Columns.Add(Me.DataGridViewTextBoxColumn1)
        Me.grdDanhSachDaXet.Columns.Add(Me.DataGridViewTextBoxColumn2)
        Me.grdDanhSachDaXet.Columns.Add(Me.DataGridViewTextBoxColumn3)
        Me.grdDanhSachDaXet.Columns.Add(Me.Tuoi_xet_nghi_huu1)
        Me.grdDanhSachDaXet.Columns.Add(Me.DataGridViewTextBoxColumn4)
        Me.grdDanhSachDaXet.Columns.Add(Me.DataGridViewTextBoxColumn5)
        Me.grdDanhSachDaXet.Columns.Add(Me.Chuc_vu_truoc_khi_xet_nghi_huu)
        Me.grdDanhSachDaXet.Columns.Add(Me.So_nam_dong_bhxh1)
        Me.grdDanhSachDaXet.Columns.Add(Me.Ngay_du_kien_nghi_huu)
        Me.grdDanhSachDaXet.Columns.Add(Me.Ly_do_xet_nghi_huu)
        Me.grdDanhSachNghiHuu.Columns.Add(Me.DataGridViewCheckBoxColumn2)
        Me.grdDanhSachNghiHuu.Columns.Add(Me.DataGridViewTextBoxColumn6)
        Me.grdDanhSachNghiHuu.Columns.Add(Me.DataGridViewTextBoxColumn7)
        Me.grdDanhSachNghiHuu.Columns.Add(Me.DataGridViewTextBoxColumn8)
        Me.grdDanhSachNghiHuu.Columns.Add(Me.DataGridViewTextBoxColumn9)
        Me.grdDanhSachNghiHuu.Columns.Add(Me.DataGridViewTextBoxColumn10)
        Me.grdDanhSachNghiHuu.Columns.Add(Me.Chuc_vu_truoc_nghi_huu)
        Me.grdDanhSachNghiHuu.Columns.Add(Me.So_quyet_dinh)
        Me.grdDanhSachNghiHuu.Columns.Add(Me.Ngay_quyet_dinh)
        Me.grdDanhSachNghiHuu.Columns.Add(Me.Noi_dung_quyet_dinh)
        Me.uiPanel0Container.Controls.Add(Me.DonViToChuc)
        Me.uiPanel1Container.Controls.Add(Me.TruongHienThi)
        Me.Controls.Add(Me.TabControl1)
        Me.TabXetVeHuu.Controls.Add(Me.grdDanhSachDaXet)
        Me.TabDaVeHuu.Controls.Add(Me.grdDanhSachNghiHuu)
        Me.Controls.Add(Me.ToolStrip1)
        Me.TabXetVeHuu.Controls.Add(Me.grdViewDanhSachDuKienXet)
        pnlDieuKien.Controls.Add(New System.Windows.Forms.Label With {.Text = "Trạng thái", .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 6, 0, 0)})
        pnlDieuKien.Controls.Add(Me.cmbTrang_thai_lam_viec)
        pnlDieuKien.Controls.Add(New System.Windows.Forms.Label With {.Text = "Họ tên", .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 6, 0, 0)})
        pnlDieuKien.Controls.Add(Me.txtHo_ten)
        pnlDieuKien.Controls.Add(New System.Windows.Forms.Label With {.Text = "Loại hợp đồng", .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 6, 0, 0)})
        pnlDieuKien.Controls.Add(Me.cmbLoai_hop_dong)
        pnlDieuKien.Controls.Add(New System.Windows.Forms.Label With {.Text = "Ngày xét", .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 6, 0, 0)})
        pnlDieuKien.Controls.Add(Me.dtpNgay_canh_bao)
        Me.TabXetVeHuu.Controls.Add(Me.ThongKeNamNu2)
        pnlDieuKien.Controls.Add(New System.Windows.Forms.Label With {.Text = "Tuổi nữ", .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 6, 0, 0)})
        pnlDieuKien.Controls.Add(Me.txtTuoiNu)
        pnlDieuKien.Controls.Add(New System.Windows.Forms.Label With {.Text = "Tuổi nam", .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 6, 0, 0)})
        pnlDieuKien.Controls.Add(Me.txtTuoi_nam)
        pnlDieuKien.Controls.Add(Me.chkAll)
        pnlDieuKien.Controls.Add(Me.chkAll1)
        pnlDieuKien.Controls.Add(New System.Windows.Forms.Label With {.Text = "Lý do", .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 6, 0, 0)})
        pnlDieuKien.Controls.Add(Me.txtLy_do)
        pnlDieuKien.Controls.Add(Me.btnDelete)
        pnlDieuKien.Controls.Add(Me.btnAdd)
        pnlDieuKien.Controls.Add(New System.Windows.Forms.Label With {.Text = "Cảnh báo trước (ngày)", .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 6, 0, 0)})
        pnlDieuKien.Controls.Add(Me.txtNgay_canh_bao_truoc)
        pnlDieuKien.Controls.Add(New System.Windows.Forms.Label With {.Text = "Đợt nghỉ hưu", .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 6, 0, 0)})
        pnlDieuKien.Controls.Add(Me.cmbDot_nghi_huu)
        pnlDieuKien.Controls.Add(New System.Windows.Forms.Label With {.Text = "Năm nghỉ hưu", .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 6, 0, 0)})
        pnlDieuKien.Controls.Add(Me.cmbNam_nghi_huu)
        pnlDieuKien.Controls.Add(New System.Windows.Forms.Label With {.Text = "Tháng xét", .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 6, 0, 0)})
        pnlDieuKien.Controls.Add(Me.cmbThang_xet)
        pnlDieuKien.Controls.Add(New System.Windows.Forms.Label With {.Text = "Năm xét", .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 6, 0, 0)})
        pnlDieuKien.Controls.Add(Me.cmbNam_xet)
        pnlDieuKien.Controls.Add(New System.Windows.Forms.Label With {.Text = "Đợt xét", .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 6, 0, 0)})
        pnlDieuKien.Controls.Add(Me.cmbDot_xet)
        pnlDieuKien.Controls.Add(New System.Windows.Forms.Label With {.Text = "Số năm đóng BHXH", .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 6, 0, 0)})
        pnlDieuKien.Controls.Add(Me.txtNamDongBHXH)
        pnlDieuKien.Controls.Add(New System.Windows.Forms.Label With {.Text = "Tháng nghỉ hưu", .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 6, 0, 0)})
        pnlDieuKien.Controls.Add(Me.cmbThang_nghi_huu)
        Me.TabDaVeHuu.Controls.Add(Me.ThongKeNamNu1)
        pnlDieuKien.Controls.Add(New System.Windows.Forms.Label With {.Text = "Đến ngày", .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 6, 0, 0)})
        pnlDieuKien.Controls.Add(Me.dtpDen_ngay_canh_bao)
        Me.Controls.Add(pnlDieuKien)
        Me.UiPanelManager1.ContainerControl = Me
        Me.uiPanelDonViPhongBan.Id = System.Guid.NewGuid()
        Me.UiPanelManager1.Panels.Add(Me.uiPanelDonViPhongBan)
        Me.uiPanelDonViPhongBan.InnerContainer = Me.uiPanel0Container
        Me.uiPanelTruongHienThi.Id = System.Guid.NewGuid()
        Me.UiPanelManager1.Panels.Add(Me.uiPanelTruongHienThi)
        Me.uiPanelTruongHienThi.InnerContainer = Me.uiPanel1Container
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(Me.uiPanelDonViPhongBan.Id, Janus.Windows.UI.Dock.PanelDockStyle.Left, New System.Drawing.Size(250, 300), True)
        Me.UiPanelManager1.AddDockPanelInfo(Me.uiPanelTruongHienThi.Id, Janus.Windows.UI.Dock.PanelDockStyle.Right, New System.Drawing.Size(250, 300), True)
        Me.UiPanelManager1.EndPanelInfo()
        Me.ClientSize = New System.Drawing.Size(1200, 700)
        Me.Name = "frmQuanlyNghiHuu"
        Me.Text = "Quản lý nghỉ hưu"
    End Sub
End Class

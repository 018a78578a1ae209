Partial Class frmQuanlyXetLenLuong
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grdQuanlyLuongHienTai As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nam_xet1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Thang_xet1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dot_xet1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Phan_tram_vuot_khung_moi2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_huong_luong2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_xet_luong_lan_sau2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_quyet_dinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_quyet_dinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ly_do_len_luong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_xet_len_luong_moi1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nam_xet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Thang_xet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dot_xet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_huong_luong1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Bac_luong_moi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents He_so_luong_moi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Phan_tram_huong_luong_moi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Phan_tram_vuot_khung_moi1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_tien_luong_moi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_huong_luong_moi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_xet_len_luong_moi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn35 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Phan_tram_vuot_khung As System.Windows.Forms.DataGridViewTextBoxColumn
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim pnlDieuKien As New System.Windows.Forms.FlowLayoutPanel With {.Dock = System.Windows.Forms.DockStyle.Top, .AutoSize = True, .Name = "pnlDieuKien"}
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.grdQuanlyLuongHienTai = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nam_xet1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Thang_xet1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dot_xet1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Phan_tram_vuot_khung_moi2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_huong_luong2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_xet_luong_lan_sau2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_quyet_dinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_quyet_dinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ly_do_len_luong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_xet_len_luong_moi1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nam_xet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Thang_xet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dot_xet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_huong_luong1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Bac_luong_moi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.He_so_luong_moi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Phan_tram_huong_luong_moi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Phan_tram_vuot_khung_moi1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_tien_luong_moi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_huong_luong_moi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_xet_len_luong_moi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Phan_tram_vuot_khung = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager()
        Me.uiPanelDonViPhongBan = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanel0Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdAddQDXetLenLuong = New System.Windows.Forms.ToolStripButton()
        Me.cmdViewHoSo = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint_ = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdPrint_DSCB_ChuanbiLenLuong = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.uiPanelTruongHienThi = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanel1Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.cmbTrang_thai_lam_viec = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtHo_ten = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DonViToChuc = New CYRITOR.DonViPhongBan()
        Me.TruongHienThi = New CYRITOR.TruongHienThi()
        Me.cmbLoai_hop_dong = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpNgay_canh_bao = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdSearch = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint_Quyetdinh_LenLuong = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThongKeNamNu = New CYRITOR.ThongKeNamNu()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabXetLenLuong = New System.Windows.Forms.TabPage()
        Me.TabDaXetLenLuong = New System.Windows.Forms.TabPage()
        Me.cmbDotXet = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.chkAll1 = New System.Windows.Forms.CheckBox()
        Me.txtLy_do = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtThoi_gian_canh_bao_truoc = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbDot = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmbNam = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmdPrint_DSCB_DaLenLuong = New System.Windows.Forms.ToolStripMenuItem()
        Me.grdQuanlyLuongSapLen = New System.Windows.Forms.DataGridView()
        Me.grdLuongDaXet = New System.Windows.Forms.DataGridView()
        Me.cmbThang = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbThangXet = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbNamXet = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider()
        Me.ThongKeNamNuDaXet = New CYRITOR.ThongKeNamNu()
        Me.cmdUpdate_ngay_xet = New System.Windows.Forms.ToolStripButton()
        Me.dtpDen_ngay_canh_bao = New System.Windows.Forms.DateTimePicker()
        Me.cboVuot_khung = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Phan_tram_vuot_khung_moi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_tien_luong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_huong_luong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_xet_luong_lan_sau = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_huong_luong_moi1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_xet_luong_moi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ghi_chu_luong_hien_tai1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ghi_chu_gian_doan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Text = "Xuất Excel"
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "Danh sách lương hiện tại"
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Text = "Danh sách xét lên lương"
        Me.grdQuanlyLuongHienTai.Name = "grdQuanlyLuongHienTai"
        Me.grdQuanlyLuongHienTai.Dock = System.Windows.Forms.DockStyle.Top
        Me.grdQuanlyLuongHienTai.Height = 260
        Me.uiPanelDonViPhongBan.Name = "uiPanelDonViPhongBan"
        Me.uiPanelDonViPhongBan.Text = "Đơn vị - phòng ban"
        Me.uiPanel0Container.Name = "uiPanel0Container"
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.cmdAddQDXetLenLuong.Name = "cmdAddQDXetLenLuong"
        Me.cmdAddQDXetLenLuong.Text = "Quyết định lên lương"
        Me.cmdViewHoSo.Name = "cmdViewHoSo"
        Me.cmdViewHoSo.Text = "Xem hồ sơ"
        Me.cmdPrint_.Name = "cmdPrint_"
        Me.cmdPrint_.Text = "In"
        Me.cmdPrint_DSCB_ChuanbiLenLuong.Name = "cmdPrint_DSCB_ChuanbiLenLuong"
        Me.cmdPrint_DSCB_ChuanbiLenLuong.Text = "Danh sách chuẩn bị lên lương"
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Text = "Đóng"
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
        Me.dtpNgay_canh_bao.Name = "dtpNgay_canh_bao"
        Me.Label1.Name = "Label1"
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Text = "Tìm kiếm"
        Me.cmdPrint_Quyetdinh_LenLuong.Name = "cmdPrint_Quyetdinh_LenLuong"
        Me.cmdPrint_Quyetdinh_LenLuong.Text = "Quyết định lên lương"
        Me.ThongKeNamNu.Name = "ThongKeNamNu"
        Me.ThongKeNamNu.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ThongKeNamNu.Height = 40
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabXetLenLuong.Name = "TabXetLenLuong"
        Me.TabXetLenLuong.Text = "Xét lên lương"
        Me.TabDaXetLenLuong.Name = "TabDaXetLenLuong"
        Me.TabDaXetLenLuong.Text = "Đã xét lên lương"
        Me.cmbDotXet.Name = "cmbDotXet"
        Me.Label5.Name = "Label5"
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
        Me.txtThoi_gian_canh_bao_truoc.Name = "txtThoi_gian_canh_bao_truoc"
        Me.Label10.Name = "Label10"
        Me.cmbDot.Name = "cmbDot"
        Me.Label13.Name = "Label13"
        Me.cmbNam.Name = "cmbNam"
        Me.Label12.Name = "Label12"
        Me.cmdPrint_DSCB_DaLenLuong.Name = "cmdPrint_DSCB_DaLenLuong"
        Me.cmdPrint_DSCB_DaLenLuong.Text = "Danh sách đã lên lương"
        Me.grdQuanlyLuongSapLen.Name = "grdQuanlyLuongSapLen"
        Me.grdQuanlyLuongSapLen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdLuongDaXet.Name = "grdLuongDaXet"
        Me.grdLuongDaXet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewCheckBoxColumn1.DataPropertyName = "Chon"
        Me.DataGridViewCheckBoxColumn1.HeaderText = "Chọn"
        Me.DataGridViewTextBoxColumn27.DataPropertyName = "Ma_can_bo"
        Me.DataGridViewTextBoxColumn27.HeaderText = "Mã cán bộ"
        Me.DataGridViewTextBoxColumn28.DataPropertyName = "Ho_ten"
        Me.DataGridViewTextBoxColumn28.HeaderText = "Họ tên"
        Me.DataGridViewTextBoxColumn29.DataPropertyName = "Ngay_sinh"
        Me.DataGridViewTextBoxColumn29.HeaderText = "Ngày sinh"
        Me.DataGridViewTextBoxColumn30.DataPropertyName = "Gioi_tinh"
        Me.DataGridViewTextBoxColumn30.HeaderText = "Giới tính"
        Me.DataGridViewTextBoxColumn31.DataPropertyName = "Ten_phong_ban"
        Me.DataGridViewTextBoxColumn31.HeaderText = "Phòng ban"
        Me.DataGridViewTextBoxColumn32.DataPropertyName = "Ten_ngach_luong"
        Me.DataGridViewTextBoxColumn32.HeaderText = "Ngạch"
        Me.DataGridViewTextBoxColumn33.DataPropertyName = "Bac_luong"
        Me.DataGridViewTextBoxColumn33.HeaderText = "Bậc"
        Me.DataGridViewTextBoxColumn34.DataPropertyName = "He_so_luong"
        Me.DataGridViewTextBoxColumn34.HeaderText = "Hệ số"
        Me.DataGridViewTextBoxColumn35.DataPropertyName = "Phan_tram_huong_luong"
        Me.DataGridViewTextBoxColumn35.HeaderText = "% hưởng"
        Me.Phan_tram_vuot_khung.DataPropertyName = "Phan_tram_vuot_khung"
        Me.Phan_tram_vuot_khung.HeaderText = "% vượt khung"
        Me.So_tien_luong.DataPropertyName = "So_tien_luong"
        Me.So_tien_luong.HeaderText = "Số tiền"
        Me.Ngay_huong_luong.DataPropertyName = "Ngay_huong_luong"
        Me.Ngay_huong_luong.HeaderText = "Ngày hưởng lương"
        Me.Ngay_xet_luong_lan_sau.DataPropertyName = "Ngay_xet_luong_lan_sau"
        Me.Ngay_xet_luong_lan_sau.HeaderText = "Ngày kết thúc lương hiện tại"
        Me.Ngay_huong_luong_moi1.DataPropertyName = "Ngay_huong_luong_moi"
        Me.Ngay_huong_luong_moi1.HeaderText = "Ngày hưởng lương mới"
        Me.Phan_tram_vuot_khung_moi.DataPropertyName = "Phan_tram_vuot_khung_moi"
        Me.Phan_tram_vuot_khung_moi.HeaderText = "% vượt khung mới"
        Me.Ngay_xet_luong_moi.DataPropertyName = "Ngay_xet_luong_moi"
        Me.Ngay_xet_luong_moi.HeaderText = "Ngày xét lần sau"
        Me.Ghi_chu_luong_hien_tai1.DataPropertyName = "Ghi_chu_luong_hien_tai"
        Me.Ghi_chu_luong_hien_tai1.HeaderText = "Ghi chú lương"
        Me.Ghi_chu_gian_doan.DataPropertyName = "Ghi_chu_gian_doan"
        Me.Ghi_chu_gian_doan.HeaderText = "Ghi chú gián đoạn"
        Me.grdQuanlyLuongHienTai.AllowUserToAddRows = False
        Me.grdQuanlyLuongSapLen.AllowUserToAddRows = False
        Me.grdLuongDaXet.AllowUserToAddRows = False
        Me.grdQuanlyLuongHienTai.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.DataGridViewTextBoxColumn27, Me.DataGridViewTextBoxColumn28, Me.DataGridViewTextBoxColumn29, Me.DataGridViewTextBoxColumn30, Me.DataGridViewTextBoxColumn31, Me.DataGridViewTextBoxColumn32, Me.DataGridViewTextBoxColumn33, Me.DataGridViewTextBoxColumn34, Me.DataGridViewTextBoxColumn35, Me.Phan_tram_vuot_khung, Me.So_tien_luong, Me.Ngay_huong_luong, Me.Ngay_xet_luong_lan_sau, Me.Ngay_huong_luong_moi1, Me.Phan_tram_vuot_khung_moi, Me.Ngay_xet_luong_moi, Me.Ghi_chu_luong_hien_tai1, Me.Ghi_chu_gian_doan})
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Chon"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Chọn"
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Ma_can_bo"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Mã cán bộ"
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Ho_ten"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Họ tên"
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "Ngay_sinh"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Ngày sinh"
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "Gioi_tinh"
        Me.DataGridViewTextBoxColumn5.HeaderText = "Giới tính"
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "Ten_phong_ban"
        Me.DataGridViewTextBoxColumn11.HeaderText = "Phòng ban"
        Me.Nam_xet.DataPropertyName = "Nam_xet"
        Me.Nam_xet.HeaderText = "Năm xét"
        Me.Thang_xet.DataPropertyName = "Thang_xet"
        Me.Thang_xet.HeaderText = "Tháng xét"
        Me.Dot_xet.DataPropertyName = "Dot_xet"
        Me.Dot_xet.HeaderText = "Đợt xét"
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "Ten_ngach_luong"
        Me.DataGridViewTextBoxColumn12.HeaderText = "Ngạch"
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "Bac_luong_cu"
        Me.DataGridViewTextBoxColumn13.HeaderText = "Bậc cũ"
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "He_so_luong_cu"
        Me.DataGridViewTextBoxColumn14.HeaderText = "Hệ số cũ"
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "Phan_tram_huong_luong_cu"
        Me.DataGridViewTextBoxColumn15.HeaderText = "% hưởng cũ"
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "So_tien_luong_cu"
        Me.DataGridViewTextBoxColumn16.HeaderText = "Số tiền cũ"
        Me.Ngay_huong_luong1.DataPropertyName = "Ngay_huong_luong_cu"
        Me.Ngay_huong_luong1.HeaderText = "Ngày hưởng lương cũ"
        Me.Bac_luong_moi.DataPropertyName = "Bac_luong_moi"
        Me.Bac_luong_moi.HeaderText = "Bậc mới"
        Me.He_so_luong_moi.DataPropertyName = "He_so_luong_moi"
        Me.He_so_luong_moi.HeaderText = "Hệ số mới"
        Me.Phan_tram_huong_luong_moi.DataPropertyName = "Phan_tram_huong_luong_moi"
        Me.Phan_tram_huong_luong_moi.HeaderText = "% hưởng mới"
        Me.Phan_tram_vuot_khung_moi1.DataPropertyName = "Phan_tram_vuot_khung_moi"
        Me.Phan_tram_vuot_khung_moi1.HeaderText = "% vượt khung mới"
        Me.So_tien_luong_moi.DataPropertyName = "So_tien_luong_moi"
        Me.So_tien_luong_moi.HeaderText = "Số tiền mới"
        Me.Ngay_huong_luong_moi.DataPropertyName = "Ngay_huong_luong_moi"
        Me.Ngay_huong_luong_moi.HeaderText = "Ngày hưởng lương mới"
        Me.Ngay_xet_len_luong_moi.DataPropertyName = "Ngay_xet_len_luong_moi"
        Me.Ngay_xet_len_luong_moi.HeaderText = "Ngày xét lần sau"
        Me.grdQuanlyLuongSapLen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn11, Me.Nam_xet, Me.Thang_xet, Me.Dot_xet, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16, Me.Ngay_huong_luong1, Me.Bac_luong_moi, Me.He_so_luong_moi, Me.Phan_tram_huong_luong_moi, Me.Phan_tram_vuot_khung_moi1, Me.So_tien_luong_moi, Me.Ngay_huong_luong_moi, Me.Ngay_xet_len_luong_moi})
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "Chon"
        Me.DataGridViewTextBoxColumn6.HeaderText = "Chọn"
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "Ma_can_bo"
        Me.DataGridViewTextBoxColumn7.HeaderText = "Mã cán bộ"
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "Ho_ten"
        Me.DataGridViewTextBoxColumn8.HeaderText = "Họ tên"
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "Ngay_sinh"
        Me.DataGridViewTextBoxColumn9.HeaderText = "Ngày sinh"
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "Gioi_tinh"
        Me.DataGridViewTextBoxColumn10.HeaderText = "Giới tính"
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "Ten_phong_ban"
        Me.DataGridViewTextBoxColumn17.HeaderText = "Phòng ban"
        Me.Nam_xet1.DataPropertyName = "Nam_xet"
        Me.Nam_xet1.HeaderText = "Năm xét"
        Me.Thang_xet1.DataPropertyName = "Thang_xet"
        Me.Thang_xet1.HeaderText = "Tháng xét"
        Me.Dot_xet1.DataPropertyName = "Dot_xet"
        Me.Dot_xet1.HeaderText = "Đợt xét"
        Me.DataGridViewTextBoxColumn18.DataPropertyName = "Ten_ngach_luong"
        Me.DataGridViewTextBoxColumn18.HeaderText = "Ngạch"
        Me.DataGridViewTextBoxColumn19.DataPropertyName = "Bac_luong_cu"
        Me.DataGridViewTextBoxColumn19.HeaderText = "Bậc cũ"
        Me.DataGridViewTextBoxColumn20.DataPropertyName = "He_so_luong_cu"
        Me.DataGridViewTextBoxColumn20.HeaderText = "Hệ số cũ"
        Me.DataGridViewTextBoxColumn21.DataPropertyName = "Phan_tram_huong_luong_cu"
        Me.DataGridViewTextBoxColumn21.HeaderText = "% hưởng cũ"
        Me.Phan_tram_vuot_khung_moi2.DataPropertyName = "Phan_tram_vuot_khung_moi"
        Me.Phan_tram_vuot_khung_moi2.HeaderText = "% vượt khung mới"
        Me.DataGridViewTextBoxColumn22.DataPropertyName = "So_tien_luong_cu"
        Me.DataGridViewTextBoxColumn22.HeaderText = "Số tiền cũ"
        Me.Ngay_huong_luong2.DataPropertyName = "Ngay_huong_luong_cu"
        Me.Ngay_huong_luong2.HeaderText = "Ngày hưởng lương cũ"
        Me.DataGridViewTextBoxColumn23.DataPropertyName = "Bac_luong_moi"
        Me.DataGridViewTextBoxColumn23.HeaderText = "Bậc mới"
        Me.DataGridViewTextBoxColumn24.DataPropertyName = "He_so_luong_moi"
        Me.DataGridViewTextBoxColumn24.HeaderText = "Hệ số mới"
        Me.DataGridViewTextBoxColumn25.DataPropertyName = "Phan_tram_huong_luong_moi"
        Me.DataGridViewTextBoxColumn25.HeaderText = "% hưởng mới"
        Me.DataGridViewTextBoxColumn26.DataPropertyName = "So_tien_luong_moi"
        Me.DataGridViewTextBoxColumn26.HeaderText = "Số tiền mới"
        Me.Ngay_xet_luong_lan_sau2.DataPropertyName = "Ngay_huong_luong_moi"
        Me.Ngay_xet_luong_lan_sau2.HeaderText = "Ngày hưởng lương mới"
        Me.So_quyet_dinh.DataPropertyName = "So_quyet_dinh_len_luong"
        Me.So_quyet_dinh.HeaderText = "Số quyết định"
        Me.Ngay_quyet_dinh.DataPropertyName = "Ngay_quyet_dinh_len_luong"
        Me.Ngay_quyet_dinh.HeaderText = "Ngày quyết định"
        Me.Ly_do_len_luong.DataPropertyName = "Ly_do_len_luong"
        Me.Ly_do_len_luong.HeaderText = "Lý do lên lương"
        Me.Ngay_xet_len_luong_moi1.DataPropertyName = "Ngay_xet_len_luong_moi"
        Me.Ngay_xet_len_luong_moi1.HeaderText = "Ngày xét lần sau"
        Me.grdLuongDaXet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn17, Me.Nam_xet1, Me.Thang_xet1, Me.Dot_xet1, Me.DataGridViewTextBoxColumn18, Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn20, Me.DataGridViewTextBoxColumn21, Me.Phan_tram_vuot_khung_moi2, Me.DataGridViewTextBoxColumn22, Me.Ngay_huong_luong2, Me.DataGridViewTextBoxColumn23, Me.DataGridViewTextBoxColumn24, Me.DataGridViewTextBoxColumn25, Me.DataGridViewTextBoxColumn26, Me.Ngay_xet_luong_lan_sau2, Me.So_quyet_dinh, Me.Ngay_quyet_dinh, Me.Ly_do_len_luong, Me.Ngay_xet_len_luong_moi1})
        Me.cmbThang.Name = "cmbThang"
        Me.Label2.Name = "Label2"
        Me.cmbThangXet.Name = "cmbThangXet"
        Me.Label4.Name = "Label4"
        Me.cmbNamXet.Name = "cmbNamXet"
        Me.Label9.Name = "Label9"
        Me.ThongKeNamNuDaXet.Name = "ThongKeNamNuDaXet"
        Me.ThongKeNamNuDaXet.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ThongKeNamNuDaXet.Height = 40
        Me.cmdUpdate_ngay_xet.Name = "cmdUpdate_ngay_xet"
        Me.cmdUpdate_ngay_xet.Text = "Cập nhật ngày xét"
        Me.dtpDen_ngay_canh_bao.Name = "dtpDen_ngay_canh_bao"
        Me.cboVuot_khung.Name = "cboVuot_khung"
        Me.Label14.Name = "Label14"
        Me.ToolStrip1.Items.Add(Me.ToolStripDropDownButton1)
        Me.ToolStripDropDownButton1.DropDownItems.Add(Me.ToolStripMenuItem1)
        Me.ToolStripDropDownButton1.DropDownItems.Add(Me.ToolStripMenuItem2)
        Me.ToolStrip1.Items.Add(Me.cmdAddQDXetLenLuong)
        Me.ToolStrip1.Items.Add(Me.cmdViewHoSo)
        Me.ToolStrip1.Items.Add(Me.cmdPrint_)
        Me.cmdPrint_.DropDownItems.Add(Me.cmdPrint_DSCB_ChuanbiLenLuong)
        Me.ToolStrip1.Items.Add(Me.cmdClose)
        Me.ToolStrip1.Items.Add(Me.cmdSearch)
        Me.cmdPrint_.DropDownItems.Add(Me.cmdPrint_Quyetdinh_LenLuong)
        Me.TabControl1.TabPages.Add(Me.TabXetLenLuong)
        Me.TabControl1.TabPages.Add(Me.TabDaXetLenLuong)
        Me.cmdPrint_.DropDownItems.Add(Me.cmdPrint_DSCB_DaLenLuong)
        Me.ToolStrip1.Items.Add(Me.cmdUpdate_ngay_xet)
        Me.uiPanel0Container.Controls.Add(Me.DonViToChuc)
        Me.uiPanel1Container.Controls.Add(Me.TruongHienThi)
        Me.Controls.Add(Me.TabControl1)
        Me.TabXetLenLuong.Controls.Add(Me.grdQuanlyLuongSapLen)
        Me.TabDaXetLenLuong.Controls.Add(Me.grdLuongDaXet)
        Me.TabXetLenLuong.Controls.Add(Me.grdQuanlyLuongHienTai)
        Me.Controls.Add(Me.ToolStrip1)
        pnlDieuKien.Controls.Add(New System.Windows.Forms.Label With {.Text = "Trạng thái", .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 6, 0, 0)})
        pnlDieuKien.Controls.Add(Me.cmbTrang_thai_lam_viec)
        pnlDieuKien.Controls.Add(New System.Windows.Forms.Label With {.Text = "Họ tên", .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 6, 0, 0)})
        pnlDieuKien.Controls.Add(Me.txtHo_ten)
        pnlDieuKien.Controls.Add(New System.Windows.Forms.Label With {.Text = "Loại hợp đồng", .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 6, 0, 0)})
        pnlDieuKien.Controls.Add(Me.cmbLoai_hop_dong)
        pnlDieuKien.Controls.Add(New System.Windows.Forms.Label With {.Text = "Ngày xét", .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 6, 0, 0)})
        pnlDieuKien.Controls.Add(Me.dtpNgay_canh_bao)
        Me.TabXetLenLuong.Controls.Add(Me.ThongKeNamNu)
        pnlDieuKien.Controls.Add(New System.Windows.Forms.Label With {.Text = "Đợt xét", .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 6, 0, 0)})
        pnlDieuKien.Controls.Add(Me.cmbDotXet)
        pnlDieuKien.Controls.Add(Me.chkAll)
        pnlDieuKien.Controls.Add(Me.chkAll1)
        pnlDieuKien.Controls.Add(New System.Windows.Forms.Label With {.Text = "Lý do", .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 6, 0, 0)})
        pnlDieuKien.Controls.Add(Me.txtLy_do)
        pnlDieuKien.Controls.Add(Me.btnDelete)
        pnlDieuKien.Controls.Add(Me.btnAdd)
        pnlDieuKien.Controls.Add(New System.Windows.Forms.Label With {.Text = "Cảnh báo trước (ngày)", .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 6, 0, 0)})
        pnlDieuKien.Controls.Add(Me.txtThoi_gian_canh_bao_truoc)
        pnlDieuKien.Controls.Add(New System.Windows.Forms.Label With {.Text = "Đợt", .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 6, 0, 0)})
        pnlDieuKien.Controls.Add(Me.cmbDot)
        pnlDieuKien.Controls.Add(New System.Windows.Forms.Label With {.Text = "Năm", .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 6, 0, 0)})
        pnlDieuKien.Controls.Add(Me.cmbNam)
        pnlDieuKien.Controls.Add(New System.Windows.Forms.Label With {.Text = "Tháng", .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 6, 0, 0)})
        pnlDieuKien.Controls.Add(Me.cmbThang)
        pnlDieuKien.Controls.Add(New System.Windows.Forms.Label With {.Text = "Tháng xét", .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 6, 0, 0)})
        pnlDieuKien.Controls.Add(Me.cmbThangXet)
        pnlDieuKien.Controls.Add(New System.Windows.Forms.Label With {.Text = "Năm xét", .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 6, 0, 0)})
        pnlDieuKien.Controls.Add(Me.cmbNamXet)
        Me.TabDaXetLenLuong.Controls.Add(Me.ThongKeNamNuDaXet)
        pnlDieuKien.Controls.Add(New System.Windows.Forms.Label With {.Text = "Đến ngày", .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 6, 0, 0)})
        pnlDieuKien.Controls.Add(Me.dtpDen_ngay_canh_bao)
        pnlDieuKien.Controls.Add(New System.Windows.Forms.Label With {.Text = "Vượt khung", .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 6, 0, 0)})
        pnlDieuKien.Controls.Add(Me.cboVuot_khung)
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
        Me.Name = "frmQuanlyXetLenLuong"
        Me.Text = "Xét lên lương"
    End Sub
End Class

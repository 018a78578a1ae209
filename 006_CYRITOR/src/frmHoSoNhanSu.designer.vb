Partial Class frmHoSoNhanSu
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolBarlHoSo As System.Windows.Forms.BindingNavigator
    Friend WithEvents counter As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents bindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PositionItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents bindingNavigatorSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolMa_can_bo As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolHo_ten As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolTrang_thai As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TabNhanSu As System.Windows.Forms.TabControl
    Friend WithEvents Tab1HoSoNhanSu As System.Windows.Forms.TabPage
    Friend WithEvents TabThongTin As System.Windows.Forms.TabControl
    Friend WithEvents Tab2ThongTinChinh As System.Windows.Forms.TabPage
    Friend WithEvents HoSoChinh As ThongTinChinh
    Friend WithEvents Tab2GiaDinh As System.Windows.Forms.TabPage
    Friend WithEvents Tab2ThongChinhTri As System.Windows.Forms.TabPage
    Friend WithEvents Tab2LichSuBanThan As System.Windows.Forms.TabPage
    Friend WithEvents Tab1LuongBaoHiem As System.Windows.Forms.TabPage
    Friend WithEvents Tab1TuyenDungHopDong As System.Windows.Forms.TabPage
    Friend WithEvents Tab1CongTac As System.Windows.Forms.TabPage
    Friend WithEvents TabCongTac As System.Windows.Forms.TabControl
    Friend WithEvents Tab2CongTac As System.Windows.Forms.TabPage
    Friend WithEvents QuaTrinhCongTacTrongNuoc As QuaTrinhCongTac
    Friend WithEvents Tab2CongTacNuocNgoai As System.Windows.Forms.TabPage
    Friend WithEvents Tab1ChuVu As System.Windows.Forms.TabPage
    Friend WithEvents TabChucVu As System.Windows.Forms.TabControl
    Friend WithEvents Tab2ChuVuHanhChinh As System.Windows.Forms.TabPage
    Friend WithEvents Tab2DaiBieuQH As System.Windows.Forms.TabPage
    Friend WithEvents Tab2ChucVuDangDoan As System.Windows.Forms.TabPage
    Friend WithEvents Tab1DaoTaoBoiDuong As System.Windows.Forms.TabPage
    Friend WithEvents TabDaoTaoBoiDuong As System.Windows.Forms.TabControl
    Friend WithEvents Tab2DaoTaoChuyenMon As System.Windows.Forms.TabPage
    Friend WithEvents Tab2BoiDuongNghiepVu As System.Windows.Forms.TabPage
    Friend WithEvents Tab1NghienCuuKhoaHoc As System.Windows.Forms.TabPage
    Friend WithEvents TabKhoaHoc As System.Windows.Forms.TabControl
    Friend WithEvents Tab2CongTrinhKhoaHoc As System.Windows.Forms.TabPage
    Friend WithEvents Tab2SachXuatBan As System.Windows.Forms.TabPage
    Friend WithEvents Tab2DeTaiNghienCuu As System.Windows.Forms.TabPage
    Friend WithEvents Tab1KhenThuongKyLuat As System.Windows.Forms.TabPage
    Friend WithEvents Tab1DanhGia As System.Windows.Forms.TabPage
    Friend WithEvents Tab1HoSoLuu As System.Windows.Forms.TabPage
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiDanhSachCanBo As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiDanhSachCanBoContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents DonViCanBo1 As NhanSuTimNhanh
    Friend WithEvents HoSoChinhTri As ThongTinChinhTri
    Friend WithEvents QuanHeGiaDinh As ThongTinGiaDinh
    Friend WithEvents TabTuyenDungHopDong As System.Windows.Forms.TabControl
    Friend WithEvents Tab2TuyenDung As System.Windows.Forms.TabPage
    Friend WithEvents Tab2HopDong As System.Windows.Forms.TabPage
    Friend WithEvents TabLuongBH As System.Windows.Forms.TabControl
    Friend WithEvents Tab2LuongPhuCap As System.Windows.Forms.TabPage
    Friend WithEvents Tab2BaoHiem As System.Windows.Forms.TabPage
    Friend WithEvents TabKhenThuongKL As System.Windows.Forms.TabControl
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolBarlHoSo = New System.Windows.Forms.BindingNavigator()
        Me.counter = New System.Windows.Forms.ToolStripLabel()
        Me.cmdPrint = New System.Windows.Forms.ToolStripButton()
        Me.cmdExit = New System.Windows.Forms.ToolStripButton()
        Me.cmdFirst = New System.Windows.Forms.ToolStripButton()
        Me.cmdPreview = New System.Windows.Forms.ToolStripButton()
        Me.bindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.PositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.bindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdNext = New System.Windows.Forms.ToolStripButton()
        Me.cmdLast = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolMa_can_bo = New System.Windows.Forms.ToolStripLabel()
        Me.ImageList = New System.Windows.Forms.ImageList()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolHo_ten = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolTrang_thai = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TabNhanSu = New System.Windows.Forms.TabControl()
        Me.Tab1HoSoNhanSu = New System.Windows.Forms.TabPage()
        Me.TabThongTin = New System.Windows.Forms.TabControl()
        Me.Tab2ThongTinChinh = New System.Windows.Forms.TabPage()
        Me.HoSoChinh = New ThongTinChinh()
        Me.Tab2GiaDinh = New System.Windows.Forms.TabPage()
        Me.Tab2ThongChinhTri = New System.Windows.Forms.TabPage()
        Me.Tab2LichSuBanThan = New System.Windows.Forms.TabPage()
        Me.Tab1LuongBaoHiem = New System.Windows.Forms.TabPage()
        Me.Tab1TuyenDungHopDong = New System.Windows.Forms.TabPage()
        Me.Tab1CongTac = New System.Windows.Forms.TabPage()
        Me.TabCongTac = New System.Windows.Forms.TabControl()
        Me.Tab2CongTac = New System.Windows.Forms.TabPage()
        Me.QuaTrinhCongTacTrongNuoc = New QuaTrinhCongTac()
        Me.Tab2CongTacNuocNgoai = New System.Windows.Forms.TabPage()
        Me.Tab1ChuVu = New System.Windows.Forms.TabPage()
        Me.TabChucVu = New System.Windows.Forms.TabControl()
        Me.Tab2ChuVuHanhChinh = New System.Windows.Forms.TabPage()
        Me.Tab2DaiBieuQH = New System.Windows.Forms.TabPage()
        Me.Tab2ChucVuDangDoan = New System.Windows.Forms.TabPage()
        Me.Tab1DaoTaoBoiDuong = New System.Windows.Forms.TabPage()
        Me.TabDaoTaoBoiDuong = New System.Windows.Forms.TabControl()
        Me.Tab2DaoTaoChuyenMon = New System.Windows.Forms.TabPage()
        Me.Tab2BoiDuongNghiepVu = New System.Windows.Forms.TabPage()
        Me.Tab1NghienCuuKhoaHoc = New System.Windows.Forms.TabPage()
        Me.TabKhoaHoc = New System.Windows.Forms.TabControl()
        Me.Tab2CongTrinhKhoaHoc = New System.Windows.Forms.TabPage()
        Me.Tab2SachXuatBan = New System.Windows.Forms.TabPage()
        Me.Tab2DeTaiNghienCuu = New System.Windows.Forms.TabPage()
        Me.Tab1KhenThuongKyLuat = New System.Windows.Forms.TabPage()
        Me.Tab1DanhGia = New System.Windows.Forms.TabPage()
        Me.Tab1HoSoLuu = New System.Windows.Forms.TabPage()
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager()
        Me.uiDanhSachCanBo = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiDanhSachCanBoContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.DonViCanBo1 = New NhanSuTimNhanh()
        Me.HoSoChinhTri = New ThongTinChinhTri()
        Me.QuanHeGiaDinh = New ThongTinGiaDinh()
        Me.TabTuyenDungHopDong = New System.Windows.Forms.TabControl()
        Me.Tab2TuyenDung = New System.Windows.Forms.TabPage()
        Me.Tab2HopDong = New System.Windows.Forms.TabPage()
        Me.TabLuongBH = New System.Windows.Forms.TabControl()
        Me.Tab2LuongPhuCap = New System.Windows.Forms.TabPage()
        Me.Tab2BaoHiem = New System.Windows.Forms.TabPage()
        Me.TabKhenThuongKL = New System.Windows.Forms.TabControl()
        Me.Tab2KhenThuong = New System.Windows.Forms.TabPage()
        Me.Tab2KyLuat = New System.Windows.Forms.TabPage()
        Me.TuyenDung = New ThongTinTuyenDung()
        Me.HopDongBienChe1 = New HopDong()
        Me.LuongVaPhuCap = New LuongVaPhuCap()
        Me.QuaTrinhCongTacNuocNgoai = New QuaTrinhCongTacNuocNgoai()
        Me.QuaTrinhChucVu = New QuaTrinhChucVu()
        Me.QuaTrinhDBQHHDND = New QuaTrinhDBQHHDND()
        Me.QuaTrinhDangDoan = New QuaTrinhDangDoan()
        Me.QuaTrinhDaoTaoChuyenMon = New QuaTrinhDaoTao()
        Me.QuaTrinhBoiDuongNghiepVu = New QuaTrinhBoiDuongNghiepVu()
        Me.QuaTrinhKhenThuong = New QuaTrinhKhenThuong()
        Me.QuaTrinhKyLuat = New QuaTrinhKyLuat()
        Me.QuaTrinhBaoHiem = New BaoHiem()
        Me.ThongTinQuanLyHoSo1 = New ThongTinQuanLyHoSo()
        Me.CongTrinhKhoaHoc = New frmCongTrinhKhoaHoc()
        Me.SachDaXuatBan = New frmSachDaXuatBan()
        Me.DeTaiKhoaHoc = New DeTaiKhoaHoc()
        Me.Tab2PhuCapThamNien = New System.Windows.Forms.TabPage()
        Me.PhuCapThamNienNghe1 = New PhuCapThamNienNghe()
        Me.Tab2HuongDan = New System.Windows.Forms.TabPage()
        Me.HuongDan = New DaoTaoTrenDaiHoc()
        Me.LichSuBanThan = New LichSuBanThanNew()
        Me.Tab2ThongTinKhac = New System.Windows.Forms.TabPage()
        Me.ThongTinHoSoKhac1 = New ThongTinHoSoKhac()
        Me.Tab2ThuNhapKhac = New System.Windows.Forms.TabPage()
        Me.ThuNhapKhac_Ctr1 = New ThuNhapKhac_Ctr()
        Me.PhuCapThamNienNghe2 = New PhuCapThamNienNghe()
        Me.LuongVaPhuCap2 = New LuongVaPhuCap()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Tab2DanhGia = New System.Windows.Forms.TabPage()
        Me.DanhGiaCanBoControl1 = New DanhGiaCanBoControl()
        Me.ToolBarlHoSo.Name = "ToolBarlHoSo"
        Me.ToolBarlHoSo.Dock = System.Windows.Forms.DockStyle.Top
        Me.counter.Name = "counter"
        Me.counter.Text = ""
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Text = "In"
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Text = "Đóng"
        Me.cmdFirst.Name = "cmdFirst"
        Me.cmdFirst.Text = "|<"
        Me.cmdPreview.Name = "cmdPreview"
        Me.cmdPreview.Text = "Xem"
        Me.bindingNavigatorSeparator.Name = "bindingNavigatorSeparator"
        Me.PositionItem.Name = "PositionItem"
        Me.PositionItem.Text = ""
        Me.bindingNavigatorSeparator1.Name = "bindingNavigatorSeparator1"
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Text = ">"
        Me.cmdLast.Name = "cmdLast"
        Me.cmdLast.Text = ">|"
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "Mã cán bộ:"
        Me.ToolMa_can_bo.Name = "ToolMa_can_bo"
        Me.ToolMa_can_bo.Text = ""
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Text = "Họ tên:"
        Me.ToolHo_ten.Name = "ToolHo_ten"
        Me.ToolHo_ten.Text = ""
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Text = "Trạng thái:"
        Me.ToolTrang_thai.Name = "ToolTrang_thai"
        Me.ToolTrang_thai.Text = ""
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.TabNhanSu.Name = "TabNhanSu"
        Me.TabNhanSu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab1HoSoNhanSu.Name = "Tab1HoSoNhanSu"
        Me.Tab1HoSoNhanSu.Text = "Thông tin chung"
        Me.TabThongTin.Name = "TabThongTin"
        Me.TabThongTin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab2ThongTinChinh.Name = "Tab2ThongTinChinh"
        Me.Tab2ThongTinChinh.Text = "Thông tin chính"
        Me.HoSoChinh.Name = "HoSoChinh"
        Me.HoSoChinh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab2GiaDinh.Name = "Tab2GiaDinh"
        Me.Tab2GiaDinh.Text = "Quan hệ gia đình"
        Me.Tab2ThongChinhTri.Name = "Tab2ThongChinhTri"
        Me.Tab2ThongChinhTri.Text = "Thông tin chính trị"
        Me.Tab2LichSuBanThan.Name = "Tab2LichSuBanThan"
        Me.Tab2LichSuBanThan.Text = "Lịch sử bản thân"
        Me.Tab1LuongBaoHiem.Name = "Tab1LuongBaoHiem"
        Me.Tab1LuongBaoHiem.Text = "Lương - bảo hiểm"
        Me.Tab1TuyenDungHopDong.Name = "Tab1TuyenDungHopDong"
        Me.Tab1TuyenDungHopDong.Text = "Tuyển dụng - hợp đồng"
        Me.Tab1CongTac.Name = "Tab1CongTac"
        Me.Tab1CongTac.Text = "Quá trình công tác"
        Me.TabCongTac.Name = "TabCongTac"
        Me.TabCongTac.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab2CongTac.Name = "Tab2CongTac"
        Me.Tab2CongTac.Text = "Công tác trong nước"
        Me.QuaTrinhCongTacTrongNuoc.Name = "QuaTrinhCongTacTrongNuoc"
        Me.QuaTrinhCongTacTrongNuoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab2CongTacNuocNgoai.Name = "Tab2CongTacNuocNgoai"
        Me.Tab2CongTacNuocNgoai.Text = "Công tác nước ngoài"
        Me.Tab1ChuVu.Name = "Tab1ChuVu"
        Me.Tab1ChuVu.Text = "Chức vụ"
        Me.TabChucVu.Name = "TabChucVu"
        Me.TabChucVu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab2ChuVuHanhChinh.Name = "Tab2ChuVuHanhChinh"
        Me.Tab2ChuVuHanhChinh.Text = "Chức vụ hành chính"
        Me.Tab2DaiBieuQH.Name = "Tab2DaiBieuQH"
        Me.Tab2DaiBieuQH.Text = "Đại biểu QH - HĐND"
        Me.Tab2ChucVuDangDoan.Name = "Tab2ChucVuDangDoan"
        Me.Tab2ChucVuDangDoan.Text = "Chức vụ Đảng - đoàn thể"
        Me.Tab1DaoTaoBoiDuong.Name = "Tab1DaoTaoBoiDuong"
        Me.Tab1DaoTaoBoiDuong.Text = "Đào tạo - bồi dưỡng"
        Me.TabDaoTaoBoiDuong.Name = "TabDaoTaoBoiDuong"
        Me.TabDaoTaoBoiDuong.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab2DaoTaoChuyenMon.Name = "Tab2DaoTaoChuyenMon"
        Me.Tab2DaoTaoChuyenMon.Text = "Đào tạo chuyên môn"
        Me.Tab2BoiDuongNghiepVu.Name = "Tab2BoiDuongNghiepVu"
        Me.Tab2BoiDuongNghiepVu.Text = "Bồi dưỡng nghiệp vụ"
        Me.Tab1NghienCuuKhoaHoc.Name = "Tab1NghienCuuKhoaHoc"
        Me.Tab1NghienCuuKhoaHoc.Text = "Nghiên cứu khoa học"
        Me.TabKhoaHoc.Name = "TabKhoaHoc"
        Me.TabKhoaHoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab2CongTrinhKhoaHoc.Name = "Tab2CongTrinhKhoaHoc"
        Me.Tab2CongTrinhKhoaHoc.Text = "Công trình khoa học"
        Me.Tab2SachXuatBan.Name = "Tab2SachXuatBan"
        Me.Tab2SachXuatBan.Text = "Sách đã xuất bản"
        Me.Tab2DeTaiNghienCuu.Name = "Tab2DeTaiNghienCuu"
        Me.Tab2DeTaiNghienCuu.Text = "Đề tài nghiên cứu"
        Me.Tab1KhenThuongKyLuat.Name = "Tab1KhenThuongKyLuat"
        Me.Tab1KhenThuongKyLuat.Text = "Khen thưởng - kỷ luật"
        Me.Tab1DanhGia.Name = "Tab1DanhGia"
        Me.Tab1DanhGia.Text = "Đánh giá"
        Me.Tab1HoSoLuu.Name = "Tab1HoSoLuu"
        Me.Tab1HoSoLuu.Text = "Hồ sơ lưu"
        Me.uiDanhSachCanBo.Name = "uiDanhSachCanBo"
        Me.uiDanhSachCanBo.Text = "Danh sách cán bộ"
        Me.uiDanhSachCanBoContainer.Name = "uiDanhSachCanBoContainer"
        Me.DonViCanBo1.Name = "DonViCanBo1"
        Me.DonViCanBo1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HoSoChinhTri.Name = "HoSoChinhTri"
        Me.HoSoChinhTri.Dock = System.Windows.Forms.DockStyle.Fill
        Me.QuanHeGiaDinh.Name = "QuanHeGiaDinh"
        Me.QuanHeGiaDinh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabTuyenDungHopDong.Name = "TabTuyenDungHopDong"
        Me.TabTuyenDungHopDong.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab2TuyenDung.Name = "Tab2TuyenDung"
        Me.Tab2TuyenDung.Text = "Tuyển dụng"
        Me.Tab2HopDong.Name = "Tab2HopDong"
        Me.Tab2HopDong.Text = "Hợp đồng"
        Me.TabLuongBH.Name = "TabLuongBH"
        Me.TabLuongBH.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab2LuongPhuCap.Name = "Tab2LuongPhuCap"
        Me.Tab2LuongPhuCap.Text = "Lương và phụ cấp"
        Me.Tab2BaoHiem.Name = "Tab2BaoHiem"
        Me.Tab2BaoHiem.Text = "Bảo hiểm"
        Me.TabKhenThuongKL.Name = "TabKhenThuongKL"
        Me.TabKhenThuongKL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab2KhenThuong.Name = "Tab2KhenThuong"
        Me.Tab2KhenThuong.Text = "Khen thưởng"
        Me.Tab2KyLuat.Name = "Tab2KyLuat"
        Me.Tab2KyLuat.Text = "Kỷ luật"
        Me.TuyenDung.Name = "TuyenDung"
        Me.TuyenDung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HopDongBienChe1.Name = "HopDongBienChe1"
        Me.HopDongBienChe1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LuongVaPhuCap.Name = "LuongVaPhuCap"
        Me.QuaTrinhCongTacNuocNgoai.Name = "QuaTrinhCongTacNuocNgoai"
        Me.QuaTrinhCongTacNuocNgoai.Dock = System.Windows.Forms.DockStyle.Fill
        Me.QuaTrinhChucVu.Name = "QuaTrinhChucVu"
        Me.QuaTrinhChucVu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.QuaTrinhDBQHHDND.Name = "QuaTrinhDBQHHDND"
        Me.QuaTrinhDBQHHDND.Dock = System.Windows.Forms.DockStyle.Fill
        Me.QuaTrinhDangDoan.Name = "QuaTrinhDangDoan"
        Me.QuaTrinhDangDoan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.QuaTrinhDaoTaoChuyenMon.Name = "QuaTrinhDaoTaoChuyenMon"
        Me.QuaTrinhDaoTaoChuyenMon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.QuaTrinhBoiDuongNghiepVu.Name = "QuaTrinhBoiDuongNghiepVu"
        Me.QuaTrinhBoiDuongNghiepVu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.QuaTrinhKhenThuong.Name = "QuaTrinhKhenThuong"
        Me.QuaTrinhKhenThuong.Dock = System.Windows.Forms.DockStyle.Fill
        Me.QuaTrinhKyLuat.Name = "QuaTrinhKyLuat"
        Me.QuaTrinhKyLuat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.QuaTrinhBaoHiem.Name = "QuaTrinhBaoHiem"
        Me.QuaTrinhBaoHiem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ThongTinQuanLyHoSo1.Name = "ThongTinQuanLyHoSo1"
        Me.ThongTinQuanLyHoSo1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CongTrinhKhoaHoc.Name = "CongTrinhKhoaHoc"
        Me.CongTrinhKhoaHoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SachDaXuatBan.Name = "SachDaXuatBan"
        Me.SachDaXuatBan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DeTaiKhoaHoc.Name = "DeTaiKhoaHoc"
        Me.DeTaiKhoaHoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab2PhuCapThamNien.Name = "Tab2PhuCapThamNien"
        Me.Tab2PhuCapThamNien.Text = "Phụ cấp thâm niên nghề"
        Me.PhuCapThamNienNghe1.Name = "PhuCapThamNienNghe1"
        Me.Tab2HuongDan.Name = "Tab2HuongDan"
        Me.Tab2HuongDan.Text = "Hướng dẫn sau đại học"
        Me.HuongDan.Name = "HuongDan"
        Me.HuongDan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LichSuBanThan.Name = "LichSuBanThan"
        Me.LichSuBanThan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab2ThongTinKhac.Name = "Tab2ThongTinKhac"
        Me.Tab2ThongTinKhac.Text = "Thông tin khác"
        Me.ThongTinHoSoKhac1.Name = "ThongTinHoSoKhac1"
        Me.ThongTinHoSoKhac1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab2ThuNhapKhac.Name = "Tab2ThuNhapKhac"
        Me.Tab2ThuNhapKhac.Text = "Thu nhập khác"
        Me.ThuNhapKhac_Ctr1.Name = "ThuNhapKhac_Ctr1"
        Me.ThuNhapKhac_Ctr1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PhuCapThamNienNghe2.Name = "PhuCapThamNienNghe2"
        Me.PhuCapThamNienNghe2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LuongVaPhuCap2.Name = "LuongVaPhuCap2"
        Me.LuongVaPhuCap2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab2DanhGia.Name = "Tab2DanhGia"
        Me.Tab2DanhGia.Text = "Đánh giá"
        Me.DanhGiaCanBoControl1.Name = "DanhGiaCanBoControl1"
        Me.DanhGiaCanBoControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolBarlHoSo.Items.Add(Me.cmdFirst)
        Me.ToolBarlHoSo.Items.Add(Me.cmdPreview)
        Me.ToolBarlHoSo.Items.Add(Me.PositionItem)
        Me.ToolBarlHoSo.Items.Add(Me.counter)
        Me.ToolBarlHoSo.Items.Add(Me.cmdNext)
        Me.ToolBarlHoSo.Items.Add(Me.cmdLast)
        Me.ToolBarlHoSo.Items.Add(Me.bindingNavigatorSeparator)
        Me.ToolBarlHoSo.Items.Add(Me.ToolStripLabel1)
        Me.ToolBarlHoSo.Items.Add(Me.ToolMa_can_bo)
        Me.ToolBarlHoSo.Items.Add(Me.ToolStripLabel2)
        Me.ToolBarlHoSo.Items.Add(Me.ToolHo_ten)
        Me.ToolBarlHoSo.Items.Add(Me.ToolStripLabel3)
        Me.ToolBarlHoSo.Items.Add(Me.ToolTrang_thai)
        Me.ToolBarlHoSo.Items.Add(Me.bindingNavigatorSeparator1)
        Me.ToolBarlHoSo.Items.Add(Me.cmdPrint)
        Me.ToolBarlHoSo.Items.Add(Me.ToolStripSeparator1)
        Me.ToolBarlHoSo.Items.Add(Me.cmdExit)
        Me.TabNhanSu.TabPages.Add(Me.Tab1HoSoNhanSu)
        Me.TabThongTin.TabPages.Add(Me.Tab2ThongTinChinh)
        Me.TabThongTin.TabPages.Add(Me.Tab2GiaDinh)
        Me.TabThongTin.TabPages.Add(Me.Tab2ThongChinhTri)
        Me.TabThongTin.TabPages.Add(Me.Tab2LichSuBanThan)
        Me.TabNhanSu.TabPages.Add(Me.Tab1LuongBaoHiem)
        Me.TabNhanSu.TabPages.Add(Me.Tab1TuyenDungHopDong)
        Me.TabNhanSu.TabPages.Add(Me.Tab1CongTac)
        Me.TabCongTac.TabPages.Add(Me.Tab2CongTac)
        Me.TabCongTac.TabPages.Add(Me.Tab2CongTacNuocNgoai)
        Me.TabNhanSu.TabPages.Add(Me.Tab1ChuVu)
        Me.TabChucVu.TabPages.Add(Me.Tab2ChuVuHanhChinh)
        Me.TabChucVu.TabPages.Add(Me.Tab2DaiBieuQH)
        Me.TabChucVu.TabPages.Add(Me.Tab2ChucVuDangDoan)
        Me.TabNhanSu.TabPages.Add(Me.Tab1DaoTaoBoiDuong)
        Me.TabDaoTaoBoiDuong.TabPages.Add(Me.Tab2DaoTaoChuyenMon)
        Me.TabDaoTaoBoiDuong.TabPages.Add(Me.Tab2BoiDuongNghiepVu)
        Me.TabNhanSu.TabPages.Add(Me.Tab1NghienCuuKhoaHoc)
        Me.TabKhoaHoc.TabPages.Add(Me.Tab2CongTrinhKhoaHoc)
        Me.TabKhoaHoc.TabPages.Add(Me.Tab2SachXuatBan)
        Me.TabKhoaHoc.TabPages.Add(Me.Tab2DeTaiNghienCuu)
        Me.TabNhanSu.TabPages.Add(Me.Tab1KhenThuongKyLuat)
        Me.TabNhanSu.TabPages.Add(Me.Tab1DanhGia)
        Me.TabNhanSu.TabPages.Add(Me.Tab1HoSoLuu)
        Me.TabTuyenDungHopDong.TabPages.Add(Me.Tab2TuyenDung)
        Me.TabTuyenDungHopDong.TabPages.Add(Me.Tab2HopDong)
        Me.TabLuongBH.TabPages.Add(Me.Tab2LuongPhuCap)
        Me.TabLuongBH.TabPages.Add(Me.Tab2BaoHiem)
        Me.TabKhenThuongKL.TabPages.Add(Me.Tab2KhenThuong)
        Me.TabKhenThuongKL.TabPages.Add(Me.Tab2KyLuat)
        Me.TabLuongBH.TabPages.Add(Me.Tab2PhuCapThamNien)
        Me.TabCongTac.TabPages.Add(Me.Tab2HuongDan)
        Me.TabThongTin.TabPages.Add(Me.Tab2ThongTinKhac)
        Me.TabThongTin.TabPages.Add(Me.Tab2ThuNhapKhac)
        Me.TabControl1.TabPages.Add(Me.Tab2DanhGia)
        Me.Controls.Add(Me.TabNhanSu)
        Me.Tab1HoSoNhanSu.Controls.Add(Me.TabThongTin)
        Me.Tab2ThongTinChinh.Controls.Add(Me.HoSoChinh)
        Me.Tab1CongTac.Controls.Add(Me.TabCongTac)
        Me.Tab2CongTac.Controls.Add(Me.QuaTrinhCongTacTrongNuoc)
        Me.Tab1ChuVu.Controls.Add(Me.TabChucVu)
        Me.Tab1DaoTaoBoiDuong.Controls.Add(Me.TabDaoTaoBoiDuong)
        Me.Tab1NghienCuuKhoaHoc.Controls.Add(Me.TabKhoaHoc)
        Me.uiDanhSachCanBoContainer.Controls.Add(Me.DonViCanBo1)
        Me.Tab2ThongChinhTri.Controls.Add(Me.HoSoChinhTri)
        Me.Tab2GiaDinh.Controls.Add(Me.QuanHeGiaDinh)
        Me.Tab1TuyenDungHopDong.Controls.Add(Me.TabTuyenDungHopDong)
        Me.Tab1LuongBaoHiem.Controls.Add(Me.TabLuongBH)
        Me.Tab1KhenThuongKyLuat.Controls.Add(Me.TabKhenThuongKL)
        Me.Tab2TuyenDung.Controls.Add(Me.TuyenDung)
        Me.Tab2HopDong.Controls.Add(Me.HopDongBienChe1)
        Me.Tab2CongTacNuocNgoai.Controls.Add(Me.QuaTrinhCongTacNuocNgoai)
        Me.Tab2ChuVuHanhChinh.Controls.Add(Me.QuaTrinhChucVu)
        Me.Tab2DaiBieuQH.Controls.Add(Me.QuaTrinhDBQHHDND)
        Me.Tab2ChucVuDangDoan.Controls.Add(Me.QuaTrinhDangDoan)
        Me.Tab2DaoTaoChuyenMon.Controls.Add(Me.QuaTrinhDaoTaoChuyenMon)
        Me.Tab2BoiDuongNghiepVu.Controls.Add(Me.QuaTrinhBoiDuongNghiepVu)
        Me.Tab2KhenThuong.Controls.Add(Me.QuaTrinhKhenThuong)
        Me.Tab2KyLuat.Controls.Add(Me.QuaTrinhKyLuat)
        Me.Tab2BaoHiem.Controls.Add(Me.QuaTrinhBaoHiem)
        Me.Tab1HoSoLuu.Controls.Add(Me.ThongTinQuanLyHoSo1)
        Me.Tab2CongTrinhKhoaHoc.Controls.Add(Me.CongTrinhKhoaHoc)
        Me.Tab2SachXuatBan.Controls.Add(Me.SachDaXuatBan)
        Me.Tab2DeTaiNghienCuu.Controls.Add(Me.DeTaiKhoaHoc)
        Me.Tab2HuongDan.Controls.Add(Me.HuongDan)
        Me.Tab2LichSuBanThan.Controls.Add(Me.LichSuBanThan)
        Me.Tab2ThongTinKhac.Controls.Add(Me.ThongTinHoSoKhac1)
        Me.Tab2ThuNhapKhac.Controls.Add(Me.ThuNhapKhac_Ctr1)
        Me.Tab2PhuCapThamNien.Controls.Add(Me.PhuCapThamNienNghe2)
        Me.Tab2LuongPhuCap.Controls.Add(Me.LuongVaPhuCap2)
        Me.Tab1DanhGia.Controls.Add(Me.TabControl1)
        Me.Tab2DanhGia.Controls.Add(Me.DanhGiaCanBoControl1)
        Me.Controls.Add(Me.ToolBarlHoSo)
        Me.UiPanelManager1.ContainerControl = Me
        Me.uiDanhSachCanBo.Id = System.Guid.NewGuid()
        Me.UiPanelManager1.Panels.Add(Me.uiDanhSachCanBo)
        Me.uiDanhSachCanBo.InnerContainer = Me.uiDanhSachCanBoContainer
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(Me.uiDanhSachCanBo.Id, Janus.Windows.UI.Dock.PanelDockStyle.Left, New System.Drawing.Size(250, 300), True)
        Me.UiPanelManager1.EndPanelInfo()
        Me.ClientSize = New System.Drawing.Size(1200, 700)
        Me.Name = "frmHoSoNhanSu"
        Me.Text = "Hồ sơ nhân sự"
    End Sub
End Class

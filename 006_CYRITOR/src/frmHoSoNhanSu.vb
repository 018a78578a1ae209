' Partial form class declaring the tab pages, the tab control and the user controls the form hosts
' as Friend WithEvents fields, plus one private DataView, alongside the designer's components
' container.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmHoSoNhanSu
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets other code in the assembly reach these fields, and WithEvents lets methods
    ''' declared with Handles attach to whatever object each field holds, including after the field
    ''' is reassigned.
    ''' </summary>
    Friend WithEvents Tab2KhenThuong As System.Windows.Forms.TabPage
    Friend WithEvents Tab2KyLuat As System.Windows.Forms.TabPage
    Friend WithEvents TuyenDung As ThongTinTuyenDung
    Friend WithEvents HopDongBienChe1 As HopDong
    Friend WithEvents LuongVaPhuCap As LuongVaPhuCap
    Friend WithEvents QuaTrinhCongTacNuocNgoai As QuaTrinhCongTacNuocNgoai
    Friend WithEvents QuaTrinhChucVu As QuaTrinhChucVu
    Friend WithEvents QuaTrinhDBQHHDND As QuaTrinhDBQHHDND
    Friend WithEvents QuaTrinhDangDoan As QuaTrinhDangDoan
    Friend WithEvents QuaTrinhDaoTaoChuyenMon As QuaTrinhDaoTao
    Friend WithEvents QuaTrinhBoiDuongNghiepVu As QuaTrinhBoiDuongNghiepVu
    Friend WithEvents QuaTrinhKhenThuong As QuaTrinhKhenThuong
    Friend WithEvents QuaTrinhKyLuat As QuaTrinhKyLuat
    Friend WithEvents QuaTrinhBaoHiem As BaoHiem
    Friend WithEvents ThongTinQuanLyHoSo1 As ThongTinQuanLyHoSo
    Friend WithEvents CongTrinhKhoaHoc As frmCongTrinhKhoaHoc
    Friend WithEvents SachDaXuatBan As frmSachDaXuatBan
    Friend WithEvents DeTaiKhoaHoc As DeTaiKhoaHoc
    Friend WithEvents Tab2PhuCapThamNien As System.Windows.Forms.TabPage
    Friend WithEvents PhuCapThamNienNghe1 As PhuCapThamNienNghe
    Friend WithEvents Tab2HuongDan As System.Windows.Forms.TabPage
    Friend WithEvents HuongDan As DaoTaoTrenDaiHoc
    Friend WithEvents LichSuBanThan As LichSuBanThanNew
    Friend WithEvents Tab2ThongTinKhac As System.Windows.Forms.TabPage
    Friend WithEvents ThongTinHoSoKhac1 As ThongTinHoSoKhac
    Friend WithEvents Tab2ThuNhapKhac As System.Windows.Forms.TabPage
    Friend WithEvents ThuNhapKhac_Ctr1 As ThuNhapKhac_Ctr
    ''' <summary>
    ''' These share their types with PhuCapThamNienNghe1 and LuongVaPhuCap, so the form has a second
    ''' field of each type, and a handler bound to one field does not cover the other.
    ''' </summary>
    Friend WithEvents PhuCapThamNienNghe2 As PhuCapThamNienNghe
    Friend WithEvents LuongVaPhuCap2 As LuongVaPhuCap
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Tab2DanhGia As System.Windows.Forms.TabPage
    Friend WithEvents DanhGiaCanBoControl1 As DanhGiaCanBoControl

    ''' <summary>
    ''' Dim at class level makes this field Private, and it stays Nothing until assigned.
    ''' </summary>
    Dim dvDanhSach As DataView

End Class

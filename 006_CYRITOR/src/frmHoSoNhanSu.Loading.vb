Partial Public Class frmHoSoNhanSu
    Inherits System.Windows.Forms.Form

    Dim mID_can_bo As Int32 = 0
    ''' <summary>
    ''' Loads only the control for the selected tab, keyed by mID_can_bo, then refreshes the toolbar
    ''' header and the list position for the same employee.
    ''' </summary>
    Private Sub Load_data()
        Try
            ' Runs before mTabSelectedName is tested below, so the branch chosen depends on the
            ' state this call leaves.
            TabNhanSu_Click(TabNhanSu, Nothing)
            '--Load dữ liệu các bảng trên tab kiểm tra mTabSelectedName lựa chọn trên tab
            If mTabSelectedName = "Tab2ThongTinChinh" Then
                HoSoChinh.Load_ThongTinChinh(mID_can_bo)
                HoSoChinh.Tag = "1-" & mID_can_bo.ToString()
            ElseIf mTabSelectedName = "Tab2ThongChinhTri" Then

                HoSoChinhTri.Load_ThongTinChinhTri(mID_can_bo)
                HoSoChinhTri.Tag = "1-" & mID_can_bo.ToString() ' Dể dùng cho in ấn
            ElseIf mTabSelectedName = "Tab2LichSuBanThan" Then
                LichSuBanThan.Load_ThongTin_LichSuBanThan(mID_can_bo)
                LichSuBanThan.Tag = "1-" & mID_can_bo.ToString() ' Dể dùng cho in ấn


            ElseIf mTabSelectedName = "Tab2GiaDinh" Then
                QuanHeGiaDinh.Load_ThongTin_QuanHeGiaDinh(mID_can_bo)
                QuanHeGiaDinh.Tag = "1-" & mID_can_bo.ToString() ' Dể dùng cho in ấn
            ElseIf mTabSelectedName = "Tab2ThongTinKhac" Then
                ThongTinHoSoKhac1.Load_ThongTinChinh(mID_can_bo)
                ThongTinHoSoKhac1.Tag = "1-" & mID_can_bo.ToString() ' Dể dùng cho in ấn
            ElseIf mTabSelectedName = "Tab2TuyenDung" Then
                TuyenDung.Load_ThongTinTuyenDung(mID_can_bo)
                TuyenDung.Tag = "1_" & mID_can_bo.ToString()
            ElseIf mTabSelectedName = "Tab2HopDong" Then

                HopDongBienChe1.Load_ThongTin_HopDong(mID_can_bo)
                HopDongBienChe1.Tag = "1_" & mID_can_bo.ToString()
            ElseIf mTabSelectedName = "Tab2LuongPhuCap" Then
                LuongVaPhuCap.Load_ThongLuongPhuCapHienTai(mID_can_bo)
                LuongVaPhuCap.Tag = "1_" & mID_can_bo.ToString() ' Dể dùng cho in ấn
            ElseIf mTabSelectedName = "Tab2BaoHiem" Then
                QuaTrinhBaoHiem.Load_BaoHiemQuaTrinh(mID_can_bo)
                QuaTrinhBaoHiem.Tag = "1_" & mID_can_bo.ToString() ' Dể dùng cho in ấn
            ElseIf mTabSelectedName = "Tab2CongTac" Then
                QuaTrinhCongTacTrongNuoc.Load_CongTacTrongNuoc(mID_can_bo)
                QuaTrinhCongTacTrongNuoc.Tag = "1_" & mID_can_bo.ToString() ' Dể dùng cho in ấn
            ElseIf mTabSelectedName = "Tab2CongTacNuocNgoai" Then
                QuaTrinhCongTacNuocNgoai.Load_CongTacNuocNgoai(mID_can_bo)
                QuaTrinhCongTacNuocNgoai.Tag = "1_" & mID_can_bo.ToString() ' Dể dùng cho in ấn
            ElseIf mTabSelectedName = "Tab2HuongDan" Then
                HuongDan.Load_CongTacSauDaiHoc(mID_can_bo)
                HuongDan.Tag = "1_" & mID_can_bo.ToString() ' Dể dùng cho in ấn
            ElseIf mTabSelectedName = "Tab2ChuVuHanhChinh" Then
                QuaTrinhChucVu.Load_QuaTrinhChucVu(mID_can_bo)
                QuaTrinhChucVu.Tag = "1_" & mID_can_bo.ToString() ' Dể dùng cho in ấn
            ElseIf mTabSelectedName = "Tab2DaiBieuQH" Then
                QuaTrinhDBQHHDND.Load_QuaTrinhDaiBieuQHHDND(mID_can_bo)
                QuaTrinhDBQHHDND.Tag = "1_" & mID_can_bo.ToString() ' Dể dùng cho in ấn

            ElseIf mTabSelectedName = "Tab2ChucVuDangDoan" Then
                QuaTrinhDangDoan.Load_QuaTrinhDangDoan(mID_can_bo)
                QuaTrinhDangDoan.Tag = "1_" & mID_can_bo.ToString() ' Dể dùng cho in ấn
            ElseIf mTabSelectedName = "Tab2DaoTaoChuyenMon" Then
                QuaTrinhDaoTaoChuyenMon.Load_QuaTrinhDapTaoChuyenMon(mID_can_bo)
                QuaTrinhDaoTaoChuyenMon.Tag = "1_" & mID_can_bo.ToString() ' Dể dùng cho in ấn
            ElseIf mTabSelectedName = "Tab2BoiDuongNghiepVu" Then
                QuaTrinhBoiDuongNghiepVu.Load_QuaTrinhBoiDuongNghiepVu(mID_can_bo)
                QuaTrinhBoiDuongNghiepVu.Tag = "1_" & mID_can_bo.ToString() ' Dể dùng cho in ấn
            ElseIf mTabSelectedName = "Tab2KhenThuong" Then
                QuaTrinhKhenThuong.Load_QuaTrinhKhenThuong(mID_can_bo)
                QuaTrinhKhenThuong.Tag = "1_" & mID_can_bo.ToString() ' Dể dùng cho in ấn
            ElseIf mTabSelectedName = "Tab2KyLuat" Then
                QuaTrinhKyLuat.Load_QuaTrinhKyLuat(mID_can_bo)
                QuaTrinhKyLuat.Tag = "1_" & mID_can_bo.ToString() ' Dể dùng cho in ấn
            ElseIf mTabSelectedName = "Tab2CongTrinhKhoaHoc" Then
                CongTrinhKhoaHoc.Load_ThongTin_CongTrinh_KhoaHoc(mID_can_bo)
                CongTrinhKhoaHoc.Tag = "1_" & mID_can_bo
            ElseIf mTabSelectedName = "Tab2SachXuatBan" Then
                SachDaXuatBan.Load_ThongTin_SachXuatBan(mID_can_bo)
                SachDaXuatBan.Tag = "1_" & mID_can_bo
            ElseIf mTabSelectedName = "Tab2DeTaiNghienCuu" Then
                DeTaiKhoaHoc.Load_ThongTin_DeTaiNghienCuuKhoaHoc(mID_can_bo)
                DeTaiKhoaHoc.Tag = "1_" & mID_can_bo
            ElseIf mTabSelectedName = "Tab1HoSoLuu" Then
                ThongTinQuanLyHoSo1.Load_ThongTinQuanLyHoSo(mID_can_bo)
                ThongTinQuanLyHoSo1.Tag = "1_" & mID_can_bo
            ElseIf mTabSelectedName = "Tab1DanhGia" Then
                DanhGiaCanBoControl1.Load_QuaTrinhDanhGia(mID_can_bo)
                DanhGiaCanBoControl1.Tag = "1-" & mID_can_bo
            End If
            ' Every tab except the main one also reloads the main record, because the toolbar
            ' name, code and status below read from HoSoChinh. When mTabSelectedName is empty
            ' neither this nor any branch above loads anything, so the toolbar shows whatever
            ' HoSoChinh already holds.
            If Not mTabSelectedName = "Tab2ThongTinChinh" And Not mTabSelectedName = "" Then
                HoSoChinh.Load_ThongTinChinh(mID_can_bo)
                HoSoChinh.Tag = "1-" & mID_can_bo.ToString()

            End If
            ToolHo_ten.Text = HoSoChinh.HoSoChinh.Ho_ten
            ToolMa_can_bo.Text = HoSoChinh.HoSoChinh.Ma_can_bo
            ToolTrang_thai.Text = HoSoChinh.HoSoChinh.Trang_thai_lam_viec

            Bo_dem_du_lieu()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#Region "    --- Bộ đếm số dữ liệu ---"
    Private Sub Bo_dem_du_lieu()
        Try

            ' Without a list there is nothing to count, so counter and position are left
            ' unchanged.
            If dvDanhSach Is Nothing Then
                Exit Sub
            End If

            ' DataView.Count counts only rows that pass the view's filter, so the total and
            ' position follow what the list currently shows, not the whole table.
            counter.Text = dvDanhSach.Count
            '--Xác định vị trí con trỏ trên lưới.
            With dvDanhSach
                mIndex = -1
                For i As Integer = 0 To .Count - 1
                    ' Linear scan over the view for the current employee's row. If no row matches,
                    ' mIndex stays -1, so the shown position is 0.
                    If .Item(i).Item("ID_can_bo") = mID_can_bo Then
                        mIndex = i
                        Exit For
                    End If
                Next
            End With
            ' mIndex is zero-based and the display is one-based. For example, the third row gives
            ' mIndex 2 and shows 3.
            PositionItem.Text = mIndex + 1
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region
   
    ''' <summary>
    ''' Passed unchanged to the unit list load. Nothing in this form changes it.
    ''' </summary>
    Dim mID_phong_ban_list As String = "0"

    Dim mIndex As Integer = 0
    Dim mTabSelectedName As String = ""
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Dim Loader As Boolean = False
    ''' <summary>
    ''' Stores the list and employee before InitializeComponent. A Nothing view or an ID of 0 falls
    ''' back to the unit list in Load.
    ''' </summary>
    Public Sub New(ByVal dv As DataView, ByVal ID_can_bo As Int32)

        dvDanhSach = dv
        mID_can_bo = ID_can_bo

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' The unit list must load first, because both fallbacks below take their values from it.
    ''' </summary>
    Private Sub frmHoSoCanBo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DonViCanBo1.Load_DanhSach_NhanSu_PhongBan_list(mID_phong_ban_list)
        ' Zero means no employee was passed in, so the one currently selected in the unit list is
        ' used.
        If mID_can_bo = 0 Then
            mID_can_bo = DonViCanBo1.ID_can_bo
        End If
        ' The position counter only works against a view. When the caller gave none, the unit
        ' list's grid source is used instead.
        If dvDanhSach Is Nothing Then
            dvDanhSach = DonViCanBo1.grdViewDanhSachNhanSu.DataSource
        End If
        Load_data()
        gThong_tin_nhan_su = ""
        ' Stays False until the first Load_data has finished.
        Loader = True
    End Sub

    ''' <summary>
    ''' Fills the form with a vertical gradient, gBgColor1 at the top and gBgColor2 at the bottom.
    ''' An angle of 90 degrees runs the blend along the y axis.
    ''' </summary>
    Private Sub frmHoSoCanBo_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        'Mau nen
        Dim mBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Width, Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(mBrush, 0, 0, Width, Height)
        mBrush.Dispose()
    End Sub
End Class

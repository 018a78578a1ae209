' Handles tab switching and record navigation for an employee profile form, loading each tab's
' child control only when its page is shown. Two tab handlers map the selected page's name to a
' child control and call that control's load method with the current employee ID mID_can_bo. Each
' control's Tag records which employee it already holds. The list view dvDanhSach, the position
' mIndex and mID_can_bo are shared by the selection handler and the four navigation buttons, which
' each pick a row and then call Load_data. The navigation buttons do nothing until a selection
' from DonViCanBo1 has filled dvDanhSach. Printing reads a system setting to choose between two
' print routines.
Imports GarviLin.BLL.DBO, GarviLin.BLL.Business
Imports GarviLin.Entity
Imports System.ComponentModel, GarviLin.Client, GarviLin.Machine
Imports GarviLin.BLL
Imports GarviLin.SMSapplication
Imports GarviLin.Catalogue
Imports GarviLin.UniLibrary
Partial Public Class frmHoSoNhanSu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when the outer tab control is clicked and loads the chosen page's control lazily. Each
    ''' case compares the control's Tag with the key "1-" plus the employee ID, calls the loader
    ''' only when they differ, then stores the key. For example, with mID_can_bo = 25 the first
    ''' visit loads and sets Tag to "1-25". A second visit skips the database work until navigation
    ''' changes the ID to 26 and the key becomes "1-26".
    ''' </summary>
    Private Sub TabNhanSu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabNhanSu.Click
        ' The branch is chosen by the selected page's Name, so renaming a page in the designer
        ' means its control is never loaded from here.
        Select Case CType(sender, TabControl).SelectedTab.Name.ToString
            Case "Tab1HoSoNhanSu"
                ' Tag is an Object, so this <> is a late-bound comparison against the concatenated
                ' key string; the key for ID 7 is "1-7".
                If HoSoChinh.Tag <> "1" + "-" + mID_can_bo.ToString Then
                    HoSoChinh.Load_ThongTinChinh(mID_can_bo)
                    HoSoChinh.Tag = "1" + "-" + mID_can_bo.ToString
                End If
                Exit Select
            ' Several of these child controls also appear in Tab1_Click. A load made from either
            ' handler stores the shared Tag, so the other handler skips reloading for the same
            ' employee when both build the key the same way.
            Case "Tab1TuyenDungHopDong"
                If TuyenDung.Tag <> "1" + "-" + mID_can_bo.ToString Then
                    TuyenDung.Load_ThongTinTuyenDung(mID_can_bo)
                    TuyenDung.Tag = "1" + "-" + mID_can_bo.ToString
                End If
                Exit Select
            Case "Tab1LuongBaoHiem"
                If LuongVaPhuCap2.Tag <> "1" + "-" + mID_can_bo.ToString Then
                    LuongVaPhuCap2.Load_ThongLuongPhuCapHienTai(mID_can_bo)
                    LuongVaPhuCap2.Tag = "1" + "-" + mID_can_bo.ToString
                End If
                Exit Select
            Case "Tab1CongTac"
                If QuaTrinhCongTacTrongNuoc.Tag <> "1" + "-" + mID_can_bo.ToString Then
                    QuaTrinhCongTacTrongNuoc.Load_CongTacTrongNuoc(mID_can_bo)
                    QuaTrinhCongTacTrongNuoc.Tag = "1" + "-" + mID_can_bo.ToString
                End If
                Exit Select
            Case "Tab1ChuVu"
                If QuaTrinhChucVu.Tag <> "1" + "-" + mID_can_bo.ToString Then
                    QuaTrinhChucVu.Load_QuaTrinhChucVu(mID_can_bo)
                    QuaTrinhChucVu.Tag = "1" + "-" + mID_can_bo.ToString
                End If
                Exit Select
            Case "Tab1DaoTaoBoiDuong"
                If QuaTrinhDaoTaoChuyenMon.Tag <> "1" + "-" + mID_can_bo.ToString Then
                    QuaTrinhDaoTaoChuyenMon.Load_QuaTrinhDapTaoChuyenMon(mID_can_bo)
                    QuaTrinhDaoTaoChuyenMon.Tag = "1" + "-" + mID_can_bo.ToString
                End If
                Exit Select
            Case "Tab1NghienCuuKhoaHoc"
                If CongTrinhKhoaHoc.Tag <> "1" + "_" + mID_can_bo.ToString Then
                    CongTrinhKhoaHoc.Load_ThongTin_CongTrinh_KhoaHoc(mID_can_bo)
                    CongTrinhKhoaHoc.Tag = "1" + "-" + mID_can_bo.ToString
                End If
                Exit Select
            Case "Tab1KhenThuongKyLuat"
                If QuaTrinhKhenThuong.Tag <> "1" + "-" + mID_can_bo.ToString Then
                    QuaTrinhKhenThuong.Load_QuaTrinhKhenThuong(mID_can_bo)
                    QuaTrinhKhenThuong.Tag = "1" + "-" + mID_can_bo.ToString
                End If
                Exit Select
            Case "Tab1DanhGia"
                ' Tag is tested for Nothing before ToString is used because calling ToString on a
                ' Nothing Tag throws a NullReferenceException.
                If DanhGiaCanBoControl1.Tag Is Nothing Then
                    DanhGiaCanBoControl1.Load_QuaTrinhDanhGia(mID_can_bo)
                    DanhGiaCanBoControl1.Tag = "1" + "-" + mID_can_bo
                Else
                    If DanhGiaCanBoControl1.Tag.ToString <> "1" + "-" + mID_can_bo.ToString Then
                        DanhGiaCanBoControl1.Load_QuaTrinhDanhGia(mID_can_bo)
                        DanhGiaCanBoControl1.Tag = "1" + "-" + mID_can_bo
                    End If
                End If
                Exit Select
            Case "Tab1HoSoLuu"
                If ThongTinQuanLyHoSo1.Tag <> "1" + "-" + mID_can_bo.ToString Then
                    ThongTinQuanLyHoSo1.Load_ThongTinQuanLyHoSo(mID_can_bo)
                    ThongTinQuanLyHoSo1.Tag = "1" + "-" + mID_can_bo.ToString
                End If
                Exit Select
        End Select
    End Sub

    ''' <summary>
    ''' Handles clicks on the eight inner tab controls, with one case per sub-page. It uses the same
    ''' Tag key to skip reloading, and when a load happens it also records a page name in
    ''' mTabSelectedName. Because mTabSelectedName is written only inside each If, revisiting a page
    ''' for the same employee leaves the previous value in place.
    ''' </summary>
    Private Sub Tab1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabCongTac.Click, TabChucVu.Click, TabDaoTaoBoiDuong.Click, TabKhoaHoc.Click, TabKhenThuongKL.Click, TabLuongBH.Click, TabThongTin.Click, TabTuyenDungHopDong.Click
        Try
            ' CType throws if the sender is not a TabControl. The Catch below turns that, and any
            ' loader failure, into a message box.
            Select Case CType(sender, TabControl).SelectedTab.Name.ToString
                Case "Tab2ThongTinChinh"
                    If HoSoChinh.Tag <> "1" + "-" + mID_can_bo.ToString Then
                        HoSoChinh.Load_ThongTinChinh(mID_can_bo)
                        HoSoChinh.Tag = "1" + "-" + mID_can_bo.ToString
                        mTabSelectedName = "Tab2ThongTinChinh"
                    End If
                    Exit Select
                Case "Tab2ThongChinhTri"
                    If HoSoChinhTri.Tag <> "1" + "-" + mID_can_bo.ToString Then
                        HoSoChinhTri.Load_ThongTinChinhTri(mID_can_bo)
                        HoSoChinhTri.Tag = "1" + "-" + mID_can_bo.ToString
                        mTabSelectedName = "Tab2ThongChinhTri"
                    End If
                    Exit Select
                Case "Tab2LichSuBanThan"
                    If LichSuBanThan.Tag <> "1" + "-" + mID_can_bo.ToString Then
                        LichSuBanThan.Load_ThongTin_LichSuBanThan(mID_can_bo)
                        LichSuBanThan.Tag = "1" + "-" + mID_can_bo.ToString
                        mTabSelectedName = "Tab2LichSuBanThan"
                    End If
                    Exit Select
                Case "Tab2GiaDinh"
                    If QuanHeGiaDinh.Tag <> "1" + "-" + mID_can_bo.ToString Then
                        QuanHeGiaDinh.Load_ThongTin_QuanHeGiaDinh(mID_can_bo)
                        QuanHeGiaDinh.Tag = "1" + "-" + mID_can_bo.ToString
                        mTabSelectedName = "Tab2GiaDinh"
                    End If
                    Exit Select
                Case "Tab2ThongTinKhac"
                    If ThongTinHoSoKhac1.Tag <> "1" + "-" + mID_can_bo.ToString Then
                        ThongTinHoSoKhac1.Load_ThongTinChinh(mID_can_bo)
                        ThongTinHoSoKhac1.Tag = "1" + "-" + mID_can_bo.ToString
                        mTabSelectedName = "Tab2ThongTinKhac"
                    End If
                    Exit Select
                Case "Tab2TuyenDung"
                    If TuyenDung.Tag <> "1" + "-" + mID_can_bo.ToString Then
                        TuyenDung.Load_ThongTinTuyenDung(mID_can_bo)
                        TuyenDung.Tag = "1" + "-" + mID_can_bo.ToString
                        mTabSelectedName = "Tab2TuyenDung"
                    End If
                    Exit Select
                Case "Tab2HopDong"
                    If HopDongBienChe1.Tag <> "1" + "-" + mID_can_bo.ToString Then
                        HopDongBienChe1.Load_ThongTin_HopDong(mID_can_bo)
                        HopDongBienChe1.Tag = "1" + "-" + mID_can_bo.ToString
                        mTabSelectedName = "Tab2HopDong"
                    End If
                    Exit Select
                Case "Tab2LuongPhuCap"
                    If LuongVaPhuCap2.Tag <> "1" + "-" + mID_can_bo.ToString Then
                        LuongVaPhuCap2.Load_ThongLuongPhuCapHienTai(mID_can_bo)
                        LuongVaPhuCap2.Tag = "1" + "-" + mID_can_bo.ToString
                        mTabSelectedName = "Tab2LuongPhuCap"
                    End If
                    Exit Select
                Case "Tab2PhuCapThamNien"
                    If PhuCapThamNienNghe2.Tag <> "1" + "-" + mID_can_bo.ToString Then
                        PhuCapThamNienNghe2.Load_ThongTinPhuCapThamNienHienTai(mID_can_bo)
                        PhuCapThamNienNghe2.Tag = "1" + "-" + mID_can_bo.ToString
                        mTabSelectedName = "Tab2PhuCapThamNien"
                    End If
                    Exit Select
                Case "Tab2BaoHiem"
                    If QuaTrinhBaoHiem.Tag <> "1" + "_" + mID_can_bo.ToString Then
                        QuaTrinhBaoHiem.Load_BaoHiemQuaTrinh(mID_can_bo)
                        QuaTrinhBaoHiem.Tag = "1" + "-" + mID_can_bo.ToString
                        mTabSelectedName = "Tab2BaoHiem"
                    End If
                    Exit Select
                Case "Tab2CongTac"
                    If QuaTrinhCongTacTrongNuoc.Tag <> "1" + "-" + mID_can_bo.ToString Then
                        QuaTrinhCongTacTrongNuoc.Load_CongTacTrongNuoc(mID_can_bo)
                        QuaTrinhCongTacTrongNuoc.Tag = "1" + "-" + mID_can_bo.ToString
                        mTabSelectedName = "Tab2CongTac"
                    End If
                    Exit Select
                Case "Tab2CongTacNuocNgoai"
                    If QuaTrinhCongTacNuocNgoai.Tag <> "1" + "-" + mID_can_bo.ToString Then
                        QuaTrinhCongTacNuocNgoai.Load_CongTacNuocNgoai(mID_can_bo)
                        QuaTrinhCongTacNuocNgoai.Tag = "1" + "-" + mID_can_bo.ToString
                        mTabSelectedName = "Tab2CongTacNuocNgoai"
                    End If
                    Exit Select
                Case "Tab2HuongDan"
                    If HuongDan.Tag <> "1" + "-" + mID_can_bo.ToString Then
                        HuongDan.Load_CongTacSauDaiHoc(mID_can_bo)
                        HuongDan.Tag = "1" + "-" + mID_can_bo.ToString
                        mTabSelectedName = "Tab2HuongDan"
                    End If
                    Exit Select
                Case "Tab2ChuVuHanhChinh"
                    If QuaTrinhChucVu.Tag <> "1" + "-" + mID_can_bo.ToString Then
                        QuaTrinhChucVu.Load_QuaTrinhChucVu(mID_can_bo)
                        QuaTrinhChucVu.Tag = "1" + "-" + mID_can_bo.ToString
                        mTabSelectedName = "Tab2ChuVuHanhChinh"
                    End If
                    Exit Select
                Case "Tab2DaiBieuQH"
                    If QuaTrinhDBQHHDND.Tag <> "1" + "-" + mID_can_bo.ToString Then
                        QuaTrinhDBQHHDND.Load_QuaTrinhDaiBieuQHHDND(mID_can_bo)
                        QuaTrinhDBQHHDND.Tag = "1" + "-" + mID_can_bo.ToString
                        mTabSelectedName = "Tab2DaiBieuQH"
                    End If
                    Exit Select
                Case "Tab2ChucVuDangDoan"
                    If QuaTrinhDangDoan.Tag <> "1" + "-" + mID_can_bo.ToString Then
                        QuaTrinhDangDoan.Load_QuaTrinhDangDoan(mID_can_bo)
                        QuaTrinhDangDoan.Tag = "1" + "-" + mID_can_bo.ToString
                        mTabSelectedName = "Tab2ChucVuDangDoan"
                    End If
                    Exit Select
                Case "Tab2DaoTaoChuyenMon"
                    If QuaTrinhDaoTaoChuyenMon.Tag <> "1" + "-" + mID_can_bo.ToString Then
                        QuaTrinhDaoTaoChuyenMon.Load_QuaTrinhDapTaoChuyenMon(mID_can_bo)
                        QuaTrinhDaoTaoChuyenMon.Tag = "1" + "-" + mID_can_bo.ToString
                        mTabSelectedName = "Tab2DaoTaoChuyenMon"
                    End If
                    Exit Select
                Case "Tab2BoiDuongNghiepVu"
                    If QuaTrinhBoiDuongNghiepVu.Tag <> "1" + "-" + mID_can_bo.ToString Then
                        QuaTrinhBoiDuongNghiepVu.Load_QuaTrinhBoiDuongNghiepVu(mID_can_bo)
                        QuaTrinhBoiDuongNghiepVu.Tag = "1" + "-" + mID_can_bo.ToString
                        mTabSelectedName = "Tab2BoiDuongNghiepVu"
                    End If
                    Exit Select
                Case "Tab2CongTrinhKhoaHoc"
                    If CongTrinhKhoaHoc.Tag <> "1" + "-" + mID_can_bo.ToString Then
                        CongTrinhKhoaHoc.Load_ThongTin_CongTrinh_KhoaHoc(mID_can_bo)
                        CongTrinhKhoaHoc.Tag = "1" + "-" + mID_can_bo.ToString
                        mTabSelectedName = "Tab2BoiDuongNghiepVu"
                    End If
                    Exit Select
                Case "Tab2SachXuatBan"
                    If SachDaXuatBan.Tag <> "1" + "-" + mID_can_bo.ToString Then
                        SachDaXuatBan.Load_ThongTin_SachXuatBan(mID_can_bo)
                        SachDaXuatBan.Tag = "1" + "-" + mID_can_bo.ToString
                        mTabSelectedName = "Tab2BoiDuongNghiepVu"
                    End If
                    Exit Select
                Case "Tab2DeTaiNghienCuu"
                    If DeTaiKhoaHoc.Tag <> "1" + "-" + mID_can_bo.ToString Then
                        DeTaiKhoaHoc.Load_ThongTin_DeTaiNghienCuuKhoaHoc(mID_can_bo)
                        DeTaiKhoaHoc.Tag = "1" + "-" + mID_can_bo.ToString
                        mTabSelectedName = "Tab2BoiDuongNghiepVu"
                    End If
                    Exit Select
                Case "Tab2KhenThuong"
                    If QuaTrinhKhenThuong.Tag <> "1" + "-" + mID_can_bo.ToString Then
                        QuaTrinhKhenThuong.Load_QuaTrinhKhenThuong(mID_can_bo)
                        QuaTrinhKhenThuong.Tag = "1" + "-" + mID_can_bo.ToString
                        mTabSelectedName = "Tab2KhenThuong"
                    End If
                    Exit Select
                Case "Tab2KyLuat"
                    If QuaTrinhKyLuat.Tag <> "1" + "-" + mID_can_bo.ToString Then
                        QuaTrinhKyLuat.Load_QuaTrinhKyLuat(mID_can_bo)
                        QuaTrinhKyLuat.Tag = "1" + "-" + mID_can_bo.ToString
                        mTabSelectedName = "Tab2KyLuat"
                    End If
                    Exit Select
                Case "Tab2DanhGia"
                    ' OrElse short-circuits, so ToString is reached only when Tag is not Nothing.
                    ' This folds the nested check from TabNhanSu_Click into one condition.
                    If DanhGiaCanBoControl1.Tag Is Nothing OrElse DanhGiaCanBoControl1.Tag.ToString <> "1" + "-" + mID_can_bo.ToString Then
                        DanhGiaCanBoControl1.Load_QuaTrinhDanhGia(mID_can_bo)
                        DanhGiaCanBoControl1.Tag = "1" + "-" + mID_can_bo.ToString
                        mTabSelectedName = "Tab2DanhGia"
                    End If
                    Exit Select
                Case "Tab2ThuNhapKhac"
                    If ThuNhapKhac_Ctr1.Tag <> "1" + "-" + mID_can_bo.ToString Then
                        ThuNhapKhac_Ctr1.Load_ThuNhapKhac(mID_can_bo)
                        ThuNhapKhac_Ctr1.Tag = "1" + "-" + mID_can_bo.ToString
                        mTabSelectedName = "Tab2ThuNhapKhac"
                    End If
                    Exit Select
            End Select
        Catch ex As Exception
            ' Errors are shown to the user and swallowed, so the form stays open. A control whose
            ' loader threw never had its Tag set, so the next click on that page tries the load
            ' again.
            GarviLin.Catalogue.mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Reacts to the NhanSuTimNhanSelected_ event of DonViCanBo1. It takes that control's grid data
    ''' source as the navigation list, copies the chosen person's ID and department list, then
    ''' reloads the form.
    ''' </summary>
    Private Sub DonViCanBo1_Select() Handles DonViCanBo1.NhanSuTimNhanSelected_
        Try
            ' Loader acts as a gate: while it is False, selections in DonViCanBo1 leave this
            ' form's list, ID and department list unchanged.
            If Loader = True Then
                ' The navigation buttons index this same object by row position and by the
                ' ID_can_bo column, so its rows must carry that column.
                dvDanhSach = DonViCanBo1.grdViewDanhSachNhanSu.DataSource
                mID_can_bo = DonViCanBo1.ID_can_bo
                mID_phong_ban_list = DonViCanBo1.ID_phong_ban_list
                ' Load_data is called only after all three fields are assigned, so it works with
                ' the new employee and department list together.
                Load_data()
            End If
        Catch ex As Exception
            GarviLin.Catalogue.mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Moves to the next row and reloads it. At the last row the index is not advanced, so the
    ''' click reloads the same employee: with Count = 3 and mIndex = 2, mIndex stays 2.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ' Nothing happens until a selection from DonViCanBo1 has supplied the list.
        If dvDanhSach Is Nothing Then
            Exit Sub
        End If
        ' Positions run from 0, so Count - 1 is the last valid index.
        If mIndex < dvDanhSach.Count - 1 Then
            mIndex += 1
        End If
        ' The row's ID_can_bo replaces the current ID. This changes the Tag key each tab compares
        ' against, so every page reloads on its next visit.
        mID_can_bo = dvDanhSach(mIndex)("ID_can_bo")
        Load_data()
    End Sub

    ''' <summary>
    ''' Jumps to the last row of the list and reloads that employee.
    ''' </summary>
    Private Sub cmdLast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLast.Click

        If dvDanhSach Is Nothing Then
            Exit Sub
        End If

        mIndex = dvDanhSach.Count - 1
        mID_can_bo = dvDanhSach(mIndex)("ID_can_bo")
        Load_data()

    End Sub


    ''' <summary>
    ''' Steps back one row and reloads it. At the first row mIndex is held at 0, so the click
    ''' reloads the first employee and never goes below zero.
    ''' </summary>
    Private Sub cmdPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPreview.Click
        If dvDanhSach Is Nothing Then
            Exit Sub
        End If

        If mIndex > 0 Then
            mIndex -= 1
        Else
            mIndex = 0
        End If

        mID_can_bo = dvDanhSach(mIndex)("ID_can_bo")
        Load_data()
    End Sub

    ''' <summary>
    ''' Jumps to row 0 and reloads that employee, whatever the current position is.
    ''' </summary>
    Private Sub cmdFirst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFirst.Click

        If dvDanhSach Is Nothing Then
            Exit Sub
        End If

        mIndex = 0
        mID_can_bo = dvDanhSach(mIndex)("ID_can_bo")
        Load_data()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Makes sure a table has at least one row by appending a blank one when it is empty. The
    ''' caller gets back the same DataTable instance it passed in.
    ''' </summary>
    Private Function Add_row_trang(ByVal dt As DataTable) As DataTable
        Try
            ' NewRow builds a row with the table's columns but does not attach it. Rows.Add is
            ' what raises the count from 0 to 1.
            If dt.Rows.Count <= 0 Then
                dt.Rows.Add(dt.NewRow)
            End If
            Return dt
        Catch ex As Exception
            ' If anything fails, the message is shown and the function ends without a Return, so
            ' the caller receives Nothing.
            GarviLin.Catalogue.mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function

    ''' <summary>
    ''' Chooses the print layout from a system setting read through ThamSoHeThong_BLL for gID_ph.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Dim ts As New ThamSoHeThong_BLL(gID_ph)
        ' The setting is converted to Integer. A value of 1 selects Print_2C_BNV, and any other
        ' value, including 0, uses Print_2C_BTCTW.
        Dim in_2c_BNV As Integer = ts.Doc_tham_so("In_mau_ho_so_2c_Bo_noi_vu")
        Dim V_so_1_template As String = "SoYeuLyLichMau2CBanTCTW"
        If in_2c_BNV = 1 Then
            V_so_1_template = "SoYeuLyLichMau2C"
            Print_2C_BNV()
        Else
            ' The template name passed here is the default set above, because the reassignment
            ' happens only in the other branch.
            Print_2C_BTCTW(V_so_1_template)
        End If
    End Sub

End Class

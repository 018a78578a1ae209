' Shows and edits the extra profile record of one staff member. Load_ThongTinChinh reads the
' record for a staff ID into the text boxes and remembers that ID. The save handler copies the
' boxes into a ThongTinKhac entity and writes it for that same ID, so a load must come first. The
' delete routine removes the main profile for that ID after the user confirms. Any exception's
' message is shown in a Thongbao box.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Imports System.Windows.Forms

Public Class ThongTinHoSoKhac

    ''' <summary>
    ''' Staff ID shared by load, save and delete; it stays 0 until Load_ThongTinChinh sets it, so a
    ''' save before any load writes under ID 0.
    ''' </summary>
    Private mID_can_bo As Integer = 0
    ''' <summary>
    ''' Set to True only at the end of a load that did not throw.
    ''' </summary>
    Private Loader As Boolean = False
    ''' <summary>
    ''' The text boxes are filled only when a row exists. With no row, they are cleared.
    ''' </summary>
    Public Sub Load_ThongTinChinh(ByVal ID_can_bo As Integer)
        Try
            mdlCommon.SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)
            Dim ThongTinKhac_BLL As New ThongTinKhac_BLL
            mID_can_bo = ID_can_bo
            Dim dtThongtinKhac As DataTable = ThongTinKhac_BLL.Load_ThongTinKhac(ID_can_bo)
            Dim ThongTinChinh As New HoSoChinh

            ' Only the first row is read; any further rows for the same staff ID are ignored.
            If dtThongtinKhac.Rows.Count > 0 Then

                ' A database null in a column becomes an empty string through ToString, so null
                ' fields show as blank boxes.
                txtCapUyHienTai.Text = dtThongtinKhac.Rows(0)("Cap_uy_hien_tai").ToString
                txtCapUyKiem.Text = dtThongtinKhac.Rows(0)("Cap_uy_kiem").ToString
                txtCongViecDaLamLauNhat.Text = dtThongtinKhac.Rows(0)("Cong_viec_da_lam_lau_nhat").ToString
                txtCacNguonThuKhac.Text = dtThongtinKhac.Rows(0)("Cac_nguon_thu_khac").ToString
                txtNhaDuocCap.Text = dtThongtinKhac.Rows(0)("Nha_duoc_cap").ToString
                txtDienTichNhaDuocCap.Text = dtThongtinKhac.Rows(0)("Dien_tich_nha_duoc_cap").ToString
                txtDienTichDatDuocCap.Text = dtThongtinKhac.Rows(0)("Dien_tich_dat_duoc_cap").ToString
                txtNhaMua.Text = dtThongtinKhac.Rows(0)("Nha_mua").ToString
                txtDienTichNhaMua.Text = dtThongtinKhac.Rows(0)("Dien_tich_nha_mua").ToString
                txtDienTichDatMua.Text = dtThongtinKhac.Rows(0)("Dien_tich_dat_mua").ToString
                txtDatSanXuatKinhDoanh.Text = dtThongtinKhac.Rows(0)("Dat_san_xuat_kinh_doanh").ToString
                txtLuongGiaDinh.Text = dtThongtinKhac.Rows(0)("Luong_gia_dinh").ToString
            Else
                ' With no stored row, both groups are cleared so text left over from the previous
                ' staff member is not shown or later saved under this ID.
                Clear_value_control(GroupThongTinCaNhan)
                Clear_value_control(GroupBox1)
            End If

            mID_can_bo = ID_can_bo
            lblThong_tin_nhan_su.Text = gThong_tin_nhan_su
            Loader = True
            mdlCommon.SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)
        Catch ex As Exception
            ' A failure here stops the load partway, so some boxes may already hold new values
            ' while Loader stays unchanged.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Dim ThongTinKhac_ET As New ThongTinKhac
            Dim ThongTinKhac_BLL As New ThongTinKhac_BLL

            ' Every field, area values included, is passed on as raw box text with no parsing or
            ' checks here.
            ThongTinKhac_ET.cap_uy_hien_tai = txtCapUyHienTai.Text
            ThongTinKhac_ET.cap_uy_kiem = txtCapUyKiem.Text
            ThongTinKhac_ET.cong_viec_da_lam_lau_nhat = txtCongViecDaLamLauNhat.Text
            ThongTinKhac_ET.ID_can_bo = mID_can_bo
            ThongTinKhac_ET.Cac_nguon_thu_khac = txtCacNguonThuKhac.Text
            ThongTinKhac_ET.Nha_duoc_cap = txtNhaDuocCap.Text
            ThongTinKhac_ET.Dien_tich_nha_duoc_cap = txtDienTichNhaDuocCap.Text
            ThongTinKhac_ET.Dien_tich_dat_duoc_cap = txtDienTichDatDuocCap.Text
            ThongTinKhac_ET.Nha_mua = txtNhaMua.Text
            ThongTinKhac_ET.Dien_tich_nha_mua = txtDienTichNhaMua.Text
            ThongTinKhac_ET.Dien_tich_dat_mua = txtDienTichDatMua.Text
            ThongTinKhac_ET.Dat_san_xuat_kinh_doanh = txtDatSanXuatKinhDoanh.Text
            ThongTinKhac_ET.Luong_gia_dinh = txtLuongGiaDinh.Text

            ' The table is read again at save time, so the choice between insert and update
            ' follows the stored data, not what was loaded. For example, no row for ID 5 gives an
            ' insert; a row with id_thong_tin_khac 12 gives an update of record 12.
            Dim dtLoadThongtinKhac As DataTable = ThongTinKhac_BLL.Load_ThongTinKhac(mID_can_bo)
            If dtLoadThongtinKhac.Rows.Count <= 0 Then
                ThongTinKhac_BLL.Insert_ThongTinKhac(ThongTinKhac_ET)
            Else
                ' CInt raises an exception if this column is null; the handler below catches it
                ' and shows its message.
                ThongTinKhac_ET.id_thong_tin_khac = CInt(dtLoadThongtinKhac.Rows(0)("id_thong_tin_khac"))
                ThongTinKhac_BLL.Update_ThongTinKhac(ThongTinKhac_ET)
            End If

            Thongbao("Bạn đã cập nhật thành công thông tin nhân sự !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim HoSoChinh_BLL As New HoSoChinh_BLL
            ' Choosing Cancel leaves without deleting; only OK goes on.
            If Thongbao("Bạn có chắc chắn xóa hồ sơ cán bộ không ?", MsgBoxStyle.OkCancel, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Cancel Then Exit Sub
            ' Deletes the main profile for the current staff ID through HoSoChinh_BLL.
            HoSoChinh_BLL.Delete_HoSoChinh(mID_can_bo)
            Thongbao("Bạn đã xóa thành công cán bộ !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class

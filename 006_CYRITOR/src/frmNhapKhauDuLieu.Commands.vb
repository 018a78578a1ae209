' Lets the user preview a sheet of an Excel workbook in a grid and then run one import chosen from
' a list of data kinds. Picking a sheet reads it into dtSrc and binds that table to grdView. The
' Update button first checks input, then dispatches on the data-kind index to either a dedicated
' Import_ routine or the shared Import_QuaTrinh. Import_QuaTrinh is given a record type, its BLL
' object, an insert method name and, for some kinds, a lookup column and table. The Loader flag
' keeps sheet reloads from running while a load is already in progress. Errors on both paths are
' shown through Thongbao instead of escaping the handler.
Partial Public Class frmNhapKhauDuLieu
    Inherits System.Windows.Forms.Form

#Region "Khai bao bien"
    ''' <summary>
    ''' The sheet handler reloads only while this is True. It is cleared for the length of a load
    ''' and restored on both success and failure.
    ''' </summary>
    Private Loader As Boolean
    ''' <summary>
    ''' Workbook path that the sheet handler reads from.
    ''' </summary>
    Private xlsFileName As String
#End Region

    ''' <summary>
    ''' Each dedicated import is passed False. Indices 8, 12, 14, 15, 20 and 21 use the shared
    ''' Import_QuaTrinh path instead. An index outside 0 to 22, such as -1 when nothing is selected,
    ''' falls into the empty Else and does nothing.
    ''' </summary>
    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        Try

            ' When validation fails, no import runs and no message comes from this handler.
            If CheckInputData() = False Then Exit Sub
            ' The import is chosen by the item's position in the combo box, so reordering its
            ' items changes which import runs.
            If cmbLoaiDuLieu.SelectedIndex = 0 Then : Import_HoSoChinh(False)
            ElseIf cmbLoaiDuLieu.SelectedIndex = 1 Then : Import_HoSoChinhTri(False)
            ElseIf cmbLoaiDuLieu.SelectedIndex = 2 Then : Import_QuanHeGiaDinh(False)
            ElseIf cmbLoaiDuLieu.SelectedIndex = 3 Then : Import_TuyenDung(False)
            ElseIf cmbLoaiDuLieu.SelectedIndex = 4 Then : Import_HopDong(False)
            ElseIf cmbLoaiDuLieu.SelectedIndex = 5 Then : Import_Luong_HienTai(False)
            ElseIf cmbLoaiDuLieu.SelectedIndex = 6 Then : Import_Luong_QuaTrinh(False)
            ElseIf cmbLoaiDuLieu.SelectedIndex = 7 Then : Import_PhuCap_QuaTrinh(False)
            ElseIf cmbLoaiDuLieu.SelectedIndex = 8 Then : Import_QuaTrinh(GetType(PhuCapThamNien), New PhuCapThamNien_BLL, "Insert_PhuCapThamNien", "ID_chuc_danh", "hrChucDanh")
            ElseIf cmbLoaiDuLieu.SelectedIndex = 9 Then : Import_BaoHiem_QuaTrinh(False)
            ElseIf cmbLoaiDuLieu.SelectedIndex = 10 Then : Import_QuaTrinh_CongTac_TrongNuoc(False)
            ElseIf cmbLoaiDuLieu.SelectedIndex = 11 Then : Import_QuaTrinh_CongTac_NuocNgoai(False)
            ElseIf cmbLoaiDuLieu.SelectedIndex = 12 Then : Import_QuaTrinh(GetType(DaiBieuQHHDND), New DaiBieuQHHDND_BLL, "Insert_DaiBieuQHHDND")
            ElseIf cmbLoaiDuLieu.SelectedIndex = 13 Then : Import_BoNhiem_ChucVu(False)
            ElseIf cmbLoaiDuLieu.SelectedIndex = 14 Then : Import_QuaTrinh(GetType(ChucVuDangDoan), New ChucVuDangDoan_BLL, "Insert_ChucVuDangDoan", "ID_chuc_vu_dang", "hrChucVuDang")
            ElseIf cmbLoaiDuLieu.SelectedIndex = 15 Then : Import_QuaTrinh(GetType(MienNhiemChucVu), New MienNhiemChucVu_BLL, "Insert_MienNhiemChucVu")
            ElseIf cmbLoaiDuLieu.SelectedIndex = 16 Then : Import_DaoTao_ChuyenMon(False)
            ElseIf cmbLoaiDuLieu.SelectedIndex = 17 Then : Import_DaoTao_BoiDuong(False)
            ElseIf cmbLoaiDuLieu.SelectedIndex = 18 Then : Import_KhenThuong(False)
            ElseIf cmbLoaiDuLieu.SelectedIndex = 19 Then : Import_KyLuat(False)
            ElseIf cmbLoaiDuLieu.SelectedIndex = 20 Then : Import_QuaTrinh(GetType(DeTaiNghienCuuKhoaHoc), New DeTaiNghienCuuKhoaHoc_BLL, "Insert_DeTaiNghienCuuKhoaHoc")
            ElseIf cmbLoaiDuLieu.SelectedIndex = 21 Then : Import_QuaTrinh(GetType(SachXuatBan), New SachXuatBan_BLL, "Insert_SachXuatBan")
            ElseIf cmbLoaiDuLieu.SelectedIndex = 22 Then : Import_PhuCap_HienTai(False)
            Else
            End If
        Catch ex As Exception
            ' Any exception from validation or from the chosen import ends up here as an
            ' informational message, so the form stays open.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub


    Private Sub ToolStrip_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip.ItemClicked

    End Sub

    Private Sub cmbChonSheet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbChonSheet.SelectedIndexChanged
        If Loader = False Then Exit Sub
        ' An index of -1 means no sheet is selected, so there is nothing to load.
        If cmbChonSheet.SelectedIndex <= -1 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        If xlsFileName.Trim <> "" Then
            Try
                Loader = False
                ' The grid is unbound first, so a failed read leaves it empty rather than showing
                ' the previous sheet.
                Me.grdView.DataSource = Nothing
                Dim ld As New GarviLin.UniLibrary.ExportToExcel
                ' The sheet is read by the name shown in the combo, so the text must match a sheet
                ' in the workbook.
                dtSrc = ld.GetDataTable(xlsFileName, cmbChonSheet.Text, 1)
                Me.grdView.DataSource = dtSrc
                Loader = True
            Catch ex As Exception
                ' Loader is reset here too, otherwise a single failed read would stop all later
                ' sheet selections from loading.
                Loader = True
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        End If
        ' Reached whether the read succeeded, failed, or was skipped for an empty path, so the
        ' wait cursor is cleared in each case.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmbFont_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFont.SelectedIndexChanged

    End Sub
End Class

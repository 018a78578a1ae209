' These handlers edit exam schedules from the rows shown in the exam-room grid, whose data source
' is a DataView. One handler opens an edit dialog for the current row and then refreshes the
' detail view. The other writes every ticked row back through clsTCThi and logs each change. It
' then re-runs the search so the grid reloads.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Imports GarviLin.BLL
Partial Public Class frmToChucThiList
    Inherits System.Windows.Forms.Form

    Private Sub cmdSuaTheoMonThi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSuaTheoMonThi.Click
        Try
            ' A current cell with a non-negative row index is needed before any row value can be
            ' read; otherwise a notice is shown instead.
            If Not grdViewDanhSachPhongThi.CurrentCell Is Nothing AndAlso grdViewDanhSachPhongThi.CurrentCell.RowIndex >= 0 Then
                Dim frm As New frmToChucThiAdd
                Dim dv As DataView = grdViewDanhSachPhongThi.DataSource

                ' The grid row index is used directly as the DataView index, which relies on the
                ' grid showing the view's rows in the view's order.
                Dim index As Integer = grdViewDanhSachPhongThi.CurrentCell.RowIndex
                ' These form-level fields keep the chosen term, year, sitting, round and exam ID
                ' after the dialog closes.
                mHoc_ky = dv(index)("Hoc_ky")
                mNam_hoc = dv(index)("Nam_hoc")
                mLan_thi = dv(index)("Lan_thi")
                mDot_thi = dv(index)("Dot_thi")
                mID_thi = dv(index)("ID_thi")

                frm.ShowDialog(mHoc_ky, mNam_hoc, _
                                mDot_thi, _
                                mLan_thi, False, True, mID_thi, HeKhoaKhoaLop1.ID_he, HeKhoaKhoaLop1.ID_khoa, HeKhoaKhoaLop1.Khoa_hoc, HeKhoaKhoaLop1.ID_chuyen_nganh)

                ' A Tag of 1 is how the dialog reports a change, and the cell-click handler is
                ' reused with Nothing arguments to reload the view.
                If frm.Tag = 1 Then
                    grdViewDanhSachPhongThi_CellClick(Nothing, Nothing)
                End If
                frm.Dispose()
            Else
                Thongbao("Không có dữ liệu môn thi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSuaTheoPhongThi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSuaTheoPhongThi.Click
        Try
            If Thongbao("Chắc chắn bạn muốn sửa lịch thi không?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then Exit Sub
            ' Moving focus off the grid ends any cell edit in progress, so a just-ticked Chon box
            ' is committed before the view is read.
            cmbHoc_ky.Focus()
            Dim dv As DataView = grdViewDanhSachPhongThi.DataSource
            If dv Is Nothing Then Exit Sub
            If dv.Count = 0 Then Exit Sub
            For i As Integer = 0 To dv.Count - 1
                If dv(i)("Chon") = True Then
                    Dim Log As String = "Sửa môn thi "
                    Dim strPhong As String = ""
                    Dim obj As New TochucThi
                    obj.ID_thi = dv(i)("ID_thi")
                    obj.Hoc_ky = dv(i)("Hoc_ky")
                    obj.Nam_hoc = dv(i)("Nam_hoc")
                    obj.ID_he = dv(i)("ID_he")
                    ' A null ID_khoa gives an empty string from ToString, so it is stored as 0;
                    ' ID_chuyen_nganh below is handled the same way.
                    obj.ID_khoa = IIf(dv(i)("ID_khoa").ToString = "", 0, dv(i)("ID_khoa"))
                    obj.ID_mon = dv(i)("ID_mon")
                    obj.Lan_thi = dv(i)("Lan_thi")
                    obj.Dot_thi = dv(i)("Dot_thi")
                    obj.Ngay_thi = dv(i)("Ngay_thi")
                    obj.Ca_thi = dv(i)("Ca_thi")
                    obj.Tu_tiet = dv(i)("Tu_tiet")
                    obj.Gio_thi = dv(i)("Gio_thi")
                    obj.Den_tiet = dv(i)("Den_tiet")
                    obj.Khoa_hoc = dv(i)("Khoa_hoc")
                    obj.ID_chuyen_nganh = IIf(dv(i)("ID_chuyen_nganh").ToString = "", 0, dv(i)("ID_chuyen_nganh"))
                    ' The row's own ID_thi picks the record to update.
                    clsTCThi.Update_TochucThi(obj, dv(i)("ID_thi"))

                    If strPhong <> "" Then
                        strPhong += ";" & dv(i)("Ten_mon") & "-" & dv(i)("Ten_phong")
                    Else
                        strPhong += dv(i)("Ten_mon") & "-" & dv(i)("Ten_phong")
                    End If
                    If strPhong <> "" Then Log += strPhong
                    ' One log entry is saved per updated row, naming its subject and room.
                    If Log <> "Sửa môn thi " Then SaveLog(LoaiSuKien.Sua, Log)
                End If
            Next
            ' Re-running the search reloads the grid with the updated schedules.
            Call cmdSearch_Click(Nothing, Nothing)
            Thongbao("Đã cập nhật xong lịch thi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class

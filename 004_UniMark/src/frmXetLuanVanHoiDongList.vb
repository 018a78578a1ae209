' Lists the councils of one academic year and opens dialogs to add, edit, delete, import or export
' them. Choosing a year in cmbNam_hoc loads the list through QuanLyDeTaiTotNghiepCaoHoc_BLL and
' binds it to grdViewHoiDong as a DataView. Add and edit open frmXetLuanVanHoiDongAdd modally, and
' a delete refreshes only when it succeeds. Each of these refreshes calls the year handler
' directly. Errors in each button handler are caught and shown through Thongbao instead of being
' thrown.
Imports GarviLin.BLL.Business
Imports GarviLin.UniLibrary

Public Class frmXetLuanVanHoiDongList

    ''' <summary>
    ''' Set to True only as the last step of Load, after the grid, year list, access rights and
    ''' customisation are in place.
    ''' </summary>
    Dim loader As Boolean = False
    Private Sub TuyBienTheoDonViSuDung()
        Dim gDon As String = gDon_vi_su_dung
        ' Only the listed value of gDon_vi_su_dung shows the import button; any other value leaves
        ' cmdImportExcel as it was.
        Select Case gDon
            Case "ZENNONIX"
                cmdImportExcel.Visible = True

        End Select
    End Sub
    Private Sub frmXetLuanVanHoiDongList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetUpDataGridView(grdViewHoiDong)
        Add_Namhoc(cmbNam_hoc)

        'Quyền truy cập
        SetQuyenTruyCap(Nothing, cmdAdd, cmdEdit, cmdDelete)

        'Tuy biến
        TuyBienTheoDonViSuDung()

        loader = True
    End Sub
    Private Sub frmXetLuanVanHoiDongList_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' The brush covers the whole form, and the 90 degree angle makes the gradient run
        ' vertically from gBgColor1 to gBgColor2. A new brush is made and disposed on every paint.
        Dim rec As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim b As System.Drawing.Drawing2D.LinearGradientBrush
        b = New System.Drawing.Drawing2D.LinearGradientBrush(rec, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        b.Dispose()
    End Sub


    Private Sub frmXetLuanVanHoiDongList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' The whole form is passed, so the helper gets every control on it, not just the
            ' focused one.
            HandleCombo_Delkey(Me)
        End If
    End Sub
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            Dim frm As New frmXetLuanVanHoiDongAdd(0, False)
            frm.ShowDialog()
            ' The year handler ignores its arguments, so calling it with Nothing reloads the grid
            ' for the year still shown. This runs however the dialog was closed.
            cmbNam_hoc_SelectedIndexChanged(Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            ' DataSource is Nothing until a year has been loaded, and CurrentRow is Nothing when
            ' the grid has no rows. Both guards keep the lookup below from throwing.
            If (Not (grdViewHoiDong.DataSource Is Nothing)) AndAlso (Not (grdViewHoiDong.CurrentRow Is Nothing)) Then
                Dim Bus As New QuanLyDeTaiTotNghiepCaoHoc_BLL
                Dim view As DataView = grdViewHoiDong.DataSource
                ' The grid row index is used directly as the index into the bound DataView,
                ' because the grid shows the rows in the view's order.
                Dim ID As Integer = view.Item(grdViewHoiDong.CurrentRow.Index).Item("ID_hoi_dong")

                ' An existing ID with True opens the dialog in edit mode. Add passes 0 with False.
                Dim frm As New frmXetLuanVanHoiDongAdd(ID, True)
                frm.ShowDialog()
                cmbNam_hoc_SelectedIndexChanged(Nothing, Nothing)
            Else
                Thongbao("Không có dữ liệu để sửa !", MsgBoxStyle.Information, "Thông báo", Drawing.ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If (Not (grdViewHoiDong.DataSource Is Nothing)) AndAlso (Not (grdViewHoiDong.CurrentRow Is Nothing)) Then
                Dim Bus As New QuanLyDeTaiTotNghiepCaoHoc_BLL
                Dim view As DataView = grdViewHoiDong.DataSource
                Dim iDong As Integer = grdViewHoiDong.CurrentRow.Index

                ' Nothing is checked or deleted unless the user confirms with OK; Cancel simply
                ' ends the handler.
                If Thongbao("Bạn có muốn xóa hội đồng không ?", MsgBoxStyle.OkCancel, "Thông báo", Drawing.ContentAlignment.MiddleCenter) = MsgBoxResult.Ok Then
                    ' The log text is built while the row is still in the view, for example the
                    ' council name, then "; ID_hoi_dong=12", then the year text.
                    Dim strNoiDung As String = "Xóa hội đồng " & view.Item(iDong).Item("Ten_hoi_dong").ToString & "; ID_hoi_dong=" & view.Item(iDong).Item("ID_hoi_dong").ToString & " năm học " & cmbNam_hoc.Text

                    'Kiểm tra sử dụng ở bảng khác
                    If Bus.CheckUsed_svHoiDongBaoVeLuanVanTotNghiep(view.Item(iDong).Item("ID_hoi_dong")) = False Then

                        Bus.Delete_HoiDongBaoVeLuanVanTotNghiep(view.Item(iDong).Item("ID_hoi_dong"))
                        ' The log entry is written only after Delete returns. If Delete throws,
                        ' the Catch shows the error and nothing is logged.
                        SaveLog(mdlEnumNConst.LoaiSuKien.Xoa, strNoiDung)
                        Thongbao("Bạn đã xóa hội đồng thành công !", MsgBoxStyle.Information, "Thông báo", Drawing.ContentAlignment.MiddleCenter)
                        cmbNam_hoc_SelectedIndexChanged(Nothing, Nothing)
                    Else
                        Thongbao("Hội đồng này đã được sử dụng phân bổ sinh viên rồi, bạn không thể xóa được !", MsgBoxStyle.Information, "Thông báo", Drawing.ContentAlignment.MiddleCenter)
                    End If
                End If
            Else
                Thongbao("Không có dữ liệu để xóa !", MsgBoxStyle.Information, "Thông báo", Drawing.ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdImportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportExcel.Click
        Try
            Dim frm As New frmXetLuanVanHoiDongImportExcel
            ' Unlike add and edit, the list is not reloaded when this dialog closes.
            frm.ShowDialog()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            ' With no year loaded there is nothing to export, so the handler stops early.
            If grdViewHoiDong.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", Drawing.ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim xp As New ExportToExcel
            xp.ExportFromDataGridViewToExcel(grdViewHoiDong, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmbNam_hoc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNam_hoc.SelectedIndexChanged
        Try
            Dim Bus As New QuanLyDeTaiTotNghiepCaoHoc_BLL
            ' The year is passed as the combo's display text, and the grid binds to the table's
            ' DefaultView.
            Dim view As DataView = Bus.DanhSachLuanVan_HoiDong_Load_List(cmbNam_hoc.Text).DefaultView
            grdViewHoiDong.DataSource = view
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class

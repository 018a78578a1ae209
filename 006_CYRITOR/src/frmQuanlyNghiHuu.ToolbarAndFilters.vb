Partial Public Class frmQuanlyNghiHuu

    ''' <summary>Changing tab applies the name and status filters to the list shown.</summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        Seach()
    End Sub

    ''' <summary>The Delete key empties a year, month or round box, so that filter drops out.</summary>
    Private Sub cmbXet_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
        cmbNam_xet.KeyDown, cmbThang_xet.KeyDown, cmbDot_xet.KeyDown, cmbNam_nghi_huu.KeyDown, cmbThang_nghi_huu.KeyDown, cmbDot_nghi_huu.KeyDown
        Try
            ' Both the index and the text are cleared because the retirement filter handler builds
            ' its conditions from Text, and a box with empty Text adds no condition.
            If e.KeyCode = Keys.Delete Then
                CType(sender, ComboBox).SelectedIndex = -1
                CType(sender, ComboBox).Text = ""
            End If
        Catch ex As Exception
            ' Errors are shown in a message box and not raised, so the form stays open. Every
            ' handler here does the same.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>The retired list is filtered by the year, month and round of retirement chosen.</summary>
    Private Sub cmbNam_nghi_huu_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        cmbNam_nghi_huu.SelectedIndexChanged, cmbThang_nghi_huu.SelectedIndexChanged, cmbDot_nghi_huu.SelectedIndexChanged
        Try
            ' A data source that is not a DataView makes the cast throw, which goes to the message
            ' below. A grid that has not been loaded yet has no source and leaves the handler
            ' early.
            Dim dv As DataView = CType(grdDanhSachNghiHuu.DataSource, DataView)
            If dv Is Nothing Then Exit Sub
            ' "1 = 1" is always true, so each condition can be added with " And". Example: year
            ' 2020, month empty and round 1 give "1 = 1 And Nam_nghi_huu = 2020 And Dot_nghi_huu =
            ' 1".
            Dim strFilter As String = "1 = 1"
            ' Values go in unquoted, so they are compared as numbers. Non-numeric text makes
            ' RowFilter throw.
            If cmbNam_nghi_huu.Text <> "" Then strFilter += " And Nam_nghi_huu = " & cmbNam_nghi_huu.Text
            If cmbThang_nghi_huu.Text <> "" Then strFilter += " And Thang_nghi_huu = " & cmbThang_nghi_huu.Text
            If cmbDot_nghi_huu.Text <> "" Then strFilter += " And Dot_nghi_huu = " & cmbDot_nghi_huu.Text
            ' The whole filter is rebuilt on every change and replaces the previous one on the
            ' bound view, so a box that was cleared drops its condition.
            dv.RowFilter = strFilter
            grdDanhSachNghiHuu.DataSource = dv
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>The retirement decision for the people ticked in the review list.</summary>
    Private Sub cmdAddQDNghiHuu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddQDNghiHuu.Click
        Try
            ' Ending the edit commits a checkbox that was just ticked to the view before "Chon" is
            ' read.
            grdDanhSachDaXet.EndEdit()
            Dim dv As DataView = CType(grdDanhSachDaXet.DataSource, DataView)
            If dv Is Nothing Then Exit Sub
            Dim Chon As Boolean = False
            For i As Integer = 0 To dv.Count - 1
                ' Both "1" and "True" count as ticked, so a numeric flag or a Boolean column both
                ' work. A null cell gives "" and counts as not ticked.
                If dv.Item(i).Item("Chon").ToString = "1" OrElse dv.Item(i).Item("Chon").ToString = "True" Then
                    Chon = True
                    ' One ticked row is enough to go on. The decision form receives the whole
                    ' view, including rows that are not ticked.
                    Exit For
                End If
            Next
            If Chon = False Then
                Thongbao("Bạn chưa chọn bản ghi nào để nhập quyết định!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim frm As New frmQuyetDinhNghiHuu
            frm.dvDanhSachDaXet = dv
            frm.ShowDialog()
            ' The lists are reloaded after the dialog closes, whether or not anything was saved
            ' there.
            cmdSearch_Click(sender, e)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>The list of the tab shown goes to an Excel workbook.</summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            Dim grd As DataGridView = grdViewDanhSachDuKienXet
            ' Only TabDaVeHuu switches to the retired list. Every other tab exports the
            ' candidates' list.
            If TabControl1.SelectedTab Is TabDaVeHuu Then grd = grdDanhSachNghiHuu
            ' Only a missing source is refused. An empty view is still exported.
            If grd.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim theHPU As New GarviLin.UniLibrary.ExportToExcel
            theHPU.ExportFromDataGridViewToExcel(grd, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The candidates' view goes to the report viewer by report name, together with the title and
    ''' the unit list from DonViToChuc.
    ''' </summary>
    Private Sub cmdPrint_DSCB_ChuanbiVehuu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_DSCB_ChuanbiVehuu.Click
        Try
            Dim frmReportView As New frmReportView
            Dim dt As DataView = grdViewDanhSachDuKienXet.DataSource
            frmReportView.ShowDialog("DanhSachCanBoChuanBiNghiHuu", dt, "DANH SÁCH CÁN BỘ CHUẨN BỊ NGHỈ HƯU", DonViToChuc.Ten_phong_ban_list, " ", "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The view handed over is the one whose RowFilter the retirement year, month and round boxes
    ''' set.
    ''' </summary>
    Private Sub cmdPrint_DSCB_DaVehuu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_DSCB_DaVehuu.Click
        Try
            Dim frmReportView As New frmReportView
            Dim dt As DataView = grdDanhSachNghiHuu.DataSource
            frmReportView.ShowDialog("DanhSachCanBoDaNghiHuu", dt, "DANH SÁCH CÁN BỘ ĐÃ NGHỈ HƯU", DonViToChuc.Ten_phong_ban_list, " ", "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>The dossier of the candidate picked, with the candidates' list to move through.</summary>
    Private Sub cmdViewHoSo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdViewHoSo.Click
        Try
            Dim dtGrid As DataView = grdViewDanhSachDuKienXet.DataSource
            ' mID_can_bo is set by the cell handler below. A value of zero or less means no
            ' candidate has been picked, and the button does nothing.
            If dtGrid Is Nothing OrElse mID_can_bo <= 0 Then Exit Sub
            Dim frmHoSo As New frmHoSoNhanSu(dtGrid, mID_can_bo)
            frmHoSo.StartPosition = FormStartPosition.CenterScreen
            frmHoSo.ShowDialog()
            ' A form shown with ShowDialog is hidden, not disposed, when it closes, so it is
            ' disposed here.
            frmHoSo.Dispose()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>The candidate under the cursor becomes the one the dossier button opens.</summary>
    Private Sub grdViewDanhSachDuKienXet_CellClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        grdViewDanhSachDuKienXet.CellClick, grdViewDanhSachDuKienXet.CurrentCellChanged
        Try
            Dim mdv As DataView = grdViewDanhSachDuKienXet.DataSource
            ' The index check skips a grid row that has no matching view row, such as the new-row
            ' placeholder. The null check covers CurrentCellChanged firing while the grid is being
            ' rebound.
            If mdv IsNot Nothing AndAlso grdViewDanhSachDuKienXet.CurrentRow IsNot Nothing AndAlso grdViewDanhSachDuKienXet.CurrentRow.Index < mdv.Count Then
                ' Example: code "CB01" and name "An" give "Mã cán bộ: CB01 - Họ và tên: An".
                gThong_tin_nhan_su = "Mã cán bộ: " & mdv(grdViewDanhSachDuKienXet.CurrentRow.Index)("Ma_can_bo").ToString & " - Họ và tên: " & mdv(grdViewDanhSachDuKienXet.CurrentRow.Index)("Ho_ten").ToString
                ' A null ID makes CInt throw. The message is then shown, and mID_can_bo keeps the
                ' earlier candidate.
                mID_can_bo = CInt(mdv(grdViewDanhSachDuKienXet.CurrentRow.Index)("ID_can_bo"))
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>A new candidates' list is counted by sex in the summary below it.</summary>
    Private Sub grdViewDanhSachDuKienXet_DataSourceChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdViewDanhSachDuKienXet.DataSourceChanged
        Try
            Dim dv As DataView = CType(grdViewDanhSachDuKienXet.DataSource, DataView)
            ' When the source is not a view, no new count is made.
            If dv IsNot Nothing Then ThongKeNamNu2.ThongKe(dv)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class

' Handles the toolbar and button actions of the graduation-review form: exporting the grid on the
' current tab to Excel, numbering diplomas and register entries, saving edited diploma numbers,
' updating enrolment date, nationality and returned papers for ticked students, deleting students,
' and moving students from the not-graduated list into the graduated list. Most handlers follow
' one pattern. They read the grid's DataSource as a DataView, walk its rows, call a clsDSXetTN or
' DanhSachTotNghiep_BLL method once per ticked ("Chon") or modified row, and count the calls. A
' nonzero count then triggers a log entry, a reload through Load_danhSach or cmdSeach_Click, and a
' message. gNganh_xet_tot_nghiep selects between major 1 and major 2, both in the log text and in
' the data calls.
Imports Newtonsoft.Json

Imports System.IO.Compression
Imports HttpDownload
Imports System.Security.Cryptography
Imports GarviLin.MarkCore
Imports GarviLin.BLL.Business
Imports GarviLin.Client.Form.Common
Imports GarviLin.Entity.Common
Imports GarviLin.UniLibrary
Imports System.Data.SqlClient
Imports GarviLin.Machine
Partial Public Class frmXetTotNghiep
    Inherits System.Windows.Forms.Form

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        ' The cursor is reset after the Try block rather than inside it, so it returns to normal
        ' even when the export throws and the Catch shows the message.
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Each tab index from 0 to 3 exports its own grid with the same font settings. Any
            ' other index does nothing and shows no message.
            If TabControl1.SelectedIndex = 0 Then
                If grdViewTotNghiep.DataSource IsNot Nothing Then
                    Dim xls As ExportToExcel
                    xls = New ExportToExcel()
                    Dim strMaLop As String = ""

                    xls.ExportFromDataGridViewToExcel(grdViewTotNghiep, Nothing, 1, 1,
                                                    "Times New Roman", 12)


                Else
                    Thongbao("Chưa có dữ liệu !", MsgBoxStyle.Information, "Thông báo")

                End If
            ElseIf TabControl1.SelectedIndex = 1 Then
                If grdViewChuaTotNghiep.DataSource IsNot Nothing Then
                    Dim xls As ExportToExcel
                    xls = New ExportToExcel()
                    Dim strMaLop As String = ""

                    xls.ExportFromDataGridViewToExcel(grdViewChuaTotNghiep, Nothing, 1, 1,
                                                    "Times New Roman", 12)


                Else
                    Thongbao("Chưa có dữ liệu !", MsgBoxStyle.Information, "Thông báo")

                End If
            ElseIf TabControl1.SelectedIndex = 2 Then
                If grdViewTotNghiepCapPhat.DataSource IsNot Nothing Then
                    Dim xls As ExportToExcel
                    xls = New ExportToExcel()
                    Dim strMaLop As String = ""

                    xls.ExportFromDataGridViewToExcel(grdViewTotNghiepCapPhat, Nothing, 1, 1,
                                                    "Times New Roman", 12)


                Else
                    Thongbao("Chưa có dữ liệu !", MsgBoxStyle.Information, "Thông báo")

                End If
            ElseIf TabControl1.SelectedIndex = 3 Then
                If grdViewTotNghiepInBang.DataSource IsNot Nothing Then
                    Dim xls As ExportToExcel
                    xls = New ExportToExcel()
                    Dim strMaLop As String = ""

                    xls.ExportFromDataGridViewToExcel(grdViewTotNghiepInBang, Nothing, 1, 1,
                                                    "Times New Roman", 12)


                Else
                    Thongbao("Chưa có dữ liệu !", MsgBoxStyle.Information, "Thông báo")

                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnLap_so_vb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLap_so_vb.Click
        Try
            ' And does not short-circuit, so all three tests are always evaluated. IsNumeric
            ' accepts decimals: "2.5" passes, and CType later rounds it to 2 with banker's
            ' rounding.
            If cmbNam_hoc.Text.Trim <> "" And txtTu_so.Text.Trim <> "" And IsNumeric(txtTu_so.Text.Trim) Then
                ' If the grid has no DataSource, dt is Nothing and dt.Count throws. The Catch then
                ' shows the error.
                Dim dt As DataView = grdViewTotNghiep.DataSource
                Dim strNoi_dung As String
                ' Any value of gNganh_xet_tot_nghiep other than 1 takes the major-2 wording and
                ' the HeKhoaKhoaNganh21 title.
                If gNganh_xet_tot_nghiep = 1 Then
                    strNoi_dung = "Lập số bằng ngành 1 đợt xét " + cmbLan_thu.Text + " năm học " + cmbNam_hoc.Text + " " + HeKhoaKhoaLop1.Tieu_de
                Else
                    strNoi_dung = "Lập số bằng ngành 2 đợt xét " + cmbLan_thu.Text + " năm học " + cmbNam_hoc.Text + " " + HeKhoaKhoaNganh21.Tieu_de
                End If

                ' The whole view is passed, in its current sort and filter, regardless of the Chon
                ' ticks. An empty view does nothing and shows no message.
                If dt.Count > 0 Then
                    ' The log entry is written after the numbering call, so nothing is recorded
                    ' if that call throws.
                    ' Only txtTu_so is checked above. An empty or non-numeric txtSo_ky_tu throws
                    ' here, and the Catch shows the error before any log is written.
                    clsDSXetTN.UpdateSoHieuVanBang_DanhSachTotNghiep(dt, CType(txtTu_so.Text, Integer), txtDau_so_bang.Text, txtDuoi_so_bang.Text, CType(txtSo_ky_tu.Text, Integer), txtSo_quyet_dinh.Text, dtpNgay_quyet_dinh.Value, gNganh_xet_tot_nghiep)
                    SaveLog(LoaiSuKien.Sua, strNoi_dung)
                    Thongbao("Đã cập nhật số văn bằng thành công !", MsgBoxStyle.Information, "Thông báo")

                End If
            Else
                Thongbao("Hãy chọn năm học và đánh số bắt đầu lập số văn bằng dạng số nguyên !", MsgBoxStyle.Information, "Thông báo")
            End If

        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub btnLap_so_vao_so_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLap_so_vao_so.Click
        Try
            ' Only the start number is validated. An empty or non-numeric txtSo_ky_tu_vao_so makes
            ' the CType call below throw, and the Catch shows the error before any log is written.
            If cmbNam_hoc.Text.Trim <> "" And txtTu_so_vao_so.Text.Trim <> "" And IsNumeric(txtTu_so_vao_so.Text.Trim) Then
                Dim dt As DataView = grdViewTotNghiep.DataSource
                Dim strNoi_dung As String
                If gNganh_xet_tot_nghiep = 1 Then
                    strNoi_dung = "Lập số vào sổ ngành 1 đợt xét " + cmbLan_thu.Text + " năm học " + cmbNam_hoc.Text + " " + HeKhoaKhoaLop1.Tieu_de
                Else
                    strNoi_dung = "Lập số vào sổ ngành 2 đợt xét " + cmbLan_thu.Text + " năm học " + cmbNam_hoc.Text + " " + HeKhoaKhoaNganh21.Tieu_de
                End If

                If dt.Count > 0 Then
                    ' The log is written only after the numbering call returns, so a failure
                    ' leaves no log entry.
                    clsDSXetTN.UpdateSoVaoSo_DanhSachTotNghiep(dt, CType(txtTu_so_vao_so.Text, Integer), txtDau_so_vao_so.Text, txtDuoi_so_vao_so.Text, CType(txtSo_ky_tu_vao_so.Text, Integer), dtpNgay_vao_so.Value, gNganh_xet_tot_nghiep)
                    SaveLog(LoaiSuKien.Sua, strNoi_dung)
                    Thongbao("Đã cập nhật số vào sổ thành công !", MsgBoxStyle.Information, "Thông báo")

                End If
            Else
                Thongbao("Hãy chọn năm học và đánh số bắt đầu lập số vào sổ dạng số nguyên !", MsgBoxStyle.Information, "Thông báo")
            End If

        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub btnUpdate_Ngay_nhap_hoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate_Ngay_nhap_hoc.Click
        Try
            Dim dt As DataView = grdViewTotNghiepCapPhat.DataSource
            Dim strNoi_dung As String
            strNoi_dung = "Cập nhật ngày nhập học " + cmbLan_thu.Text + " năm học " + cmbNam_hoc.Text + " " + HeKhoaKhoaLop1.Tieu_de
            Dim i_count As Integer = 0
            ' A Chon cell is converted to Boolean implicitly, so a DBNull throws midway. Rows
            ' already updated stay updated, and no refresh or count message follows.
            For i As Integer = 0 To dt.Count - 1
                If dt(i)("Chon") Then
                    clsDSXetTN.Update_ThongTin_CapPhatVanBang_Ngay_nhap_hoc(dt(i)("ID_sv"), dtpNgay_nhap_hoc.Value)
                    i_count += 1
                End If
            Next
            ' In a single-line If, both colon-joined statements belong to the Then part. The grid
            ' is refreshed first, then the count is shown, and the Else message appears only when
            ' nothing was ticked.
            If i_count > 0 Then cmdSeach_Click(Nothing, Nothing) : Thongbao("Đã cập nhật ngày nhập học cho " + i_count.ToString + " sinh viên thành công !", MsgBoxStyle.Information, "Thông báo") Else Thongbao("Bạn hãy chọn sinh viên để cập nhật ngày nhập học !", MsgBoxStyle.Critical, "Thông báo")

        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub btnUpdate_Quoc_tich_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate_Quoc_tich.Click
        Try
            Dim dt As DataView = grdViewTotNghiepCapPhat.DataSource
            Dim strNoi_dung As String
            strNoi_dung = "Cập nhật quốc tịch " + cmbLan_thu.Text + " năm học " + cmbNam_hoc.Text + " " + HeKhoaKhoaLop1.Tieu_de
            Dim i_count As Integer = 0
            ' The nationality check comes before the row loop, so no row is touched while the
            ' selected value is zero or below.
            If cmbID_quoc_tich.SelectedValue > 0 Then
                For i As Integer = 0 To dt.Count - 1
                    If dt(i)("Chon") Then
                        clsDSXetTN.Update_ThongTin_CapPhatVanBang_Quoc_tich(dt(i)("ID_sv"), cmbID_quoc_tich.SelectedValue)
                        i_count += 1
                    End If
                Next
                If i_count > 0 Then cmdSeach_Click(Nothing, Nothing) : Thongbao("Đã cập nhật quốc tịch cho " + i_count.ToString + " sinh viên thành công !", MsgBoxStyle.Information, "Thông báo") Else Thongbao("Bạn hãy chọn sinh viên để cập nhật quốc tịch !", MsgBoxStyle.Critical, "Thông báo")
            Else
                Thongbao("Bạn hãy chọn quốc tịch để cập nhật !", MsgBoxStyle.Information, "Thông báo")
            End If

        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub btnTraGiayTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTraGiayTo.Click
        Try
            Dim dt As DataView = grdViewTraGiayTo.DataSource

            Dim i_count As Integer = 0
            ' At least one paper type must be ticked. Every update still sends all three check
            ' states and all three return dates, whatever was ticked.
            If chkBangDiem.Checked = True Or chkBangTN.Checked = True Or chkBanSaoBTN.Checked = True Then
                For i As Integer = 0 To dt.Count - 1
                    If dt(i)("Chon") Then
                        clsDSXetTN.UpdateTraGiayTo_DanhSachTotNghiep(dt(i)("ID_sv"), chkBangDiem.Checked, chkBangTN.Checked, chkBanSaoBTN.Checked, dtpBang_diem_TN_ngay_tra.Value, dtpBang_TN_ngay_tra.Value, dtpBan_sao_BTN_ngay_tra.Value)
                        i_count += 1
                    End If
                Next
                ' Here the success message comes before the refresh, the reverse of the other
                ' update handlers. This action writes no log.
                If i_count > 0 Then Thongbao("Đã trả giấy tờ cho " + i_count.ToString + " sinh viên thành công !", MsgBoxStyle.Information, "Thông báo") : cmdSeach_Click(Nothing, Nothing) Else Thongbao("Bạn hãy chọn sinh viên để trả giấy tờ !", MsgBoxStyle.Information, "Thông báo")
            Else
                Thongbao("Bạn hãy chọn 1 loại giấy tờ để trả !", MsgBoxStyle.Information, "Thông báo")
            End If

        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub cmbCapNhatThongTinVB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCapNhatThongTinVB.Click
        Try
            ' Moving focus to cmbNam_hoc first takes it off the grids, so a cell still being
            ' edited is committed to its row before RowState is read.
            cmbNam_hoc.Focus()
            Dim DSTN_BLL As New DanhSachTotNghiep_BLL
            Dim i_count As Integer = 0
            ' The branch depends on whether TabInVanBang accepts focus, not on
            ' TabControl1.SelectedIndex. Calling Focus() also moves focus onto that page.
            If TabInVanBang.Focus() Then
                Dim dt As DataView = grdViewTotNghiepInBang.DataSource
                For i As Integer = 0 To dt.Count - 1
                    ' Only rows edited since their last AcceptChanges are sent. Accepting each row
                    ' right after its update stops a second click from sending it again. If an
                    ' update throws, rows before it are already accepted and saved.
                    If dt(i).Row.RowState = DataRowState.Modified Then
                        DSTN_BLL.Update_ThongTin_CapPhatVanBang_SoVaoSo_BanSao(dt(i)("ID_sv"), dt(i)("So_hieu_bang_ban_sao").ToString, dt(i)("So_vao_so_ban_sao").ToString, gNganh_xet_tot_nghiep)
                        dt(i).Row.AcceptChanges()
                        i_count += 1
                    End If
                Next
                If i_count > 0 Then
                    Thongbao("Cập nhật thành công !", MsgBoxStyle.Information, "Thông báo")
                Else
                    Thongbao("Không có số văn bằng bản sao nào được sửa, bạn hãy nhập lại số văn bằng bản sao !", MsgBoxStyle.Information, "Thông báo")
                End If
            Else
                Dim dt As DataView = grdViewTotNghiepCapPhat.DataSource
                Dim strNoi_dung As String
                If gNganh_xet_tot_nghiep = 1 Then
                    strNoi_dung = "Lập số bằng ngành 1 đợt xét " + cmbLan_thu.Text + " năm học " + cmbNam_hoc.Text + " gồm những sinh viên sau: "
                Else
                    strNoi_dung = "Lập số bằng ngành 2 đợt xét " + cmbLan_thu.Text + " năm học " + cmbNam_hoc.Text + " gồm những sinh viên sau: "
                End If

                For i As Integer = 0 To dt.Count - 1
                    If dt(i).Row.RowState = DataRowState.Modified Then
                        If Not CBool(dt(i)("Locked")) Then
                            ' Ngay_quyet_dinh is sent as text from ToString, so its format follows
                            ' the current culture. A DBNull field becomes an empty string.
                            DSTN_BLL.Update_ThongTin_CapPhatVanBang_SoHieuBang(dt(i)("ID_sv"), dt(i)("So_hieu_bang").ToString, dt(i)("So_quyet_dinh").ToString, dt(i)("Ngay_quyet_dinh").ToString, gNganh_xet_tot_nghiep, dt(i)("So_vao_so").ToString)
                            strNoi_dung += dt(i)("Ma_sv").ToString + "; "
                            dt(i).Row.AcceptChanges()
                            i_count += 1
                        End If
                    End If
                Next
                If i_count > 0 Then
                    ' The log lists the Ma_sv of each saved row, separated by "; ". The
                    ' copy-number branch above writes no log.
                    SaveLog(LoaiSuKien.Sua, strNoi_dung)
                    Thongbao("Cập nhật thành công !", MsgBoxStyle.Information, "Thông báo")
                Else
                    Thongbao("Không có số văn bằng nào được sửa, bạn hãy nhập lại số văn bằng !", MsgBoxStyle.Information, "Thông báo")
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            ' Moving focus off the grid commits a pending Chon tick before the rows are read.
            cmbNam_hoc.Focus()

            Dim i_count As Integer = 0
            If TabControl1.SelectedIndex = 0 Then
                Dim dt As DataView = grdViewTotNghiep.DataSource
                Dim strNoi_dung As String
                If gNganh_xet_tot_nghiep = 1 Then
                    strNoi_dung = "Xóa sinh viên tốt nghiệp ngành 1 đợt xét " + cmbLan_thu.Text + " năm học " + cmbNam_hoc.Text + " gồm những sinh viên sau: "
                Else
                    strNoi_dung = "Xóa sinh viên nghiệp ngành 2 đợt xét " + cmbLan_thu.Text + " năm học " + cmbNam_hoc.Text + " gồm những sinh viên sau: "
                End If

                For i As Integer = 0 To dt.Count - 1
                    ' And evaluates both conversions, so a DBNull in either Chon or Locked throws.
                    ' The graduated list skips locked rows, while the not-graduated list below
                    ' deletes ticked rows without checking Locked.
                    If CBool(dt(i)("Chon")) And Not CBool(dt(i)("Locked")) Then

                        ' Each row is deleted by its own call. If a later call throws, the earlier
                        ' deletions remain but no log is written and no reload happens.
                        clsDSXetTN.Delete_DanhSachTotNghiep(dt(i)("ID_sv"), gNganh_xet_tot_nghiep)
                        i_count += 1
                        strNoi_dung += dt(i)("Ma_sv").ToString + "; "
                    End If
                Next
                If i_count > 0 Then SaveLog(LoaiSuKien.Xoa, strNoi_dung)
            ElseIf TabControl1.SelectedIndex = 1 Then
                Dim dt As DataView = grdViewChuaTotNghiep.DataSource
                Dim strNoi_dung As String
                If gNganh_xet_tot_nghiep = 1 Then
                    strNoi_dung = "Xóa sinh viên chưa tốt nghiệp ngành 1 đợt xét " + cmbLan_thu.Text + " năm học " + cmbNam_hoc.Text + " gồm những sinh viên sau: "
                Else
                    strNoi_dung = "Xóa sinh viên chưa nghiệp ngành 2 đợt xét " + cmbLan_thu.Text + " năm học " + cmbNam_hoc.Text + " gồm những sinh viên sau: "
                End If

                For i As Integer = 0 To dt.Count - 1
                    If dt(i)("Chon") Then

                        clsDSXetTN.Delete_DanhSachChuaTotNghiep(dt(i)("ID_sv"), gNganh_xet_tot_nghiep)
                        i_count += 1
                        strNoi_dung += dt(i)("Ma_sv").ToString + "; "
                    End If
                Next
                If i_count > 0 Then SaveLog(LoaiSuKien.Xoa, strNoi_dung)
            End If
            ' This line is reached for every tab. On tabs other than 0 and 1 the count stays 0, so
            ' it shows the prompt to tick or unlock students.
            If i_count > 0 Then Load_danhSach() : Thongbao("Đã xóa " + i_count.ToString + " sinh viên thành công !", MsgBoxStyle.Information, "Thông báo") Else Thongbao("Bạn chọn sinh viên hoặc mở khóa để xóa !", MsgBoxStyle.Information, "Thông báo")

        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub cmdXetVot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXetVot.Click
        Try
            ' Moving students is allowed only from the not-graduated list, which is tab index 1.
            If TabControl1.SelectedIndex = 1 Then
                cmbNam_hoc.Focus()
                Dim dt As DataView = grdViewChuaTotNghiep.DataSource
                Dim i_count As Integer = 0
                Dim strNoi_dung As String
                If gNganh_xet_tot_nghiep = 1 Then
                    strNoi_dung = "Xét vớt sinh viên tốt nghiệp ngành 1 đợt xét " + cmbLan_thu.Text + " năm học " + cmbNam_hoc.Text + " gồm những sinh viên sau: "
                Else
                    strNoi_dung = "Xét vớt sinh viên nghiệp ngành 2 đợt xét " + cmbLan_thu.Text + " năm học " + cmbNam_hoc.Text + " gồm những sinh viên sau: "
                End If

                For i As Integer = 0 To dt.Count - 1
                    If dt(i)("Chon") Then
                        ' The reason and school year are written into the row first, so the update
                        ' call reads Ly_do back from the row. Status 1 is sent for every moved
                        ' student.
                        dt(i)("Ly_do") = "Xét vớt tốt nghiệp"
                        dt(i)("Nam_hoc") = cmbNam_hoc.Text
                        ' The review round is the combo's zero-based index plus one: the first
                        ' entry gives 1, and with no selection -1 gives 0.
                        clsDSXetTN.Update_DanhSachTotNghiep_TrangThai(dt(i)("ID_sv"), 1, dt(i)("Ly_do"), cmbNam_hoc.Text, cmbLan_thu.SelectedIndex + 1)
                        i_count += 1
                        strNoi_dung += dt(i)("Ma_sv").ToString + "; "
                    End If
                Next
                If i_count > 0 Then
                    ' The log is saved before Load_danhSach rebuilds the lists, so it lists the
                    ' students exactly as they were ticked.
                    SaveLog(LoaiSuKien.Sua, strNoi_dung)
                    Load_danhSach()
                    Thongbao("Đã chuyển " + i_count.ToString + " sinh viên thành công !", MsgBoxStyle.Information, "Thông báo")
                Else
                    Thongbao("Bạn chọn sinh viên để xét vớt !", MsgBoxStyle.Information, "Thông báo")
                End If
            Else
                Thongbao("Bạn phải chọn danh sách chưa tốt nghiệp để xét vớt !", MsgBoxStyle.Information, "Thông báo")
            End If

        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
End Class

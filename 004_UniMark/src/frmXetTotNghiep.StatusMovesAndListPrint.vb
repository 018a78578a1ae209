' Handles the graduation-review form's actions: moving ticked students between statuses, opening
' related dialogs, ticking whole lists, and printing graduation lists with totals per
' classification. Each action reads the DataView bound to one of the three grids and treats the
' boolean "Chon" column as the selection mark. Status moves call a business-layer update once per
' selected row. Print routines count each classification on a copy of the rows, write counts and
' percentages into extra columns on the last row of the grid's own table, and pass that table to
' frmReportView.ShowDialog. The school-year and round combos and HeKhoaKhoaLop1 supply the report
' titles and the context for updates.
Imports GarviLin.MarkCore.Business
Imports GarviLin.MarkCore.Entity

Partial Public Class frmXetTotNghiep
    Inherits System.Windows.Forms.Form


    Private Sub cmdChuyenChuaTotNghiep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChuyenChuaTotNghiep.Click
        Try
            ' The move only runs on the first tab. Any other tab shows a message and changes
            ' nothing.
            If TabControl1.SelectedIndex = 0 Then  'Xet tot nghiep
                cmbNam_hoc.Focus()
                ' The rows come from the grid's bound DataView, so only rows the view currently
                ' shows are considered.
                Dim dt As DataView = grdViewTotNghiep.DataSource
                Dim s As Integer = 0
                Dim Noi_dung As String
                ' The log text starts with a heading naming the field group, round and school
                ' year. Each moved student's Ma_sv is then appended with "; ", so moving A and B
                ' yields "...sau: A; B; ".
                If gNganh_xet_tot_nghiep = 1 Then
                    Noi_dung = "Chuyển sinh viên chưa tốt nghiệp ngành 1 đợt xét " & cmbLan_thu.Text & " năm học " & cmbNam_hoc.Text & " gồm những sinh viên sau: "
                Else
                    Noi_dung = "Chuyển sinh viên chưa tốt nghiệp ngành 2 đợt xét " & cmbLan_thu.Text & " năm học " & cmbNam_hoc.Text & " gồm những sinh viên sau: "
                End If


                For j As Integer = 0 To dt.Count - 1
                    ' A row moves only when it is ticked and not locked. If either column holds
                    ' DBNull, CBool throws and the catch shows the message, and any rows already
                    ' moved stay moved.
                    If CBool(dt(j)("Chon")) And Not CBool(dt(j)("Locked")) Then
                        ' Ly_do is written into the grid row first, so the same text is both shown
                        ' and sent to the update.
                        dt(j)("Ly_do") = "Chuyển sang chưa tốt nghiệp"
                        ' Each student is updated individually by ID_sv with status 0, the reason
                        ' and the school-year text. There is no batch or rollback across rows.
                        clsDSXetTN.Update_DanhSachTotNghiep_TrangThai(CInt(dt(j)("ID_sv")), 0, CStr(dt(j)("Ly_do")), cmbNam_hoc.Text, 0)
                        s = s + 1 'So luong sv dc chuyen chua tot nghiep
                        Noi_dung = Noi_dung & dt(j)("Ma_sv").ToString & "; "
                    End If
                Next
                ' The log is written and the list reloaded only if at least one row moved.
                ' Otherwise the user is told to tick or unlock students.
                If s > 0 Then 'Da chuyen dc it nhat 1 SV
                    SaveLog(LoaiSuKien.Sua, Noi_dung)
                    ' Load_danhSach runs after the log so the grid reflects the new statuses. The
                    ' reload replaces the view whose rows were just edited.
                    Load_danhSach()
                    Thongbao("Đã chuyển " & s.ToString & " sinh viên thành công !", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Bạn chọn sinh viên hoặc mở khóa để chuyển sang chưa tốt nghiệp !", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Bạn phải chọn danh sách chưa tốt nghiệp để xét vớt !", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdThamTraVanBang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThamTraVanBang.Click


        ' Works on the issued-certificate grid and opens the check dialog for the row holding the
        ' current cell, not for ticked rows.
        Dim dt As DataView = grdViewTotNghiepCapPhat.DataSource
        If grdViewTotNghiepCapPhat.CurrentCell Is Nothing Then
            Return
        End If
        ' The grid row index is used directly as the DataView index, so this relies on the grid
        ' rows being in the same order as the view. There is no Try block, so a failure here
        ' propagates to the caller.
        Dim i As Integer = grdViewTotNghiepCapPhat.CurrentCell.RowIndex
        If i < 0 Then
            Return
        End If
        Dim ID_sv As Integer = CInt(dt(i)("ID_sv"))
        Dim frm As New frmThamTraVanBang
        ' Only ID_sv is passed. The dialog is modal, so this handler waits until it closes.
        frm.ID_sv = ID_sv
        frm.ShowDialog()
    End Sub

    Private Sub cmdRa_truong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRa_truong.Click
        Try
            Dim dt As DataView = grdViewTotNghiep.DataSource
            Dim clsDS As New GarviLin.BLL.Business.DanhSachTotNghiep_BLL
            If dt Is Nothing Then Exit Sub

            ' Every ticked row is sent to the business layer, whether or not it is locked, and the
            ' grid is not reloaded afterwards.
            For i As Integer = 0 To dt.Count - 1
                If CBool(dt(i)("Chon")) Then
                    clsDS.Update_DanhSachTotNghiepRaTruong(CInt(dt(i)("ID_sv")))
                End If
            Next
            ' This message is shown even when no row was ticked.
            Thongbao("Đã chuyển những sinh viên tốt nghiệp ra trường", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdChua_Ra_truong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChua_Ra_truong.Click
        Try
            Dim dt As DataView = grdViewTotNghiep.DataSource
            Dim clsDS As New GarviLin.BLL.Business.DanhSachTotNghiep_BLL
            If dt Is Nothing Then Exit Sub

            ' Mirrors the handler above but calls the not-yet-left-school update for each ticked
            ' row. Locked rows are not skipped and no reload follows.
            For i As Integer = 0 To dt.Count - 1
                If CBool(dt(i)("Chon")) Then
                    clsDS.Update_DanhSachTotNghiepChuaRaTruong(CInt(dt(i)("ID_sv")))
                End If
            Next
            ' The confirmation is shown regardless of how many rows were ticked.
            Thongbao("Đã chuyển những sinh viên tốt nghiệp ra trường", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdDanhSachDangKyXetTN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDanhSachDangKyXetTN.Click
        Try
            ' Opens the registration list as a modal dialog. Nothing from this form is passed to
            ' it.
            Dim frm As New frmDanhSachDangKyXetTotNghiep
            frm.ShowDialog()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbDS_TN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim dt As DataView = grdViewTotNghiep.DataSource
            If dt Is Nothing Then Exit Sub
            ' Table.Copy takes every row of the underlying table, ignoring the view's filter and
            ' sort. The report therefore lists rows the grid may be hiding.
            Dim dta As DataTable = dt.Table.Copy()
            ' An empty table exits silently without opening the report.
            If dta.Rows.Count <= 0 Then Exit Sub
            Dim clsDS As New GarviLin.BLL.Business.DanhSachTotNghiep_BLL
            Dim frm As New frmReportView
            frm.ShowDialog("DS TOT NGHIEP", dta, "", "", "", "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try

    End Sub

#Region "Private Sub "

    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllTN.CheckedChanged
        Try
            Dim dv As DataView = grdViewTotNghiep.DataSource
            ' If the grid has no data source, dv is Nothing, this line throws, and the catch shows
            ' the message. An empty view just returns.
            If dv.Count = 0 Then Return
            For i As Integer = 0 To dv.Count - 1
                ' Only rows visible through the view are ticked or unticked. Rows hidden by a
                ' filter keep their previous Chon value.
                dv(i)("Chon") = chkAllTN.Checked

            Next
            ' The same view is reassigned to the grid after the loop.
            grdViewTotNghiep.DataSource = dv

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub chkAllChuaTN_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllChuaTN.CheckedChanged
        Try
            Dim dv As DataView = grdViewChuaTotNghiep.DataSource
            ' Same pattern as the first tick-all handler, applied to the not-graduated grid with
            ' its own checkbox.
            If dv.Count = 0 Then Return
            For i As Integer = 0 To dv.Count - 1
                dv(i)("Chon") = chkAllChuaTN.Checked

            Next
            grdViewChuaTotNghiep.DataSource = dv

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub chkAllCapVB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllCapVB.CheckedChanged
        Try
            Dim dv As DataView = grdViewTotNghiepCapPhat.DataSource
            ' Same pattern again for the issued-certificate grid. A missing data source surfaces
            ' as the caught exception's message.
            If dv.Count = 0 Then Return
            For i As Integer = 0 To dv.Count - 1
                dv(i)("Chon") = chkAllCapVB.Checked

            Next
            grdViewTotNghiepCapPhat.DataSource = dv

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region
    'In danh sách tốt nghiệp theo form 40
    Private Sub cmdPrintDSTN_Mau40_GARVILIN()
        ' DataSource is read late-bound and its Table taken, so the totals land in the grid's own
        ' table rather than a copy. The table includes rows the view filters out.
        Try
            Dim dt As DataTable = grdViewTotNghiep.DataSource.Table
            If dt.Rows.Count = 0 Then Exit Sub
            Dim Tieu_de, Tieu_de1, Ngay_thang As String
            ' The round number is the combo's index plus one: index 0 prints round 1. No space is
            ' inserted after ĐỢT.
            Tieu_de = "DANH SÁCH SINH VIÊN ĐỦ ĐIỀU KIỆN TỐT NGHIỆP ĐỢT" & (cmbLan_thu.SelectedIndex + 1).ToString & " NĂM HỌC " & cmbNam_hoc.Text
            Tieu_de1 = HeKhoaKhoaLop1.Tieu_de
            Ngay_thang = ""

            Dim frm As New frmReportView
            'Lay so luong xuat sac,gioi,kha,TBK,TB
            Dim N_XS, N_Gioi, N_Kha, N_TBK, N_TB As Integer
            Dim Tong_xep_loai_xs, Tong_xep_loai_gioi, Tong_xep_loai_kha, Tong_xep_loai_TBK, Tong_xep_loai_TB As Double
            N_XS = 0
            N_Gioi = 0
            N_Kha = 0
            N_TBK = 0
            N_TB = 0
            Tong_xep_loai_xs = 0
            Tong_xep_loai_gioi = 0
            Tong_xep_loai_kha = 0
            Tong_xep_loai_TBK = 0
            Tong_xep_loai_TB = 0
            ' This test always passes after the exit above. It only scopes the counting block.
            If dt.Rows.Count > 0 Then
                ' Counting runs on a copy so that changing RowFilter does not touch the
                ' DefaultView of the grid's table.
                Dim dt1 As DataTable = dt.Copy
                ' A row counts for a class if either its ID_xep_loai or its text classification
                ' matches. In this list, IDs 1 to 5 map in order to the five classes.
                dt1.DefaultView.RowFilter = "ID_xep_loai=1 OR Xep_loai_tot_nghiep='Xuất sắc'"
                If dt1.DefaultView.Count > 0 Then
                    N_XS = dt1.DefaultView.Count 'So luong xuat sac
                    ' Dividing by all rows of the copy gives a Double percentage. With 40 rows and
                    ' 3 excellent, 3 / 40 * 100 = 7.5, later rounded to 2 decimals.
                    Tong_xep_loai_xs = dt1.DefaultView.Count / dt1.Rows.Count * 100
                End If
                dt1.DefaultView.RowFilter = "ID_xep_loai=2 OR Xep_loai_tot_nghiep='Giỏi'"
                If dt1.DefaultView.Count > 0 Then
                    N_Gioi = dt1.DefaultView.Count
                    Tong_xep_loai_gioi = dt1.DefaultView.Count / dt1.Rows.Count * 100
                End If
                dt1.DefaultView.RowFilter = "ID_xep_loai=3 OR Xep_loai_tot_nghiep='Khá'"
                If dt1.DefaultView.Count > 0 Then
                    N_Kha = dt1.DefaultView.Count
                    Tong_xep_loai_kha = dt1.DefaultView.Count / dt1.Rows.Count * 100

                End If
                dt1.DefaultView.RowFilter = "ID_xep_loai=4 OR Xep_loai_tot_nghiep='TB khá'"
                If dt1.DefaultView.Count > 0 Then
                    N_TBK = dt1.DefaultView.Count
                    Tong_xep_loai_TBK = dt1.DefaultView.Count / dt1.Rows.Count * 100

                End If
                dt1.DefaultView.RowFilter = "ID_xep_loai=5 OR Xep_loai_tot_nghiep='Trung bình'"
                If dt1.DefaultView.Count > 0 Then
                    N_TB = dt1.DefaultView.Count
                    Tong_xep_loai_TB = dt1.DefaultView.Count / dt1.Rows.Count * 100

                End If

            End If

            ' Ten untyped columns are added, so counts and percentages are stored as text. If any
            ' already exists, Add throws, the catch shows the message, and nothing prints.
            dt.Columns.Add("Xs")
            dt.Columns.Add("PTXs")
            dt.Columns.Add("Gioi")
            dt.Columns.Add("PTGioi")
            dt.Columns.Add("Kha")
            dt.Columns.Add("PTKha")

            dt.Columns.Add("TBK")
            dt.Columns.Add("PTTBK")
            dt.Columns.Add("TB")
            dt.Columns.Add("PTTB")
            ' The totals go only into the last row of the table. Every other row leaves these
            ' columns empty, so the report must read them from that row.
            dt.Rows(dt.Rows.Count - 1).Item("Xs") = N_XS
            dt.Rows(dt.Rows.Count - 1).Item("PTXs") = Math.Round(Tong_xep_loai_xs, 2)
            dt.Rows(dt.Rows.Count - 1).Item("Gioi") = N_Gioi
            dt.Rows(dt.Rows.Count - 1).Item("PTGioi") = Math.Round(Tong_xep_loai_gioi, 2)
            dt.Rows(dt.Rows.Count - 1).Item("Kha") = N_Kha
            dt.Rows(dt.Rows.Count - 1).Item("PTKha") = Math.Round(Tong_xep_loai_kha, 2)

            dt.Rows(dt.Rows.Count - 1).Item("TBK") = N_TBK
            dt.Rows(dt.Rows.Count - 1).Item("PTTBK") = Math.Round(Tong_xep_loai_TBK, 2)
            dt.Rows(dt.Rows.Count - 1).Item("TB") = N_TB
            dt.Rows(dt.Rows.Count - 1).Item("PTTB") = Math.Round(Tong_xep_loai_TB, 2)


            ' ShowDialog is modal, so the columns are removed only after the report window closes.
            ' This keeps the grid's table with its former columns.
            frm.ShowDialog("DanhSachTotNghiep40", dt, Tieu_de, Tieu_de1, Ngay_thang, "", False)
            dt.Columns.Remove("Xs")
            dt.Columns.Remove("PTXs")
            dt.Columns.Remove("Gioi")
            dt.Columns.Remove("PTGioi")
            dt.Columns.Remove("Kha")
            dt.Columns.Remove("PTKha")

            dt.Columns.Remove("TBK")
            dt.Columns.Remove("PTTBK")
            dt.Columns.Remove("TB")
            dt.Columns.Remove("PTTB")

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try

    End Sub
    'In danh sách tốt nghiệp theo form 25
    Private Sub cmdPrintDSTN_Mau25_GARVILIN()
        ' Same flow as the form-40 printout, but the classification IDs are grouped differently
        ' and a different report is used.
        Try
            Dim dt As DataTable = grdViewTotNghiep.DataSource.Table
            If dt.Rows.Count = 0 Then Exit Sub
            Dim Tieu_de, Tieu_de1, Ngay_thang As String
            ' The title uses the combo index plus one for the round, as in the form-40 printout.
            Tieu_de = "DANH SÁCH SINH VIÊN ĐỦ ĐIỀU KIỆN TỐT NGHIỆP ĐỢT" & (cmbLan_thu.SelectedIndex + 1).ToString & " NĂM HỌC " & cmbNam_hoc.Text
            Tieu_de1 = HeKhoaKhoaLop1.Tieu_de
            Ngay_thang = ""

            Dim frm As New frmReportView
            'Lay so luong xuat sac,gioi,kha,TBK,TB
            Dim N_XS, N_Gioi, N_Kha, N_TBK, N_TB As Integer
            Dim Tong_xep_loai_xs, Tong_xep_loai_gioi, Tong_xep_loai_kha, Tong_xep_loai_TBK, Tong_xep_loai_TB As Double
            N_XS = 0
            N_Gioi = 0
            N_Kha = 0
            N_TBK = 0
            N_TB = 0
            Tong_xep_loai_xs = 0
            Tong_xep_loai_gioi = 0
            Tong_xep_loai_kha = 0
            Tong_xep_loai_TBK = 0
            Tong_xep_loai_TB = 0
            If dt.Rows.Count > 0 Then
                ' The copy keeps the grid table's DefaultView filter untouched while the counts
                ' are taken.
                Dim dt1 As DataTable = dt.Copy
                dt1.DefaultView.RowFilter = "ID_xep_loai=1 OR Xep_loai_tot_nghiep='Xuất sắc'"
                If dt1.DefaultView.Count > 0 Then
                    N_XS = dt1.DefaultView.Count 'So luong xuat sac
                    Tong_xep_loai_xs = dt1.DefaultView.Count / dt1.Rows.Count * 100
                End If
                ' Unlike form 40, IDs 2 and 3 both count as Giỏi here, and Khá, TB khá and Trung
                ' bình shift to IDs 4, 5 and 6.
                dt1.DefaultView.RowFilter = "ID_xep_loai=2 or ID_xep_loai=3 OR Xep_loai_tot_nghiep='Giỏi'"
                If dt1.DefaultView.Count > 0 Then
                    N_Gioi = dt1.DefaultView.Count
                    ' Each percentage is taken over all rows, and a row may meet more than one
                    ' filter through its text. The five percentages therefore need not add up to
                    ' 100.
                    Tong_xep_loai_gioi = dt1.DefaultView.Count / dt1.Rows.Count * 100
                End If
                dt1.DefaultView.RowFilter = "ID_xep_loai=4 OR Xep_loai_tot_nghiep='Khá'"
                If dt1.DefaultView.Count > 0 Then
                    N_Kha = dt1.DefaultView.Count
                    Tong_xep_loai_kha = dt1.DefaultView.Count / dt1.Rows.Count * 100

                End If
                dt1.DefaultView.RowFilter = "ID_xep_loai=5 OR Xep_loai_tot_nghiep='TB khá'"
                If dt1.DefaultView.Count > 0 Then
                    N_TBK = dt1.DefaultView.Count
                    Tong_xep_loai_TBK = dt1.DefaultView.Count / dt1.Rows.Count * 100

                End If
                dt1.DefaultView.RowFilter = "ID_xep_loai=6 OR Xep_loai_tot_nghiep='Trung bình'"
                If dt1.DefaultView.Count > 0 Then
                    N_TB = dt1.DefaultView.Count
                    Tong_xep_loai_TB = dt1.DefaultView.Count / dt1.Rows.Count * 100

                End If

            End If

            ' The added columns must not already exist. Otherwise Add throws and the report is not
            ' shown.
            dt.Columns.Add("Xs")
            dt.Columns.Add("PTXs")
            dt.Columns.Add("Gioi")
            dt.Columns.Add("PTGioi")
            dt.Columns.Add("Kha")
            dt.Columns.Add("PTKha")

            dt.Columns.Add("TBK")
            dt.Columns.Add("PTTBK")
            dt.Columns.Add("TB")
            dt.Columns.Add("PTTB")
            ' Totals are written only into the last row of the grid's own table.
            dt.Rows(dt.Rows.Count - 1).Item("Xs") = N_XS
            dt.Rows(dt.Rows.Count - 1).Item("PTXs") = Math.Round(Tong_xep_loai_xs, 2)
            dt.Rows(dt.Rows.Count - 1).Item("Gioi") = N_Gioi
            dt.Rows(dt.Rows.Count - 1).Item("PTGioi") = Math.Round(Tong_xep_loai_gioi, 2)
            dt.Rows(dt.Rows.Count - 1).Item("Kha") = N_Kha
            dt.Rows(dt.Rows.Count - 1).Item("PTKha") = Math.Round(Tong_xep_loai_kha, 2)

            dt.Rows(dt.Rows.Count - 1).Item("TBK") = N_TBK
            dt.Rows(dt.Rows.Count - 1).Item("PTTBK") = Math.Round(Tong_xep_loai_TBK, 2)
            dt.Rows(dt.Rows.Count - 1).Item("TB") = N_TB
            dt.Rows(dt.Rows.Count - 1).Item("PTTB") = Math.Round(Tong_xep_loai_TB, 2)

            ' The temporary columns are removed after the modal report closes, returning the table
            ' to the shape the grid had before.
            frm.ShowDialog("DanhSachTotNghiep25", dt, Tieu_de, Tieu_de1, Ngay_thang, "", False)
            dt.Columns.Remove("Xs")
            dt.Columns.Remove("PTXs")
            dt.Columns.Remove("Gioi")
            dt.Columns.Remove("PTGioi")
            dt.Columns.Remove("Kha")
            dt.Columns.Remove("PTKha")

            dt.Columns.Remove("TBK")
            dt.Columns.Remove("PTTBK")
            dt.Columns.Remove("TB")
            dt.Columns.Remove("PTTB")
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try

    End Sub
    Private Sub cmdPrintDSTN_Mau25_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintDSTN_Mau1.Click
        Try
            ' This printout works from the view, so filtered-out rows are left out of both the
            ' counts and the report.
            Dim dt As DataView = grdViewTotNghiep.DataSource

            If dt.Count > 0 Then
                Dim Tieu_de, Tieu_de1, Ngay_thang As String
                Tieu_de = "DANH SÁCH SINH VIÊN TỐT NGHIỆP ĐỢT " & (cmbLan_thu.SelectedIndex + 1).ToString & " NĂM HỌC " & cmbNam_hoc.Text
                ' The second title line embeds the decision number and the day, month and year of
                ' the decision date picker as plain numbers.
                Tieu_de1 = "(Kèm theo quyết định số " & txtSo_quyet_dinh.Text & " ngày " & dtpNgay_quyet_dinh.Value.Day.ToString & " tháng " & dtpNgay_quyet_dinh.Value.Month.ToString & " năm " & dtpNgay_quyet_dinh.Value.Year.ToString & ")"
                ' The class-group heading is passed in the third title slot here, unlike the other
                ' printouts.
                Ngay_thang = HeKhoaKhoaLop1.Tieu_de

                Dim frm As New frmReportView
                'Lay so luong xuat sac,gioi,kha,TBK,TB
                Dim N_XS, N_Gioi, N_Kha, N_TBK, N_TB As Integer
                Dim Tong_xep_loai_xs, Tong_xep_loai_gioi, Tong_xep_loai_kha, Tong_xep_loai_TBK, Tong_xep_loai_TB As Double
                N_XS = 0
                N_Gioi = 0
                N_Kha = 0
                N_TBK = 0
                N_TB = 0
                Tong_xep_loai_xs = 0
                Tong_xep_loai_gioi = 0
                Tong_xep_loai_kha = 0
                Tong_xep_loai_TBK = 0
                Tong_xep_loai_TB = 0
                Dim dtDiemrenluyen As New DataTable
                ' The training-score summary is built for the selected group and class from the
                ' view's table. Its results are written into dtDiemrenluyen, which this method
                ' does not read afterwards.
                Dim clsDiemrenluyen As New DiemRenLuyenTongHop(HeKhoaKhoaLop1.ID_he, gobjUser.UserName)
                clsDiemrenluyen.TongHopDiemRenLuyenToanKhoa(dt.Table, HeKhoaKhoaLop1.objLop, False, dtDiemrenluyen)
                ' Xep_loai_rl is added once and then kept across prints. Each print overwrites it
                ' with the Xep_loai value of every visible row, and a missing Xep_loai column
                ' throws into the catch.
                If Not dt.Table.Columns.Contains("Xep_loai_rl") Then
                    dt.Table.Columns.Add("Xep_loai_rl")
                End If
                For i As Integer = 0 To dt.Count - 1
                    dt(i)("Xep_loai_rl") = dt(i)("Xep_loai").ToString
                Next
                If dt.Count > 0 Then
                    ' ToTable copies only the rows the view shows, so percentages here divide by
                    ' the visible row count.
                    Dim dt1 As DataTable = dt.ToTable
                    ' Classes are matched only by the Ma_xep_loai codes XS, GI, K, TBK and TB, not
                    ' by IDs or text as in the other printouts.
                    dt1.DefaultView.RowFilter = "Ma_xep_loai='XS'"
                    If dt1.DefaultView.Count > 0 Then
                        N_XS = dt1.DefaultView.Count 'So luong xuat sac
                        ' Percentages divide by the rows the list shows, and the totals go into
                        ' its last row.
                        Tong_xep_loai_xs = dt1.DefaultView.Count / dt1.Rows.Count * 100
                    End If
                    dt1.DefaultView.RowFilter = "Ma_xep_loai='GI' "
                    If dt1.DefaultView.Count > 0 Then
                        N_Gioi = dt1.DefaultView.Count
                        Tong_xep_loai_gioi = dt1.DefaultView.Count / dt1.Rows.Count * 100
                    End If
                    dt1.DefaultView.RowFilter = "Ma_xep_loai='K'"
                    If dt1.DefaultView.Count > 0 Then
                        N_Kha = dt1.DefaultView.Count
                        Tong_xep_loai_kha = dt1.DefaultView.Count / dt1.Rows.Count * 100

                    End If
                    dt1.DefaultView.RowFilter = "Ma_xep_loai='TBK'"
                    If dt1.DefaultView.Count > 0 Then
                        N_TBK = dt1.DefaultView.Count
                        Tong_xep_loai_TBK = dt1.DefaultView.Count / dt1.Rows.Count * 100

                    End If
                    dt1.DefaultView.RowFilter = "Ma_xep_loai='TB'"
                    If dt1.DefaultView.Count > 0 Then
                        N_TB = dt1.DefaultView.Count
                        Tong_xep_loai_TB = dt1.DefaultView.Count / dt1.Rows.Count * 100

                    End If

                End If
                ' Any totals columns left from a previous print are dropped first. This lets the
                ' Contains checks below pass and new counts be written.
                For Each Ten_cot As String In New String() {"Xuat_sac", "PTXs", "Gioi", "PTGioi", "Kha", "PTKha", "Trung_binh_kha", "PTTBK", "Trung_binh", "PTTB"}
                    If dt.Table.Columns.Contains(Ten_cot) Then dt.Table.Columns.Remove(Ten_cot)
                Next
                ' Under these three regulations the branch adds no Trung_binh_kha column and
                ' writes no TBK count or percentage. The other columns are filled as in the else
                ' branch.
                If clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81 Then
                    If Not dt.Table.Columns.Contains("Xuat_sac") Then
                        dt.Table.Columns.Add("Xuat_sac")
                        dt.Table.Columns.Add("PTXs")
                        dt.Table.Columns.Add("Gioi")
                        dt.Table.Columns.Add("PTGioi")
                        dt.Table.Columns.Add("Kha")
                        dt.Table.Columns.Add("PTKha")

                        dt.Table.Columns.Add("PTTBK")
                        dt.Table.Columns.Add("Trung_binh")
                        dt.Table.Columns.Add("PTTB")
                        ' The totals go into the last visible row of the view, which may not be
                        ' the last row of the table.
                        dt(dt.Count - 1)("Xuat_sac") = N_XS
                        dt(dt.Count - 1)("PTXs") = Math.Round(Tong_xep_loai_xs, 2)
                        dt(dt.Count - 1)("Gioi") = N_Gioi
                        dt(dt.Count - 1)("PTGioi") = Math.Round(Tong_xep_loai_gioi, 2)
                        dt(dt.Count - 1)("Kha") = N_Kha
                        dt(dt.Count - 1)("PTKha") = Math.Round(Tong_xep_loai_kha, 2)
                        dt(dt.Count - 1)("Trung_binh") = N_TB
                        dt(dt.Count - 1)("PTTB") = Math.Round(Tong_xep_loai_TB, 2)

                    End If
                Else
                    ' The totals columns are added, and the last row filled, only when Xuat_sac is
                    ' absent. These columns are removed above before each print, so every print
                    ' writes the current counts.
                    If Not dt.Table.Columns.Contains("Xuat_sac") Then
                        dt.Table.Columns.Add("Xuat_sac")
                        dt.Table.Columns.Add("PTXs")
                        dt.Table.Columns.Add("Gioi")
                        dt.Table.Columns.Add("PTGioi")
                        dt.Table.Columns.Add("Kha")
                        dt.Table.Columns.Add("PTKha")

                        dt.Table.Columns.Add("Trung_binh_kha")
                        dt.Table.Columns.Add("PTTBK")
                        dt.Table.Columns.Add("Trung_binh")
                        dt.Table.Columns.Add("PTTB")
                        dt(dt.Count - 1)("Xuat_sac") = N_XS
                        dt(dt.Count - 1)("PTXs") = Math.Round(Tong_xep_loai_xs, 2)
                        dt(dt.Count - 1)("Gioi") = N_Gioi
                        dt(dt.Count - 1)("PTGioi") = Math.Round(Tong_xep_loai_gioi, 2)
                        dt(dt.Count - 1)("Kha") = N_Kha
                        dt(dt.Count - 1)("PTKha") = Math.Round(Tong_xep_loai_kha, 2)

                        dt(dt.Count - 1)("Trung_binh_kha") = N_TBK
                        dt(dt.Count - 1)("PTTBK") = Math.Round(Tong_xep_loai_TBK, 2)
                        dt(dt.Count - 1)("Trung_binh") = N_TB
                        dt(dt.Count - 1)("PTTB") = Math.Round(Tong_xep_loai_TB, 2)

                    End If
                End If

                ' The view itself is passed to the report, so it prints the visible rows with the
                ' totals in the last one. The totals columns stay on the table until the next
                ' print removes them.
                frm.ShowDialog("DanhSachTotNghiep", dt, Tieu_de, Tieu_de1, Ngay_thang, "", False)

            Else
                ' Shown only when the view has no rows. No columns are added in that case.
                Thongbao("Không có dữ liệu danh sách tốt nghiệp !", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class

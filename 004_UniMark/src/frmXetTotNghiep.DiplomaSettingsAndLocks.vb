' Runs the graduation form's actions for printing diploma blanks, saving signer and school
' settings, locking graduation records and subject marks, and printing diploma supplements and
' graduation transcripts. The grid handlers walk the DataView bound to one grid and act on rows
' whose Chon cell reads true. The settings text boxes write straight to system parameters through
' ThamSoHeThong_BLL under the current user name. The two print handlers follow one path: choose
' the system ID from gNganh_xet_tot_nghiep, optionally ask for a PDF folder, load each selected
' student's marks through DiemSinhVien, filter them by QuyChe flags and Don_vi_su_dung, then hand
' the views to frmReportView.
Imports GarviLin
Imports GarviLin.BLL.Business
Partial Public Class frmXetTotNghiep
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Chooses the report template from cmbMauPhoi, then prints one diploma blank per selected row.
    ''' Each row's data comes from TaoDuLieuInBang, which gets the whole table and that row.
    ''' </summary>
    Private Sub btnInMauBang_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInMauBang.Click
        Try
            Dim drBangDiem As DataRow
            Dim dtPrint As DataTable
            Dim rpV As New frmReportView
            Dim vobjDanhSach As DataView
            Dim tenbang As String
            Dim i As Integer

            vobjDanhSach = CType(grdViewTotNghiepInBang.DataSource, DataView)
            tenbang = "BangTotNghiep"
            ' Only indexes 1 to 3 change the template. For example, index 2 gives
            ' "BangTotNghiepMau3", while index 0, -1 or any higher index keeps "BangTotNghiep".
            If cmbMauPhoi.SelectedIndex = 1 Then
                tenbang = "BangTotNghiepMau2"
            ElseIf cmbMauPhoi.SelectedIndex = 2 Then
                tenbang = "BangTotNghiepMau3"
            ElseIf cmbMauPhoi.SelectedIndex = 3 Then
                tenbang = "BangTotNghiepMau4"
            End If
            For i = 0 To vobjDanhSach.Count - 1

                ' A blank Chon cell is skipped before the cast, which would throw on it.
                If vobjDanhSach(i)("Chon").ToString <> "" AndAlso CType(vobjDanhSach(i)("Chon"), Boolean) = True Then
                    drBangDiem = vobjDanhSach(i).Row
                    dtPrint = TaoDuLieuInBang(vobjDanhSach.Table, drBangDiem)
                    ' One frmReportView instance is reused for every selected student. Each modal
                    ' dialog must close before the next student's dialog opens.
                    rpV.ShowDialog(tenbang, dtPrint, "", "", "", "", True)
                End If
            Next
        Catch ex As Exception
            ' Any exception ends the loop, so students after the failing row are not printed.
            ' Earlier dialogs have already been shown.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Each of these handlers saves one system parameter key with the box's current text and the
    ''' user's name. It runs on every text change, including text set by code, so each keystroke
    ''' triggers a separate write.
    ''' </summary>
    Private Sub txtHieu_truong_en_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHieu_truong_en.TextChanged
        Dim clsThamSo As New ThamSoHeThong_BLL

        clsThamSo.Update_ThamSoHeThong("Hieu_truong_en", txtHieu_truong_en.Text, gobjUser.UserName)
    End Sub

    Private Sub txtHieu_truong_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHieu_truong.TextChanged
        Dim clsThamSo As New ThamSoHeThong_BLL

        clsThamSo.Update_ThamSoHeThong("Hieu_truong", txtHieu_truong.Text, gobjUser.UserName)
    End Sub

    Private Sub txtTen_truong_en_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTen_truong_en.TextChanged
        Dim clsThamSo As New ThamSoHeThong_BLL

        clsThamSo.Update_ThamSoHeThong("Ten_truong_en", txtTen_truong_en.Text, gobjUser.UserName)
    End Sub

    Private Sub txtTen_truong_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTen_truong.TextChanged
        Dim clsThamSo As New ThamSoHeThong_BLL

        clsThamSo.Update_ThamSoHeThong("Ten_truong", txtTen_truong.Text, gobjUser.UserName)
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is bound to the English box txtHinh_thuc_dt_en and saves the
    ''' "Hinh_thuc_dt_en" key.
    ''' </summary>
    Private Sub txtHinh_thuc_dt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHinh_thuc_dt_en.TextChanged
        Dim clsThamSo As New ThamSoHeThong_BLL

        clsThamSo.Update_ThamSoHeThong("Hinh_thuc_dt_en", txtHinh_thuc_dt_en.Text, gobjUser.UserName)
    End Sub

    ''' <summary>
    ''' This is the handler for the Vietnamese box txtHinh_thuc_dt, saving the "Hinh_thuc_dt" key.
    ''' </summary>
    Private Sub txtHinh_thuc_dt_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHinh_thuc_dt.TextChanged
        Dim clsThamSo As New ThamSoHeThong_BLL

        clsThamSo.Update_ThamSoHeThong("Hinh_thuc_dt", txtHinh_thuc_dt.Text, gobjUser.UserName)
    End Sub

    Private Sub txtNoi_ky_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNoi_ky.TextChanged
        Dim clsThamSo As New ThamSoHeThong_BLL

        clsThamSo.Update_ThamSoHeThong("Noi_ky", txtNoi_ky.Text, gobjUser.UserName)
    End Sub

    Private Sub txtNoi_ky_en_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNoi_ky_en.TextChanged
        Dim clsThamSo As New ThamSoHeThong_BLL

        clsThamSo.Update_ThamSoHeThong("Noi_ky_en", txtNoi_ky_en.Text, gobjUser.UserName)
    End Sub

    Private Sub txtNguoi_ky_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNguoi_ky.TextChanged
        Dim clsThamSo As New ThamSoHeThong_BLL

        clsThamSo.Update_ThamSoHeThong("Nguoi_ky", txtNguoi_ky.Text, gobjUser.UserName)
    End Sub

    ''' <summary>
    ''' Sets Locked to True for every selected graduation row, identified by ID_sv and the current
    ''' gNganh_xet_tot_nghiep. It then reruns the search and clears chkAllTN. Errors are not shown
    ''' to the user here; they propagate out of the handler.
    ''' </summary>
    Private Sub cmdLock_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLock.Click
        Dim vobjDanhSachTotNghiep As DataView
        Dim vrowTotNghiep As Entity.Entity.DanhSachTotNghiep
        Dim i As Integer

        Try
            cmbNam_hoc.Focus()
            vobjDanhSachTotNghiep = CType(grdViewTotNghiep.DataSource, DataView)
            ' One entity instance serves every row, and only its Locked value is assigned before
            ' each update call.
            vrowTotNghiep = New Entity.Entity.DanhSachTotNghiep
            For i = 0 To vobjDanhSachTotNghiep.Count - 1
                If vobjDanhSachTotNghiep(i)("Chon").ToString = "" OrElse CType(vobjDanhSachTotNghiep(i)("Chon"), Boolean) = False Then Continue For

                vrowTotNghiep.Locked = True
                ' A blank ID_sv cell makes this cast throw. The rows updated before it stay
                ' locked, and the search does not rerun.
                clsDSXetTN.Update_DanhSachTotNghiep_Locked(vrowTotNghiep, CType(vobjDanhSachTotNghiep(i)("ID_sv"), Integer), gNganh_xet_tot_nghiep)
            Next
            ' The search handler is called with this button's sender and e, and only after all
            ' updates have been made.
            cmdSeach_Click(sender, e)
            chkAllTN.Checked = False
        Catch ex As Exception
            Throw ex

        End Try
    End Sub

    ''' <summary>
    ''' Mirrors cmdLock_Click but writes Locked = False. It also moves focus to chkAllTN before the
    ''' loop.
    ''' </summary>
    Private Sub cmdUnLock_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUnLock.Click
        Dim vobjDanhSachTotNghiep As DataView
        Dim vrowTotNghiep As Entity.Entity.DanhSachTotNghiep
        Dim i As Integer

        Try
            cmbNam_hoc.Focus()
            vobjDanhSachTotNghiep = CType(grdViewTotNghiep.DataSource, DataView)
            vrowTotNghiep = New Entity.Entity.DanhSachTotNghiep
            chkAllTN.Focus()
            For i = 0 To vobjDanhSachTotNghiep.Count - 1
                If vobjDanhSachTotNghiep(i)("Chon").ToString = "" OrElse CType(vobjDanhSachTotNghiep(i)("Chon"), Boolean) = False Then Continue For

                vrowTotNghiep.Locked = False
                clsDSXetTN.Update_DanhSachTotNghiep_Locked(vrowTotNghiep, CType(vobjDanhSachTotNghiep(i)("ID_sv"), Integer), gNganh_xet_tot_nghiep)
            Next
            cmdSeach_Click(sender, e)
            chkAllTN.Checked = False
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Unlocks marks for every subject of each selected student in the not-yet-graduated grid, then
    ''' reports whether any student was processed.
    ''' </summary>
    Private Sub cmdUnLocked_HP_All_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUnLocked_HP_All.Click
        Try
            Dim vobjDanhSachChuaTotNghiep As DataView = CType(grdViewChuaTotNghiep.DataSource, DataView)
            Dim clsDiem As New MarkCore.Business.DiemMonHoc
            Dim SoSVduocLock As Integer = 0
            Dim i As Integer
            For i = 0 To vobjDanhSachChuaTotNghiep.Count - 1
                ' Unlike the record-lock handlers, a blank Chon cell is not skipped here.
                ' Converting "" to Boolean throws, and the catch shows the message after earlier
                ' rows were already unlocked.
                If CType(vobjDanhSachChuaTotNghiep(i)("Chon").ToString(), Boolean) = True Then
                    clsDiem.Locked_Diem_TatCaMon(CType(vobjDanhSachChuaTotNghiep(i)("ID_sv"), Integer), False)
                    SoSVduocLock = SoSVduocLock + 1
                End If
            Next
            ' The counter only chooses the message. With zero selected students, the user is asked
            ' to select some, and no call was made.
            If SoSVduocLock > 0 Then
                Thongbao("Đã mở khoá điểm tất cả các môn thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn phải chọn sinh viên chưa tốt nghiệp để mở khóa điểm !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Locks marks for every subject of each selected student in the graduation grid. Selection and
    ''' counting work the same way as in the unlock handler, including the throw on a blank Chon
    ''' cell.
    ''' </summary>
    Private Sub cmdLockDiemAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLockDiemAll.Click
        Try
            Dim vobjDanhSachTotNghiep As DataView = CType(grdViewTotNghiep.DataSource, DataView)
            Dim clsDiem As New MarkCore.Business.DiemMonHoc
            Dim SoSVduocLock As Integer = 0
            Dim i As Integer
            For i = 0 To vobjDanhSachTotNghiep.Count - 1
                If CType(vobjDanhSachTotNghiep(i)("Chon").ToString(), Boolean) = True Then
                    clsDiem.Locked_Diem_TatCaMon(CType(vobjDanhSachTotNghiep(i)("ID_sv"), Integer), True)
                    SoSVduocLock = SoSVduocLock + 1
                End If
            Next
            If SoSVduocLock > 0 Then
                Thongbao("Đã khoá điểm tất cả các môn thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn phải chọn sinh viên tốt nghiệp để khóa điểm !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Three menu items share this handler, and the sender's name chooses the template set. There
    ''' is no Try here, so a failed load or cast propagates out of the click.
    ''' </summary>
    Private Sub cmdPrintPhulucVanbang_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrintPhulucVanbang.Click, cmdPrintPhulucVanbangMau2.Click, cmdPrintPhulucVanbangMau3.Click

        Dim vobjDanhSachTotNghiep As DataView
        Dim i As Integer
        Dim StrFile As String = ""
        Dim FolderPDF As String = ""

        ' If no list is bound to the grid, the handler returns without any message.
        If grdViewTotNghiepCapPhat.DataSource Is Nothing Then Return
        vobjDanhSachTotNghiep = CType(grdViewTotNghiepCapPhat.DataSource, DataView)

        Dim Tenbang As String = "PhuLucVanBangTotNghiep"
        Dim TenbangPhuNuaDau As String = "PhuLucVanBangTotNghiep_Sub1"
        Dim TenbangPhuNuaSau As String = "PhuLucVanBangTotNghiep_Sub2"
        Dim TenbangPhuTNBang2Phan As String = "PhuLucVanBangTotNghiep_Sub3"

        Dim sosinhvien As Integer = 0
        Dim ID_He_xet_tot_nghiep As Integer
        ' If the sender is not a ToolStripMenuItem, the cast throws. For example,
        ' "cmdPrintPhulucVanbangMau3" selects "PhuLucVanBangTotNghiepMau3" and its _Sub1 to _Sub3
        ' names, while the plain menu item keeps the defaults.
        Select Case CType(sender, ToolStripMenuItem).Name
            Case "cmdPrintPhulucVanbangMau2"
                Tenbang = "PhuLucVanBangTotNghiepMau2"
                TenbangPhuNuaDau = "PhuLucVanBangTotNghiepMau2_Sub1"
                TenbangPhuNuaSau = "PhuLucVanBangTotNghiepMau2_Sub2"
                TenbangPhuTNBang2Phan = "PhuLucVanBangTotNghiepMau2_Sub3"
            Case "cmdPrintPhulucVanbangMau3"
                Tenbang = "PhuLucVanBangTotNghiepMau3"
                TenbangPhuNuaDau = "PhuLucVanBangTotNghiepMau3_Sub1"
                TenbangPhuNuaSau = "PhuLucVanBangTotNghiepMau3_Sub2"
                TenbangPhuTNBang2Phan = "PhuLucVanBangTotNghiepMau3_Sub3"
        End Select
        ' A value of 1 takes the system from HeKhoaKhoaLop1, and any other value from
        ' HeKhoaKhoaNganh21. The same flag later picks which transcript loader runs.
        If gNganh_xet_tot_nghiep = 1 Then
            ID_He_xet_tot_nghiep = HeKhoaKhoaLop1.ID_he
        Else
            ID_He_xet_tot_nghiep = HeKhoaKhoaNganh21.ID_he
        End If

        If vobjDanhSachTotNghiep.Count > 0 Then
            ' Cancelling the folder dialog stops the whole print before any student is handled.
            ' Without PDF export, StrFile stays "".
            If chkExportPDF.Checked = True Then
                If Me.FolderBrowserDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
                FolderPDF = Me.FolderBrowserDialog1.SelectedPath
            End If

            cmbNam_hoc.Focus()
            For i = 0 To vobjDanhSachTotNghiep.Count - 1
                If vobjDanhSachTotNghiep(i)("Chon").ToString = "" OrElse CType(vobjDanhSachTotNghiep(i)("Chon"), Boolean) = False Then Continue For
                ' ID_sv and ID_dt go through ToString before the Integer cast, so a blank cell
                ' throws. Because no Try surrounds the loop, that ends the print run.
                Dim clsDiem As New MarkCore.Business.DiemSinhVien(ID_He_xet_tot_nghiep, CType(vobjDanhSachTotNghiep(i)("ID_sv").ToString(), Integer), CType(vobjDanhSachTotNghiep(i)("ID_dt").ToString(), Integer))
                Dim bllChungChi As New LoaiChungChiDanhSachMon_BLL             'BLL cho Bang TN theo tin chi
                ' The certificate list is loaded for every selected student but is only printed in
                ' the TALTENOR branch.
                Dim dv As DataView = bllChungChi.Load_danhsach_chungchi_ID_sv(CType(vobjDanhSachTotNghiep(i)("ID_sv").ToString(), Integer)).DefaultView

                Dim rpv As New frmReportView
                Dim dvBangDiem As DataView

                Dim vstrNganhhoc As String = ""
                ' CStr throws if Ma_sv is DBNull.
                Dim MaSV As String = CStr(vobjDanhSachTotNghiep(i)("Ma_sv"))
                If chkExportPDF.Checked = True Then
                    ' For example, a folder "D:\Out" with Ho_ten "X" and Ma_sv "SV01" gives
                    ' "D:\Out\X_SV01.pdf".
                    StrFile = FolderPDF & "\" & vobjDanhSachTotNghiep(i)("Ho_ten").ToString & "_" & vobjDanhSachTotNghiep(i)("Ma_sv").ToString & ".pdf"
                End If

                ' The counter rises only for selected rows, before their report is shown, and
                ' feeds the summary message.
                sosinhvien = sosinhvien + 1

                If gNganh_xet_tot_nghiep = 1 Then
                    dvBangDiem = clsDiem.Load_BangDiemSinhVienTotNghiep()
                Else
                    dvBangDiem = clsDiem.Load_BangDiemSinhVienTotNghiepNganh2()
                End If
                ' The heading depends on the third character of Ma_sv. For example, "117001" has
                ' "7" and gets the address-based training text. A code shorter than three
                ' characters yields "" from Mid and gets the default text.
                If Mid(MaSV, 3, 1) = "7" Then
                    vstrNganhhoc = "CỬ NHÂN KHOA HỌC HỆ CHÍNH QUY - ĐÀO TẠO THEO ĐỊA CHỈ"
                Else
                    vstrNganhhoc = "CỬ NHÂN KHOA HỌC HỆ CHÍNH QUY"
                End If

                ' OBVIRIO is not in this list, so the OBVIRIO branch further down runs only when
                ' Tach_mon_tot_nghiep_rieng = 1.
                If clsDiem.QuyChe.Tach_mon_tot_nghiep_rieng = 1 Or Don_vi_su_dung.ToUpper = "GARNENIA" Or Don_vi_su_dung.ToUpper = "GARLETRA" Or Don_vi_su_dung.ToUpper = "BRIDELIN" Or Don_vi_su_dung.ToUpper = "RALVILIO" Then
                    ' A DataView has a single RowFilter. Copying the table lets graduation-exam
                    ' subjects and regular subjects be filtered separately from the same marks.
                    Dim dvDiemBangDiem As DataView = dvBangDiem.Table.Copy.DefaultView
                    dvDiemBangDiem.RowFilter = "Mon_tot_nghiep=1 OR Mon_dk_tn=1 OR Mon_khoa_luan=1"          'Bang diem mon thi tot nghiep 
                    ' For example, with the QuyChe flag "1" and a unit other than SELSANOR, the
                    ' final filter is "Mon_tot_nghiep=0 AND Mon_dk_tn=0 AND Mon_khoa_luan=0 AND
                    ' Khong_tinh_TBCHT=0 AND Ghi_chu_hp<>'HU'".
                    dvBangDiem.RowFilter = "Mon_tot_nghiep=0 AND Mon_dk_tn=0 AND Mon_khoa_luan=0"
                    If Don_vi_su_dung = "MITEZO" Or clsDiem.QuyChe.Khong_in_mon_chung_chi_bang_diem_tot_nghiep = "1" Then
                        ' The filter was set just above, so appending " AND ..." always yields a
                        ' valid expression. MITEZO is compared without ToUpper, so only that
                        ' exact casing matches.
                        dvBangDiem.RowFilter = dvBangDiem.RowFilter & " AND Khong_tinh_TBCHT=0"
                    End If
                    ' Only SELSANOR keeps rows whose Ghi_chu_hp is 'HU'.
                    If Don_vi_su_dung.ToUpper <> "SELSANOR" Then
                        dvBangDiem.RowFilter = dvBangDiem.RowFilter & " AND Ghi_chu_hp<>'HU'"
                    End If
                    If Don_vi_su_dung.ToUpper = "RALVILIO" Or Don_vi_su_dung.ToUpper = "OBVIRIO" Then
                        ' Clone copies only the schema, so both tables start empty. TachBangDiem
                        ' receives the filtered view and the two empty views to fill.
                        Dim tableNuaDau As New DataTable                                        'Bang diem cap phat bang
                        Dim tableNuaSau As New DataTable                                        'Bang diem cap phat bang
                        tableNuaDau = dvBangDiem.Table.Clone
                        tableNuaSau = dvBangDiem.Table.Clone
                        clsDiem.TachBangDiem(dvBangDiem, tableNuaDau.DefaultView, tableNuaSau.DefaultView)
                        ' The graduation view is narrowed to drop Mon_dk_tn rows and rows with
                        ' Khong_tinh_TBCHT other than 0. This InBangDiemTotNghiep call takes no
                        ' file path, so StrFile is not used on this path.
                        dvDiemBangDiem.RowFilter = "(Mon_tot_nghiep=1 OR Mon_khoa_luan=1) AND Khong_tinh_TBCHT=0"
                        rpv.InBangDiemTotNghiep(Tenbang, dvBangDiem, TenbangPhuNuaDau, tableNuaDau.DefaultView, TenbangPhuNuaSau, tableNuaSau.DefaultView, TenbangPhuTNBang2Phan, dvDiemBangDiem, vstrNganhhoc, "", "", "", chkPrint.Checked, 1)
                    Else
                        ' The subreport name is fixed, and only Tenbang changes with the chosen
                        ' menu item. StrFile is passed here, so PDF export applies on this path.
                        rpv.ShowDialog(Tenbang, dvBangDiem, "PhuLucVanBangTotNghiep_Sub", dvDiemBangDiem, "", Nothing, "ReportSub", "", vstrNganhhoc, "", "", "", chkPrint.Checked, 1, StrFile)
                    End If
                Else
                    ' Here the QuyChe flag replaces whatever filter the loaded view had. The HU
                    ' check below then either appends with AND or starts the filter. For example,
                    ' flag "1" outside SELSANOR gives " Khong_tinh_TBCHT=0 AND Ghi_chu_hp<>'HU'".
                    If clsDiem.QuyChe.Khong_in_mon_chung_chi_bang_diem_tot_nghiep = "1" Then
                        dvBangDiem.RowFilter = " Khong_tinh_TBCHT=0"
                    End If
                    If Don_vi_su_dung.ToUpper <> "SELSANOR" Then
                        If dvBangDiem.RowFilter <> "" Then
                            dvBangDiem.RowFilter = dvBangDiem.RowFilter & " AND Ghi_chu_hp<>'HU'"
                        Else
                            dvBangDiem.RowFilter = " Ghi_chu_hp<>'HU'"
                        End If

                    End If
                    ' The TALTENOR call passes "" as the file, and the short overload takes no
                    ' path. So PDF export has no effect in this branch even when chkExportPDF is
                    ' checked.
                    If Don_vi_su_dung.ToUpper = "TALTENOR" Then
                        rpv.ShowDialog(Tenbang, dvBangDiem, "PhuLucVanBangTotNghiep_Sub", dv, "", Nothing, "ReportSub", "", vstrNganhhoc, "", "", "", chkPrint.Checked, 1, "")
                    Else
                        rpv.ShowDialog(Tenbang, dvBangDiem, vstrNganhhoc, "", "", "", chkPrint.Checked)
                    End If

                End If

            Next

            ' If the list is empty, no message appears. The success count is shown only when
            ' chkPrint is checked, and it counts selected students, not confirmed prints.
            If sosinhvien = 0 Then
                Thongbao("Bạn phải chọn sinh viên để in !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                If chkPrint.Checked = True Then
                    Thongbao("Đã in thành công " & sosinhvien.ToString & " bảng điểm sinh viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Follows the supplement handler's flow, but always uses the "BangDiemTotNghiepTinChi"
    ''' templates. Three things differ: FENDATEC gets an extra column step, only RALVILIO uses the
    ''' split layout, and XuLyCotSTT runs before the plain print.
    ''' </summary>
    Private Sub cmdPrint_bang_diem_TN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint_bang_diem_TN.Click
        Dim vobjDanhSachTotNghiep As DataView
        Dim i As Integer

        If grdViewTotNghiepCapPhat.DataSource Is Nothing Then Return
        vobjDanhSachTotNghiep = CType(grdViewTotNghiepCapPhat.DataSource, DataView)

        Dim sosinhvien As Integer = 0
        Dim StrFile, FolderPDF As String
        Dim ID_He_xet_tot_nghiep As Integer
        StrFile = ""
        FolderPDF = ""

        If gNganh_xet_tot_nghiep = 1 Then
            ID_He_xet_tot_nghiep = HeKhoaKhoaLop1.ID_he
        Else
            ID_He_xet_tot_nghiep = HeKhoaKhoaNganh21.ID_he
        End If

        If vobjDanhSachTotNghiep.Count > 0 Then
            cmbNam_hoc.Focus()
            ' Here cmbNam_hoc gets focus before the folder dialog. Cancelling the dialog still
            ' leaves the handler before any student is processed.
            If chkExportPDF.Checked = True Then
                If Me.FolderBrowserDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
                FolderPDF = Me.FolderBrowserDialog1.SelectedPath
            End If
            For i = 0 To vobjDanhSachTotNghiep.Count - 1
                If vobjDanhSachTotNghiep(i)("Chon").ToString = "" OrElse CType(vobjDanhSachTotNghiep(i)("Chon"), Boolean) = False Then Continue For


                ' A blank ID_sv or ID_dt cell throws here, and with no Try, the remaining students
                ' are skipped.
                Dim clsDiem As New MarkCore.Business.DiemSinhVien(ID_He_xet_tot_nghiep, CType(vobjDanhSachTotNghiep(i)("ID_sv").ToString(), Integer), CType(vobjDanhSachTotNghiep(i)("ID_dt").ToString(), Integer))
                Dim bllChungChi As New LoaiChungChiDanhSachMon_BLL             'BLL cho Bang TN theo tin chi

                Dim dv As DataView = bllChungChi.Load_danhsach_chungchi_ID_sv(CType(vobjDanhSachTotNghiep(i)("ID_sv").ToString(), Integer)).DefaultView

                Dim rpv As New frmReportView
                Dim dvBangDiem As DataView
                Dim vstrNganhhoc As String = ""
                Dim MaSV As String = CStr(vobjDanhSachTotNghiep(i)("Ma_sv"))
                If chkExportPDF.Checked = True Then
                    StrFile = FolderPDF & "\" & vobjDanhSachTotNghiep(i)("Ho_ten").ToString & "_" & vobjDanhSachTotNghiep(i)("Ma_sv").ToString & ".pdf"
                End If

                sosinhvien = sosinhvien + 1

                If gNganh_xet_tot_nghiep = 1 Then
                    dvBangDiem = clsDiem.Load_BangDiemSinhVienTotNghiep()
                Else
                    dvBangDiem = clsDiem.Load_BangDiemSinhVienTotNghiepNganh2()
                End If
                ' The heading depends on the third character of Ma_sv, e.g. "117001" selects the
                ' address-based text. A code shorter than three characters falls to the default
                ' text.
                If Mid(MaSV, 3, 1) = "7" Then
                    vstrNganhhoc = "CỬ NHÂN KHOA HỌC HỆ CHÍNH QUY - ĐÀO TẠO THEO ĐỊA CHỈ"
                Else
                    vstrNganhhoc = "CỬ NHÂN KHOA HỌC HỆ CHÍNH QUY"
                End If
                If clsDiem.QuyChe.Tach_mon_tot_nghiep_rieng = 1 Or Don_vi_su_dung.ToUpper = "GARNENIA" Or Don_vi_su_dung.ToUpper = "GARLETRA" Or Don_vi_su_dung.ToUpper = "BRIDELIN" Or Don_vi_su_dung.ToUpper = "RALVILIO" Then
                    ' The copy gives the graduation-subject view its own filter, independent of
                    ' the regular transcript view.
                    Dim dvDiemBangDiem As DataView = dvBangDiem.Table.Copy.DefaultView
                    dvDiemBangDiem.RowFilter = "Mon_tot_nghiep=1 OR Mon_dk_tn=1 OR Mon_khoa_luan=1"          'Bang diem mon thi tot nghiep 
                    dvBangDiem.RowFilter = "Mon_tot_nghiep=0 AND Mon_dk_tn=0 AND Mon_khoa_luan=0"
                    If Don_vi_su_dung = "MITEZO" Or clsDiem.QuyChe.Khong_in_mon_chung_chi_bang_diem_tot_nghiep = "1" Then
                        dvBangDiem.RowFilter = dvBangDiem.RowFilter & " AND Khong_tinh_TBCHT=0"
                    End If
                    If Don_vi_su_dung.ToUpper <> "SELSANOR" Then
                        dvBangDiem.RowFilter = dvBangDiem.RowFilter & " AND Ghi_chu_hp<>'HU'"
                    End If
                    ' TaoCotDiem3MonTotNghiepTHPT is called only after both views' filters are
                    ' fully set.
                    If Don_vi_su_dung.ToUpper = "FENDATEC" Then
                        TaoCotDiem3MonTotNghiepTHPT(dvBangDiem, dvDiemBangDiem)
                    End If
                    If Don_vi_su_dung.ToUpper = "RALVILIO" Then
                        Dim tableNuaDau As New DataTable                                        'Bang diem cap phat bang
                        Dim tableNuaSau As New DataTable                                        'Bang diem cap phat bang
                        ' Both clones have the transcript's columns but no rows until TachBangDiem
                        ' receives them.
                        tableNuaDau = dvBangDiem.Table.Clone
                        tableNuaSau = dvBangDiem.Table.Clone
                        clsDiem.TachBangDiem(dvBangDiem, tableNuaDau.DefaultView, tableNuaSau.DefaultView)
                        dvDiemBangDiem.RowFilter = "(Mon_tot_nghiep=1 OR Mon_khoa_luan=1) AND Khong_tinh_TBCHT=0"
                        ' Unlike the supplement handler, only RALVILIO uses the split layout here.
                        rpv.InBangDiemTotNghiep("BangDiemTotNghiepTinChi", dvBangDiem, "BangDiemTotNghiepTinChi_Sub1", tableNuaDau.DefaultView, "BangDiemTotNghiepTinChi_Sub2", tableNuaSau.DefaultView, "BangDiemTotNghiepTinChi_Sub3", dvDiemBangDiem, vstrNganhhoc, "", "", "", chkPrint.Checked, 1)
                    Else
                        ' This is the only call in this handler that receives StrFile, so PDF
                        ' export takes effect only for units in the split branch other than
                        ' RALVILIO.
                        rpv.ShowDialog("BangDiemTotNghiepTinChi", dvBangDiem, "BangDiemTotNghiepTinChi_Sub", dvDiemBangDiem, "", Nothing, "ReportSub", "", vstrNganhhoc, "", "", "", chkPrint.Checked, 1, StrFile)
                    End If
                Else
                    ' The flag overwrites any existing filter, and the HU condition is then
                    ' appended with AND or used alone. SELSANOR keeps HU rows.
                    If clsDiem.QuyChe.Khong_in_mon_chung_chi_bang_diem_tot_nghiep = "1" Then
                        dvBangDiem.RowFilter = " Khong_tinh_TBCHT=0"
                    End If
                    If Don_vi_su_dung.ToUpper <> "SELSANOR" Then
                        If dvBangDiem.RowFilter <> "" Then
                            dvBangDiem.RowFilter = dvBangDiem.RowFilter & " AND Ghi_chu_hp<>'HU'"
                        Else
                            dvBangDiem.RowFilter = " Ghi_chu_hp<>'HU'"
                        End If
                    End If


                    If Don_vi_su_dung.ToUpper = "TALTENOR" Then
                        ' Only TALTENOR passes the certificate list as the subreport.
                        rpv.ShowDialog("BangDiemTotNghiepTinChi", dvBangDiem, "BangDiemTotNghiepTinChi_Sub", dv, "", Nothing, "ReportSub", "", vstrNganhhoc, "", "", "", chkPrint.Checked, 1, "")
                    Else
                        'Tôi đã xếp lại thứ tự điểm theo đúng bảng lưu bang trong id_cau_hinh_bang_diem
                        XuLyCotSTT(dvBangDiem)
                        ' The short overload has no file argument, so no PDF is written here.
                        rpv.ShowDialog("BangDiemTotNghiepTinChi", dvBangDiem, vstrNganhhoc, "", "", "", chkPrint.Checked)
                    End If
                End If
            Next
            ' The summary works as in the supplement handler: a prompt when nothing was selected,
            ' and a count only when printing directly.
            If sosinhvien = 0 Then
                Thongbao("Bạn phải chọn sinh viên để in !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                If chkPrint.Checked = True Then
                    Thongbao("Đã in thành công " & sosinhvien.ToString & " bảng điểm sinh viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        End If
    End Sub

End Class

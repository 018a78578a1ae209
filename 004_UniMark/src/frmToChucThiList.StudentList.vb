' Prints exam-room student lists, filters and sorts the student grid, assigns and saves candidate
' numbers (So_bao_danh), opens the review (phúc khảo) dialog and removes students from a room. All
' of these are event handlers of frmToChucThiList. They share form-level state: the print handlers
' overwrite mID_thi, mID_phong_thi, mTen_mon, mHoc_ky and mNam_hoc from each ticked room row, and
' the other handlers read those fields as the current selection. Data is loaded and saved through
' the shared clsTCThi object, while both grids hold DataViews that the handlers cast back from
' DataSource and then filter or sort in place. Three handlers end by calling
' grdViewDanhSachPhongThi_CellClick(Nothing, Nothing) to reload the student grid for the current
' room, and most handlers catch errors and show them through ThongBao.
Imports GarviLin.Entity.Entity
Imports GarviLin.BLL.Business
Partial Public Class frmToChucThiList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints one report for each ticked row of the room grid, using only that room's students.
    ''' Each ticked row overwrites the shared m* fields, so after the loop they hold the last ticked
    ''' room's values. Each report opens modally, so the reports appear one after another. Example:
    ''' five rooms with two ticked gives two dialogs, so_phong = 2, and the message "Đã in 2 phòng
    ''' thi".
    ''' </summary>
    Private Sub cmdPrintTheoPhong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintTheoPhong.Click
        Cursor = Cursors.WaitCursor
        ' Chuyển con trỏ đến đối tượng khác
        lblTong_so.Focus()
        Dim View_in_phong As DataView
        Dim View_in_ds_sv_phongthi As DataView
        Dim frmBaoCao As frmReportView
        Dim strTittle As String
        Dim ss As String
        Dim i As Integer
        Dim so_phong As Integer

        Try
            If Not grdViewDanhSachPhongThi.DataSource Is Nothing Then
                ' The room grid must be bound to a DataView. Any other source makes this implicit
                ' cast throw, and the Catch then shows the message.
                View_in_phong = grdViewDanhSachPhongThi.DataSource
                strTittle = "DANH SÁCH SINH VIÊN DỰ THI KẾT THÚC HỌC PHẦN"
                so_phong = 0
                For i = 0 To View_in_phong.Count - 1
                    If View_in_phong.Item(i).Item("Chon") = True Then
                        ' Gán giá trị của 
                        mID_thi = View_in_phong.Item(i)("ID_thi")
                        mID_phong_thi = View_in_phong.Item(i)("ID_phong_thi")

                        mTen_mon = View_in_phong.Item(i)("Ten_mon").ToString
                        ' Hoc_ky goes through ToString and then CInt, so an empty or non-numeric
                        ' value throws. That ends the loop in the Catch, after the earlier ticked
                        ' rooms have already been printed.
                        mHoc_ky = CInt(View_in_phong.Item(i)("Hoc_ky").ToString)
                        mNam_hoc = View_in_phong.Item(i)("Nam_hoc").ToString

                        ' Lấy dữ liệu 
                        View_in_ds_sv_phongthi = clsTCThi.Load_DanhsachSinhVien_PhongThi(mID_thi, mID_phong_thi).DefaultView

                        ' Sắp xếp dữ liệu 
                        SapXepDanhSachSinhVien(View_in_ds_sv_phongthi)
                        ' thực hiện lọc dữ liệu
                        If cmbHienThiSV.SelectedIndex = 1 Then
                            ' Index 1 keeps rows whose Ky_hieu_thi is neither K nor K1, index 2
                            ' keeps only K or K1, and any other index clears the filter.
                            ' cmbHienThiSV_SelectedIndexChanged uses the same mapping for the
                            ' on-screen grid, so the printout matches the display choice.
                            View_in_ds_sv_phongthi.RowFilter = "Ky_hieu_thi<>'K' AND Ky_hieu_thi<>'K1'"
                        ElseIf cmbHienThiSV.SelectedIndex = 2 Then
                            View_in_ds_sv_phongthi.RowFilter = "Ky_hieu_thi='K' OR Ky_hieu_thi='K1'"
                        Else
                            View_in_ds_sv_phongthi.RowFilter = ""
                        End If

                        ' In tiêu đề chân trang 
                        '  In chân trang và In tiêu đề phần này còn ở trong COiD
                        ss = mTen_mon
                        ' strTittle is reused here as the semester line. The main title is passed
                        ' as a literal below. Example: mHoc_ky = 2 gives "Học kỳ: 2 Năm học "
                        ' followed by mNam_hoc.
                        strTittle = "Học kỳ: " & mHoc_ky & " Năm học " & mNam_hoc
                        frmBaoCao = New frmReportView
                        ' The last argument passes the chkInLuon checkbox state through to the
                        ' report form.
                        frmBaoCao.ShowDialog("DanhSachPhongThi", View_in_ds_sv_phongthi, "DANH SÁCH SINH VIÊN DỰ THI KẾT THÚC HỌC PHẦN", ss, strTittle, "", chkInLuon.Checked)

                        so_phong = so_phong + 1
                    End If
                Next
                If so_phong > 0 Then
                    ThongBao("Đã in " + so_phong.ToString() + " phòng thi thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    ThongBao("Bạn phải tích chọn phòng để in danh sách sinh viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                ThongBao("Không có danh sách phòng thi để in, hãy lọc danh sách phòng thi trước !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        ' This line runs after both the normal path and the Catch, because the Catch does not
        ' rethrow, so the cursor is restored even when printing fails.
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Prints by sitting rather than by ticked room. For each ticked row it loads every student of
    ''' mID_thi once, loads that sitting's rooms, and prints one report per room by re-filtering the
    ''' same view. so_phong therefore counts rooms across all ticked rows. Example: one ticked row
    ''' whose sitting has 4 rooms gives 4 dialogs and so_phong = 4.
    ''' </summary>
    Private Sub cmdPrintTheoDot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintTheoDot.Click
        Cursor = Cursors.WaitCursor
        ' Chuyển con trỏ đến đối tượng khác
        lblTong_so.Focus()
        Dim View_in_phong As DataView
        Dim View_in_ds_sv_phongthi As DataView
        Dim frmBaoCao As frmReportView
        Dim strTittle As String
        Dim strHocKy As String
        Dim ss As String
        Dim i As Integer
        Dim so_phong As Integer
        Dim dt_dspt As DataTable
        Dim j As Integer

        Try
            If Not grdViewDanhSachPhongThi.DataSource Is Nothing Then
                View_in_phong = grdViewDanhSachPhongThi.DataSource
                strTittle = "DANH SÁCH SINH VIÊN THI DỰ THI KẾT THÚC HỌC PHẦN"
                so_phong = 0
                For i = 0 To View_in_phong.Count - 1
                    If View_in_phong.Item(i).Item("Chon") = True Then
                        ' Gán giá trị của 
                        mID_thi = View_in_phong.Item(i)("ID_thi")
                        mID_phong_thi = View_in_phong.Item(i)("ID_phong_thi")

                        mTen_mon = View_in_phong.Item(i)("Ten_mon").ToString
                        mHoc_ky = CInt(View_in_phong.Item(i)("Hoc_ky").ToString)
                        mNam_hoc = View_in_phong.Item(i)("Nam_hoc").ToString

                        ' Lấy dữ liệu 
                        View_in_ds_sv_phongthi = clsTCThi.Load_DanhsachSinhVien_PhongThi(mID_thi, 0).DefaultView
                        ' Students are loaded with room ID 0 and then filtered on ID_phong_thi
                        ' below, so this loop depends on the loaded rows carrying their room ID.
                        dt_dspt = clsTCThi.Load_DanhsachPhongThi(mID_thi)

                        For j = 0 To dt_dspt.Rows.Count - 1
                            ' Sắp xếp dữ liệu 
                            SapXepDanhSachSinhVien(View_in_ds_sv_phongthi)
                            ' thực hiện lọc dữ liệu
                            View_in_ds_sv_phongthi.RowFilter = "ID_phong_thi=" & dt_dspt.Rows(j)("ID_phong_thi").ToString
                            If cmbHienThiSV.SelectedIndex = 1 Then
                                View_in_ds_sv_phongthi.RowFilter += " AND Ky_hieu_thi<>'K' AND Ky_hieu_thi<>'K1'"
                            ElseIf cmbHienThiSV.SelectedIndex = 2 Then
                                View_in_ds_sv_phongthi.RowFilter += " AND (Ky_hieu_thi='K' OR Ky_hieu_thi='K1')"
                            End If

                            ' In tiêu đề chân trang 
                            '  In chân trang và In tiêu đề phần này còn ở trong COiD
                            ss = mTen_mon
                            strHocKy = "Học kỳ: " & mHoc_ky & " Năm học " & mNam_hoc
                            frmBaoCao = New frmReportView
                            ' The same view object goes to every dialog. Because each dialog is
                            ' modal, the filter for the next room is set only after the current
                            ' dialog closes.
                            frmBaoCao.ShowDialog("Danhsachphongthi", View_in_ds_sv_phongthi, strTittle, ss, strHocKy, "", chkInLuon.Checked)

                            so_phong = so_phong + 1
                        Next
                    End If
                Next
                If so_phong > 0 Then
                    ThongBao("Đã in " + so_phong.ToString() + " phòng thi thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    ThongBao("Bạn phải tích chọn phòng để in danh sách sinh viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                ThongBao("Không có danh sách phòng thi để in, hãy lọc danh sách phòng thi trước !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Handles text changes in both search boxes. The filter is rebuilt from "1=1" so that either
    ''' condition can be appended with AND. Doubling single quotes keeps an apostrophe in the input
    ''' from breaking the filter expression. Example: Ma_sv "SV01" with an empty name gives "1=1 AND
    ''' Ma_sv like'%SV01%'". This filter replaces any filter set by cmbHienThiSV, and that handler's
    ''' filter replaces this one in turn.
    ''' </summary>
    Private Sub txtHo_ten_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMa_sv.TextChanged, txtHo_ten.TextChanged
        Dim ss As String
        Dim View_Danhsach_SV As DataView
        Try
            If grdViewDanhSachSinhVien.DataSource Is Nothing Then
                Exit Sub
            Else
                View_Danhsach_SV = grdViewDanhSachSinhVien.DataSource
                ss = ""
                ss = "1=1"
                If Not txtMa_sv.Text.Trim() = "" Then ss += " AND Ma_sv like'%" & txtMa_sv.Text.Trim().Replace("'", "''") & "%'"
                If Not txtHo_ten.Text.Trim = "" Then ss += " AND Ho_ten like'%" & txtHo_ten.Text.Trim().Replace("'", "''") & "%'"
                View_Danhsach_SV.RowFilter = ss
                grdViewDanhSachSinhVien.DataSource = View_Danhsach_SV
                ' Shows how many students remain visible after filtering.
                lblSo_sv.Text = View_Danhsach_SV.Count()
            End If

        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Applies the display choice to the student grid. It replaces any name or code search filter
    ''' on the same view, then refreshes the visible count.
    ''' </summary>
    Private Sub cmbHienThiSV_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHienThiSV.SelectedIndexChanged
        Dim View_phongthi As DataView
        Try
            If Not grdViewDanhSachSinhVien.DataSource Is Nothing Then
                View_phongthi = grdViewDanhSachSinhVien.DataSource
                If cmbHienThiSV.SelectedIndex = 1 Then
                    View_phongthi.RowFilter = "Ky_hieu_thi<>'K' AND Ky_hieu_thi<>'K1'"
                ElseIf cmbHienThiSV.SelectedIndex = 2 Then
                    View_phongthi.RowFilter = "Ky_hieu_thi='K' OR Ky_hieu_thi='K1'"
                Else
                    View_phongthi.RowFilter = ""
                End If

                lblSo_sv.Text = View_phongthi.Count
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Index 0 sorts by candidate number, 1 by student code, 2 by class then Ten then Ho_dem, and 3
    ''' by Ten then Ho_dem; any other index, including -1, clears the sort. The same index is also
    ''' passed to LapSoBaoDanhPhongThi when numbers are assigned.
    ''' </summary>
    Private Sub cmbOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrder.SelectedIndexChanged
        Dim Viewds As DataView
        Try
            Viewds = grdViewDanhSachSinhVien.DataSource
            If Viewds Is Nothing = False Then
                If cmbOrder.SelectedIndex = 0 Then
                    Viewds.Sort = "So_bao_danh"
                ElseIf cmbOrder.SelectedIndex = 1 Then
                    Viewds.Sort = "Ma_sv"
                ElseIf cmbOrder.SelectedIndex = 2 Then
                    Viewds.Sort = "Ten_lop, Ten, Ho_dem"
                ElseIf cmbOrder.SelectedIndex = 3 Then
                    Viewds.Sort = "Ten, Ho_dem"
                Else
                    Viewds.Sort = ""
                End If
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdLapSBD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLapSBD.Click
        Dim strContent As String
        Dim List_sv As DataView
        Dim i As Integer
        Try
            strContent = "Lập số báo danh sinh viên tổ chức thi học kỳ " & cmbHoc_ky.Text & " năm học " & _
                        cmbNam_hoc.Text & " môn thi " & mTen_mon & " phòng thi " & mPhong_thi
            Dim So_bd As String
            ' The prompt appears before mID_thi is checked, so the user is asked for a start
            ' number even when no subject is selected.
            So_bd = InputBox("Nhập số bắt đầu của số báo danh:", , 1)

            If mID_thi > 0 Then
                If So_bd = "" OrElse Not IsNumeric(So_bd) Then
                    ' The message appears only for non-empty, non-numeric input, so cancelling the
                    ' prompt (an empty string) exits silently.
                    If Not (So_bd = "" OrElse IsNumeric(So_bd)) Then ThongBao("Bạn phải nhập số báo danh là chữ số", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                ElseIf CDbl(So_bd) <= 0 Then
                    ThongBao("Bạn phải nhập bắt đầu số báo danh lớn hơn 0", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If

                ' The list is reloaded from clsTCThi for the current room rather than taken from
                ' the grid, so unsaved grid edits play no part in numbering.
                List_sv = clsTCThi.Load_DanhsachSinhVien_PhongThi(mID_thi, mID_phong_thi).DefaultView
                ' Lập số báo danh 
                clsTCThi.LapSoBaoDanhPhongThi(List_sv.Table, CInt(So_bd), cmbOrder.SelectedIndex, "", False)

                ' Cập nhật số báo danh vào danh sách thi
                For i = 0 To List_sv.Count - 1
                    ' So_bao_danh is read from the view after LapSoBaoDanhPhongThi has run on its
                    ' table, and every row the view exposes is written back with its note and
                    ' code.
                    clsTCThi.Update_TochucThiChiTiet_SBD_GhiChu(List_sv(i)("So_bao_danh").ToString, List_sv(i)("Ghi_chu_thi").ToString, List_sv(i)("Ky_hieu_thi").ToString, List_sv(i)("ID_ds_thi"))
                Next

                ' The log entry is written only after every row has been updated; an exception in
                ' the loop skips the log, the rebinding and the success message.
                SaveLog(mdlEnumNConst.LoaiSuKien.Sua, strContent)

                ' Gán danh sách sinh viên vào giao diện
                grdViewDanhSachSinhVien.DataSource = List_sv

                ThongBao("Đã lập số báo danh thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                ThongBao("Bạn phải chọn môn học để lập số báo danh !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try


    End Sub

    ''' <summary>
    ''' Saves only rows whose RowState is Modified among the rows the current view shows, so edited
    ''' rows hidden by a filter are not saved. Candidate numbers that KiemTraSoBaoDanh reports as
    ''' duplicates are collected and listed instead of saved.
    ''' </summary>
    Private Sub cmdLuuSBD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLuuSBD.Click
        Dim ID_ds_thi As Integer
        Dim ghi_chu As String
        Dim ky_hieu As String
        Dim i As Integer
        Dim List_sv As DataView
        Dim ss As String
        Dim count_sv As Integer

        Dim txtSBD As String
        Try
            List_sv = grdViewDanhSachSinhVien.DataSource
            count_sv = 0
            ss = "Cập nhật DS sinh viên tổ chức thi học kỳ " & cmbHoc_ky.Text & " năm học " & _
                        cmbNam_hoc.Text & " môn thi " & mTen_mon & " phòng thi " & mPhong_thi & " gồm sinh viên: "
            Dim str_txt_trung As String
            str_txt_trung = ""
            For i = 0 To List_sv.Count - 1
                If List_sv.Item(i).Row.RowState = DataRowState.Modified Then  ' Nếu chỉ có giá trị dòng thay đổi mới lưu , thao thiện hơn
                    txtSBD = List_sv.Item(i)("So_bao_danh")
                    ghi_chu = List_sv.Item(i)("Ghi_chu_thi").ToString
                    ky_hieu = List_sv.Item(i)("Ky_hieu_thi").ToString
                    ' ID_ds_thi identifies the exam-list entry that both the duplicate check and
                    ' the update act on.
                    ID_ds_thi = CInt(List_sv.Item(i)("ID_ds_thi"))
                    ' Kiểm tra số báo danh nếu khác 0 và có trùng thì thông báo và không lưu vào
                    If Not clsTCThi.KiemTraSoBaoDanh(mID_thi, ID_ds_thi, List_sv.Item(i)("So_bao_danh")) Then
                        clsTCThi.Update_TochucThiChiTiet_SBD_GhiChu(txtSBD, ghi_chu, ky_hieu, ID_ds_thi)
                        count_sv = count_sv + 1
                        ' Only saved students are added to the log text, so duplicates do not
                        ' appear in the log.
                        ss += List_sv.Item(i)("Ma_sv").ToString + "; "

                    Else
                        str_txt_trung += txtSBD + ","
                    End If
                End If
            Next

            If str_txt_trung <> "" Then
                ' Removes the trailing comma. Example: "12,15," becomes "12,15".
                str_txt_trung = Mid(str_txt_trung, 1, Len(str_txt_trung) - 1)
                ThongBao("Số báo danh sau bị trùng: " & str_txt_trung, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
            ' No AcceptChanges follows the saves, so saved rows keep their Modified state, and a
            ' second click writes and counts them again.
            If count_sv > 0 Then
                SaveLog(mdlEnumNConst.LoaiSuKien.Sua, ss)
                ThongBao("Đã cập nhật " + count_sv.ToString() + " sinh viên thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                ThongBao("Không có sinh viên nào được cập nhật, bạn sửa thông tin danh sách sinh viên để cập nhật !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try


    End Sub

    ''' <summary>
    ''' Builds the review table for the current sitting. Existing review records are loaded first,
    ''' and one new row is appended for each ticked student, with ID_phuc_khao 0, empty scores and
    ''' the form's subject and faculty IDs.
    ''' </summary>
    Private Sub cmdPhucKhao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPhucKhao.Click
        Dim So_sv_chon As Integer
        Dim dt_phuc_khao As DataTable

        Dim dr As DataRow
        Dim frm_PK As frmToChucThiPhucKhao
        Dim j As Integer
        Dim List_sv As DataView

        Try
            If Not mID_thi <= 0 Then
                List_sv = grdViewDanhSachSinhVien.DataSource

                If Not List_sv Is Nothing Then
                    ' Tạo dataTable
                    j = 0
                    dt_phuc_khao = clsTCThi.Load_ToChucThiPhucKhao_List(mID_thi)
                    So_sv_chon = 0
                    For i As Integer = 0 To List_sv.Count - 1
                        If List_sv(i)("Chon") Then
                            dr = dt_phuc_khao.NewRow()
                            ' This assignment is overwritten on the next line by the real student
                            ' ID.
                            dr("ID_sv") = False
                            dr("ID_sv") = List_sv(i)("ID_sv")
                            dr("So_bao_danh") = List_sv(i)("So_bao_danh")
                            ' Thêm phần sinh viên----
                            dr("Ma_sv") = List_sv(i)("Ma_sv")
                            dr("Ho_ten") = List_sv(i)("Ho_ten")
                            dr("Ngay_sinh") = List_sv(i)("Ngay_sinh")
                            dr("ID_khoa") = mID_khoa
                            dr("Ten_khoa") = List_sv(i)("Ten_khoa")
                            dr("Ten_lop") = List_sv(i)("Ten_lop")
                            dr("ID_mon") = mID_mon
                            dr("Ten_mon") = mTen_mon
                            dr("ID_phuc_khao") = 0
                            dr("ID_thi") = mID_thi
                            dr("ID_ds_thi") = List_sv(i)("ID_ds_thi")
                            dr("Diem1") = DBNull.Value
                            dr("Diem2") = DBNull.Value
                            dr("Ghi_chu") = ""

                            So_sv_chon = So_sv_chon + 1
                            dt_phuc_khao.Rows.Add(dr)

                        End If
                    Next
                    ' AcceptChanges marks the appended rows as Unchanged, like the loaded ones,
                    ' before the table is handed to the dialog.
                    dt_phuc_khao.AcceptChanges()
                    ' Kiếm tra nếu có bản ghi để cập nhật 
                    If So_sv_chon > 0 Or dt_phuc_khao.Rows.Count > 0 Then
                        dt_phuc_khao.DefaultView.Sort = "So_bao_danh"
                        frm_PK = New frmToChucThiPhucKhao(dt_phuc_khao, mTen_mon, mHoc_ky, mNam_hoc, mDot_thi, mLan_thi)
                        frm_PK.ShowDialog()
                        ' The dialog sets Tag to "1" to ask for a reload. The room-grid click
                        ' handler is called with Nothing arguments, so that handler must not
                        ' depend on sender or e.
                        If frm_PK.Tag = "1" Then grdViewDanhSachPhongThi_CellClick(Nothing, Nothing)
                    Else
                        ThongBao("Bạn phải chọn sinh viên để phúc khảo !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                End If
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdDanhsachPK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDanhsachPK.Click
        Dim dt As DataTable
        Dim frm_rp As frmReportView

        Try
            ' In danh sách phúc khao-------------
            lblTong_so.Focus()
            ' Because Not binds tighter than And, this requires both a non-zero semester and a
            ' non-empty year. Those values come from the last room printed or selected, not from
            ' the combo boxes.
            If Not mHoc_ky = 0 And Not mNam_hoc = "" Then
                dt = clsTCThi.Load_ToChucThiPhucKhao_List_All(mHoc_ky, mNam_hoc)

                frm_rp = New frmReportView
                frm_rp.ShowDialog("DS PHUC KHAO THI TAT CA", dt, "KẾT QUẢ PHÚC KHẢO THI", "THI HỌC KỲ " + mHoc_ky.ToString + " NĂM HỌC " + mNam_hoc, "", "", False)
            Else
                ThongBao("Bạn phải chọn học kỳ đăng ký", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike most handlers, this one has no Try, so an exception partway through leaves earlier
    ''' deletes done and skips the room-count update and the log.
    ''' </summary>
    Private Sub cmdHuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete_sinh_vien.Click
        If mID_thi <= 0 Then Exit Sub
        Dim str_message As String
        Dim strContent As String
        Dim List_sv As DataView
        Dim ID_sv As Integer
        Dim i As Integer
        Dim so_sv_xoa As Integer

        txtMa_sv.Focus()
        ' Moving focus and calling EndEdit commits a checkbox edit still in progress, so the Chon
        ' value the user just clicked is the one read below.
        grdViewDanhSachSinhVien.EndEdit()

        strContent = "Xóa sinh viên tổ chức thi học kỳ " & cmbHoc_ky.Text & " năm học " & _
                        cmbNam_hoc.Text & " môn thi " & mTen_mon & " phòng thi " & mPhong_thi & " gồm sinh viên: "

        List_sv = grdViewDanhSachSinhVien.DataSource

        If Not List_sv Is Nothing Then
            so_sv_xoa = 0
            ID_sv = 0
            For i = 0 To List_sv.Count - 1
                If List_sv(i)("Chon") Then
                    ID_sv = List_sv(i)("ID_sv")
                    ' Deletion is keyed by sitting and student, not by room.
                    clsTCThi.Delete_TochucThiChiTiet_SV(mID_thi, ID_sv)

                    strContent += List_sv(i)("Ma_sv").ToString + "; "

                    so_sv_xoa = so_sv_xoa + 1
                End If
            Next
            If so_sv_xoa > 0 Then
                Dim objPhongThi As New ToChucThiPhong
                ' Cập nhật số sinh viên trên phòng: khi xóa sinh viên khỏi phòng 
                objPhongThi.ID_phong = mID_phong
                objPhongThi.Ten_phong = mPhong_thi
                ' The new room count is derived from the stored room size. Example: 30 students
                ' with 2 deleted gives So_sv = 28. This relies on mSo_sv_phong belonging to the
                ' room currently selected.
                objPhongThi.So_sv = mSo_sv_phong - so_sv_xoa

                clsTCThi.Update_ToChucThiPhong(objPhongThi, mID_phong_thi)

                Dim View_phongthi As DataView = grdViewDanhSachPhongThi.DataSource

                If View_phongthi Is Nothing Then Exit Sub


                If View_phongthi.Count = 0 Then Exit Sub
                Dim i_current As Integer = grdViewDanhSachPhongThi.CurrentCell.RowIndex

                If i_current >= 0 Then
                    ' Writes the new count into the selected room row. AcceptChanges then keeps
                    ' the room table from treating this change as a pending edit.
                    View_phongthi(i_current)("So_sv") = objPhongThi.So_sv
                End If
                View_phongthi.Table.AcceptChanges()
                ' Reloads the student grid for the current room, so the count on the next line
                ' reflects the deletions.
                grdViewDanhSachPhongThi_CellClick(Nothing, Nothing)

                lblSo_sv.Text = grdViewDanhSachSinhVien.DataSource.Count
                SaveLog(mdlEnumNConst.LoaiSuKien.Xoa, strContent)
                ThongBao("Đã xóa " + so_sv_xoa.ToString() + " sinh viên khỏi phòng thi ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

            Else
                ThongBao("Bạn hãy tích chọn sinh viên để xóa khỏi phòng thi ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        End If
    End Sub

    Private Sub cmdGanPhongThucTe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGanPhongThucTe.Click
        Dim frm As New frmToChucThiPhanPhong
        frm.mHoc_ky = cmbHoc_ky.SelectedValue
        frm.mNam_hoc = cmbNam_hoc.Text
        ' Replaces the shared clsTCThi with a new business object for mID_thi; every other handler
        ' uses this instance from now on.
        clsTCThi = New TochucThi_BLL(mID_thi, False, 0)
        frm.ShowDialog(mID_thi, clsTCThi)
        ' The student grid is reloaded whatever the dialog's outcome.
        grdViewDanhSachPhongThi_CellClick(Nothing, Nothing)
    End Sub

End Class

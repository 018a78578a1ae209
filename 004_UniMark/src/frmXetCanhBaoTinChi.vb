''' <summary>
''' Evaluates credit-based students for academic warning and forced dismissal in a chosen semester
''' and school year, records the students picked, and prints or exports the recorded lists. Each tab
''' pairs a candidate grid with a recorded grid. cmdCanh_bao_Click fills the candidate grid from the
''' business layer's evaluation, and cmdSearch_Click fills the recorded grid. The add and delete
''' buttons move checked rows between the two by writing to the store and then reloading.
''' cmbHoc_ky_SelectedIndexChanged is the one place that applies the semester/year row filter and
''' refreshes the count labels, so the reload paths call it afterwards; the stored semester number
''' is always the semester combo's SelectedIndex plus one.
''' </summary>
Public Class frmXetCanhBaoTinChi
    ''' <summary>
    ''' Prepares the four grids, loads the HeKhoaKhoaLop1 selector and the semester/year combos,
    ''' then applies access rights to the evaluation and decision buttons. Loader is set last, so
    ''' CheckedChanged events raised while these controls are being set up do not start a load
    ''' against a selector that has not been filled yet.
    ''' </summary>
    Private Sub frmXetLenLop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetUpDataGridView(grdViewDaThoiHoc)
        SetUpDataGridView(grdViewXetThoiHoc)

        SetUpDataGridView(grdViewXetCanhBao)
        SetUpDataGridView(grdViewDaCanhBao)

        HeKhoaKhoaLop1.Load_HeKhoaKhoa()

        Add_Hocky(cmbHoc_ky)
        Add_Namhoc(cmbNam_hoc)

        SetQuyenTruyCap(Nothing, cmdTong_hop, cmdQD, Nothing)
        ThietLapHienThiBaoCao(cmdPrintCanhBao, cmdPrintThoiHoc)
        ' Only when the global unit setting equals this value is evaluation by year preselected
        ' and the two radio buttons shown; these buttons switch the dismissal candidate grid
        ' between the warning list and the dismissal list. Otherwise their designer state is left
        ' unchanged.
        If gDon_vi_su_dung = "PELVILIO" Then
            optXetTheoNam.Checked = True
            optDSSVThoiHoc.Visible = True
            optDSSVCanhBao.Visible = True
        End If
        Loader = True
    End Sub
    ''' <summary>
    ''' Fills a rectangle the size of the form with a linear gradient from gBgColor1 to gBgColor2 at
    ''' a 90 degree angle. Using disposes the brush on each repaint.
    ''' </summary>
    Private Sub frmXetLenLop_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim bg_rect As New Rectangle(0, 0, Width, Height)
        Using bg_brush As Brush = New _
            System.Drawing.Drawing2D.LinearGradientBrush(bg_rect, gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(bg_brush, 0, 0, Width, Height)
        End Using
    End Sub
    ''' <summary>
    ''' Delete is passed to HandleCombo_Delkey together with the form; Escape closes the form.
    ''' </summary>
    Private Sub frmTongHopHocKy_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    ''' <summary>
    ''' Switching tabs reapplies the semester/year filters and counts to all grids through the
    ''' shared filter handler, without reloading any data.
    ''' </summary>
    Private Sub TabControl_selected_(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl.SelectedIndexChanged
        Me.cmbHoc_ky_SelectedIndexChanged(sender, e)
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Builds an in-memory table of two decision types, code 1 for stopping study and code 2 for
    ''' dismissal, and binds it to the given combo through FillCombo. cmdQD_Click uses it to fill
    ''' the decision form's type list.
    ''' </summary>
    Private Sub FillLoai_QD(ByVal cmb As System.Windows.Forms.ComboBox)
        Dim dtLyDo As DataTable = New DataTable
        Dim dr As DataRow
        dtLyDo.Columns.Add("Loai_QD", GetType(System.Int32))
        dtLyDo.Columns.Add("Ten_loai", GetType(System.String))
        dr = dtLyDo.NewRow()
        dr("Loai_QD") = 1
        dr("Ten_loai") = "Ngừng học"
        dtLyDo.Rows.Add(dr)
        dr = dtLyDo.NewRow()
        dr("Loai_QD") = 2
        dr("Ten_loai") = "Thôi học"
        dtLyDo.Rows.Add(dr)
        FillCombo(cmb, dtLyDo)
    End Sub
    ''' <summary>
    ''' Both radio buttons share this handler, so it also runs for the button being unchecked;
    ''' either way it reads optDSSVCanhBao.Checked and reloads the same grid. It loads recorded
    ''' lists with the same calls cmdSearch_Click uses, not a fresh evaluation, and then the shared
    ''' handler sets the filter and count.
    ''' </summary>
    Private Sub optDSSVCanhBao_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDSSVCanhBao.CheckedChanged, optDSSVThoiHoc.CheckedChanged
        Dim objBll As GarviLin.MarkCore.Business.DiemHocVu

        Try
            ' Loader stays False until the end of Load, so events fired during form setup do
            ' nothing here.
            If Loader Then
                objBll = New GarviLin.MarkCore.Business.DiemHocVu(HeKhoaKhoaLop1.ID_he, gobjUser.UserName)

                If optDSSVCanhBao.Checked Then
                    ' The warning list goes into the dismissal tab's candidate grid, where these
                    ' radio buttons sit.
                    grdViewXetThoiHoc.DataSource = objBll.Load_DanhSachSinhVien_CanhBaoHocTap_TinChi(HeKhoaKhoaLop1.objLop)
                Else
                    grdViewXetThoiHoc.DataSource = objBll.Load_DanhSachSinhVien_BuocThoiHoc_TinChi(HeKhoaKhoaLop1.objLop)
                End If
                cmbHoc_ky_SelectedIndexChanged(sender, e)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Records every checked row of the dismissal candidate grid for the selected semester and
    ''' year. For each checked row, any existing record for that student, semester and year is
    ''' deleted and a new one is inserted. Each row is written separately, so an exception on one
    ''' row stops the loop, rows already written stay written, and only the error message is shown,
    ''' with no log entry and no reload.
    ''' </summary>
    Private Sub btnAddThoiHoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddThoiHoc.Click
        Dim objDanToc As GarviLin.MarkCore.Business.DiemHocVu
        Dim intCount As Integer
        Dim dvDataSource As DataView
        Dim strDSSV As String
        Dim i As Integer
        Dim objData As GarviLin.MarkCore.Entity.TongHopXetThoiHoc

        Try
            ' Both a semester and a school year must be chosen, because they key every record
            ' written below. Without them nothing is read from the grid.
            If cmbHoc_ky.SelectedIndex >= 0 And cmbNam_hoc.Text <> "" Then
                ' The loop covers only rows visible through the current row filter, since a
                ' DataView indexes its filtered rows. A grid that was never filled gives Nothing
                ' here, and the first access goes to the catch.
                dvDataSource = CType(grdViewXetThoiHoc.DataSource, DataView)
                objDanToc = New GarviLin.MarkCore.Business.DiemHocVu
                intCount = 0
                strDSSV = "Thêm thôi học tín chỉ sinh viên học kỳ " & _
                         cmbHoc_ky.SelectedValue.ToString & " năm học " & cmbNam_hoc.Text & _
                         " gồm những sinh viên sau: "

                For i = 0 To dvDataSource.Count - 1
                    If CType(dvDataSource(i).Item("Chon"), Boolean) Then
                        objData = New GarviLin.MarkCore.Entity.TongHopXetThoiHoc
                        objData.ID_sv = CType(dvDataSource(i).Item("ID_sv"), Integer)
                        objData.ID_lop = CType(dvDataSource(i).Item("ID_lop"), Integer)
                        ' The semester number comes from the combo's position: SelectedIndex 0 is
                        ' stored as 1 and SelectedIndex 1 as 2.
                        objData.Hoc_ky = cmbHoc_ky.SelectedIndex + 1
                        objData.Nam_hoc = cmbNam_hoc.Text
                        objData.Ly_do = dvDataSource(i).Item("Ly_do").ToString
                        objData.Du_lieu_xet = dvDataSource(i).Item("Du_lieu_xet").ToString
                        objData.CreateUserName = gobjUser.UserName

                        ' Deleting first makes a repeated add replace the student's record for
                        ' this semester and year instead of adding another one.
                        objDanToc.Delete_TongHopXetThoiHoc(CType(dvDataSource(i).Item("ID_sv"), Integer), cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text)

                        objDanToc.Insert_TongHopXetThoiHoc(objData)
                        intCount += 1
                        ' Each student code is appended with a "; " separator to the text that
                        ' SaveLog receives.
                        strDSSV &= dvDataSource(i).Item("Ma_sv").ToString & "; "
                    End If
                Next

                ' When no row was checked, the user is asked to select students, and nothing is
                ' logged or reloaded.
                If intCount > 0 Then
                    SaveLog(LoaiSuKien.Them, strDSSV)
                    ' Reloads the recorded grid of whichever tab is selected and reapplies the
                    ' filters, so the newly added rows appear.
                    cmdSearch_Click(Nothing, Nothing)
                    Thongbao("Đã thêm buộc thôi học " & intCount.ToString & " sinh viên thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Bạn hãy chọn sinh viên để thêm !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Bạn phải chọn học kỳ, năm học !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the recorded dismissal of each checked row in the recorded grid after a yes/no
    ''' confirmation; answering No does nothing. Each delete is keyed by student plus the semester
    ''' (index + 1) and year from the combos, not by the values stored in the row, so the combos
    ''' must match the records being removed.
    ''' </summary>
    Private Sub btnDelThoiHoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelThoiHoc.Click
        Dim objDanToc As GarviLin.MarkCore.Business.DiemHocVu
        Dim intCount As Integer
        Dim dvDataSource As DataView
        Dim strDSSV As String
        Dim i As Integer

        Try
            If cmbHoc_ky.SelectedIndex >= 0 And cmbNam_hoc.Text <> "" Then
                If Thongbao("Chắc chắn bạn muốn xóa thôi học sinh viên không?", vbCritical + vbYesNo, "Thông báo", ContentAlignment.MiddleCenter) = vbYes Then
                    dvDataSource = CType(grdViewDaThoiHoc.DataSource, DataView)
                    objDanToc = New GarviLin.MarkCore.Business.DiemHocVu
                    intCount = 0
                    strDSSV = "Xóa thôi học tín chỉ sinh viên học kỳ " & _
                             cmbHoc_ky.SelectedValue.ToString & " năm học " & cmbNam_hoc.Text & _
                             " gồm những sinh viên sau: "

                    ' Only filtered rows are visited, so checked rows hidden by the current
                    ' semester/year filter are not deleted.
                    For i = 0 To dvDataSource.Count - 1
                        If CType(dvDataSource(i).Item("Chon"), Boolean) Then
                            objDanToc.Delete_TongHopXetThoiHoc(CType(dvDataSource(i).Item("ID_sv"), Integer), cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text)
                            intCount += 1
                            strDSSV &= dvDataSource(i).Item("Ma_sv").ToString & "; "
                        End If
                    Next

                    If intCount > 0 Then
                        SaveLog(LoaiSuKien.Xoa, strDSSV)
                        cmdSearch_Click(Nothing, Nothing)
                        Thongbao("Đã xóa thôi học " & intCount.ToString & " sinh viên thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Else
                        Thongbao("Bạn hãy chọn sinh viên để xóa !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                End If
            Else
                Thongbao("Bạn phải chọn học kỳ, năm học !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Prints the recorded dismissal list using the report layout named in the first argument.
    ''' Setting Sort on the grid's own view also reorders the grid on screen. The titles use the
    ''' combo texts, the upper-cased Tieu_de of the selector, and a decision line with blanks to be
    ''' filled in by hand. Unlike the other print buttons, an unfilled grid produces a prompt here
    ''' instead of a silent exit.
    ''' </summary>
    Private Sub cmdPrintThoiHocLyDo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintThoiHocLyDo.Click
        Try
            Dim dvBacluong As DataView = CType(grdViewDaThoiHoc.DataSource, DataView)
            If dvBacluong Is Nothing Then Thongbao("Hãy bổ sung sinh viên diện thôi học xuống danh sách !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter) : Exit Sub
            dvBacluong.Sort = "Ten_lop,Ma_sv"

            Dim objText As String = "DANH SÁCH SINH VIÊN DIỆN THÔI HỌC HỌC KỲ " & cmbHoc_ky.Text & " NĂM HỌC " & cmbNam_hoc.Text
            Dim objKhoa As String = HeKhoaKhoaLop1.Tieu_de.ToUpper
            Dim objQuyetDinh As String = "(Kèm theo quyết định số           ngày   /   /         )"
            Dim frmReportview As New frmReportView
            frmReportview.ShowDialog("DanhSachThoiHoc", dvBacluong, objText, objKhoa, objQuyetDinh, "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same data, titles and sort as the print above but the detailed layout. An unfilled
    ''' grid exits without a message.
    ''' </summary>
    Private Sub cmdPrintThoiHocChiTiet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintThoiHocChiTiet.Click
        Try
            Dim dvBacluong As DataView = CType(grdViewDaThoiHoc.DataSource, DataView)
            If dvBacluong Is Nothing Then Exit Sub
            dvBacluong.Sort = "Ten_lop,Ma_sv"

            Dim objText As String = "DANH SÁCH SINH VIÊN DIỆN THÔI HỌC HỌC KỲ " & cmbHoc_ky.Text & " NĂM HỌC " & cmbNam_hoc.Text
            Dim objKhoa As String = HeKhoaKhoaLop1.Tieu_de.ToUpper
            Dim objQuyetDinh As String = "(Kèm theo quyết định số           ngày   /   /         )"
            Dim frmReportview As New frmReportView
            frmReportview.ShowDialog("DanhSachThoiHocChiTiet", dvBacluong, objText, objKhoa, objQuyetDinh, "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Landscape detailed layout, called with empty strings for every title argument; same sort,
    ''' and the same silent exit when the grid is unfilled.
    ''' </summary>
    Private Sub cmdPrintThoiHocChiTietNgang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintThoiHocChiTietNgang.Click
        Try
            Dim dvBacluong As DataView = CType(grdViewDaThoiHoc.DataSource, DataView)
            If dvBacluong Is Nothing Then Exit Sub
            dvBacluong.Sort = "Ten_lop,Ma_sv"

            Dim frmReportview As New frmReportView
            frmReportview.ShowDialog("DanhSachThoiHocChiTietA4Ngang", dvBacluong, "", "", "", "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Summary layout with its own title text; the sort and the empty-grid rule are the same as in
    ''' the detailed print.
    ''' </summary>
    Private Sub cmdPrintThoiHocTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintThoiHocTongHop.Click
        Try
            Dim dvBacluong As DataView = CType(grdViewDaThoiHoc.DataSource, DataView)
            If dvBacluong Is Nothing Then Exit Sub
            dvBacluong.Sort = "Ten_lop,Ma_sv"

            Dim objText As String = "DANH SÁCH TỔNG HỢP DIỆN THÔI HỌC HỌC KỲ " & cmbHoc_ky.Text & " NĂM HỌC " & cmbNam_hoc.Text
            Dim objKhoa As String = HeKhoaKhoaLop1.Tieu_de.ToUpper
            Dim objQuyetDinh As String = "(Kèm theo quyết định số           ngày   /   /         )"
            Dim frmReportview As New frmReportView
            frmReportview.ShowDialog("DanhSachThoiHocTongHop", dvBacluong, objText, objKhoa, objQuyetDinh, "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the Chon flag of every row visible in the warning candidate view to match this radio
    ''' button; rows hidden by the row filter keep their value. A grid with no data source is
    ''' skipped.
    ''' </summary>
    Private Sub optAllAddCanhBao_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAllAddCanhBao.CheckedChanged
        Dim i As Integer
        Dim dv As DataView
        dv = CType(grdViewXetCanhBao.DataSource, DataView)
        If dv IsNot Nothing Then
            For i = 0 To dv.Count - 1
                dv.Item(i).Item("Chon") = optAllAddCanhBao.Checked
            Next
        End If
    End Sub
    ''' <summary>
    ''' Same select-all rule, applied to the recorded warning grid.
    ''' </summary>
    Private Sub optAllDeleteCanhBao_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAllDeleteCanhBao.CheckedChanged
        Dim i As Integer
        Dim dv As DataView
        dv = CType(grdViewDaCanhBao.DataSource, DataView)
        If dv IsNot Nothing Then
            For i = 0 To dv.Count - 1
                dv.Item(i).Item("Chon") = optAllDeleteCanhBao.Checked
            Next
        End If
    End Sub
    ''' <summary>
    ''' Same select-all rule, applied to the dismissal candidate grid.
    ''' </summary>
    Private Sub optAllAddThoiHoc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAllAddThoiHoc.CheckedChanged
        Dim i As Integer
        Dim dv As DataView
        dv = CType(grdViewXetThoiHoc.DataSource, DataView)
        If dv IsNot Nothing Then
            For i = 0 To dv.Count - 1
                dv.Item(i).Item("Chon") = optAllAddThoiHoc.Checked
            Next
        End If
    End Sub
    ''' <summary>
    ''' Same select-all rule, applied to the recorded dismissal grid.
    ''' </summary>
    Private Sub optAllDeleteThoiHoc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAllDeleteThoiHoc.CheckedChanged
        Dim i As Integer
        Dim dv As DataView
        dv = CType(grdViewDaThoiHoc.DataSource, DataView)
        If dv IsNot Nothing Then
            For i = 0 To dv.Count - 1
                dv.Item(i).Item("Chon") = optAllDeleteThoiHoc.Checked
            Next
        End If
    End Sub
    ''' <summary>
    ''' Refreshes the filter and count for all four grids; it also runs after reloads and on tab
    ''' change. It builds one filter expression from the combos. For example, SelectedIndex 1 and
    ''' year text N give "1=1 AND Hoc_ky=2 AND Nam_hoc='N'". The leading 1=1 lets every clause begin
    ''' with AND whether or not an earlier clause was added, and with neither combo set every row
    ''' shows.
    ''' </summary>
    Private Sub cmbHoc_ky_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNam_hoc.SelectedIndexChanged, cmbHoc_ky.SelectedIndexChanged
        Try
            Dim dindex As String = "1=1"
            Dim dvCanhBao As DataView = CType(grdViewXetCanhBao.DataSource, DataView)
            Dim dvDaCanhBao As DataView = CType(grdViewDaCanhBao.DataSource, DataView)

            Dim dvThoiHoc As DataView = CType(grdViewXetThoiHoc.DataSource, DataView)
            Dim dvDaThoiHoc As DataView = CType(grdViewDaThoiHoc.DataSource, DataView)

            If cmbHoc_ky.SelectedIndex >= 0 Then
                dindex &= " AND Hoc_ky=" & (cmbHoc_ky.SelectedIndex + 1).ToString
            End If

            If cmbNam_hoc.Text <> "" Then
                ' The year text goes between single quotes exactly as typed, so a year containing
                ' a quote makes the expression invalid and the error goes to the catch.
                dindex &= " AND Nam_hoc='" & cmbNam_hoc.Text & "'"
            End If
            If dvCanhBao IsNot Nothing Then
                ' The warning views get the filter only when their table has a Hoc_ky column, so a
                ' result without that column is shown unfiltered rather than raising an error.
                If dvCanhBao.Table.Columns.Contains("Hoc_ky") Then dvCanhBao.RowFilter = dindex
                labSoSV_xet_canh_bao.Text = CStr(dvCanhBao.Count)
            End If

            If dvDaCanhBao IsNot Nothing Then
                If dvDaCanhBao.Table.Columns.Contains("Hoc_ky") Then dvDaCanhBao.RowFilter = dindex
                lblSoSV_Da_canh_bao.Text = CStr(dvDaCanhBao.Count)
            End If

            If dvThoiHoc IsNot Nothing Then
                ' The dismissal candidate view is filtered only to rows with a non-empty Ten_lop,
                ' never by semester or year.
                dvThoiHoc.RowFilter = "Ten_lop<>''"
                labSoSV_Xet_thoi_hoc.Text = CStr(dvThoiHoc.Count)
            End If

            If dvDaThoiHoc IsNot Nothing Then
                ' The recorded dismissal view gets the semester/year filter without any column
                ' check, so its table must contain Hoc_ky and Nam_hoc.
                dvDaThoiHoc.RowFilter = dindex
                lblSoSV_Da_thoi_hoc.Text = CStr(dvDaThoiHoc.Count)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads only the recorded grid of the selected tab (index 0 for warnings, any other index
    ''' for dismissals) for the selector's current class selection, then reapplies the filters. The
    ''' add and delete handlers call it with Nothing arguments.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Try
            Dim objBll As New GarviLin.MarkCore.Business.DiemHocVu(HeKhoaKhoaLop1.ID_he, gobjUser.UserName)

            If TabControl.SelectedIndex = 0 Then
                grdViewDaCanhBao.DataSource = objBll.Load_DanhSachSinhVien_CanhBaoHocTap_TinChi(HeKhoaKhoaLop1.objLop)
            Else
                grdViewDaThoiHoc.DataSource = objBll.Load_DanhSachSinhVien_BuocThoiHoc_TinChi(HeKhoaKhoaLop1.objLop)
            End If
            cmbHoc_ky_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Runs the business layer's evaluation for the selected semester and year and puts the result
    ''' into the current tab's candidate grid; nothing is written to the store here. The selector's
    ''' ID_he, ID_khoa and Khoa_hoc must all be positive and both combos must be non-empty,
    ''' otherwise a prompt is shown. The dismissal evaluation also receives optXetTheoKy.Checked.
    ''' The filter handler is not called, so the count label shows the full result.
    ''' </summary>
    Private Sub cmdCanh_bao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTong_hop.Click
        Try
            If HeKhoaKhoaLop1.ID_he > 0 And HeKhoaKhoaLop1.ID_khoa > 0 And HeKhoaKhoaLop1.Khoa_hoc > 0 Then
                If cmbNam_hoc.Text.Trim <> "" And cmbHoc_ky.Text.Trim <> "" Then
                    Dim objBll As New GarviLin.MarkCore.Business.DiemHocVu(HeKhoaKhoaLop1.ID_he, gobjUser.UserName)
                    Me.Cursor = Cursors.WaitCursor
                    If TabControl.SelectedIndex = 0 Then
                        grdViewXetCanhBao.DataSource = objBll.XetCanhBaoHocTapTinChi(cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop)
                        ' DataSource is typed Object, so Count is resolved at run time and works
                        ' only when the returned object exposes a Count member.
                        labSoSV_xet_canh_bao.Text = grdViewXetCanhBao.DataSource.Count
                        If grdViewXetCanhBao.DataSource.Count = 0 Then
                            Thongbao("Đã xét cảnh báo xong, không có sinh viên nào bị cảnh báo học tập !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        End If
                    Else
                        grdViewXetThoiHoc.DataSource = objBll.XetBuocThoiHocTinChi(cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop, optXetTheoKy.Checked)
                        labSoSV_Xet_thoi_hoc.Text = grdViewXetThoiHoc.DataSource.Count
                        If grdViewXetThoiHoc.DataSource.Count = 0 Then
                            Thongbao("Đã xét thôi học xong, không có sinh viên nào bị buộc thôi học !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        End If
                    End If
                    Me.Cursor = Cursors.Default
                Else
                    Thongbao("Bạn phải chọn học kỳ và năm học trước khi tổng hợp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter) : Exit Sub
                End If
            Else
                Thongbao("Bạn phải chọn hệ đào tạo, khoa và khóa học !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter) : Exit Sub
            End If
        Catch ex As Exception
            ' The cursor is also restored here, because an exception skips the reset inside the
            ' try block.
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    ''' <summary>
    ''' Records checked warning candidates using the same delete-then-insert pattern as the
    ''' dismissal add, and also copies the TBCTL, TBCTK, TBC_ky_xet, Tong_so_tin_chi_no and
    ''' Nam_dao_tao values into the record. Each of these cells is converted through its text, so an
    ''' empty or non-numeric cell raises a conversion error that stops the loop at that row and
    ''' leaves earlier rows written.
    ''' </summary>
    Private Sub btnAdd_cb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddCanhBao.Click
        Dim objDanToc As GarviLin.MarkCore.Business.DiemHocVu
        Dim intCount As Integer
        Dim dvDataSource As DataView
        Dim strDSSV As String
        Dim i As Integer
        Dim objData As GarviLin.MarkCore.Entity.TongHopXetThoiHocCanhBao

        Try
            If cmbHoc_ky.SelectedIndex >= 0 And cmbNam_hoc.Text <> "" Then
                dvDataSource = CType(grdViewXetCanhBao.DataSource, DataView)
                objDanToc = New GarviLin.MarkCore.Business.DiemHocVu
                intCount = 0
                strDSSV = "Thêm cảnh báo sinh viên học kỳ " & _
                          cmbHoc_ky.SelectedValue.ToString & " năm học " & cmbNam_hoc.Text & _
                         " gồm những sinh viên sau: "

                For i = 0 To dvDataSource.Count - 1
                    If CType(dvDataSource(i).Item("Chon"), Boolean) Then
                        objData = New GarviLin.MarkCore.Entity.TongHopXetThoiHocCanhBao
                        objData.ID_sv = CType(dvDataSource(i).Item("ID_sv"), Integer)
                        objData.ID_lop = CType(dvDataSource(i).Item("ID_lop"), Integer)
                        objData.Hoc_ky = cmbHoc_ky.SelectedIndex + 1
                        objData.Nam_hoc = cmbNam_hoc.Text
                        objData.TBCTL = CType(dvDataSource(i).Item("TBCTL").ToString, Double)
                        objData.TBCTK = CType(dvDataSource(i).Item("TBCTK").ToString, Double)
                        objData.TBC_ky_xet = CType(dvDataSource(i).Item("TBC_ky_xet").ToString, Double)
                        objData.Tong_so_tin_chi_no = CType(dvDataSource(i).Item("Tong_so_tin_chi_no").ToString, Integer)
                        objData.Nam_dao_tao = CType(dvDataSource(i).Item("Nam_dao_tao").ToString, Integer)
                        objData.Ly_do = dvDataSource(i).Item("Ly_do").ToString
                        objData.Du_lieu_xet = dvDataSource(i).Item("Du_lieu_xet").ToString
                        objData.CreateUserName = gobjUser.UserName

                        ' Removes any existing warning record for this student, semester and year
                        ' before the insert, so a repeated add replaces the record.
                        objDanToc.Delete_TongHopXetThoiHocCanhBao(CType(dvDataSource(i).Item("ID_sv"), Integer), cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text)

                        objDanToc.Insert_TongHopXetThoiHocCanhBao(objData)
                        intCount += 1
                        strDSSV &= dvDataSource(i).Item("Ma_sv").ToString & "; "
                    End If
                Next

                If intCount > 0 Then
                    SaveLog(LoaiSuKien.Them, strDSSV)
                    cmdSearch_Click(Nothing, Nothing)
                    Thongbao("Đã thêm cảnh báo " & intCount.ToString & " sinh viên thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Bạn hãy chọn sinh viên để thêm !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Bạn phải chọn học kỳ, năm học !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Works like the dismissal delete, but on the recorded warning grid: confirmation first, each
    ''' delete keyed by student plus the semester and year from the combos, only visible checked
    ''' rows, then a log entry and a reload.
    ''' </summary>
    Private Sub btnDel_cb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelCanhBao.Click
        Dim objDanToc As GarviLin.MarkCore.Business.DiemHocVu
        Dim intCount As Integer
        Dim dvDataSource As DataView
        Dim strDSSV As String
        Dim i As Integer

        Try
            If cmbHoc_ky.SelectedIndex >= 0 And cmbNam_hoc.Text <> "" Then
                If Thongbao("Chắc chắn bạn muốn xóa cảnh báo sinh viên không?", vbCritical + vbYesNo, "Thông báo", ContentAlignment.MiddleCenter) = vbYes Then
                    dvDataSource = CType(grdViewDaCanhBao.DataSource, DataView)
                    objDanToc = New GarviLin.MarkCore.Business.DiemHocVu
                    intCount = 0
                    strDSSV = "Xóa cảnh báo sinh viên học kỳ " & _
                            cmbHoc_ky.SelectedValue.ToString & " năm học " & cmbNam_hoc.Text & _
                            " gồm những sinh viên sau: "

                    For i = 0 To dvDataSource.Count - 1
                        If CType(dvDataSource(i).Item("Chon"), Boolean) Then
                            objDanToc.Delete_TongHopXetThoiHocCanhBao(CType(dvDataSource(i).Item("ID_sv"), Integer), cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text)
                            intCount += 1
                            strDSSV &= dvDataSource(i).Item("Ma_sv").ToString & "; "
                        End If
                    Next

                    If intCount > 0 Then
                        SaveLog(LoaiSuKien.Xoa, strDSSV)
                        cmdSearch_Click(Nothing, Nothing)
                        Thongbao("Đã xóa cảnh báo " & intCount.ToString & " sinh viên thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Else
                        Thongbao("Bạn hãy chọn sinh viên để xóa !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                End If
            Else
                Thongbao("Bạn phải chọn học kỳ, năm học !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Prints the recorded warning list in the detailed portrait layout. Sorting by class name and
    ''' then student code also reorders the grid on screen, and an unfilled grid exits without a
    ''' message.
    ''' </summary>
    Private Sub cmdPrintCanhBaoChiTietDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintCanhBaoChiTietDoc.Click
        Try
            Dim dvDaCanhBao As DataView = CType(grdViewDaCanhBao.DataSource, DataView)
            If dvDaCanhBao Is Nothing Then Exit Sub
            dvDaCanhBao.Sort = "Ten_lop, Ma_sv"

            Dim objText As String = "DANH SÁCH SINH VIÊN DIỆN CẢNH BÁO HỌC TẬP HỌC KỲ " & cmbHoc_ky.Text & " NĂM HỌC " & cmbNam_hoc.Text
            Dim objKhoa As String = HeKhoaKhoaLop1.Tieu_de.ToUpper
            Dim objQuyetDinh As String = "(Kèm theo quyết định số           ngày   /   /         )"
            Dim frmReportview As New frmReportView
            frmReportview.ShowDialog("DanhSachThoiHocCanhBaoChiTiet", dvDaCanhBao, objText, objKhoa, objQuyetDinh, "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Landscape version of the detailed warning print, with the same titles, sort and empty-grid
    ''' rule.
    ''' </summary>
    Private Sub cmdPrintCanhBaoChiTietNgang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintCanhBaoChiTietNgang.Click
        Try
            Dim dvDaCanhBao As DataView = CType(grdViewDaCanhBao.DataSource, DataView)
            If dvDaCanhBao Is Nothing Then Exit Sub
            dvDaCanhBao.Sort = "Ten_lop, Ma_sv"

            Dim objText As String = "DANH SÁCH SINH VIÊN DIỆN CẢNH BÁO HỌC TẬP HỌC KỲ " & cmbHoc_ky.Text & " NĂM HỌC " & cmbNam_hoc.Text
            Dim objKhoa As String = HeKhoaKhoaLop1.Tieu_de.ToUpper
            Dim objQuyetDinh As String = "(Kèm theo quyết định số           ngày   /   /         )"
            Dim frmReportview As New frmReportView
            frmReportview.ShowDialog("DanhSachThoiHocCanhBaoChiTietA4Ngang", dvDaCanhBao, objText, objKhoa, objQuyetDinh, "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Summary warning print with its own title text; the sort and the empty-grid rule are the same
    ''' as the other warning prints.
    ''' </summary>
    Private Sub cmdPrintCanhBaoTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintCanhBaoTongHop.Click
        Try
            Dim dvDaCanhBao As DataView = CType(grdViewDaCanhBao.DataSource, DataView)
            If dvDaCanhBao Is Nothing Then Exit Sub
            dvDaCanhBao.Sort = "Ten_lop, Ma_sv"

            Dim objText As String = "DANH SÁCH TỔNG HỢP DIỆN CẢNH BÁO HỌC TẬP HỌC KỲ " & cmbHoc_ky.Text & " NĂM HỌC " & cmbNam_hoc.Text
            Dim objKhoa As String = HeKhoaKhoaLop1.Tieu_de.ToUpper
            Dim objQuyetDinh As String = "(Kèm theo quyết định số           ngày   /   /         )"
            Dim frmReportview As New frmReportView
            frmReportview.ShowDialog("DanhSachThoiHocCanhBaoTongHop", dvDaCanhBao, objText, objKhoa, objQuyetDinh, "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the decision form for recorded dismissals, based on the selected tab's Tag. Tag 1 only
    ''' shows a prompt, Tag 2 passes the selection on, and any other Tag does nothing. Tag is an
    ''' Object, so it is compared with the integer cases at run time.
    ''' </summary>
    Private Sub cmdQD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQD.Click
        Try
            cmbHoc_ky.Focus()
            Dim frm As New frmQuyetDinhThoiHoc
            Dim objBll As New GarviLin.BLL.Business.DanhSachXetLenLop_BLL

            Select Case TabControl.SelectedTab.Tag
                Case 1
                    Thongbao("Bạn nhập quyết định từ danh sách thôi học!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub

                Case 2
                    If grdViewDaThoiHoc.DataSource IsNot Nothing Then
                        Dim dvDataSource As DataView = CType(grdViewDaThoiHoc.DataSource, DataView)
                        If dvDataSource.Count > 0 Then
                            ' Danh_sach_sinh_vien_chon receives the whole underlying table rather
                            ' than the filtered view, while the Count test above uses the filtered
                            ' count. The default view of the table it returns is what the decision
                            ' form receives.
                            dvDataSource = objBll.Danh_sach_sinh_vien_chon(dvDataSource.Table).DefaultView
                            ' Before the form is shown modally, it gets the two decision types,
                            ' the user's class list, and a hidden add button.
                            FillLoai_QD(frm.cmbLoai_qd)
                            frm.mID_lops = gobjUser.dsID_lop
                            frm.cmdAdd.Visible = False
                            frm.ShowDialog(dvDataSource)
                        End If
                    Else
                        Thongbao("Chưa có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
            End Select

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Exports the recorded warning grid through the library exporter, passing 1, 1 and the font
    ''' settings. The cursor reset comes after the try, so it runs on both success and error.
    ''' </summary>
    Private Sub cmdExcelCanhBao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcelCanhBao.Click
        Me.Cursor = Cursors.WaitCursor

        Try
            Dim Export As New GarviLin.UniLibrary.ExportToExcel
            If grdViewDaCanhBao.DataSource IsNot Nothing Then
                Export.ExportFromDataGridViewToExcel(grdViewDaCanhBao, Nothing, 1, 1, "Times New Roman", 12)
            Else
                Thongbao("Chưa có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Same export for the recorded dismissal grid, with the same cursor handling.
    ''' </summary>
    Private Sub cmdExcelThoiHoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcelThoiHoc.Click
        Me.Cursor = Cursors.WaitCursor

        Try
            Dim Export As New GarviLin.UniLibrary.ExportToExcel
            If grdViewDaThoiHoc.DataSource IsNot Nothing Then
                Export.ExportFromDataGridViewToExcel(grdViewDaThoiHoc, Nothing, 1, 1, "Times New Roman", 12)
            Else
                Thongbao("Chưa có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

        Me.Cursor = Cursors.Default
    End Sub

#Region "Variables"
    ''' <summary>
    ''' False until the end of Load. optDSSVCanhBao_CheckedChanged checks it so that events raised
    ''' while the form is being set up are ignored.
    ''' </summary>
    Private Loader As Boolean = False
#End Region

End Class

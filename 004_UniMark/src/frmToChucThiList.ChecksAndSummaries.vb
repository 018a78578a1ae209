' Event handlers for the exam-organisation list form. They print per-room candidate lists and
' summary reports, check the loaded rooms for student and room timetable clashes, open invigilator
' assignment, reload the room list, export grids to Excel and write fee-debt or eligibility notes
' through the exam BLL. Most handlers work from the DataView bound to grdViewDanhSachPhongThi, so
' cmdSearch has to fill it first. Form-level fields (mID_thi, mID_phong_thi, mTen_mon, mHoc_ky,
' mNam_hoc, mID_mon) are shared state: some handlers write them and later handlers read them.
' Every report goes through frmReportView.ShowDialog with a report name, a view, title strings and
' chkInLuon.Checked.
Imports GarviLin.BLL.Business
Imports GarviLin.UniLibrary
Imports GarviLin.Client.FromUtility
Imports GarviLin.BLL
Imports GarviLin.Client.RowIndicator

Partial Public Class frmToChucThiList
    Inherits System.Windows.Forms.Form

#Region "Check validate"
    Private Sub cmdDanhSachThiLan2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDanhSachThiLan2.Click
        ' The wait cursor is reset after the Try block, so it is restored even when an exception
        ' is caught and shown.
        Me.Cursor = Cursors.WaitCursor
        ' Focus ra khoi datagridview de update lai du lieu
        lblTong_so.Focus()
        Try
            ' An unbound grid gets its own message here, telling the user to filter the room list
            ' first instead of failing on the cast.
            If grdViewDanhSachPhongThi.DataSource IsNot Nothing Then
                Dim objDataView As DataView = CType(grdViewDanhSachPhongThi.DataSource, DataView)
                Dim strTieuDe As String = "DANH SÁCH SINH VIÊN DỰ THI KẾT THÚC HỌC PHẦN"
                Dim intPrintCount As Integer = 0
                Dim dtChitiet As DataView
                ' The loop walks the view in its current sort and filter order and handles only
                ' rows whose Chon box is ticked. Each ticked room opens its own modal report
                ' dialog, one after another. The shared m* fields are overwritten on every ticked
                ' row, so after the loop they hold the last ticked room.
                For i As Integer = 0 To objDataView.Count - 1
                    If objDataView.Item(i).Item("Chon") = True Then
                        mID_thi = objDataView.Item(i).Item("ID_thi")
                        mID_phong_thi = CInt(objDataView.Item(i).Item("ID_phong_thi"))
                        mTen_mon = objDataView.Item(i).Item("Ten_mon").ToString
                        mHoc_ky = objDataView.Item(i).Item("Hoc_ky").ToString
                        mNam_hoc = objDataView.Item(i).Item("Nam_hoc").ToString
                        ' The candidate list is loaded per exam and room and is passed to
                        ' SapXepDanhSachSinhVien before it is shown, so the report gets that
                        ' ordering.
                        dtChitiet = clsTCThi.Load_DanhsachSinhVien_PhongThi(mID_thi, mID_phong_thi).DefaultView
                        ''Sapxep theo ten phong thi 4/8/2016
                        SapXepDanhSachSinhVien(dtChitiet)
                        Dim strTieude2 As String = mTen_mon
                        Dim strTieude3 As String = "Học kỳ: " & mHoc_ky & " Năm học " & mNam_hoc
                        Dim dlgNew As New frmReportView
                        dlgNew.ShowDialog("DanhSachPhongThiLan2", dtChitiet,
                                            strTieuDe, strTieude2, strTieude3, "", chkInLuon.Checked)
                        ' This counts dialogs opened, not pages actually printed. With three
                        ' ticked rooms the message below reports 3.
                        intPrintCount += 1
                    End If
                Next
                If intPrintCount > 0 Then
                    Thongbao("Đã in " + intPrintCount.ToString + " phòng thi thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Bạn phải tích chọn phòng để in danh sách sinh viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Không có danh sách phòng thi để in, hãy lọc danh sách phòng thi trước !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' This summary covers every row in the grid view, not only the ticked ones. The term and year
    ''' in the title come from mHoc_ky/mNam_hoc as last set by another handler, not from the combo
    ''' boxes.
    ''' </summary>
    Private Sub cmdTongHopTheoMon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTongHopTheoMon.Click
        Try
            Dim objDataView As DataView = CType(grdViewDanhSachPhongThi.DataSource, DataView)
            Dim dlgNew As New frmReportView
            Dim strTieuDe As String = "BẢNG TỔNG HỢP HỌC PHẦN TỔ CHỨC THI"
            Dim strTieudeChitiet As String = "Học kỳ: " & mHoc_ky & " Năm học " & mNam_hoc
            Dim strTieudephai As String = ""
            dlgNew.ShowDialog("ToChucThiTongHopTheoMonThi", objDataView, strTieuDe, strTieudeChitiet, strTieudephai, "", chkInLuon.Checked)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdTongHopTheoPhongThi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTongHopTheoPhongThi.Click
        Try
            Dim objDataView As DataView = CType(grdViewDanhSachPhongThi.DataSource, DataView)
            Dim dlgNew As New frmReportView
            Dim strTieuDe As String = "BẢNG TỔNG HỢP PHÒNG TỔ CHỨC THI"
            Dim strTieudeChitiet As String = "Học kỳ: " & mHoc_ky & " Năm học " & mNam_hoc
            Dim strTieudephai As String = ""
            ' Setting Sort on the bound view also reorders the grid on screen, and the order stays
            ' after the report closes.
            objDataView.Sort = "Ten_mon, Ten_phong"
            dlgNew.ShowDialog("ToChucThiTongHopTheopPhongThi", objDataView, strTieuDe, strTieudeChitiet, strTieudephai, "", chkInLuon.Checked)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdTongHopTheoGiamThi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTongHopTheoGiamThi.Click
        Try
            ' The term number comes from the combo position: index 0 gives term 1. These
            ' assignments also change the shared fields, so later summary titles use these values.
            mHoc_ky = cmbHoc_ky.SelectedIndex + 1
            mNam_hoc = cmbNam_hoc.Text
            Dim clsTochuct As New TochucThi_BLL
            ' The data comes straight from the BLL by term and year and does not depend on what
            ' the grid shows.
            Dim objDataView As DataView = clsTochuct.Load_DanhsachTochucThi_GiamThi(mHoc_ky, mNam_hoc).DefaultView
            Dim dlgNew As New frmReportView
            Dim strTieuDe As String = "BẢNG TỔNG HỢP GIÁM THỊ COI THI"
            Dim strTieudeChitiet As String = "Học kỳ: " & mHoc_ky & " Năm học " & mNam_hoc
            Dim strTieudephai As String = ""
            dlgNew.ShowDialog("ToChucThiTongHopTheopGiamThi", objDataView, strTieuDe,
                                strTieudeChitiet, strTieudephai, "", chkInLuon.Checked)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Student clash check. For each room row, every student in that room is checked with one BLL
    ''' query, so the number of queries is rooms × students. A row counts as a clash when the query
    ''' returns any rows.
    ''' </summary>
    Private Sub cmdCheckLichSinhVien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCheckLichSinhVien.Click
        Dim objDataView As DataView = CType(grdViewDanhSachPhongThi.DataSource, DataView)
        ' With no list loaded the handler returns silently, before the wait cursor is set.
        If objDataView Is Nothing Then Exit Sub
        Dim dtResult As DataTable = New DataTable
        Me.Cursor = Cursors.WaitCursor
        For i As Integer = 0 To objDataView.Count - 1
            Dim objDataView2 As DataView = Load_danh_sach_sinh_vien_phong_thi(objDataView.Item(i).Item("ID_thi"), CInt(objDataView.Item(i).Item("ID_phong_thi")), objDataView.Item(i).Item("ID_mon")).DefaultView
            For j As Integer = 0 To objDataView2.Count - 1
                ' Neu ton tai ca het tet thi tra ve ket qua so het tiet hop le
                Dim dtTimestrung As DataTable = clsTCThi.CheckExist_TheoSinhVien_svTochucThi(objDataView.Item(i).Item("ID_thi"),
                                                                                             objDataView.Item(i).Item("Ca_thi"),
                                                                                             objDataView.Item(i).Item("Tu_tiet"),
                                                                                             objDataView.Item(i).Item("Den_tiet"),
                                                                                             objDataView.Item(i).Item("Ngay_thi"),
                                                                                             objDataView2.Item(j)("ID_SV"))
                ' Only the first returned row is copied into the result, even when the query
                ' returns several. The four descriptive columns are added if missing and filled
                ' from the grid room being checked.
                If dtTimestrung.Rows.Count > 0 Then
                    If Not dtTimestrung.Columns.Contains("Ten_mon_trung") Then
                        dtTimestrung.Columns.Add("Ten_mon_trung")
                    End If
                    If Not dtTimestrung.Columns.Contains("Ten_he") Then
                        dtTimestrung.Columns.Add("Ten_he")
                    End If
                    If Not dtTimestrung.Columns.Contains("Ten_khoa") Then
                        dtTimestrung.Columns.Add("Ten_khoa")
                    End If
                    If Not dtTimestrung.Columns.Contains("Khoa_hoc") Then
                        dtTimestrung.Columns.Add("Khoa_hoc")
                    End If
                    dtTimestrung.Rows(0).Item("Ten_mon_trung") = objDataView.Item(i).Item("Ten_mon")
                    dtTimestrung.Rows(0).Item("Ten_he") = objDataView.Item(i).Item("Ten_he")
                    dtTimestrung.Rows(0).Item("Ten_khoa") = objDataView.Item(i).Item("Ten_khoa")
                    dtTimestrung.Rows(0).Item("Khoa_hoc") = objDataView.Item(i).Item("Khoa_hoc")
                    ' Kiem tra datatable da ton tai bang hay chua 
                    If dtResult.Rows.Count = 0 Then
                        ' Clone copies only the schema, and only while dtResult is still empty, so
                        ' dtResult takes its columns, including the four added above, from the
                        ' first clash table.
                        dtResult = dtTimestrung.Clone
                    End If
                    Dim drNewRow As DataRow = dtResult.NewRow
                    ' ItemArray copies values by position, so each later clash table must have the
                    ' same column order as the first one.
                    drNewRow.ItemArray = dtTimestrung.Rows(0).ItemArray
                    dtResult.Rows.Add(drNewRow)
                End If
            Next
        Next
        Me.Cursor = Cursors.Default
        ' HIỂN THỊ VÀ XEM KẾT QUẢ
        If dtResult.Rows.Count > 0 Then
            Dim dlgTrungSinhVien As New frmToChucThiListTrungSinhVien
            ' The results reach the dialog through its dtSVTrung field, which is set before
            ' ShowDialog.
            dlgTrungSinhVien.dtSVTrung = dtResult
            dlgTrungSinhVien.ShowDialog()
        Else
            Thongbao("Không có sinh viên trùng lịch thi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

    ''' <summary>
    ''' Room clash check. Each grid row's exam, shift, period range, date and physical room
    ''' (ID_phong) go to the BLL, and any returned rows are gathered into dtPhongTrung for display.
    ''' </summary>
    Private Sub cmdCheckLichPhong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCheckLichPhong.Click
        Dim objDataView As DataView = CType(grdViewDanhSachPhongThi.DataSource, DataView)
        If objDataView Is Nothing Then Exit Sub
        Dim i, k As Integer
        Dim ds_phong_trung, nam_hoc As String
        Dim dt, dtPhongTrung As DataTable
        Dim hoc_ky, lan_thi, intDot_thi, id_thi, id_phong_thi, id_mon, id_khoa As Integer
        Dim Ten_khoa, Ten_mon, Ten_phong As String
        ds_phong_trung = ""
        ' Cloning the grid's table gives the result the same columns as the room grid, which is
        ' why each clash row is mapped field by field below.
        dtPhongTrung = objDataView.Table.Clone
        If objDataView.Count > 0 Then
            Me.Cursor = Cursors.WaitCursor
            For i = 0 To objDataView.Count - 1
                hoc_ky = cmbHoc_ky.SelectedIndex + 1
                nam_hoc = cmbNam_hoc.Text
                id_mon = objDataView.Item(i)("ID_mon")
                lan_thi = objDataView.Item(i)("Lan_thi")
                intDot_thi = objDataView.Item(i)("Dot_thi")
                id_thi = objDataView.Item(i)("ID_thi")
                id_phong_thi = objDataView.Item(i)("ID_phong_thi")
                id_khoa = objDataView.Item(i)("ID_khoa")
                Ten_khoa = objDataView.Item(i)("Ten_khoa").ToString
                Ten_mon = objDataView.Item(i)("Ten_mon").ToString
                Ten_phong = objDataView.Item(i)("Ten_phong").ToString
                dt = clsTCThi.CheckExist_TheoPhongThi_svTochucThi(objDataView.Item(i)("ID_thi"),
                                                                   objDataView.Item(i)("Ca_thi"),
                                                                   objDataView.Item(i)("Tu_tiet"),
                                                                   objDataView.Item(i)("Den_tiet"),
                                                                   objDataView.Item(i)("Ngay_thi"),
                                                                   objDataView.Item(i)("ID_phong"))
                If dt.Rows.Count > 0 Then
                    ' This builds a comma-separated text of clashes, "room Môn: subject date",
                    ' from the first returned row only.
                    If ds_phong_trung.Trim = "" Then
                        ds_phong_trung = dt.Rows(0).Item("So_phong").ToString + " Môn: " + dt.Rows(0).Item("Ten_mon").ToString + " " & dt.Rows(0).Item("Ngay_thi")
                    Else
                        ds_phong_trung += ", " + dt.Rows(0).Item("So_phong").ToString + " Môn: " + dt.Rows(0).Item("Ten_mon").ToString + " " & dt.Rows(0).Item("Ngay_thi")
                    End If
                    ' Returned rows are de-duplicated by ID_phong_thi with a linear scan of the
                    ' rows already collected. If two grid rows both return room-exam 7, it is
                    ' added only once.
                    For k = 0 To dt.Rows.Count - 1
                        Dim chk_Exist As Boolean = False
                        For m As Integer = 0 To dtPhongTrung.Rows.Count - 1
                            If dtPhongTrung.Rows(m).Item("ID_phong_thi") = dt.Rows(k).Item("ID_phong_thi") Then
                                chk_Exist = True
                            End If
                        Next
                        If Not chk_Exist Then
                            ' New rows start unticked (Chon False). Ten_phong is taken from
                            ' So_phong, and ID_phong is set to 0 rather than copied.
                            Dim dr As DataRow = dtPhongTrung.NewRow
                            dr("Chon") = False
                            dr("ID_thi") = dt.Rows(k).Item("ID_thi")
                            dr("ID_he") = dt.Rows(k).Item("ID_he")
                            dr("Ten_he") = dt.Rows(k).Item("Ten_he")
                            dr("ID_khoa") = dt.Rows(k).Item("ID_khoa")
                            dr("Ten_khoa") = dt.Rows(k).Item("Ten_khoa")
                            dr("ID_mon") = dt.Rows(k).Item("ID_mon")
                            dr("Ky_hieu") = dt.Rows(k).Item("Ky_hieu")
                            dr("Ten_mon") = dt.Rows(k).Item("Ten_mon")
                            dr("Lan_thi") = dt.Rows(k).Item("Lan_thi")
                            dr("Dot_thi") = dt.Rows(k).Item("Dot_thi")
                            dr("Ngay_thi") = dt.Rows(k).Item("Ngay_thi")
                            dr("ID_phong_thi") = dt.Rows(k).Item("ID_phong_thi")
                            dr("ID_phong") = 0
                            dr("Ten_phong") = dt.Rows(k).Item("So_phong")
                            dr("Ca_thi") = dt.Rows(k).Item("Ca_thi")
                            dr("Ten_ca") = dt.Rows(k).Item("Ten_ca")
                            dr("Tu_tiet") = dt.Rows(k).Item("Tu_tiet")
                            dr("Den_tiet") = dt.Rows(k).Item("Den_tiet")
                            dr("Gio_thi") = dt.Rows(k).Item("Gio_thi")
                            dr("Khoa_hoc") = dt.Rows(k).Item("Khoa_hoc")
                            dr("ID_chuyen_nganh") = dt.Rows(k).Item("ID_chuyen_nganh")
                            dr("Hoc_ky") = dt.Rows(k).Item("Hoc_ky")
                            dr("Nam_hoc") = dt.Rows(k).Item("Nam_hoc")
                            dr("Ten_giam_thi1") = dt.Rows(k).Item("Ten_giam_thi1")
                            dr("Ten_giam_thi2") = dt.Rows(k).Item("Ten_giam_thi2")
                            dr("Ten_giam_thi3") = dt.Rows(k).Item("Ten_giam_thi3")
                            dtPhongTrung.Rows.Add(dr)
                            ' AcceptChanges marks each added row as Unchanged, so the table handed
                            ' to the dialog has no pending row states.
                            dtPhongTrung.AcceptChanges()
                        End If
                    Next
                End If
            Next
            Me.Cursor = Cursors.Default
        End If
        ' HIỂN THỊ VÀ XEM KẾT QUẢ
        If dtPhongTrung.Rows.Count > 0 Then
            Dim dlg As New frmToChucThiListTrungPhong
            dlg.dtPhongTrung = dtPhongTrung
            dlg.ShowDialog()
        Else
            Thongbao("Không có phòng học trùng lịch thi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

#End Region

#Region "Lap danh sach giam thi"
    Private Sub cmdPhanGiamThi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPhanGiamThi.Click
        ' Hiện lên form chọn ngày thi , chọn ca thi để phan giam thi , cho mỗi phòng thi..
        Dim dlgAdd As New frmToChucThiPhanGiamThi
        ' The term here is the combo's SelectedValue, while several other handlers use
        ' SelectedIndex + 1.
        dlgAdd.mHoc_ky = cmbHoc_ky.SelectedValue
        dlgAdd.mNam_hoc = cmbNam_hoc.Text
        ' clsTCThi is replaced with a new BLL instance built for the current mID_thi. That same
        ' instance is given to the dialog and is used afterwards by the other handlers in this
        ' form.
        clsTCThi = New TochucThi_BLL(mID_thi, False, 0)
        dlgAdd.ShowDialog(mID_thi, clsTCThi)
        ' The grid's cell-click handler is called with Nothing arguments after the dialog closes,
        ' so the dependent display is reloaded with any assignments just made.
        grdViewDanhSachPhongThi_CellClick(Nothing, Nothing)
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        ' Nothing runs until the Loader flag is set. An education system (ID_he > 0) is required,
        ' and a term of 0 or an empty year does nothing without a message.
        If Loader Then
            If HeKhoaKhoaLop1.ID_he > 0 Then
                Dim nID_hoc_ky As Integer = CInt(cmbHoc_ky.SelectedValue)
                Dim sNam_hoc As String = cmbNam_hoc.Text
                If nID_hoc_ky > 0 And sNam_hoc <> "" Then
                    Dim clsTochuct As New TochucThi_BLL
                    Dim dtData As DataTable = clsTochuct.Load_DanhsachTochucThi(nID_hoc_ky, sNam_hoc, gobjUser.ID_Bomon, gobjUser.ID_khoa)
                    ' Sort is set on DefaultView before binding, so the grid opens ordered by
                    ' subject and then room. LocToChucThi then runs on the freshly bound list.
                    dtData.DefaultView.Sort = "Ten_mon, Ten_phong"
                    grdViewDanhSachPhongThi.DataSource = dtData.DefaultView
                    LocToChucThi()
                End If
            Else
                Thongbao("Bạn phải chọn hệ đào tạo !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        End If
    End Sub
#End Region

    Private Sub cmdExcelPhong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcelPhong.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim clsExport As New ExportToExcel
            Dim strSubTitle As String = ""
            ' The export takes the room grid as currently bound. Export errors are shown as a
            ' message, and the cursor is reset after the Try either way.
            clsExport.ExportFromDataGridViewToExcel(grdViewDanhSachPhongThi, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdExcelDS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcelDS.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim clsExport As New ExportToExcel
            Dim strSubTitle As String = ""
            ' Same export path as the room grid, applied to the student grid.
            clsExport.ExportFromDataGridViewToExcel(grdViewDanhSachSinhVien, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdNo_HP_tin_chi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNo_HP_tin_chi.Click
        Try
            cmbHoc_ky.Focus()
            ' An exam round must be selected because its text is written into each update below.
            If cmbDot_thi.SelectedIndex < 0 Then
                Thongbao("Bạn phải chọn đợt thi!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim clsTochuct As New TochucThi_BLL
            Dim dtDanhSach As New DataTable
            ' The fee summary is requested for the term (combo index + 1), the year, the class
            ' list from HeKhoaKhoaLop1 and the shared mID_mon.
            dtDanhSach = clsTochuct.TongHop_NoHocPhi_MonTinChi(cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, 0, HeKhoaKhoaLop1.ID_lop_list, mID_mon)
            For i As Integer = 0 To dtDanhSach.Rows.Count - 1
                ' For each student, a positive Thieu_thua writes the owing note, and zero or a
                ' negative value writes the debt-cleared note. A student with Thieu_thua 200 is
                ' marked as owing; a student with 0 is cleared.
                If dtDanhSach.Rows(i).Item("Thieu_thua") > 0 Then
                    clsTochuct.Update_TochucThiChiTiet_GhiChuThi_NoHocPhiTinChi(cmbHoc_ky.Text, cmbNam_hoc.Text, cmbLan_thi.Text, cmbDot_thi.Text, dtDanhSach.Rows(i).Item("ID_sv"))
                Else
                    clsTochuct.Update_TochucThiChiTiet_GhiChuThi_GachNoHocPhi(cmbHoc_ky.Text, cmbNam_hoc.Text, cmbLan_thi.Text, cmbDot_thi.Text, dtDanhSach.Rows(i).Item("ID_sv"))
                End If

            Next
            Thongbao("Bạn đã cập nhật danh sách nợ học phí thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdNo_HP_nien_che_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNo_HP_nien_che.Click
        Try
            cmbHoc_ky.Focus()
            Dim clsTochuct As New TochucThi_BLL

            Dim intdot_thi As Integer = 0
            ' An empty round becomes 0. A non-numeric term, attempt or round text makes CInt
            ' throw, and the message is shown by the Catch.
            If cmbDot_thi.Text <> "" Then
                intdot_thi = CInt(cmbDot_thi.Text)
            End If
            ' One BLL call updates the notes for the whole term, year, attempt and round; there is
            ' no per-student loop here.
            clsTochuct.Update_TochucThiChiTiet_GhiChuThi_NoHocPhiNienChe(CInt(cmbHoc_ky.Text), cmbNam_hoc.Text, CInt(cmbLan_thi.Text), intdot_thi)
            Thongbao("Bạn đã cập nhật danh sách nợ học phí thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdNo_HocTap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNo_HocTap.Click
        Try
            cmbHoc_ky.Focus()
            Dim clsTochuct As New TochucThi_BLL

            Dim intdot_thi As Integer = 0
            If cmbDot_thi.Text <> "" Then
                intdot_thi = CInt(cmbDot_thi.Text)
            End If
            ' The update uses the shared fields mHoc_ky, mNam_hoc, mID_thi and mID_mon rather than
            ' the combo boxes, so it applies to whichever exam and subject were last set on the
            ' form.
            clsTochuct.Update_TochucThiChiTiet_GhiChuThi_NoHocTap(mHoc_ky, mNam_hoc, mID_thi, mID_mon)
            Thongbao("Bạn đã cập nhật danh sách không đủ điều kiện dự thi thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class

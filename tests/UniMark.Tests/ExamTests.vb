Imports UniMark

''' <summary>Exam organisation jobs through the forms the menus open: rooms, sealing papers into bags by hand, improvement registration rules.</summary>
Public Class ExamTests
    <Fact>
    Public Sub RoomsAreAddedAndRemoved()
        ' The same open list form is used by both Ui.Run blocks, so the delete works on the grid
        ' the add was saved from.
        Dim f As frmPhongHocList = UniMarkApp.Mo(Of frmPhongHocList)("3798")
        Ui.Run(Sub()
                   ' MsgBoxResult.Yes makes the closer answer Yes to any confirmation the save
                   ' raises, so no question blocks or cancels it.
                   Using dc As New DialogCloser(MsgBoxResult.Yes)
                       ' The row goes into the DataTable behind the grid's DataView rather than
                       ' being typed into cells, so the save finds it as an added row.
                       Dim dt As DataTable = CType(f.grdViewPhongHoc.DataSource, DataView).Table
                       Dim r As DataRow = dt.NewRow()
                       r("Ten_phong") = "P-ETR1"
                       r("So_cho_thi") = 40
                       dt.Rows.Add(r)
                       f.cmdSave.PerformClick()
                   End Using
               End Sub)
        ' The query selects So_cho_thi rather than a count, so the expected 40 checks both that
        ' the room exists and that its seat count was stored.
        Assert.Equal(40, UniMarkApp.Dem("SELECT So_cho_thi FROM svPhongHoc WHERE Ten_phong = 'P-ETR1'"))
        Ui.Run(Sub()
                   Using dc As New DialogCloser(MsgBoxResult.Yes)
                       For Each g As DataGridViewRow In f.grdViewPhongHoc.Rows
                           ' Moving the current cell onto the P-ETR1 row chooses the row for the
                           ' delete; the Nothing check skips rows whose name cell has no value.
                           If g.Cells("Ten_phong").Value IsNot Nothing AndAlso g.Cells("Ten_phong").Value.ToString = "P-ETR1" Then f.grdViewPhongHoc.CurrentCell = g.Cells("Ten_phong")
                       Next
                       f.cmdDelete.PerformClick()
                   End Using
               End Sub)
        UniMarkApp.Dong(f)
        ' A count of zero shows that the delete reached the database and did not only change the
        ' grid.
        Assert.Equal(0, UniMarkApp.Dem("SELECT COUNT(*) FROM svPhongHoc WHERE Ten_phong = 'P-ETR1'"))
    End Sub

    <Fact>
    Public Sub PapersAreSealedIntoBagsByHand()
        ' CurriculumData supplies the ID_lop, ID_he, ID_khoa and ID_mon values that the students,
        ' the exam and its room are inserted under by plain SQL.
        Dim d As New CurriculumData("ETDT", 1)
        ' RETURNING ID_sv makes the insert yield the new key, which Scalar returns for CInt.
        Dim sv1 As Integer = CInt(Db.Scalar("INSERT INTO svSinhVien (Ma_sv, Ho_ten, ID_lop) VALUES ('ETDT01', 'Sinh viên A', @L) RETURNING ID_sv", Db.P("@L", d.ID_lop)))
        Dim sv2 As Integer = CInt(Db.Scalar("INSERT INTO svSinhVien (Ma_sv, Ho_ten, ID_lop) VALUES ('ETDT02', 'Sinh viên B', @L) RETURNING ID_sv", Db.P("@L", d.ID_lop)))
        ' Semester 1 and year '2031-2032' are paired with the form's Hoc_ky 1 and Nam_hoc 2031
        ' below, so the exam shows up in the form's tree.
        Dim ID_thi As Integer = CInt(Db.Scalar("INSERT INTO svToChucThi (ID_he, ID_khoa, ID_mon, Hoc_ky, Nam_hoc, Lan_thi) VALUES (@H, @K, @M, 1, '2031-2032', 1) RETURNING ID_thi",
            Db.P("@H", d.ID_he), Db.P("@K", d.ID_khoa), Db.P("@M", d.ID_mon(0))))
        Dim ID_phong_thi As Integer = CInt(Db.Scalar("INSERT INTO svToChucThiPhong (ID_thi, Ten_phong, So_sv) VALUES (@T, 'P-ETDT', 2) RETURNING ID_phong_thi", Db.P("@T", ID_thi)))
        For Each sv As Integer In {sv1, sv2}
            ' @S is bound to both ID_sv and STT_ds_thi, so each student's list order equals its
            ' id, and the candidate number is "SBD" plus the id, e.g. SBD57 for ID_sv 57.
            Db.Exec("INSERT INTO svToChucThiChiTiet (ID_thi, ID_phong_thi, ID_sv, So_bao_danh, STT_ds_thi) VALUES (@T, @P, @S, @B, @S)",
                Db.P("@T", ID_thi), Db.P("@P", ID_phong_thi), Db.P("@S", sv), Db.P("@B", "SBD" & sv))
        Next
        Dim f As frmToChucThiDongTuiThuCong = UniMarkApp.Mo(Of frmToChucThiDongTuiThuCong)("323")
        Dim msgs = Ui.Run(Function()
                              Using dc As New DialogCloser()
                                  f.trvPhongThi.cmbHoc_ky.SelectedValue = 1
                                  f.trvPhongThi.cmbNam_hoc.SelectedValue = 2031
                                  ' The node key joins ID_he, ID_khoa, ID_thi and ID_phong_thi
                                  ' with '#' in that order; Find searches every level, and First
                                  ' throws if no node has that key, which stops the test here.
                                  Dim key As String = d.ID_he & "#" & d.ID_khoa & "#" & ID_thi & "#" & ID_phong_thi
                                  Dim node As TreeNode = f.trvPhongThi.trvHocKy.Nodes.Find(key, True).First()
                                  f.trvPhongThi.trvHocKy.SelectedNode = node
                                  ' The codes are written through the grid's DataView in view
                                  ' order, giving PH1 and PH2 to the two rows and bag 1 to both,
                                  ' before Save.
                                  Dim dv As DataView = f.grdViewDanhSach.DataSource
                                  For i As Integer = 0 To dv.Count - 1
                                      dv(i)("So_phach") = "PH" & (i + 1)
                                      dv(i)("Tui_so") = 1
                                  Next
                                  f.cmdSave.PerformClick()
                                  Return dc.Messages
                              End Using
                          End Function)
        UniMarkApp.Dong(f)
        Assert.Contains("Đã cập nhật thành công !", msgs)
        Assert.Equal(2, UniMarkApp.Dem("SELECT COUNT(*) FROM svToChucThiChiTiet WHERE ID_thi = @T AND Tui_so = 1 AND So_phach LIKE 'PH%'", Db.P("@T", ID_thi)))
        ' One distinct Tui_so over the whole exam shows that no candidate kept a different bag
        ' number.
        Assert.Equal(1, UniMarkApp.Dem("SELECT COUNT(DISTINCT Tui_so) FROM svToChucThiChiTiet WHERE ID_thi = @T", Db.P("@T", ID_thi)))
    End Sub

    <Fact>
    Public Sub PackedRoomIsPackedAgainOnlyWhenConfirmed()
        Dim d As New MarkData("ETTD", 2, 3)
        Dim thi() As Integer = d.To_chuc_thi(d.ID_mon(0))
        ' Dong_tui runs on the exam before the form opens, leaving the exam already packed, which
        ' is the state both packing forms below must detect.
        d.Dong_tui(thi(0))
        ' string_agg ordered by ID_sv turns the exam's codes into one comma-joined string in a
        ' fixed order, so the before and after values are equal only if no code changed.
        Const Sql As String = "SELECT string_agg(So_phach, ',' ORDER BY ID_sv) FROM svToChucThiChiTiet WHERE ID_thi = @T"
        Dim truoc As String = Db.Scalar(Sql, Db.P("@T", thi(0))).ToString
        Dim f As frmToChucThiDongTuiTuDong = UniMarkApp.Mo(Of frmToChucThiDongTuiTuDong)("324")
        Dim msgs = Ui.Run(Function()
                              ' MsgBoxResult.No makes the closer decline the question asking
                              ' whether to pack again.
                              Using dc As New DialogCloser(MsgBoxResult.No)
                                  MarkEntryTests.Chon_node(f.trvPhongThi, d, thi(0), thi(1))
                                  ' The start-code box is clicked and then typed into, as a user
                                  ' would, and is given 500 as the first code.
                                  Nhan(f.txtSophach_tu, 5, 5) : Danh(f.txtSophach_tu, "500")
                                  f.cmdDongTui.PerformClick()
                                  Return dc.Messages
                              End Using
                          End Function)
        UniMarkApp.Dong(f)
        ' The first room is sealed into one bag: packing it again asks first, and No keeps its codes.
        Assert.Equal({"Bạn đã đóng túi rồi, có đóng lại không?"}, msgs.ToArray())
        Assert.Equal(truoc, Db.Scalar(Sql, Db.P("@T", thi(0))).ToString)
        ' Packing by rule refuses an exam already in one bag, and keeps its codes.
        Dim q As frmToChucThiDongTuiTheoQuyTac = UniMarkApp.Mo(Of frmToChucThiDongTuiTheoQuyTac)("325")
        msgs = Ui.Run(Function()
                          Using dc As New DialogCloser()
                              MarkEntryTests.Chon_node(q.trvPhongThi, d, thi(0), thi(1))
                              ' Every number box is filled before Đóng túi, so the refusal is the
                              ' only message the assertion allows.
                              Nhan(q.txtSo_sinhvien_Max, 5, 5) : Danh(q.txtSo_sinhvien_Max, "30")
                              Nhan(q.txtSophach_tu, 5, 5) : Danh(q.txtSophach_tu, "500")
                              Nhan(q.txtSo_sv_cat, 5, 5) : Danh(q.txtSo_sv_cat, "0")
                              Nhan(q.txtSo_sv_cat_theo_ds, 5, 5) : Danh(q.txtSo_sv_cat_theo_ds, "0")
                              q.cmdDongTui.PerformClick()
                              Return dc.Messages
                          End Using
                      End Function)
        UniMarkApp.Dong(q)
        Assert.Equal({"Bạn đã đóng túi rồi, vui lòng xóa Túi trước khi đóng lại?"}, msgs.ToArray())
        ' The codes are compared with the string taken before the first form, so neither packing
        ' form changed them.
        Assert.Equal(truoc, Db.Scalar(Sql, Db.P("@T", thi(0))).ToString)
    End Sub

    <Fact>
    Public Sub ImprovementRegistrationRulesAreKept()
        Dim f As frmLapDanhSachThiCaiThienDiem = UniMarkApp.Mo(Of frmLapDanhSachThiCaiThienDiem)("326")
        Dim msgs = Ui.Run(Function()
                              ' Khi registers a handler for the rules window before
                              ' cmdLich_dang_ky is clicked; the handler sets the dates and the
                              ' limit of 3, then saves.
                              Using dc = UniMarkApp.Khi(Of frmQuyDinhDangKyThiCaiThienDiem)(Sub(q)
                                                                                                   q.dtpTu_ngay.Value = New Date(2031, 3, 1)
                                                                                                   q.dtpDen_ngay.Value = New Date(2031, 3, 15)
                                                                                                   q.txtGioi_han.Text = "3"
                                                                                                   q.cmdSave.PerformClick()
                                                                                               End Sub)
                                  f.cmdLich_dang_ky.PerformClick()
                                  Return dc.Messages
                              End Using
                          End Function)
        UniMarkApp.Dong(f)
        Assert.Contains("Đã cập nhật thành công !", msgs)
        Dim dt As DataTable = Db.Table("SELECT ID_tham_so, Gia_tri FROM htThamSoHeThong WHERE ID_tham_so LIKE 'Dang_ky_thi_cai_thien%' ORDER BY ID_tham_so")
        ' The values come back in ID_tham_so order, not in the order the fields were filled, so
        ' the end date 2031-03-15 comes first, then the limit 3, then the start date.
        Assert.Equal({"2031-03-15", "3", "2031-03-01"}, dt.Rows.Cast(Of DataRow).Select(Function(r) r("Gia_tri").ToString).ToArray())
    End Sub

    <Fact>
    Public Sub BarredStudentIsApproved()
        Dim d As New MarkData("ETKT", 2, 3)
        For Each sv As Integer In d.ID_sv
            d.Nhap_diem(d.ID_mon(0), sv, 7, 7, 7)
        Next
        ' Only the first student gets a row in svDanhSachKhongThi, with Duyet 0, so the summary
        ' below is expected to list one row, which the approval then sets to true.
        Db.Exec("INSERT INTO svDanhSachKhongThi (ID_sv, ID_mon, Hoc_ky, Nam_hoc, Ly_do, Lan_hoc, Ky_hieu_khong_thi, Duyet) VALUES (@S, @M, 1, @N, 'Nghỉ quá số tiết', 1, 'K', 0)",
            Db.P("@S", d.ID_sv(0)), Db.P("@M", d.ID_mon(0)), Db.P("@N", d.Nam_hoc))
        Dim f As frmDanhSachKhongDuDieuKienThi = UniMarkApp.Mo(Of frmDanhSachKhongDuDieuKienThi)("321")
        ' n starts at -1 so a run that never reaches the count fails the check for 1.
        Dim n As Integer = -1
        Dim msgs = Ui.Run(Function()
                              Using dc As New DialogCloser()
                                  f.cmbHoc_ky.SelectedValue = 1
                                  f.cmbNam_hoc.SelectedValue = 2024
                                  TranscriptTests.Chon_lop(f.HeKhoaKhoaLop1, d)
                                  f.cmdTongHop.PerformClick()
                                  Dim dv As DataView = f.grdViewKhongDuThi.DataSource
                                  n = dv.Count
                                  ' Ticked in the grid, the cursor on another column (a ticked current cell
                                  ' keeps its own unticked editing value, written back when the grid is left).
                                  Dim grd As DataGridView = f.grdViewKhongDuThi
                                  ' The first visible column other than Chon is chosen, so no
                                  ' ticked cell is the current one while the ticks are set.
                                  Dim col As DataGridViewColumn = grd.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible AndAlso c.Name <> "Chon")
                                  grd.CurrentCell = grd.Rows(0).Cells(col.Index)
                                  For Each g As DataGridViewRow In grd.Rows
                                      ' Every row of the summary is ticked, and the earlier count
                                      ' shows there is one, so exactly one student is approved.
                                      g.Cells("Chon").Value = 1
                                  Next
                                  f.cmdDuyet.PerformClick()
                                  Return dc.Messages
                              End Using
                          End Function)
        UniMarkApp.Dong(f)
        Assert.Equal(1, n)
        Assert.Contains("Đã Duyệt 1 sinh viên không đủ điều kiện dự thi !", msgs)
        ' Duyet is read back per student and subject, showing the approval was written and not
        ' only reported.
        Assert.True(CBool(Db.Scalar("SELECT Duyet FROM svDanhSachKhongThi WHERE ID_sv = @S AND ID_mon = @M", Db.P("@S", d.ID_sv(0)), Db.P("@M", d.ID_mon(0)))))
    End Sub

    <Fact>
    Public Sub CandidateNumbersAreSavedAndClashesRefused()
        Dim d As New MarkData("ETSB", 2, 3)
        Dim ids() As Integer = d.To_chuc_thi(d.ID_mon(0))
        ' The exam belongs to the class's specialisation, which the list filters on.
        Db.Exec("UPDATE svToChucThi SET ID_chuyen_nganh = @C WHERE ID_thi = @T", Db.P("@C", d.ID_chuyen_nganh), Db.P("@T", ids(0)))
        Dim f As frmToChucThiList = UniMarkApp.Mo(Of frmToChucThiList)("322")
        ' Luu writes candidate numbers into the student grid's view by position, with Nothing
        ' leaving a row unchanged, then ends each row edit and the binding's current edit so the
        ' values reach the table before btnLuuSBD is clicked.
        Dim Luu = Function(sbd() As String) As List(Of String)
                      Return Ui.Run(Function()
                                        Using dc As New DialogCloser()
                                            Dim sv As DataView = f.grdViewDanhSachSinhVien.DataSource
                                            For i As Integer = 0 To sbd.Length - 1
                                                If sbd(i) IsNot Nothing Then sv(i)("So_bao_danh") = sbd(i)
                                                sv(i).EndEdit()
                                            Next
                                            f.BindingContext(sv).EndCurrentEdit()
                                            f.btnLuuSBD.PerformClick()
                                            ' ToList copies the messages, so the list returned
                                            ' outlives the closer that is disposed as the Using
                                            ' block ends.
                                            Return dc.Messages.ToList()
                                        End Using
                                    End Function)
                  End Function
        Ui.Run(Sub()
                   Using dc As New DialogCloser()
                       f.cmbHoc_ky.SelectedValue = 1
                       f.cmbNam_hoc.SelectedValue = 2024
                       TranscriptTests.Chon_lop(f.HeKhoaKhoaLop1, d)
                       f.cmdSearch.PerformClick()
                       Dim g As DataGridView = f.grdViewDanhSachPhongThi
                       Dim dv As DataView = g.DataSource
                       ' The room row is found by comparing ID_phong_thi as text with the room id,
                       ' so the boxed column value and the Integer are never compared directly.
                       Dim r As Integer = Enumerable.Range(0, dv.Count).First(Function(i) dv(i)("ID_phong_thi").ToString = ids(1).ToString)
                       Dim col As DataGridViewColumn = g.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible)
                       ' The current cell is set on the first visible column of the room row,
                       ' matching the column index passed to the click handler below.
                       g.CurrentCell = g.Rows(r).Cells(col.Index)
                       ' Setting CurrentCell does not raise CellClick, so the form's private
                       ' handler is invoked through reflection with that row and column, which
                       ' fills the student grid Luu writes to.
                       GetType(frmToChucThiList).GetMethod("grdViewDanhSachPhongThi_CellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, New Object() {g, New DataGridViewCellEventArgs(col.Index, r)})
                       ' Any message at this stage throws, so a failed search or click stops the
                       ' test before the saves.
                       If dc.Messages.Count > 0 Then Throw New Exception(String.Join(" | ", dc.Messages))
                   End Using
               End Sub)
        ' The first save gives two different numbers; the second gives both students the same
        ' number and is expected to be refused, naming ETSB-01.
        Dim m1 = Luu({"ETSB-01", "ETSB-02"})
        Dim m2 = Luu({"ETSB-01", "ETSB-01"})
        UniMarkApp.Dong(f)
        Assert.Contains("Đã cập nhật 2 sinh viên thành công !", m1)
        Assert.Contains("Số báo danh sau bị trùng: ETSB-01", m2)
        ' Two distinct numbers after both saves show that the refused save wrote neither
        ' duplicate.
        Assert.Equal(2, UniMarkApp.Dem("SELECT COUNT(DISTINCT So_bao_danh) FROM svToChucThiChiTiet WHERE ID_thi = @T AND So_bao_danh LIKE 'ETSB-%'", Db.P("@T", ids(0))))
    End Sub

    <Fact>
    Public Sub RetakeListHoldsTheStudentsWhoFailed()
        Dim d As New MarkData("ETTL", 2, 3)
        ' The first student gets marks 2, 2, 1 and the second 8, 8, 8, so only the first, ETTL01,
        ' is expected on the retake list.
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 2, 2, 1)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(1), 8, 8, 8)
        Dim f As frmTongHopSinhVienThiLai = UniMarkApp.Mo(Of frmTongHopSinhVienThiLai)("343")
        Dim ma As List(Of String) = Ui.Run(Function()
                                               Using dc As New DialogCloser()
                                                   TranscriptTests.Chon_lop(f.HeKhoaKhoaLop1, d)
                                                   f.cmbHienThi.SelectedIndex = 0
                                                   f.cmdTongHop.PerformClick()
                                                   ' A message during the summary throws, so a failed
                                                   ' summary stops the test with its text instead of an
                                                   ' empty list.
                                                   If dc.Messages.Count > 0 Then Throw New Exception(String.Join(" | ", dc.Messages))
                                                   Dim dv As DataView = f.grdViewDanhsachChitiet.DataSource
                                                   ' The Ma_sv of every row in the detail view is
                                                   ' collected, so an extra student would break the
                                                   ' exact match below.
                                                   Return dv.Cast(Of DataRowView).Select(Function(r) r("Ma_sv").ToString).ToList()
                                               End Using
                                           End Function)
        UniMarkApp.Dong(f)
        Assert.Equal({"ETTL01"}, ma.ToArray())
    End Sub

    <Fact>
    Public Sub StudentIsRegisteredForAnImprovementExam()
        Dim d As New MarkData("ETCT", 1, 3)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 6, 6, 6)
        Dim f As frmLapDanhSachThiCaiThienDiem = UniMarkApp.Mo(Of frmLapDanhSachThiCaiThienDiem)("326")
        Dim msgs = Ui.Run(Function()
                              Using dc As New DialogCloser()
                                  TranscriptTests.Chon_lop(f.HeKhoaKhoaLop1, d)
                                  ' SelectedIndex 1 of the semester box is matched with Hoc_ky = 2
                                  ' in the query below.
                                  f.cmbHoc_ky.SelectedIndex = 1
                                  f.cmbNam_hoc.SelectedValue = 2024
                                  f.txtMa_ten_sv.Text = "ETCT01"
                                  f.cmdLietkeBangdiem.PerformClick()
                                  Dim grd As DataGridView = f.grdDanhSachSinhVien
                                  ' The current cell is moved to a visible column other than Chon
                                  ' before the ticks are set, as in the barred-student test.
                                  Dim col As DataGridViewColumn = grd.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible AndAlso c.DataPropertyName <> "Chon")
                                  grd.CurrentCell = grd.Rows(0).Cells(col.Index)
                                  Dim dv As DataView = grd.DataSource
                                  For i As Integer = 0 To dv.Count - 1
                                      ' Only rows whose ID_mon is the first subject are ticked;
                                      ' the Chon column is looked up by DataPropertyName, so its
                                      ' column name is not needed.
                                      If CInt(dv(i)("ID_mon")) = d.ID_mon(0) Then grd.Rows(i).Cells(grd.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.DataPropertyName = "Chon").Index).Value = True
                                  Next
                                  f.cmdThem.PerformClick()
                                  ' The Ho_ten shown in the first transcript row is added after
                                  ' the message, giving the second entry of the expected array.
                                  dc.Messages.Add(grd.Rows(0).Cells(grd.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.DataPropertyName = "Ho_ten").Index).FormattedValue.ToString())
                                  Return dc.Messages
                              End Using
                          End Function)
        UniMarkApp.Dong(f)
        ' The transcript, filtered on the code typed, names the student; the registration is the one the registered list of 343 shows.
        Assert.Equal({"Đã đăng ký thi cải thiện điểm cho sinh viên thành công !", "Sinh viên ETCT 1"}, msgs.ToArray())
        ' The registration is expected for semester 2 of '2024-2025' with Duyet 0, one row for the
        ' student and subject.
        Assert.Equal(1, UniMarkApp.Dem("SELECT COUNT(*) FROM svDanhSachThiCaiThien WHERE ID_sv = @S AND ID_mon = @M AND Hoc_ky = 2 AND Nam_hoc = '2024-2025' AND Duyet = 0",
            Db.P("@S", d.ID_sv(0)), Db.P("@M", d.ID_mon(0))))
        Dim th As frmTongHopSinhVienThiLai = UniMarkApp.Mo(Of frmTongHopSinhVienThiLai)("343")
        Dim ds = Ui.Run(Function()
                            Dim ma As New List(Of String)
                            ' The Khi handler for the registered-list window chooses semester 2
                            ' and 2024, moves to the first subject row, records each registered
                            ' student's code with Ky_hieu, prints the detail report and closes.
                            Using dc = UniMarkApp.Khi(Of frmDanhSachDangKyThiCaiThien)(Sub(l)
                                                                                            l.cmbHoc_ky.SelectedValue = 2
                                                                                            l.cmbNam_hoc.SelectedValue = 2024
                                                                                            Dim g As DataGridView = l.grdDanhSachMon
                                                                                            g.CurrentCell = g.Rows(0).Cells(g.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index)
                                                                                            For Each r As DataRowView In CType(l.grdDanhSachSinhVienThiCaiThien.DataSource, DataView)
                                                                                                ma.Add(r("Ma_sv").ToString() & " " & r("Ky_hieu").ToString())
                                                                                            Next
                                                                                            ' In › Chi tiết: the registrations printed.
                                                                                            l.cmdPrintChiTiet.PerformClick()
                                                                                            l.Close()
                                                                                        End Sub)
                                ' The handler Khi installed is kept in moi and the new handler
                                ' only deals with frmReportView, passing every other form to moi,
                                ' so both the list window and the report are handled.
                                Dim moi As Func(Of Form, Boolean) = dc.OnForm
                                dc.OnForm = Function(x As Form)
                                                Dim rv As frmReportView = TryCast(x, frmReportView)
                                                If rv Is Nothing Then Return moi(x)
                                                ' The report's name and the row count of its
                                                ' DataTable are recorded and the report is closed,
                                                ' so its dialog does not block the click.
                                                ma.Add(rv.mReportName & ": " & CType(rv.C1Report1.DataSource.Recordset, DataTable).Rows.Count)
                                                rv.Close()
                                                Return True
                                            End Function
                                th.cmdDSDaDangKyThiCaiThien.PerformClick()
                                ma.AddRange(dc.Messages)
                            End Using
                            Return ma
                        End Function)
        UniMarkApp.Dong(th)
        ' The list entry is added before printing and the report entry when the report opens, so
        ' the two appear in that order.
        Assert.Equal({"ETCT01 ETCTM1", "DanhSachThiCaiThienDangKyChiTiet: 1"}, ds.ToArray())
    End Sub

    <Fact>
    Public Sub ExamSessionIsPlanned()
        Dim d As New MarkData("ETKH", 1, 3)
        Db.Exec("INSERT INTO svPhongHoc (Ten_phong, So_cho_thi) VALUES ('ETKH-P1', 30)")
        Dim f As frmToChucThiList = UniMarkApp.Mo(Of frmToChucThiList)("322")
        Dim so_phong As New List(Of String)
        Dim msgs = Ui.Run(Function()
                              Using dc As New DialogCloser()
                                  ' Each handled window posts its steps with BeginInvoke and
                                  ' returns True at once, so the steps run from the message queue
                                  ' once the window is open.
                                  dc.OnForm = Function(x)
                                                  If TypeOf x Is frmToChucThiAdd Then
                                                      Dim a As frmToChucThiAdd = x
                                                      a.BeginInvoke(New MethodInvoker(Sub()
                                                                                          ' Chọn phòng thi with the exclusion box ticked before any subject: the window asks for one.
                                                                                          a.chkLoai_sv_khong_dudk_thi.Checked = True
                                                                                          a.cmdChon_phongthi.PerformClick()
                                                                                          a.chkLoai_sv_khong_dudk_thi.Checked = False
                                                                                          TranscriptTests.Chon_lop(a.HeKhoaKhoaLop1, d)
                                                                                          ' Clearing the subject before setting it makes the
                                                                                          ' SelectedValue assignment a change even if that
                                                                                          ' subject was already selected.
                                                                                          a.cmbID_mon.SelectedIndex = -1
                                                                                          a.cmbID_mon.SelectedValue = d.ID_mon(0)
                                                                                          ' The day typed into the picker as a user does: a click into it, one on its day (no tick box: at the left), the keys.
                                                                                          Nhan(a.dtpNgay_thi, 8, a.dtpNgay_thi.Height \ 2)
                                                                                          Nhan(a.dtpNgay_thi, 8, a.dtpNgay_thi.Height \ 2)
                                                                                          Danh(a.dtpNgay_thi, "23›12›2024")
                                                                                          ' Shift index 1, periods index 0 and 1, time 7h30
                                                                                          ' and 20 planned students match the stored values
                                                                                          ' checked below.
                                                                                          a.cmbCa.SelectedIndex = 1
                                                                                          a.cmbTu_tiet.SelectedIndex = 0
                                                                                          a.cmbDen_tiet.SelectedIndex = 1
                                                                                          a.txtGio_thi.Text = "7h30"
                                                                                          a.txtSo_sv_ke_hoach_thi.Text = "20"
                                                                                          ' The second Chọn phòng thi, with a subject picked,
                                                                                          ' opens the room window handled by the
                                                                                          ' frmToChucThiPhong branch.
                                                                                          a.cmdChon_phongthi.PerformClick()
                                                                                          a.cmdToChucThi.PerformClick()
                                                                                          a.Close()
                                                                                      End Sub))
                                                      Return True
                                                  ElseIf TypeOf x Is frmToChucThiPhong Then
                                                      Dim p As frmToChucThiPhong = x
                                                      p.BeginInvoke(New MethodInvoker(Sub()
                                                                                          ' The room ticked by a click, its seats counted.
                                                                                          Dim dv As DataView = p.grdViewPhong.DataSource
                                                                                          ' Bam ticks the Chon cell of the ETKH-P1 row, and
                                                                                          ' the seat label is read after the tick, so it shows
                                                                                          ' the 30 seats inserted for that room.
                                                                                          Bam(p.grdViewPhong, Enumerable.Range(0, dv.Count).First(Function(i) dv(i)("Ten_phong").ToString = "ETKH-P1"), "Chon")
                                                                                          dc.Messages.Add(p.lblSo_sv.Text)
                                                                                          p.cmdChon.PerformClick()
                                                                                      End Sub))
                                                      Return True
                                                  End If
                                                  Return False
                                              End Function
                                  ' The list is filtered on semester 1, year 2024, the class and
                                  ' the first sitting before Lập kế hoạch thi opens the add
                                  ' window.
                                  f.cmbHoc_ky.SelectedValue = 1
                                  f.cmbNam_hoc.SelectedValue = 2024
                                  TranscriptTests.Chon_lop(f.HeKhoaKhoaLop1, d)
                                  f.cmbLan_thi.SelectedIndex = 0
                                  f.cmdLapKeHoachThi.PerformClick()
                                  ' The exam is found by its day: Tìm kiếm, then Ngày thi; then Đến ngày alone and Tìm kiếm.
                                  f.cmdSearch.PerformClick()
                                  ' The room count is read three times: after the search, after
                                  ' the exam day is set, and after only the end date is set and
                                  ' the search repeated; each is expected to be 1.
                                  so_phong.Add(f.lblSo_phong.Text)
                                  GoNgay(f.dtpNgay_thi, New Date(2024, 12, 23))
                                  so_phong.Add(f.lblSo_phong.Text)
                                  Nhan(f.dtpNgay_thi, 8, f.dtpNgay_thi.Height \ 2)
                                  GoNgay(f.dtpDen_ngay, New Date(2024, 12, 23))
                                  f.cmdSearch.PerformClick()
                                  so_phong.Add(f.lblSo_phong.Text)
                                  Return dc.Messages
                              End Using
                          End Function)
        UniMarkApp.Dong(f)
        Assert.Contains("Bạn phải chọn học phần tổ chức thi và sinh viên để tổ chức thi !", msgs)
        Assert.Contains("Đã tổ chức thi thành công !", msgs)
        Assert.Equal({"1", "1", "1"}, so_phong.ToArray())
        Assert.True(msgs.Any(Function(m) m.EndsWith("Số chỗ đã chọn: 30")), String.Join("; ", msgs))
        ' Semester 1, year '2024-2025', sitting 1, shift 1, time 7h30 and the day 23/12/2024 must
        ' all be stored on one exam row of the subject.
        Assert.Equal(1, UniMarkApp.Dem("SELECT COUNT(*) FROM svToChucThi WHERE ID_mon = @M AND Hoc_ky = 1 AND Nam_hoc = '2024-2025' AND Lan_thi = 1 AND Dot_thi = 1 AND Ca_thi = 1 AND Gio_thi = '7h30' AND Ngay_thi::date = '2024-12-23'",
            Db.P("@M", d.ID_mon(0))))
        ' The room ticked is the planned exam's.
        Assert.Equal(1, UniMarkApp.Dem("SELECT COUNT(*) FROM svToChucThiPhong p JOIN svToChucThi t ON t.ID_thi = p.ID_thi WHERE t.ID_mon = @M AND p.Ten_phong = 'ETKH-P1'", Db.P("@M", d.ID_mon(0))))
    End Sub

    <Fact>
    Public Sub ExamListNamesItsShiftsAndShowsItsButtons()
        ' Two subjects of the class each get an exam through To_chuc_thi, a for the first and b
        ' for the second.
        Dim d As New MarkData("ETCA", 3, 3, 3)
        Dim a() As Integer = d.To_chuc_thi(d.ID_mon(0))
        Dim b() As Integer = d.To_chuc_thi(d.ID_mon(1))
        ' Both exams of the class's specialisation in periods 1-2, the second's first room the first's.
        Db.Exec("UPDATE svToChucThi SET ID_chuyen_nganh = @C, Tu_tiet = 1, Den_tiet = 2 WHERE ID_thi IN (@A, @B)", Db.P("@C", d.ID_chuyen_nganh), Db.P("@A", a(0)), Db.P("@B", b(0)))
        ' Both exam rooms now point to the same ID_phong, so the room-schedule check below has a
        ' clash to show.
        Db.Exec("UPDATE svToChucThiPhong SET ID_phong = (SELECT ID_phong FROM svToChucThiPhong WHERE ID_phong_thi = @A) WHERE ID_phong_thi = @B", Db.P("@A", a(1)), Db.P("@B", b(1)))
        Dim f As frmToChucThiList = UniMarkApp.Mo(Of frmToChucThiList)("322")
        Dim kq As List(Of String) = Ui.Run(Function()
                                               Using dc As New DialogCloser()
                                                   Dim ca As New List(Of String)
                                                   ' The clash window's first row's shift is recorded
                                                   ' with the prefix "trùng" and the window is closed;
                                                   ' any other form goes back to the closer.
                                                   dc.OnForm = Function(x)
                                                                   Dim p As frmToChucThiListTrungPhong = TryCast(x, frmToChucThiListTrungPhong)
                                                                   If p Is Nothing Then Return False
                                                                   ca.Add("trùng " & p.grdViewDanhSachPhongThi.Rows(0).Cells("Ca_thi").FormattedValue.ToString())
                                                                   p.Close()
                                                                   Return True
                                                               End Function
                                                   f.cmbHoc_ky.SelectedValue = 1
                                                   f.cmbNam_hoc.SelectedValue = 2024
                                                   TranscriptTests.Chon_lop(f.HeKhoaKhoaLop1, d)
                                                   f.cmdSearch.PerformClick()
                                                   ' The shift name of the first listed exam is
                                                   ' recorded before the clash check.
                                                   ca.Add(f.grdViewDanhSachPhongThi.Rows(0).Cells("Ca_thi").FormattedValue.ToString())
                                                   f.cmdCheckLichPhong.PerformClick()
                                                   For Each btn As Button In {f.btnLapSBD, f.btnLuuSBD}
                                                       ' A button whose right edge passes its parent's
                                                       ' client width is recorded, so the expected array,
                                                       ' which names no button, requires both to fit.
                                                       If btn.Right > btn.Parent.ClientSize.Width Then ca.Add(btn.Text & " ngoài cửa sổ")
                                                   Next
                                                   ca.AddRange(dc.Messages)
                                                   Return ca
                                               End Using
                                           End Function)
        UniMarkApp.Dong(f)
        ' The exact match also shows that no dialog message was captured, since all messages are
        ' appended to the same list.
        Assert.Equal({"Chiều", "trùng Chiều"}, kq.ToArray())
    End Sub

    <Fact>
    Public Sub ExamIsMadeFromAListOfStudents()
        Dim d As New MarkData("ETDS", 3, 3)
        Db.Exec("INSERT INTO svPhongHoc (Ten_phong, So_cho_thi) VALUES ('ETDS-P1', 30)")
        Dim f As frmToChucThiList = UniMarkApp.Mo(Of frmToChucThiList)("322")
        Dim so_sv As String = ""
        Dim msgs = Ui.Run(Function()
                              Using dc As New DialogCloser()
                                  dc.OnForm = Function(x)
                                                  If TypeOf x Is frmToChucThiAdd Then
                                                      Dim a As frmToChucThiAdd = x
                                                      a.BeginInvoke(New MethodInvoker(Sub()
                                                                                          TranscriptTests.Chon_lop(a.HeKhoaKhoaLop1, d)
                                                                                          a.cmbID_mon.SelectedIndex = -1
                                                                                          a.cmbID_mon.SelectedValue = d.ID_mon(0)
                                                                                          ' The picker is checked before its value is set, so
                                                                                          ' the exam has a day.
                                                                                          a.dtpNgay_thi.Checked = True
                                                                                          a.dtpNgay_thi.Value = New Date(2024, 12, 23)
                                                                                          a.cmbCa.SelectedIndex = 1
                                                                                          a.cmbTu_tiet.SelectedIndex = 0
                                                                                          a.cmbDen_tiet.SelectedIndex = 1
                                                                                          a.txtGio_thi.Text = "7h30"
                                                                                          ' Adding students opens the student window handled
                                                                                          ' below, and txtSo_sv is read after it closes, so it
                                                                                          ' shows the number that window added.
                                                                                          a.cmdAdd_sinh_vien.PerformClick()
                                                                                          so_sv = a.txtSo_sv.Text
                                                                                          a.cmdChon_phongthi.PerformClick()
                                                                                          a.cmdToChucThi.PerformClick()
                                                                                          a.Close()
                                                                                      End Sub))
                                                      Return True
                                                  ElseIf TypeOf x Is frmToChucThiThemSinhVien Then
                                                      ' "Theo lớp": the class's three students, all ticked, added and written.
                                                      Dim t As frmToChucThiThemSinhVien = x
                                                      t.BeginInvoke(New MethodInvoker(Sub()
                                                                                          ' The first filter choice, the tick-all box, then
                                                                                          ' Add and Save, put all three students of the class
                                                                                          ' on the exam.
                                                                                          t.cmbLocTheo.SelectedIndex = 0
                                                                                          t.chkAll1.Checked = True
                                                                                          t.btnAdd.PerformClick()
                                                                                          t.cmdSave.PerformClick()
                                                                                      End Sub))
                                                      Return True
                                                  ElseIf TypeOf x Is frmToChucThiPhong Then
                                                      Dim p As frmToChucThiPhong = x
                                                      p.BeginInvoke(New MethodInvoker(Sub()
                                                                                          ' The room is ticked by writing "True" into the Chon
                                                                                          ' column of the room table, not by a click on the
                                                                                          ' grid.
                                                                                          For Each r As DataRow In p.dtPhongHoc.Rows
                                                                                              If r("Ten_phong").ToString = "ETDS-P1" Then r("Chon") = "True"
                                                                                          Next
                                                                                          p.cmdChon.PerformClick()
                                                                                      End Sub))
                                                      Return True
                                                  End If
                                                  Return False
                                              End Function
                                  f.cmbHoc_ky.SelectedValue = 1
                                  f.cmbNam_hoc.SelectedValue = 2024
                                  TranscriptTests.Chon_lop(f.HeKhoaKhoaLop1, d)
                                  f.cmbLan_thi.SelectedIndex = 0
                                  f.cmdLapDanhSachThi.PerformClick()
                                  Return dc.Messages
                              End Using
                          End Function)
        UniMarkApp.Dong(f)
        ' Three students are expected, as MarkData gives the class three; the failure text joins
        ' the count and every message.
        Assert.True(so_sv = "3", so_sv & " | " & String.Join("; ", msgs))
        Assert.Contains("Đã tổ chức thi thành công !", msgs)
        ' All three students must be seated in ETDS-P1, the room ticked in the room window.
        Assert.Equal(3, UniMarkApp.Dem("SELECT COUNT(*) FROM svToChucThiChiTiet c JOIN svToChucThi t ON t.ID_thi = c.ID_thi JOIN svToChucThiPhong p ON p.ID_phong_thi = c.ID_phong_thi WHERE t.ID_mon = @M AND p.Ten_phong = 'ETDS-P1'", Db.P("@M", d.ID_mon(0))))
    End Sub

    <Fact>
    Public Sub SavedExamOfSeveralSubjectsKeepsItsPeriods()
        Dim d As New MarkData("ETNM", 1, 3)
        Dim ID_thi As Integer = d.To_chuc_thi(d.ID_mon(0))(0)
        Db.Exec("INSERT INTO svPhongHoc (Ten_phong, So_cho_thi) VALUES ('ETNM-P3', 30)")
        ' The exam already stored in the evening shift, periods 10 to 12.
        Db.Exec("UPDATE svToChucThi SET Ca_thi = 2, Tu_tiet = 10, Den_tiet = 12, Gio_thi = '13h30' WHERE ID_thi = @T", Db.P("@T", ID_thi))
        Dim f As frmToChucThiList = UniMarkApp.Mo(Of frmToChucThiList)("322")
        Dim kq As New List(Of String)
        Dim msgs = Ui.Run(Function()
                              Using dc As New DialogCloser()
                                  dc.OnForm = Function(x)
                                                  If TypeOf x Is frmToChucThiAdd Then
                                                      Dim a As frmToChucThiAdd = x
                                                      a.BeginInvoke(New MethodInvoker(Sub()
                                                                                          TranscriptTests.Chon_lop(a.HeKhoaKhoaLop1, d)
                                                                                          ' Several subjects: the box ticked, Chọn môn, the subject picked.
                                                                                          a.chkChonNhieuMon.Checked = True
                                                                                          ' Choosing several subjects opens the subject window
                                                                                          ' handled below, which ticks all and adds them
                                                                                          ' before the periods are read.
                                                                                          a.btnChonNhieuMon.PerformClick()
                                                                                          ' Periods and time are read after the subject is
                                                                                          ' chosen and before Tổ chức thi, so they show what
                                                                                          ' the window loaded from the stored exam.
                                                                                          kq.Add(a.cmbTu_tiet.Text & "-" & a.cmbDen_tiet.Text & " " & a.txtGio_thi.Text)
                                                                                          a.cmdToChucThi.PerformClick()
                                                                                          a.Close()
                                                                                      End Sub))
                                                      Return True
                                                  ElseIf TypeOf x Is frmToChucThiChonNhieuMon Then
                                                      Dim m As frmToChucThiChonNhieuMon = x
                                                      m.BeginInvoke(New MethodInvoker(Sub()
                                                                                          m.chkAll.Checked = True
                                                                                          m.cmdAdd.PerformClick()
                                                                                      End Sub))
                                                      Return True
                                                  End If
                                                  Return False
                                              End Function
                                  f.cmbHoc_ky.SelectedValue = 1
                                  f.cmbNam_hoc.SelectedValue = 2024
                                  TranscriptTests.Chon_lop(f.HeKhoaKhoaLop1, d)
                                  f.cmbLan_thi.SelectedIndex = 0
                                  f.cmdLapDanhSachThi.PerformClick()
                                  Return dc.Messages
                              End Using
                          End Function)
        UniMarkApp.Dong(f)
        ' The stored periods are shown, and saved again as they were.
        Assert.Equal({"10-12 13h30"}, kq.ToArray())
        Assert.True(msgs.Contains("Đã tổ chức thi thành công !"), String.Join("; ", msgs))
        ' The stored periods 10 to 12 must still be on the exam after the save.
        Assert.Equal(1, UniMarkApp.Dem("SELECT COUNT(*) FROM svToChucThi WHERE ID_thi = @T AND Tu_tiet = 10 AND Den_tiet = 12", Db.P("@T", ID_thi)))
    End Sub

    <Fact>
    Public Sub StoredExamMovedOnePeriodLaterKeepsItsNewPeriods()
        Dim d As New MarkData("ETTD", 1, 3)
        Dim ID_thi As Integer = d.To_chuc_thi(d.ID_mon(0))(0)
        Db.Exec("INSERT INTO svPhongHoc (Ten_phong, So_cho_thi) VALUES ('ETTD-P3', 30)")
        ' The exam stored on 23/12/2024, morning shift, periods 3 to 5, at 7h30.
        Db.Exec("UPDATE svToChucThi SET Ngay_thi = '2024-12-23', Ca_thi = 0, Tu_tiet = 3, Den_tiet = 5, Gio_thi = '7h30' WHERE ID_thi = @T", Db.P("@T", ID_thi))
        Dim f As frmToChucThiList = UniMarkApp.Mo(Of frmToChucThiList)("322")
        Dim kq As New List(Of String)
        Dim msgs = Ui.Run(Function()
                              Using dc As New DialogCloser()
                                  dc.OnForm = Function(x)
                                                  Dim a As frmToChucThiAdd = TryCast(x, frmToChucThiAdd)
                                                  If a Is Nothing Then Return False
                                                  a.BeginInvoke(New MethodInvoker(Sub()
                                                                                      ' The class and subject picked show the stored exam; periods 4 to 6 picked, Tổ chức thi.
                                                                                      TranscriptTests.Chon_lop(a.HeKhoaKhoaLop1, d)
                                                                                      ' Clearing the subject first makes setting it a
                                                                                      ' change, so the window loads the stored exam with
                                                                                      ' its periods 3 to 5.
                                                                                      a.cmbID_mon.SelectedIndex = -1
                                                                                      a.cmbID_mon.SelectedValue = d.ID_mon(0)
                                                                                      kq.Add(a.cmbTu_tiet.Text & "-" & a.cmbDen_tiet.Text)
                                                                                      ' Indexes 3 and 5 correspond to periods 4 and 6, the
                                                                                      ' values the query below expects, e.g. index 3 plus
                                                                                      ' one gives Tu_tiet 4.
                                                                                      a.cmbTu_tiet.SelectedIndex = 3
                                                                                      a.cmbDen_tiet.SelectedIndex = 5
                                                                                      a.cmdToChucThi.PerformClick()
                                                                                      a.Close()
                                                                                  End Sub))
                                                  Return True
                                              End Function
                                  f.cmbHoc_ky.SelectedValue = 1
                                  f.cmbNam_hoc.SelectedValue = 2024
                                  TranscriptTests.Chon_lop(f.HeKhoaKhoaLop1, d)
                                  f.cmbLan_thi.SelectedIndex = 0
                                  f.cmdLapKeHoachThi.PerformClick()
                                  Return dc.Messages
                              End Using
                          End Function)
        UniMarkApp.Dong(f)
        Assert.Equal({"3-5"}, kq.ToArray())
        Assert.True(msgs.Contains("Đã tổ chức thi thành công !"), String.Join("; ", msgs))
        ' The exam row must hold the new periods 4 to 6 and not the stored 3 to 5.
        Assert.Equal(1, UniMarkApp.Dem("SELECT COUNT(*) FROM svToChucThi WHERE ID_thi = @T AND Tu_tiet = 4 AND Den_tiet = 6", Db.P("@T", ID_thi)))
        ' The student keeps the exam's stored rooms; the free room stays free.
        Assert.Equal(1, UniMarkApp.Dem("SELECT COUNT(*) FROM svToChucThiChiTiet c JOIN svToChucThiPhong p ON p.ID_phong_thi = c.ID_phong_thi WHERE c.ID_thi = @T AND p.Ten_phong IN ('ETTD-P1', 'ETTD-P2')", Db.P("@T", ID_thi)))
    End Sub

    <Fact>
    Public Sub StudentsSitAnotherExamInTheSamePeriodAreNamed()
        Dim d As New MarkData("ETTL", 1, 3, 3)
        ' The first subject's exam is created and its ids are unused; the second subject's exam id
        ' is kept as b to be moved below.
        d.To_chuc_thi(d.ID_mon(0))
        Dim b As Integer = d.To_chuc_thi(d.ID_mon(1))(0)
        ' The student's other exam on 23/12/2024, morning shift, periods 3 to 5.
        Db.Exec("UPDATE svToChucThi SET Ngay_thi = '2024-12-23', Ca_thi = 0, Tu_tiet = 3, Den_tiet = 5 WHERE ID_thi = @T", Db.P("@T", b))
        Dim f As frmToChucThiList = UniMarkApp.Mo(Of frmToChucThiList)("322")
        Dim msgs = Ui.Run(Function()
                              Using dc As New DialogCloser()
                                  dc.OnForm = Function(x)
                                                  Dim a As frmToChucThiAdd = TryCast(x, frmToChucThiAdd)
                                                  If a Is Nothing Then Return False
                                                  a.BeginInvoke(New MethodInvoker(Sub()
                                                                                      ' The first subject's exam moved to that day, periods 1 to 3; Kiểm tra trùng lịch.
                                                                                      TranscriptTests.Chon_lop(a.HeKhoaKhoaLop1, d)
                                                                                      a.cmbID_mon.SelectedIndex = -1
                                                                                      a.cmbID_mon.SelectedValue = d.ID_mon(0)
                                                                                      a.dtpNgay_thi.Checked = True
                                                                                      a.dtpNgay_thi.Value = New Date(2024, 12, 23)
                                                                                      ' Shift index 0 is the same shift as the second
                                                                                      ' exam's Ca_thi 0, so the clash check compares
                                                                                      ' within one shift.
                                                                                      a.cmbCa.SelectedIndex = 0
                                                                                      ' The clash check runs before any save, so only its
                                                                                      ' message is expected, naming student ETTL01.
                                                                                      a.cmdKiemTraTrungLichSinhVien.PerformClick()
                                                                                      a.Close()
                                                                                  End Sub))
                                                  Return True
                                              End Function
                                  f.cmbHoc_ky.SelectedValue = 1
                                  f.cmbNam_hoc.SelectedValue = 2024
                                  TranscriptTests.Chon_lop(f.HeKhoaKhoaLop1, d)
                                  f.cmbLan_thi.SelectedIndex = 0
                                  f.cmdLapDanhSachThi.PerformClick()
                                  Return dc.Messages
                              End Using
                          End Function)
        UniMarkApp.Dong(f)
        ' Period 3 is in both.
        Assert.True(msgs.Any(Function(m) m.EndsWith("trùng lịch thi:ETTL01 !")), String.Join("; ", msgs))
    End Sub
End Class

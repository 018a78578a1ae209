Imports UniMark

''' <summary>
''' The curriculum, mark entry, locking and standing jobs that the other test classes leave out,
''' each through the form the menu opens.
''' </summary>
Public Class MoreJobTests
    ''' <summary>
    ''' Casts the grid's DataSource to DataView. A grid with no DataSource yields Nothing, which
    ''' Mo_ctdt checks for. A source of any other type throws InvalidCastException.
    ''' </summary>
    Private Shared Function Luoi(ByVal g As DataGridView) As DataView
        Return CType(g.DataSource, DataView)
    End Function

    ''' <summary>A class d and a programme d2 that two of d's students study as their second major, with their marks on d2's first subject.</summary>
    Private Shared Function Nganh2(ByVal Ten As String, ByVal Thi As Double) As MarkData()
        ' d provides the class whose first two students are enrolled. d2 provides only the
        ' programme (ID_dt) and its first subject (ID_mon(0)) that they take as their second
        ' major.
        Dim d As New MarkData(Ten & "1", 3, 3)
        Dim d2 As New MarkData(Ten & "2", 0, 3)
        For Each sv As Integer In {d.ID_sv(0), d.ID_sv(1)}
            ' Each student gets a second-major row for d2's programme, cohort 2024, term 1 of d's
            ' school year.
            Db.Exec("INSERT INTO svDanhSachNganh2 (ID_sv, ID_dt2, Khoa_hoc2, Hoc_ky, Nam_hoc) VALUES (@S, @DT, 2024, 1, @NH)", Db.P("@S", sv), Db.P("@DT", d2.ID_dt), Db.P("@NH", d.Nam_hoc))
            ' A negative Thi enrols the students without marks; callers pass -1 for that.
            ' Otherwise component marks 8 and 6 and the exam mark Thi are entered on d2's subject,
            ' under d2's programme through the named ID_dt argument.
            If Thi >= 0 Then d.Nhap_diem(d2.ID_mon(0), sv, 8, 6, Thi, ID_dt:=d2.ID_dt)
        Next
        ' Callers unpack the pair as x(0) for the class and x(1) for the second programme.
        Return {d, d2}
    End Function

    ''' <summary>Chooses the programme's system, faculty and cohort in a second-major selector (it starts from the last ones chosen).</summary>
    Private Shared Sub Chon_nganh2(ByVal hk As HeKhoaKhoaNganh2, ByVal d2 As MarkData)
        ' All three values are set explicitly because the selector keeps the last system, faculty
        ' and cohort chosen. A value left unset would carry over from an earlier test.
        hk.cmbID_he.SelectedValue = d2.ID_he
        hk.cmbID_khoa.SelectedValue = d2.ID_khoa
        hk.cmbKhoa_hoc.SelectedValue = d2.Khoa_hoc
    End Sub

    ''' <summary>
    ''' Converts the first value of the query to Integer, so the same helper reads counts, IDs and
    ''' single columns. Queries whose value may be NULL wrap it in COALESCE so that CInt gets a
    ''' number.
    ''' </summary>
    Private Shared Function Dem(ByVal sql As String, ByVal ParamArray p() As System.Data.SqlClient.SqlParameter) As Integer
        Return CInt(Db.Scalar(sql, p))
    End Function

#Region "Curriculum"
    ''' <summary>Opens the programmes window and makes the programme the current row.</summary>
    Private Shared Function Mo_ctdt(ByVal ID_dt As Integer) As frmChuongTrinhDaoTaoList
        ' Runs before the window is built. The rights test near the end of the file calls it again
        ' to switch back after logging in as another user.
        MarkEntryTests.DangNhap()
        Return Ui.Run(Function()
                          Using dc As New DialogCloser()
                              Dim f As New frmChuongTrinhDaoTaoList
                              f.Show()
                              ' A Nothing DataSource means the programme list never loaded. The
                              ' exception then carries every message shown during loading.
                              Dim dv As DataView = Luoi(f.grdViewCTDT)
                              If dv Is Nothing Then Throw New Exception("no list: " & String.Join("; ", dc.Messages))
                              ' The first visible column is used because a DataGridView throws
                              ' when CurrentCell is set to a cell in a hidden column.
                              Dim cot As Integer = f.grdViewCTDT.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.Visible).Index
                              ' The loop does not stop at a match. If ID_dt matches no row
                              ' (callers pass 0), the grid keeps whatever current cell it chose
                              ' itself.
                              For i As Integer = 0 To dv.Count - 1
                                  If CInt(dv(i)("ID_dt")) = ID_dt Then f.grdViewCTDT.CurrentCell = f.grdViewCTDT.Rows(i).Cells(cot)
                              Next
                              ' As a click on the row does: its subjects are listed.
                              Goi(f, "grdViewCTDT_CellClick")
                              ' The form is returned still shown; the caller is responsible for
                              ' closing it later.
                              Return f
                          End Using
                      End Function)
    End Function

    ''' <summary>
    ''' Copies a programme through its copy dialog and checks that a programme numbered 2 appears
    ''' for the same major with both subject rows.
    ''' </summary>
    <Fact>
    Public Sub ProgrammeIsCopiedWithItsSubjects()
        Dim d As New CurriculumData("CTSC", 2)
        ' Creates programme number 1 holding both subjects; the copy is looked for under number 2.
        Dim ID_dt As Integer = d.ChuongTrinh(1, d.ID_mon(0), d.ID_mon(1))
        Dim f As frmChuongTrinhDaoTaoList = Mo_ctdt(ID_dt)
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 ' The copy goes to the same major under number 2, as the dialog offers.
                                                 Using dc As DialogCloser = UniMarkApp.Khi(Of frmChuongTrinhDaotaoSaoChep)(Sub(c) c.cmdSave.PerformClick())
                                                     ' The menu item opens the copy dialog, and the Khi
                                                     ' handler above clicks its Save button.
                                                     f.mnuCopy.PerformClick()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        UniMarkApp.Dong(f)
        ' MAX with COALESCE returns 0 when no copy exists. The assertion that follows then fails
        ' and shows the collected messages.
        Dim moi As Integer = Dem("SELECT COALESCE(MAX(ID_dt), 0) FROM svChuongTrinhDaoTao WHERE ID_chuyen_nganh=@C AND So=2", Db.P("@C", d.ID_chuyen_nganh))
        Assert.True(moi > 0, String.Join("; ", msgs))
        ' The copy must carry the same two subject rows as the source.
        Assert.Equal(2, Dem("SELECT COUNT(*) FROM svChuongTrinhDaoTaoChiTiet WHERE ID_dt=@D", Db.P("@D", moi)))
        ' Assert.Contains on a list needs one message exactly equal to this text, not merely
        ' containing it.
        Assert.Contains("Đã sao chép thành công chương trình đào tạo", msgs)
    End Sub

    ''' <summary>
    ''' Marks the second subject as an elective of group 1, then adds and removes a constraint
    ''' between the two subjects. It checks both the grid and the database after each step.
    ''' </summary>
    <Fact>
    Public Sub ElectiveGroupAndSubjectConstraintOfAProgramme()
        Dim d As New CurriculumData("CTTC", 2)
        Dim ID_dt As Integer = d.ChuongTrinh(1, d.ID_mon(0), d.ID_mon(1))
        Dim f As frmChuongTrinhDaoTaoList = Mo_ctdt(ID_dt)
        Dim so_rb As New List(Of Integer)
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Dim m As New List(Of String)
                                                 ' The second subject becomes an elective of group 1.
                                                 Using dc As DialogCloser = UniMarkApp.Khi(Of frmChuongTrinhDaoTaoMonChon)(
                                                     Sub(c)
                                                         Dim dv As DataView = Luoi(c.grdViewMonHoc)
                                                         ' Sorting by ID_mon makes index 1 the subject with
                                                         ' the larger id. That is the same row the ORDER BY
                                                         ' ID_mon check at the end reads as Rows(1).
                                                         dv.Sort = "ID_mon"
                                                         dv(1)("Tu_chon") = 1
                                                         dv(1)("Nhom_tu_chon") = 1
                                                         ' EndEdit commits the row edit to the underlying
                                                         ' DataTable; without it, Save would not see the
                                                         ' change.
                                                         dv(1).EndEdit()
                                                         c.cmdSave.PerformClick()
                                                         c.Close()
                                                     End Sub)
                                                     f.cmdNhomTuChon.PerformClick()
                                                     m.AddRange(dc.Messages)
                                                 End Using
                                                 ' The second subject needs the first one (a prerequisite); then the constraint is removed.
                                                 Using dc As DialogCloser = UniMarkApp.Khi(Of frmChuongTrinhDaoTaoMonHocRangBuoc)(
                                                     Sub(c)
                                                         c.cmbID_mon.SelectedValue = d.ID_mon(1)
                                                         c.cmbID_mon_rb.SelectedValue = d.ID_mon(0)
                                                         ' The constraint type 1 set here is the same one the
                                                         ' database count below filters on.
                                                         c.cmbLoai_rang_buoc.SelectedValue = 1
                                                         c.cmdAdd.PerformClick()
                                                         ' so_rb records three numbers: grid rows after
                                                         ' adding, matching database rows after adding, and
                                                         ' grid rows after deleting. The expected result is
                                                         ' {1, 1, 0}.
                                                         so_rb.Add(Luoi(c.grdViewRangBuoc).Count)
                                                         so_rb.Add(Dem("SELECT COUNT(*) FROM svChuongTrinhDaoTaoRangBuoc WHERE ID_dt=@D AND ID_mon=@M AND ID_mon_rb=@R AND Loai_rang_buoc=1",
                                                             Db.P("@D", ID_dt), Db.P("@M", d.ID_mon(1)), Db.P("@R", d.ID_mon(0))))
                                                         ' The only constraint row is made current so that
                                                         ' Delete removes it.
                                                         c.grdViewRangBuoc.CurrentCell = c.grdViewRangBuoc.Rows(0).Cells(0)
                                                         c.cmdDelete.PerformClick()
                                                         so_rb.Add(Luoi(c.grdViewRangBuoc).Count)
                                                         c.Close()
                                                     End Sub)
                                                     f.cmdLogicMonHoc.PerformClick()
                                                     m.AddRange(dc.Messages)
                                                 End Using
                                                 Return m
                                             End Function)
        UniMarkApp.Dong(f)
        Dim tc As DataTable = Db.Table("SELECT ID_mon, Tu_chon, Nhom_tu_chon FROM svChuongTrinhDaoTaoChiTiet WHERE ID_dt=@D ORDER BY ID_mon", Db.P("@D", ID_dt))
        ' The second subject must be an elective of group 1 and the first must remain compulsory.
        ' The collected messages become the failure text.
        Assert.True(CBool(tc.Rows(1)("Tu_chon")) AndAlso CInt(tc.Rows(1)("Nhom_tu_chon")) = 1 AndAlso Not CBool(tc.Rows(0)("Tu_chon")), String.Join("; ", msgs))
        Assert.Equal({1, 1, 0}, so_rb.ToArray())
        ' The database holds no constraint for the programme once the grid's delete has run.
        Assert.Equal(0, Dem("SELECT COUNT(*) FROM svChuongTrinhDaoTaoRangBuoc WHERE ID_dt=@D", Db.P("@D", ID_dt)))
    End Sub

    ''' <summary>
    ''' Imports a workbook of three subject rows into an empty programme. Two of its codes exist and
    ''' one does not.
    ''' </summary>
    <Fact>
    Public Sub ProgrammeSubjectsImportedFromAWorkbook()
        Dim d As New CurriculumData("CTXL", 2)
        ' Programme number 1 with no subjects, so the imported rows are the only detail rows it
        ' has.
        Dim ID_dt As Integer = d.ChuongTrinh(1)
        ' The template's columns: subject code, term, credits; an unknown code is skipped.
        Dim tep As String = IO.Path.Combine(IO.Path.GetTempPath(), "ctdt_" & Guid.NewGuid().ToString("N") & ".xlsx")
        Using wb As New ClosedXML.Excel.XLWorkbook()
            Dim ws = wb.Worksheets.Add("CTDT")
            ' Row 1 holds the headers; data starts on row 2.
            ws.Cell(1, 1).Value = "Ky_hieu" : ws.Cell(1, 2).Value = "Ky_thu" : ws.Cell(1, 3).Value = "So_tin_chi"
            ws.Cell(2, 1).Value = "CTXLM1" : ws.Cell(2, 2).Value = 1 : ws.Cell(2, 3).Value = 3
            ' This row is the one checked at the end: the second subject in term 2 with 4 credits.
            ws.Cell(3, 1).Value = "CTXLM2" : ws.Cell(3, 2).Value = 2 : ws.Cell(3, 3).Value = 4
            ' The expected message names this code as the one that could not be imported.
            ws.Cell(4, 1).Value = "KHONGCO" : ws.Cell(4, 2).Value = 2 : ws.Cell(4, 3).Value = 2
            wb.SaveAs(tep)
        End Using
        Dim f As frmChuongTrinhDaoTaoList = Mo_ctdt(ID_dt)
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As DialogCloser = UniMarkApp.Khi(Of frmChuongTrinhDaoTaoImport)(
                                                     Sub(c)
                                                         ' The import dialog is pointed at the same programme
                                                         ' the list window has current.
                                                         c.cmbID_dt.SelectedValue = ID_dt
                                                         c.txtFile.Text = tep
                                                         c.cmdImport.PerformClick()
                                                         c.Close()
                                                     End Sub)
                                                     f.mnuImport.PerformClick()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        UniMarkApp.Dong(f)
        ' The summary message must report 2 imported subjects and list the skipped code.
        Assert.Contains("Đã nhập 2 học phần. Không nhập được: KHONGCO", msgs)
        ' The workbook's So_tin_chi column is looked up in So_hoc_trinh. The query finds the
        ' second subject's row only if its credits are 4, and then its term must be 2.
        Assert.Equal(2, Dem("SELECT Ky_thu FROM svChuongTrinhDaoTaoChiTiet WHERE ID_dt=@D AND ID_mon=@M AND So_hoc_trinh=4", Db.P("@D", ID_dt), Db.P("@M", d.ID_mon(1))))
    End Sub

    ''' <summary>
    ''' Deletes both subjects and then the programme while one subject has a mark. After the mark is
    ''' removed outside the form, it deletes the programme again.
    ''' </summary>
    <Fact>
    Public Sub MarkedSubjectAndProgrammeAreKeptOthersDeleted()
        Dim d As New CurriculumData("CTXO", 2)
        Dim ID_dt As Integer = d.ChuongTrinh(1, d.ID_mon(0), d.ID_mon(1))
        ' A student has a mark of the second subject in the programme.
        Dim sv As Integer = CInt(Db.Scalar("INSERT INTO svSinhVien (Ma_sv, Ho_ten, Ngay_sinh, ID_lop) VALUES ('CTXO01', 'Sinh viên CTXO', '2005-01-01', @L) RETURNING ID_sv", Db.P("@L", d.ID_lop)))
        ' The mark belongs to the second subject only and is tied to this programme through ID_dt.
        ' This is what makes both deletes of that subject and of the programme refuse.
        Dim ID_diem As Integer = CInt(Db.Scalar("INSERT INTO svDiem (ID_sv, ID_mon, ID_dt, Hoc_ky, Nam_hoc, TBCHP) VALUES (@S, @M, @D, 1, '2024-2025', 7) RETURNING ID_diem",
            Db.P("@S", sv), Db.P("@M", d.ID_mon(1)), Db.P("@D", ID_dt)))
        Dim f As frmChuongTrinhDaoTaoList = Mo_ctdt(ID_dt)
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser(MsgBoxResult.Yes)
                                                     Dim dv As DataView = Luoi(f.grdViewCTDTChiTiet)
                                                     ' Subjects are deleted in d.ID_mon order: the
                                                     ' unmarked first one succeeds and the marked second
                                                     ' one is refused. The expected messages follow that
                                                     ' order.
                                                     For Each m As Integer In d.ID_mon
                                                         For i As Integer = 0 To dv.Count - 1
                                                             ' The row is selected through its Ten_mon cell, and
                                                             ' Exit For stops at the first row with that ID_mon.
                                                             If CInt(dv(i)("ID_mon")) = m Then f.grdViewCTDTChiTiet.CurrentCell = f.grdViewCTDTChiTiet.Rows(i).Cells("Ten_mon") : Exit For
                                                         Next
                                                         f.mnuDelete_mon.PerformClick()
                                                     Next
                                                     ' The first programme delete must be refused,
                                                     ' because the svDiem row still names this programme.
                                                     f.mnuDelete.PerformClick()
                                                     ' Without the mark the programme goes.
                                                     Db.Exec("DELETE FROM svDiem WHERE ID_diem=@D", Db.P("@D", ID_diem))
                                                     ' With the mark gone, the same menu item now deletes
                                                     ' the programme.
                                                     f.mnuDelete.PerformClick()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        UniMarkApp.Dong(f)
        ' The filter keeps only messages that start with "Xoá" or contain "không thể", so other
        ' messages do not count. The four that remain must appear in exactly this order.
        Assert.Equal({"Xoá học phần thành công", "Học phần này đã nhập điểm, bạn không thể xoá được", "Chương trình đào tạo này đã nhập điểm, bạn không thể xoá được",
                      "Xoá chương trình đào tạo thành công"}, msgs.Where(Function(m) m.StartsWith("Xoá") OrElse m.Contains("không thể")).ToArray())
        ' Both counts must be zero, so the programme row and its remaining detail rows are gone.
        Assert.Equal(0, Dem("SELECT COUNT(*) FROM svChuongTrinhDaoTao WHERE ID_dt=@D", Db.P("@D", ID_dt)) + Dem("SELECT COUNT(*) FROM svChuongTrinhDaoTaoChiTiet WHERE ID_dt=@D", Db.P("@D", ID_dt)))
    End Sub

    ''' <summary>
    ''' Edits the programme's totals and its only subject row in the grids and saves them with a
    ''' single click.
    ''' </summary>
    <Fact>
    Public Sub ProgrammeAndSubjectDetailsAreSaved()
        Dim d As New CurriculumData("CTSV", 1)
        Dim ID_dt As Integer = d.ChuongTrinh(1, d.ID_mon(0))
        Dim f As frmChuongTrinhDaoTaoList = Mo_ctdt(ID_dt)
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser()
                                                     ' The programme takes 8 terms and 120 credits; its subject moves to term 3 with 4 credits.
                                                     Dim dv As DataView = Luoi(f.grdViewCTDT)
                                                     ' First throws if the programme is not in the list,
                                                     ' which stops the test there.
                                                     Dim r As DataRowView = dv.Cast(Of DataRowView).First(Function(x) CInt(x("ID_dt")) = ID_dt)
                                                     r("So_tin_chi") = 120 : r("So_ky_hoc") = 8 : r.EndEdit()
                                                     ' The programme has one subject, so row 0 of the
                                                     ' detail grid is that subject.
                                                     Dim m As DataRowView = Luoi(f.grdViewCTDTChiTiet)(0)
                                                     m("Ky_thu") = 3 : m("So_hoc_trinh") = 4 : m.EndEdit()
                                                     f.cmdSave.PerformClick()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        UniMarkApp.Dong(f)
        ' Both values are packed into one number: 120 * 100 + 8 = 12008.
        Assert.True(Dem("SELECT So_tin_chi * 100 + So_ky_hoc FROM svChuongTrinhDaoTao WHERE ID_dt=@D", Db.P("@D", ID_dt)) = 12008, String.Join("; ", msgs))
        ' Term and credits are packed the same way: 3 * 10 + 4 = 34.
        Assert.Equal(34, Dem("SELECT Ky_thu * 10 + So_hoc_trinh FROM svChuongTrinhDaoTaoChiTiet WHERE ID_dt=@D", Db.P("@D", ID_dt)))
        Assert.Contains("Cập nhật thành công", msgs)
    End Sub

    ''' <summary>
    ''' Moves the first subject's marks to the second subject for the programme's class, then runs
    ''' the move again to check that the now-marked subject is refused.
    ''' </summary>
    <Fact>
    Public Sub MarksOfASubjectMoveToItsReplacement()
        Dim d As New CurriculumData("CTTT", 2)
        Dim ID_dt As Integer = d.ChuongTrinh(1, d.ID_mon(0), d.ID_mon(1))
        ' The class is tied to the programme, so its student's mark is among those the move
        ' handles.
        Db.Exec("UPDATE svLop SET ID_dt=@D WHERE ID_lop=@L", Db.P("@D", ID_dt), Db.P("@L", d.ID_lop))
        Dim sv As Integer = CInt(Db.Scalar("INSERT INTO svSinhVien (Ma_sv, Ho_ten, Ngay_sinh, ID_lop) VALUES ('CTTT01', 'Sinh viên CTTT', '2005-01-01', @L) RETURNING ID_sv", Db.P("@L", d.ID_lop)))
        Dim ID_diem As Integer = CInt(Db.Scalar("INSERT INTO svDiem (ID_sv, ID_mon, ID_dt, Hoc_ky, Nam_hoc, TBCHP) VALUES (@S, @M, @D, 1, '2024-2025', 7) RETURNING ID_diem",
            Db.P("@S", sv), Db.P("@M", d.ID_mon(0)), Db.P("@D", ID_dt)))
        Dim f As frmChuongTrinhDaoTaoList = Mo_ctdt(ID_dt)
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 ' The first subject's marks of the programme's class go to the second; a second run finds the second one marked.
                                                 Using dc As DialogCloser = UniMarkApp.Khi(Of frmChuongTrinhDaotaoChuyenDiemMonHoc)(
                                                     Sub(t)
                                                         ' The lists hold the codes as text.
                                                         t.cmbID_mon_cu.SelectedValue = d.ID_mon(0).ToString()
                                                         ' The new subject's value is also set as text, like
                                                         ' the old one above.
                                                         t.cmbID_mon_moi.SelectedValue = d.ID_mon(1).ToString()
                                                         t.btnUpdateMon.PerformClick()
                                                         ' The second click finds the second subject already
                                                         ' marked, which raises the refusal message asserted
                                                         ' at the end.
                                                         t.btnUpdateMon.PerformClick()
                                                         t.Close()
                                                     End Sub, MsgBoxResult.Yes)
                                                     f.mnuThaythe_mon.PerformClick()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        UniMarkApp.Dong(f)
        ' The same svDiem row now carries the second subject's ID_mon, so the mark was moved
        ' rather than copied.
        Assert.True(Dem("SELECT ID_mon FROM svDiem WHERE ID_diem=@D", Db.P("@D", ID_diem)) = d.ID_mon(1), String.Join("; ", msgs))
        Assert.Contains("Đã cập nhật thành công thay thế điểm giữa hai môn", msgs)
        Assert.Contains("Môn học mới đã có điểm, bạn phải xóa hết điểm của môn học mới trước", msgs)
    End Sub

    ''' <summary>
    ''' Assigns a formula to the programme's only subject through the formula window, reads the
    ''' assignment, then clears it.
    ''' </summary>
    <Fact>
    Public Sub MarkFormulaIsGivenToAProgrammeSubjectAndTakenBack()
        MarkEntryTests.DangNhap()
        Dim d As New CurriculumData("CTCT", 1)
        Dim ID_dt As Integer = d.ChuongTrinh(1, d.ID_mon(0))
        ' The formula is inserted directly so the window only has to find it in its list.
        Dim ID_cong_thuc As Integer = CInt(Db.Scalar("INSERT INTO svDiemCongThuc (Ten_cong_thuc, Cong_thuc_tinh_diem_TBCHP) VALUES ('CTCT', '(CC+GK)/2*0.3+THI*0.7') RETURNING ID_cong_thuc"))
        ' COALESCE turns an unassigned formula into 0. The programme has one subject, so the query
        ' reads one row.
        Dim Sql As String = "SELECT COALESCE(ID_cong_thuc, 0) FROM svChuongTrinhDaoTaoChiTiet WHERE ID_dt=@D"
        ' Stays -1 unless the read inside the window runs.
        Dim gan As Integer = -1
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser(MsgBoxResult.Yes)
                                                     Dim f As New frmChuongTrinhDaotaoCongthucDiem
                                                     f.Show()
                                                     ' System, faculty, cohort and major are chosen in
                                                     ' turn, which selects the programme whose subjects
                                                     ' the window lists.
                                                     f.cmbID_he.SelectedValue = d.ID_he
                                                     f.cmbID_khoa.SelectedValue = d.ID_khoa
                                                     f.cmbKhoa_hoc.SelectedValue = 2024
                                                     f.cmbID_chuyen_nganh.SelectedValue = d.ID_chuyen_nganh
                                                     Dim cot As Integer = f.grdCong_thuc_diem.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.Visible).Index
                                                     ' FindIndex returns -1 when the formula is missing
                                                     ' from the list, and Rows(-1) then throws.
                                                     Dim k As Integer = Luoi(f.grdCong_thuc_diem).Cast(Of DataRowView)().ToList().FindIndex(Function(r) CInt(r("ID_cong_thuc")) = ID_cong_thuc)
                                                     f.grdCong_thuc_diem.CurrentCell = f.grdCong_thuc_diem.Rows(k).Cells(cot)
                                                     ' The programme's subject ticked, given the formula, then ticked again and cleared.
                                                     f.grdViewCTDTChiTiet.CurrentCell = Nothing
                                                     Ghi(f.grdViewCTDTChiTiet, Function(r) 1, "Chon")
                                                     f.cmdSave.PerformClick()
                                                     ' The value is read while the window is still open,
                                                     ' between the save and the delete.
                                                     gan = Dem(Sql, Db.P("@D", ID_dt))
                                                     Ghi(f.grdViewCTDTChiTiet, Function(r) 1, "Chon")
                                                     ' The subject is ticked again first. Deleting then
                                                     ' clears the formula, so the final read expects 0.
                                                     f.cmdDelete_cong_thuc.PerformClick()
                                                     f.Close()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        Assert.True(gan = ID_cong_thuc, String.Join("; ", msgs))
        Assert.Equal(0, Dem(Sql, Db.P("@D", ID_dt)))
    End Sub

    ''' <summary>
    ''' Maps the subject of programme 1 to the subject of programme 2 of the same major, checks the
    ''' grid and the database, then removes the mapping.
    ''' </summary>
    <Fact>
    Public Sub SubjectsOfTwoProgrammesAreMappedAndUnmapped()
        Dim d As New CurriculumData("CTAX", 2)
        ' Programmes 1 and 2 of one major, each holding a single subject, so row 0 of each subject
        ' grid is that subject.
        d.ChuongTrinh(1, d.ID_mon(0))
        d.ChuongTrinh(2, d.ID_mon(1))
        ' Passing 0 matches no programme row. The mapping window does not depend on the current
        ' programme.
        Dim f As frmChuongTrinhDaoTaoList = Mo_ctdt(0)
        Dim so As New List(Of Integer)
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 ' The first subject of programme 1 stands for the second one of programme 2 of the same major.
                                                 Using dc As DialogCloser = UniMarkApp.Khi(Of frmChuongTrinhDaoTaoMonHocAnhXa)(
                                                     Sub(x)
                                                         ' Each array lists one side's five combo boxes,
                                                         ' followed by the index to pick in its
                                                         ' programme-number box: 0 for side 1 and 1 for side
                                                         ' 2. The boxes are set in this order.
                                                         For Each c As Object() In {New Object() {x.cmbID_he1, x.cmbID_khoa1, x.cmbKhoa_hoc1, x.cmbSoCTDT1, x.cmbID_chuyen_nganh1, 0},
                                                                                    New Object() {x.cmbID_he2, x.cmbID_khoa2, x.cmbKhoa_hoc2, x.cmbSoCTDT2, x.cmbID_chuyen_nganh2, 1}}
                                                             CType(c(0), ComboBox).SelectedValue = d.ID_he
                                                             CType(c(1), ComboBox).SelectedValue = d.ID_khoa
                                                             CType(c(2), ComboBox).SelectedValue = 2024
                                                             ' The programme number is chosen by position, which
                                                             ' assumes programme 1 is listed before programme 2.
                                                             CType(c(3), ComboBox).SelectedIndex = CInt(c(5))
                                                             CType(c(4), ComboBox).SelectedValue = d.ID_chuyen_nganh
                                                         Next
                                                         ' As in Mo_ctdt, the current cell goes on the first
                                                         ' visible column, because a hidden column's cell
                                                         ' cannot be current.
                                                         x.grdMonCTDT1.CurrentCell = x.grdMonCTDT1.Rows(0).Cells(x.grdMonCTDT1.Columns.Cast(Of DataGridViewColumn)().First(Function(k) k.Visible).Index)
                                                         x.grdMonCTDT2.CurrentCell = x.grdMonCTDT2.Rows(0).Cells(x.grdMonCTDT2.Columns.Cast(Of DataGridViewColumn)().First(Function(k) k.Visible).Index)
                                                         x.btnAdd.PerformClick()
                                                         ' so collects grid count after add, database count
                                                         ' after add, and grid count after delete, expected
                                                         ' {1, 1, 0}.
                                                         so.Add(Luoi(x.grdMonAnhXa).Count)
                                                         so.Add(Dem("SELECT COUNT(*) FROM svChuongTrinhDaoTaoMonAnhXa WHERE ID_mon1=@A AND ID_mon2=@B", Db.P("@A", d.ID_mon(0)), Db.P("@B", d.ID_mon(1))))
                                                         x.btnDel.PerformClick()
                                                         so.Add(Luoi(x.grdMonAnhXa).Count)
                                                         x.Close()
                                                     End Sub)
                                                     f.mnuHocPhanAnhXa.PerformClick()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        UniMarkApp.Dong(f)
        Assert.True(so.SequenceEqual({1, 1, 0}), String.Join(",", so) & " | " & String.Join("; ", msgs))
        ' Exactly these two messages must appear, so any other prompt or error fails the test.
        Assert.Equal({"Đã thêm thành công !", "Đã xóa thành công !"}, msgs.ToArray())
    End Sub

    ''' <summary>
    ''' Ticks every class of the major in the class-assignment window and saves. The test's own
    ''' class must then carry the programme.
    ''' </summary>
    <Fact>
    Public Sub ClassIsAssignedToAProgramme()
        Dim d As New CurriculumData("CTGL", 1)
        Dim ID_dt As Integer = d.ChuongTrinh(1, d.ID_mon(0))
        Dim f As frmChuongTrinhDaoTaoList = Mo_ctdt(ID_dt)
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As DialogCloser = UniMarkApp.Khi(Of frmChuongTrinhDaoTaoGanLop)(
                                                     Sub(c)
                                                         ' Every class of the major is ticked (the grid holds no cell in edit, as after a click on the box).
                                                         c.grdViewLop.CurrentCell = Nothing
                                                         ' Ticking the check box is what selects every listed
                                                         ' class; the grid itself is not touched.
                                                         c.chkAll1.Checked = True
                                                         c.cmdSave.PerformClick()
                                                         c.Close()
                                                     End Sub)
                                                     f.cmdGanLopHoc.PerformClick()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        UniMarkApp.Dong(f)
        ' COALESCE reads an unassigned class as 0, which cannot equal the programme's id.
        Assert.True(Dem("SELECT COALESCE(ID_dt, 0) FROM svLop WHERE ID_lop=@L", Db.P("@L", d.ID_lop)) = ID_dt, String.Join("; ", msgs))
    End Sub

    ''' <summary>
    ''' Starts with the class already assigned, unticks it in the window and saves. The class must
    ''' then hold 0 as its ID_dt.
    ''' </summary>
    <Fact>
    Public Sub ClassUntickedLeavesTheProgramme()
        Dim d As New CurriculumData("CTBL", 1)
        Dim ID_dt As Integer = d.ChuongTrinh(1, d.ID_mon(0))
        ' Assigning the class before the window opens is what makes its row open ticked.
        Db.Exec("UPDATE svLop SET ID_dt=@D WHERE ID_lop=@L", Db.P("@D", ID_dt), Db.P("@L", d.ID_lop))
        Dim f As frmChuongTrinhDaoTaoList = Mo_ctdt(ID_dt)
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As DialogCloser = UniMarkApp.Khi(Of frmChuongTrinhDaoTaoGanLop)(
                                                     Sub(c)
                                                         ' The class follows the curriculum, so it opens ticked; a click on its box clears it.
                                                         Bam(c.grdViewLop, 0, "Chon")
                                                         c.cmdSave.PerformClick()
                                                         c.Close()
                                                     End Sub)
                                                     f.cmdGanLopHoc.PerformClick()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        UniMarkApp.Dong(f)
        Assert.True(Dem("SELECT ID_dt FROM svLop WHERE ID_lop=@L", Db.P("@L", d.ID_lop)) = 0, String.Join("; ", msgs))
    End Sub
#End Region

#Region "Mark entry"
    ''' <summary>
    ''' Opens the class list for a class of three students and compares the grid count with the
    ''' totals shown in the three text boxes.
    ''' </summary>
    <Fact>
    Public Sub ClassListShowsItsStudentsAndCounts()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("DSC", 3)
        Db.Exec("UPDATE svSinhVien SET ID_gioi_tinh=1 WHERE ID_sv=@S", Db.P("@S", d.ID_sv(0)))
        Dim kq As String() = Ui.Run(Function()
                                        Using dc As New DialogCloser()
                                            Dim f As New frmDanhSachLop
                                            f.Show()
                                            MarkEntryTests.Chon_lop(f.trvLop, d)
                                            ' The joined string reads grid rows, student total,
                                            ' men and women, expected "3|3|2|1".
                                            Dim s As String = Luoi(f.grdDanhSachSinhVien).Count & "|" & f.txtSo_sv.Text & "|" & f.txtNam.Text & "|" & f.txtNu.Text
                                            f.Close()
                                            Return {s, String.Join("; ", dc.Messages)}
                                        End Using
                                    End Function)
        ' Three students: two men, one woman.
        Assert.True(kq(0) = "3|3|2|1", kq(0) & " " & kq(1))
    End Sub

    ''' <summary>
    ''' Adds a third student through the list's add window, then lets the first student go. It
    ''' checks the grid count after each step and the students' ID_lop afterwards.
    ''' </summary>
    <Fact>
    Public Sub ClassListTakesANewStudentAndLetsOneGo()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("DSA", 2)
        Dim so() As Integer = Ui.Run(Function()
                                         Using dc As New DialogCloser(MsgBoxResult.Yes)
                                             Dim f As New frmDanhSachLop
                                             f.Show()
                                             MarkEntryTests.Chon_lop(f.trvLop, d)
                                             ' The new student's window opens beside the list, which shows him once he is saved.
                                             f.cmdAdd.PerformClick()
                                             ' Last takes the most recently opened add window, in
                                             ' case an earlier one is still open.
                                             Dim a As frmDanhsach_lop_add = Application.OpenForms.OfType(Of frmDanhsach_lop_add)().Last()
                                             a.cmbID_lop.SelectedValue = d.ID_lop
                                             a.txtMa_sv.Text = "DSA03"
                                             a.txtHo_Ten.Text = "Phạm Văn Mới"
                                             ' The date picker must be checked, or its value is
                                             ' not read as set.
                                             a.dtmNgay_sinh.Checked = True
                                             a.dtmNgay_sinh.Value = New Date(2005, 5, 5)
                                             a.cmdSave.PerformClick()
                                             Dim dv As DataView = Luoi(f.grdDanhSachSinhVien)
                                             Dim sau_them As Integer = dv.Count
                                             ' The first student leaves the class.
                                             Bam(f.grdDanhSachSinhVien, Enumerable.Range(0, dv.Count).First(Function(i) dv(i)("Ma_sv").ToString() = "DSA01"), "Chon")
                                             f.cmdDelete.PerformClick()
                                             Dim sau_xoa As Integer = Luoi(f.grdDanhSachSinhVien).Count
                                             f.Close()
                                             Return {sau_them, sau_xoa}
                                         End Using
                                     End Function)
        ' Three rows after adding and two after the first student leaves.
        Assert.Equal({3, 2}, so)
        Assert.Equal(d.ID_lop, Dem("SELECT ID_lop FROM svSinhVien WHERE Ma_sv='DSA03'"))
        ' DSA01's ID_lop must read 0, so the student no longer belongs to the class.
        Assert.Equal(0, Dem("SELECT ID_lop FROM svSinhVien WHERE Ma_sv='DSA01'"))
    End Sub

    ''' <summary>
    ''' Leaves one component out of the subject in the components window and checks that the entry
    ''' grid loses exactly one component column.
    ''' </summary>
    <Fact>
    Public Sub ComponentLeftOutOfASubjectLeavesItsColumn()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("TDT", 1, 3)
        ' The two values returned here are passed as the second and third arguments of
        ' KhoiTaoDuLieu below.
        Dim tc() As Integer = d.Lop_tin_chi(d.ID_mon(0))
        Dim dc0 As New List(Of String)
        Dim so() As Integer = Ui.Run(Function()
                                         Using dc As DialogCloser = UniMarkApp.Khi(Of frmThayDoiThanhPhan)(
                                             Sub(t)
                                                 ' The first component chosen is left out (no cell in edit, as after a click on the box).
                                                 t.grdViewTP.CurrentCell = Nothing
                                                 Dim dv As DataView = Luoi(t.grdViewTP)
                                                 ' Only the first ticked component is cleared; Exit
                                                 ' For leaves the others chosen.
                                                 For i As Integer = 0 To dv.Count - 1
                                                     If CBool(dv(i)("Chon")) Then
                                                         dv(i)("Chon") = False
                                                         dv(i).EndEdit()
                                                         Exit For
                                                     End If
                                                 Next
                                                 t.cmdSave.PerformClick()
                                             End Sub)
                                             Dim f As New frmNhapDiemThanhPhanLopTinChi
                                             f.Show()
                                             f.trvLopTinChi.KhoiTaoDuLieu(d.ID_he, tc(0), tc(1), d.ID_mon(0), 1, d.Nam_hoc)
                                             ' The load and select handlers are called by name, so
                                             ' the grid is filled before its columns are counted.
                                             Goi(f, "frmNhapDiemThanhPhanLopTinChi_Load")
                                             Goi(f, "trvLop_Select")
                                             Dim truoc As Integer = Cot_thanh_phan(f.grdViewDiem).Length
                                             f.cmdThanh_phan_diem.PerformClick()
                                             Dim sau As Integer = Cot_thanh_phan(f.grdViewDiem).Length
                                             f.Close()
                                             dc0.AddRange(dc.Messages)
                                             Return {truoc, sau}
                                         End Using
                                     End Function)
        ' The count before must be above 1, so a component remains after one is left out, and the
        ' count after must be exactly one lower.
        Assert.True(so(0) > 1 AndAlso so(1) = so(0) - 1, so(0) & "/" & so(1) & " " & String.Join(" | ", dc0))
    End Sub

    ''' <summary>
    ''' Gives the first student of a two-student class a bonus of 0.5 with a reason. It checks that
    ''' only that student has a stored row.
    ''' </summary>
    <Fact>
    Public Sub BonusPointsOfATermAreSaved()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("THK", 2)
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser()
                                                     Dim f As New frmDiemThuongHocTap
                                                     f.Show()
                                                     f.cmbHoc_ky.SelectedValue = 1
                                                     f.cmbNam_hoc.Text = d.Nam_hoc
                                                     MarkEntryTests.Chon_lop(f.trvLop, d)
                                                     Dim dv As DataView = Luoi(f.grdViewDiem)
                                                     ' Only row 0 is edited, so the other student must
                                                     ' have no row.
                                                     dv(0)("Diem") = 0.5
                                                     dv(0)("Ly_do") = "Giải Olympic"
                                                     dv(0).EndEdit()
                                                     f.cmdSave.PerformClick()
                                                     f.Close()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        Dim dt As DataTable = Db.Table("SELECT * FROM svDiemThuongHocTap WHERE ID_sv IN (@A, @B)", Db.P("@A", d.ID_sv(0)), Db.P("@B", d.ID_sv(1)))
        ' Exactly one row for the two students; the failure text lists the messages from the save.
        Assert.True(dt.Rows.Count = 1, String.Join("; ", msgs))
        Assert.Equal(d.ID_sv(0), CInt(dt.Rows(0)("ID_sv")))
        Assert.Equal(0.5, CDbl(dt.Rows(0)("Diem")), 2)
        Assert.Equal("Giải Olympic", dt.Rows(0)("Ly_do").ToString())
    End Sub

    ''' <summary>
    ''' Enters a first attempt and a better second attempt for one student, cancels a result through
    ''' the cancel window, and counts the list of cancelled results.
    ''' </summary>
    <Fact>
    Public Sub CancelledResultsAreListed()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("HKL", 1, 3)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 6, 6, 5)
        ' The trailing 1 and 2 are the same arguments MarkRulesTests passes for a second exam
        ' attempt, here with an exam mark of 10 against 5.
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 6, 6, 10, 1, 2)
        Dim n As Integer = Ui.Run(Function()
                                      Using dc As DialogCloser = UniMarkApp.Khi(Of frmHuyKetQuaDiem)(Sub(h)
                                                                                                         h.txtMa_sv.Text = "HKL01"
                                                                                                         ' Only the first row of the student's results is
                                                                                                         ' ticked for cancelling.
                                                                                                         Bam(h.grdViewDiem, 0, "Chon")
                                                                                                         h.btnHuyDiem.PerformClick()
                                                                                                         h.Close()
                                                                                                     End Sub)
                                          Dim f As New frmHuyKetQuaDiemList
                                          f.Show()
                                          ' This click opens the cancel window that the Khi
                                          ' handler fills. The list is counted after that window
                                          ' has closed.
                                          f.cmdHuy.PerformClick()
                                          Dim c As Integer = Luoi(f.grdViewDiem).Count
                                          f.Close()
                                          Return c
                                      End Using
                                  End Function)
        ' The improvement attempt cancelled is listed.
        Assert.Equal(1, n)
    End Sub
#End Region

#Region "Second major"
    ''' <summary>
    ''' Filters the second-major list down to one student, stops that student, and checks that only
    ''' that student's row is marked stopped.
    ''' </summary>
    <Fact>
    Public Sub SecondMajorListIsFilteredAndAStudentStopped()
        MarkEntryTests.DangNhap()
        ' -1 enrols the two students without entering marks.
        Dim x() As MarkData = Nganh2("DN", -1)
        Dim kq As String = Ui.Run(Function()
                                      Using dc As New DialogCloser(MsgBoxResult.Yes)
                                          Dim f As New frmDanhSachSinhVienNganh2
                                          f.Show()
                                          f.cmdLocDanhSach.PerformClick()
                                          Chon_nganh2(f.HeKhoaKhoaNganh2, x(1))
                                          ' The student code is typed into the name box, which
                                          ' narrows the list to the first student.
                                          f.txtHo_ten.Text = "DN101"
                                          Dim dv As DataView = Luoi(f.grdViewSinhVienNganh2)
                                          Dim c As Integer = dv.Count
                                          Bam(f.grdViewSinhVienNganh2, 0, "Chon")
                                          f.cmdNgungNganh2.PerformClick()
                                          f.Close()
                                          Return c & ": " & String.Join("; ", dc.Messages)
                                      End Using
                                  End Function)
        ' The count before stopping leads the string, so "1:" means the filter left exactly one
        ' row.
        Assert.True(kq.StartsWith("1:"), kq)
        Assert.Equal(1, Dem("SELECT COUNT(*) FROM svDanhSachNganh2 WHERE ID_dt2=@DT AND Ngung_hoc=1", Db.P("@DT", x(1).ID_dt)))
        ' The stopped row must belong to d's first student, not merely be any one row.
        Assert.Equal(1, Dem("SELECT COUNT(*) FROM svDanhSachNganh2 WHERE ID_dt2=@DT AND Ngung_hoc=1 AND ID_sv=@S", Db.P("@DT", x(1).ID_dt), Db.P("@S", x(0).ID_sv(0))))
    End Sub

    ''' <summary>
    ''' Admits the second student of a two-student class to d2's programme under a decision number.
    ''' It then checks the stored row and the list reloaded for that student.
    ''' </summary>
    <Fact>
    Public Sub StudentsAreAdmittedToASecondMajor()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("XH1", 2)
        ' d2 provides only the programme used by the admission window.
        Dim d2 As New MarkData("XH2", 0, 3)
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As DialogCloser = UniMarkApp.Khi(Of frmXetHocNganh2)(
                                                     Sub(x)
                                                         x.cmbID_dt2.SelectedValue = d2.ID_dt
                                                         x.txtSo_qd.Text = "7/QĐ-N2"
                                                         MarkEntryTests.Chon_lop(x.trvLop, d)
                                                         Dim dv As DataView = Luoi(x.grdViewSinhVien)
                                                         ' Sorting by code makes index 1 the second student,
                                                         ' which the assertions below expect to be the only
                                                         ' one admitted.
                                                         dv.Sort = "Ma_sv"
                                                         dv(1)("Chon") = 1
                                                         dv(1).EndEdit()
                                                         x.cmdSave.PerformClick()
                                                         x.Close()
                                                     End Sub)
                                                     Dim f As New frmDanhSachSinhVienNganh2
                                                     f.Show()
                                                     ' The button opens the admission window that the Khi
                                                     ' handler fills.
                                                     f.cmdThemNganh2.PerformClick()
                                                     Chon_nganh2(f.HeKhoaKhoaNganh2, d2)
                                                     f.txtHo_ten.Text = "XH102"
                                                     ' The list count is added to the messages so that
                                                     ' the Contains check at the end can assert it.
                                                     dc.Messages.Add("listed=" & Luoi(f.grdViewSinhVienNganh2).Count)
                                                     f.Close()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        ' The second student only, in d2's programme under the decision, and the reloaded list shows him.
        Dim dt As DataTable = Db.Table("SELECT ID_sv, Khoa_hoc2, So_qd FROM svDanhSachNganh2 WHERE ID_dt2=@DT", Db.P("@DT", d2.ID_dt))
        Assert.True(dt.Rows.Count = 1, String.Join("; ", msgs))
        Assert.Equal(d.ID_sv(1), CInt(dt.Rows(0)("ID_sv")))
        Assert.Equal("7/QĐ-N2", dt.Rows(0)("So_qd").ToString())
        ' The stored cohort must be 2024, although the handler never sets it.
        Assert.Equal(2024, CInt(dt.Rows(0)("Khoa_hoc2")))
        Assert.Contains("listed=1", msgs)
    End Sub

    ''' <summary>
    ''' Two students register online for a new major, one with marks of 8 and one with 4.5.
    ''' Approving all of them must admit only the eligible one and note the other as not eligible.
    ''' </summary>
    <Fact>
    Public Sub OnlineRegistrationsForASecondMajorAreApproved()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("DKO", 2, 3)
        ' The first student has a good first year, the second a weak one.
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 8, 8, 8)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(1), 4.5, 4.5, 4.5)
        ' A major and a programme are inserted directly, so the approved row can be matched to
        ' dt2.
        Dim cn2 As Integer = CInt(Db.Scalar("INSERT INTO svChuyenNganh (Ma_chuyen_nganh, Chuyen_nganh) VALUES ('DKO2', 'Chuyên ngành DKO2') RETURNING ID_chuyen_nganh"))
        Dim dt2 As Integer = CInt(Db.Scalar("INSERT INTO svChuongTrinhDaoTao (ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh) VALUES (@H, @K, 2024, @C) RETURNING ID_dt",
            Db.P("@H", d.ID_he), Db.P("@K", d.ID_khoa), Db.P("@C", cn2)))
        For Each sv As Integer In d.ID_sv
            ' Each student registers for the new major, not for a programme; the approval has to
            ' find dt2 from the major.
            Db.Exec("INSERT INTO svDanhSachNganh2DangKy (ID_sv, ID_chuyen_nganh2, Ngay_dang_ky) VALUES (@S, @C, '2025-09-01')", Db.P("@S", sv), Db.P("@C", cn2))
        Next
        Dim trang_thai As New List(Of String)
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As DialogCloser = UniMarkApp.Khi(Of frmDanhSachSinhVienNganh2Online)(
                                                     Sub(x)
                                                         TranscriptTests.Chon_lop(x.HeKhoaKhoaLop1, d)
                                                         x.cmbHoc_ky.SelectedIndex = 0
                                                         x.cmbNam_hoc.Text = "2025-2026"
                                                         x.cmdSearch.PerformClick()
                                                         Dim dv As DataView = Luoi(x.grdViewSinhVienNganh2DangKy)
                                                         ' Sorting by code puts the first student before the
                                                         ' second, which matches the order of the two
                                                         ' expected statuses.
                                                         dv.Sort = "Ma_sv"
                                                         trang_thai.AddRange(dv.Cast(Of DataRowView).Select(Function(r) r("Trang_thai").ToString()))
                                                         x.grdViewSinhVienNganh2DangKy.CurrentCell = x.grdViewSinhVienNganh2DangKy.Rows(0).Cells(1)
                                                         ' Every row is ticked, so the single approval in the
                                                         ' message must come from the eligibility check, not
                                                         ' from the selection.
                                                         x.chkAll.Checked = True
                                                         x.txtSo_QD.Text = "9/QĐ-N2"
                                                         x.dtmNgay_qd.Checked = True
                                                         x.cmbKhoa_hoc2.SelectedValue = 2024
                                                         x.cmdDuyet_dang_ky.PerformClick()
                                                         x.Close()
                                                     End Sub)
                                                     Dim f As New frmDanhSachSinhVienNganh2
                                                     f.Show()
                                                     ' This button opens the online-registration window
                                                     ' handled above.
                                                     f.cmdXetSinhVienDangkyOnline.PerformClick()
                                                     f.Close()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        Dim m As String = String.Join("; ", msgs)
        Assert.True(trang_thai.SequenceEqual({"Đủ điều kiện học ngành 2", "Không đủ điều kiện học ngành 2"}), String.Join(", ", trang_thai) & " | " & m)
        Assert.Contains("Đã xét duyệt 1 sinh viên đủ điều kiện ngành 2 thành công !", msgs)
        ' The eligible student's row must point at the programme inserted for the new major and
        ' carry the decision number typed in.
        Assert.Equal(dt2, Dem("SELECT ID_dt2 FROM svDanhSachNganh2 WHERE ID_sv=@S AND So_qd='9/QĐ-N2'", Db.P("@S", d.ID_sv(0))))
        Assert.Equal(0, Dem("SELECT COUNT(*) FROM svDanhSachNganh2 WHERE ID_sv=@S", Db.P("@S", d.ID_sv(1))))
        ' The weak student gets no second-major row, and the registration's note must start with
        ' the not-eligible text.
        Assert.StartsWith("Không đủ điều kiện", Db.Scalar("SELECT Ghi_chu FROM svDanhSachNganh2DangKy WHERE ID_sv=@S", Db.P("@S", d.ID_sv(1))).ToString())
    End Sub

    ''' <summary>
    ''' Enters mark 7 in every component column for both second-major students and checks the stored
    ''' rows and the averages shown after saving.
    ''' </summary>
    <Fact>
    Public Sub SecondMajorComponentMarks()
        Dim x() As MarkData = Nganh2("TN", -1)
        Dim d As MarkData = x(0), d2 As MarkData = x(1)
        Dim so_cot As Integer = 0
        ' The form is opened under the code 382.
        Dim f As frmNhapDiemThanhPhanNganh2 = UniMarkApp.Mo(Of frmNhapDiemThanhPhanNganh2)("382")
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser()
                                                     ' Term, year, the second programme's major and the subject; every component mark 7.
                                                     f.cmbHoc_ky.SelectedIndex = 0
                                                     f.cmbNam_hoc.Text = d.Nam_hoc
                                                     SecondMajorTests.Chon(f.TreeViewNganh2, d2)
                                                     f.cmbID_mon.SelectedValue = d2.ID_mon(0)
                                                     ' The component columns are counted before filling,
                                                     ' so the database check can expect two rows per
                                                     ' column.
                                                     so_cot = Cot_thanh_phan(f.grdViewDiem).Length
                                                     Go(f.grdViewDiem, Function(r) 7, Cot_thanh_phan(f.grdViewDiem))
                                                     f.cmdSave.PerformClick()
                                                     dc.Messages.Add(Hien(f.grdViewDiem, "TBCBP"))
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        UniMarkApp.Dong(f)
        ' Both second-major students get their marks, on the second programme, shown again with their average.
        Assert.Contains("7.0 7.0", msgs)
        ' The so_cot > 0 condition keeps the check from passing as 0 = 2 * 0 when no column was
        ' found. Otherwise there must be one stored 7 per student and column, tied to d2's
        ' programme.
        Assert.True(so_cot > 0 AndAlso Dem("SELECT COUNT(*) FROM svDiemThanhPhan t JOIN svDiem x ON x.ID_diem=t.ID_diem WHERE x.ID_mon=@M AND x.ID_dt=@DT AND t.Diem=7",
            Db.P("@M", d2.ID_mon(0)), Db.P("@DT", d2.ID_dt)) = 2 * so_cot, String.Join("; ", msgs))
    End Sub

    ''' <summary>
    ''' Locks component marks in one window and exam marks in another for d2's subject. The
    ''' second-major students have marks of 8, 6 and 7.
    ''' </summary>
    <Fact>
    Public Sub SecondMajorComponentAndExamLocks()
        ' Exam mark 7 gives each of the two students an exam row to lock.
        Dim x() As MarkData = Nganh2("KN", 7)
        Dim d As MarkData = x(0), d2 As MarkData = x(1)
        Dim f As frmKhoaDiemThanhPhanNganh2 = UniMarkApp.Mo(Of frmKhoaDiemThanhPhanNganh2)("387")
        Dim g As frmKhoaDiemThiNganh2 = UniMarkApp.Mo(Of frmKhoaDiemThiNganh2)("388")
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser()
                                                     ' Both windows get the same term, year, programme
                                                     ' and subject, with every row ticked before Lock.
                                                     f.cmbHoc_ky.SelectedIndex = 0
                                                     f.cmbNam_hoc.Text = d.Nam_hoc
                                                     SecondMajorTests.Chon(f.TreeViewNganh2, d2)
                                                     f.cmbID_mon.SelectedValue = d2.ID_mon(0)
                                                     f.chkCheck_All.Checked = True
                                                     f.cmdLock.PerformClick()
                                                     g.cmbHoc_ky.SelectedIndex = 0
                                                     g.cmbNam_hoc.Text = d.Nam_hoc
                                                     SecondMajorTests.Chon(g.TreeViewNganh2, d2)
                                                     g.cmbID_mon.SelectedValue = d2.ID_mon(0)
                                                     g.chkCheck_All.Checked = True
                                                     g.cmdLock.PerformClick()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        UniMarkApp.Dong(f)
        UniMarkApp.Dong(g)
        Dim m As String = String.Join("; ", msgs)
        ' No component row of the subject may remain unlocked, and at least one must be locked.
        Assert.True(Dem("SELECT COUNT(*) FROM svDiemThanhPhan t JOIN svDiem x ON x.ID_diem=t.ID_diem WHERE x.ID_mon=@M AND t.Locked=0", Db.P("@M", d2.ID_mon(0))) = 0 AndAlso
                    Dem("SELECT COUNT(*) FROM svDiemThanhPhan t JOIN svDiem x ON x.ID_diem=t.ID_diem WHERE x.ID_mon=@M AND t.Locked=1", Db.P("@M", d2.ID_mon(0))) > 0, m)
        ' Exactly two exam rows are locked, one for each enrolled student.
        Assert.True(Dem("SELECT COUNT(*) FROM svDiemThi t JOIN svDiem x ON x.ID_diem=t.ID_diem WHERE x.ID_mon=@M AND t.Locked=1", Db.P("@M", d2.ID_mon(0))) = 2, m)
    End Sub

    ''' <summary>
    ''' A weak student (marks 2) and a good student who was stopped earlier (marks 9). It lists each
    ''' of the three views, then lets the student in the last view continue.
    ''' </summary>
    <Fact>
    Public Sub SecondMajorStandingListsTheWeakStudentToStop()
        MarkEntryTests.DangNhap()
        Dim x() As MarkData = Nganh2("XN", -1)
        Dim d As MarkData = x(0), d2 As MarkData = x(1)
        ' Marks are entered on d2's subject under d2's programme, after Nganh2 enrolled both
        ' students without marks.
        d.Nhap_diem(d2.ID_mon(0), d.ID_sv(0), 2, 2, 2, ID_dt:=d2.ID_dt)
        d.Nhap_diem(d2.ID_mon(0), d.ID_sv(1), 9, 9, 9, ID_dt:=d2.ID_dt)
        Db.Exec("UPDATE svDanhSachNganh2 SET Ngung_hoc=1 WHERE ID_sv=@S", Db.P("@S", d.ID_sv(1)))
        ' ds(2) declares three lists, indices 0 to 2, one per view in cmbHien_thi.
        Dim ds(2) As List(Of Integer)
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser(MsgBoxResult.Yes)
                                                     Dim f As New frmXetNgungHocThoiHocNganh2
                                                     f.Show()
                                                     Chon_nganh2(f.HeKhoaKhoaNganh2, d2)
                                                     f.cmbHoc_ky.SelectedIndex = 0
                                                     f.cmbNam_hoc.Text = d.Nam_hoc
                                                     For i As Integer = 0 To 2
                                                         f.cmbHien_thi.SelectedIndex = i
                                                         f.cmdLocDanhSach.PerformClick()
                                                         ' Each view's IDs are read right after filtering,
                                                         ' before the view changes.
                                                         ds(i) = Luoi(f.grdViewSinhVienNganh2).Cast(Of DataRowView)().Select(Function(r) CInt(r("ID_sv"))).ToList()
                                                     Next
                                                     ' The good student, stopped before, continues (the list shown last).
                                                     f.chkAll.Checked = True
                                                     ' chkAll ticks every row of the last view shown,
                                                     ' which holds only the good student.
                                                     f.cmdHocTiepNganh2.PerformClick()
                                                     f.Close()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        Dim m As String = String.Join("; ", msgs)
        ' The last view (Học tiếp) must hold only the good student.
        Assert.True(ds(2).SequenceEqual({d.ID_sv(1)}), m)
        ' Together the first two views must hold only the weak student, once.
        Assert.True((ds(0).Concat(ds(1))).SequenceEqual({d.ID_sv(0)}), m)
        Assert.Contains("Đã xét học tiếp 1 sinh viên thành công !", msgs)
        ' The good student's flag is cleared after continuing.
        Assert.Equal(0, Dem("SELECT Ngung_hoc FROM svDanhSachNganh2 WHERE ID_sv=@S", Db.P("@S", d.ID_sv(1))))
    End Sub

    ''' <summary>
    ''' Logs in as a user whose only role opens 3810 without add, edit or delete rights, and checks
    ''' that no action button is enabled in any of the three views.
    ''' </summary>
    <Fact>
    Public Sub SecondMajorStandingOffersNoActionTheUserHasNoRightTo()
        ' A user whose role opens Xét ngừng học thôi học (3810) with no right to add, edit or delete.
        Dim u As Integer = Dem("INSERT INTO htUsers (UserName, FullName) VALUES ('xnq1', 'Chỉ xem') RETURNING UserID")
        Dim r As Integer = Dem("INSERT INTO htVaiTro (Ten_vai_tro) VALUES ('Chỉ xem xét ngừng học') RETURNING ID_vai_tro")
        ' Them, Sua and Xoa are all 0 for right 3810, so the role can open the window but holds
        ' none of the three rights.
        Db.Exec("INSERT INTO htVaiTroQuyen (ID_vai_tro, ID_quyen, Them, Sua, Xoa) VALUES (@R, 3810, 0, 0, 0)", Db.P("@R", r))
        Db.Exec("INSERT INTO htUsersVaiTro (UserID, ID_vai_tro) VALUES (@U, @R)", Db.P("@U", u), Db.P("@R", r))
        ' The main window first (its start logs admin in), then this user.
        Dim main As frmMain = UniMarkApp.Main
        ' AutoLogin must succeed, or the buttons would be read under the previous login.
        Ui.Run(Sub() Assert.True(mdlCommon.AutoLogin("xnq1")))
        Dim f As frmXetNgungHocThoiHocNganh2 = UniMarkApp.Mo(Of frmXetNgungHocThoiHocNganh2)("3810")
        ' Each view in turn: Ngừng học, Thôi học, Học tiếp.
        Dim bat As List(Of String) = Ui.Run(Function()
                                                Dim kq As New List(Of String)
                                                ' Every enabled button is recorded with its view
                                                ' index, so a failure shows which view and which
                                                ' button.
                                                For i As Integer = 0 To 2
                                                    f.cmbHien_thi.SelectedIndex = i
                                                    For Each b As ToolStripItem In {f.cmdNgungNganh2, f.cmdThoiHocNganh2, f.cmdHocTiepNganh2}
                                                        If b.Enabled Then kq.Add(i & ":" & b.Name)
                                                    Next
                                                Next
                                                Return kq
                                            End Function)
        UniMarkApp.Dong(f)
        ' The admin login is restored before the assertion, so a failing assertion does not leave
        ' the restricted user logged in for later tests.
        MarkEntryTests.DangNhap()
        Assert.Empty(bat)
    End Sub
#End Region

#Region "Standing"
    ''' <summary>
    ''' Records a dismissal decision for the second student through the decision window, then lists
    ''' it in the class's decision list and deletes it.
    ''' </summary>
    <Fact>
    Public Sub DismissalDecisionIsRecordedListedAndDeleted()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("QDT", 2)
        Dim n() As Integer = Ui.Run(Function()
                                        Using dc As DialogCloser = UniMarkApp.Khi(Of frmQuyetDinhThoiHoc)(Sub(q)
                                                                                                              ' Decision type 2 is the same Loai_qd the database
                                                                                                              ' count below filters on.
                                                                                                              q.cmbLoai_qd.SelectedValue = 2
                                                                                                              q.txtSo_qd.Text = "15/QĐ-ĐT"
                                                                                                              q.txtNoi_dung.Text = "Buộc thôi học"
                                                                                                              ' QDT02 is the class's second student, matching
                                                                                                              ' d.ID_sv(1) in the count.
                                                                                                              q.txtMa_sv.Text = "QDT02"
                                                                                                              q.cmdAdd.PerformClick()
                                                                                                              q.cmdSave.PerformClick()
                                                                                                          End Sub, MsgBoxResult.Yes)
                                            Dim f As New frmQuyetDinhThoiHocList
                                            f.Show()
                                            MarkEntryTests.Chon_lop(f.trvLop, d)
                                            ' This click opens the decision window that the Khi
                                            ' handler fills and saves.
                                            f.cmdAdd.PerformClick()
                                            Dim c As Integer = Luoi(f.grdViewQuyetDinh).Count
                                            Dim so As Integer = Dem("SELECT COUNT(*) FROM svQuyetDinhThoiHoc WHERE ID_sv=@S AND Loai_qd=2 AND So_qd='15/QĐ-ĐT'", Db.P("@S", d.ID_sv(1)))
                                            ' The only listed decision is made current so that
                                            ' Delete removes it.
                                            f.grdViewQuyetDinh.CurrentCell = f.grdViewQuyetDinh.Rows(0).Cells(0)
                                            f.cmdDelete.PerformClick()
                                            Dim c2 As Integer = Luoi(f.grdViewQuyetDinh).Count
                                            f.Close()
                                            Return {c, so, c2}
                                        End Using
                                    End Function)
        ' The list shows one decision, the database holds one matching row, and the list is empty
        ' after the delete.
        Assert.Equal({1, 1, 0}, n)
    End Sub
#End Region
End Class

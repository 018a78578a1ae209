Imports UniMark

''' <summary>Curriculum jobs through the forms the menus open: subjects, departments, programmes, merging subjects, lecturers.</summary>
Public Class CurriculumTests
    <Fact>
    Public Sub SubjectIsAddedThroughItsDialog()
        Dim d As New CurriculumData("CTMH", 0)
        ' The key "311" opens this subject list here and in the other subject tests; "3794" opens
        ' the department list and "312" the programme list.
        Dim f As frmMonHocList = UniMarkApp.Mo(Of frmMonHocList)("311")
        Dim msgs = Ui.Run(Function()
                              ' The handler is registered before the click that opens the dialog,
                              ' so it is in place when the dialog appears. Messages collects the
                              ' texts of the message boxes shown while the Using block is open.
                              Using dc = UniMarkApp.Khi(Of frmMonHoc)(Sub(m)
                                                                          m.txtKy_hieu.Text = "CTMH01"
                                                                          m.txtTen_mon.Text = "Toán cao cấp CTMH"
                                                                          ' Selecting by value picks the level row made for
                                                                          ' this test, so the count below can filter on
                                                                          ' d.ID_he.
                                                                          m.cmbID_he.SelectedValue = d.ID_he
                                                                          m.txtSo_hoc_trinh.Text = "3"
                                                                          m.cmdSave.PerformClick()
                                                                      End Sub)
                                  f.cmdAdd.PerformClick()
                                  Return dc.Messages
                              End Using
                          End Function)
        ' The form is closed before the asserts run, so a failing assert cannot leave it open.
        UniMarkApp.Dong(f)
        Assert.Contains("Đã cập nhật thành công !", msgs)
        ' Code, name and level must match together in exactly one row; a second save would make
        ' the count 2.
        Assert.Equal(1, UniMarkApp.Dem("SELECT COUNT(*) FROM svMonHoc WHERE Ky_hieu = 'CTMH01' AND Ten_mon = 'Toán cao cấp CTMH' AND ID_he = @H", Db.P("@H", d.ID_he)))
    End Sub

    <Fact>
    Public Sub DepartmentIsAddedAndGivenASubject()
        ' One subject is made so that ID_mon(0) can be given to the new department later in the
        ' test.
        Dim d As New CurriculumData("CTBM", 1)
        ' With a department already present, the new one is not the only row in the list, so every
        ' check below finds it by ID_bm rather than by position.
        Db.Exec("INSERT INTO tkbBoMon (Ma_bo_mon, Bo_mon) VALUES ('CTBM0', 'Bộ môn có sẵn')")
        Dim f As frmBoMonList = UniMarkApp.Mo(Of frmBoMonList)("3794")
        Dim msgs = Ui.Run(Function()
                              Using dc = UniMarkApp.Khi(Of frmBoMon)(Sub(b)
                                                                         b.txtMa_bo_mon.Text = "CTBM1"
                                                                         b.txtBo_mon.Text = "Bộ môn Toán"
                                                                         b.cmbID_khoa.SelectedValue = d.ID_khoa
                                                                         b.cmdSave.PerformClick()
                                                                     End Sub)
                                  f.cmdAdd.PerformClick()
                                  Return dc.Messages
                              End Using
                          End Function)
        Assert.Contains("Đã cập nhật thành công !", msgs)
        ' Dem returns the key itself here, not a count.
        Dim ID_bm As Integer = UniMarkApp.Dem("SELECT ID_bm FROM tkbBoMon WHERE Ma_bo_mon = 'CTBM1' AND Bo_mon = 'Bộ môn Toán' AND ID_khoa = @K", Db.P("@K", d.ID_khoa))
        ' The row is matched on the value of its ID_bm cell, so other departments in the grid do
        ' not affect the result.
        Assert.True(Ui.Run(Function() f.grdViewBoMon.Rows.Cast(Of DataGridViewRow)().Any(Function(r) CInt(r.Cells("ID_bm").Value) = ID_bm)), "the list shows the department added")
        ' Opened again, the list holds it; its page lists the subjects no department owns, and the one ticked is given to it.
        UniMarkApp.Dong(f)
        f = UniMarkApp.Mo(Of frmBoMonList)("3794")
        Ui.Run(Sub()
                   Using dc As New DialogCloser()
                       For Each r As DataGridViewRow In f.grdViewBoMon.Rows
                           ' The new department is made the current row before Reload, so the
                           ' reloaded subject grid belongs to that department.
                           If CInt(r.Cells("ID_bm").Value) = ID_bm Then f.grdViewBoMon.CurrentCell = r.Cells("Ma_bm")
                       Next
                       f.Reload()
                       Dim mon As DataView = f.grdViewMonHoc.DataSource
                       ' The filter narrows the view to this test's subject, so mon(0) is that
                       ' subject whatever other unowned subjects exist.
                       mon.RowFilter = "ID_mon = " & d.ID_mon(0)
                       ' The tick is set on the view row, and btnThemMon acts on the ticked rows.
                       mon(0)("Chon") = 1
                       f.btnThemMon.PerformClick()
                   End Using
               End Sub)
        UniMarkApp.Dong(f)
        ' The subject's ID_bm must now equal the new department's key.
        Assert.Equal(ID_bm, UniMarkApp.Dem("SELECT ID_bm FROM svMonHoc WHERE ID_mon = @M", Db.P("@M", d.ID_mon(0))))
    End Sub

    <Fact>
    Public Sub DeletedDepartmentLeavesTheList()
        ' The department is given exactly one lecturer, so btnXoaGV has a link row to remove
        ' before the department itself is deleted.
        Dim ID_bm As Integer = CInt(Db.Scalar("INSERT INTO tkbBoMon (Ma_bo_mon, Bo_mon) VALUES ('CTBMD', 'Bộ môn xóa') RETURNING ID_bm"))
        ' The inner Scalar creates the lecturer, and its returned key becomes @C of the link row.
        Db.Exec("INSERT INTO tkbBoMonGiangVien (ID_bm, ID_cb) VALUES (@B, @C)", Db.P("@B", ID_bm), Db.P("@C", Db.Scalar("INSERT INTO tkbGiaoVien (Ma_cb, Ho_ten) VALUES ('CTGVD', 'Giảng viên xóa') RETURNING ID_cb")))
        Dim f As frmBoMonList = UniMarkApp.Mo(Of frmBoMonList)("3794")
        Dim failed As New List(Of String)
        Dim con As Integer = Ui.Run(Function()
                                        ' Every yes/no box is answered Yes, so both removals go
                                        ' ahead rather than stopping at their confirmation.
                                        Using dc As New DialogCloser(MsgBoxResult.Yes)
                                            For Each r As DataGridViewRow In f.grdViewBoMon.Rows
                                                If CInt(r.Cells("ID_bm").Value) = ID_bm Then f.grdViewBoMon.CurrentCell = r.Cells("Ma_bm")
                                            Next
                                            f.Reload()
                                            ' Row 0 of the lecturer view is the single lecturer
                                            ' linked above.
                                            DirectCast(f.grdViewBoMonGiangVien.DataSource, DataView)(0)("Chon") = True
                                            ' With the data server out of reach the removal of its lecturer and the delete fail, and say so.
                                            GarviLin.Machine.UDB.SetConnectionString("http://127.0.0.1:1")
                                            ' Finally restores the data address even if a click
                                            ' throws; without it, every later test would run
                                            ' against the unreachable address.
                                            Try
                                                f.btnXoaGV.PerformClick()
                                                f.cmdDelete.PerformClick()
                                            Finally
                                                GarviLin.Machine.UDB.SetConnectionString(TestEnv.DataUrl)
                                            End Try
                                            ' The messages are copied out before the retry, so
                                            ' failed holds only those produced while the server
                                            ' was unreachable.
                                            failed.AddRange(dc.Messages)
                                            ' With the address restored, the same two clicks are
                                            ' repeated and this time must succeed.
                                            f.btnXoaGV.PerformClick()
                                            f.cmdDelete.PerformClick()
                                            Return f.grdViewBoMon.Rows.Cast(Of DataGridViewRow)().Count(Function(r) CInt(r.Cells("ID_bm").Value) = ID_bm)
                                        End Using
                                    End Function)
        UniMarkApp.Dong(f)
        ' The two failing clicks must together have reported four messages.
        Assert.Equal(4, failed.Count)
        Assert.Equal(0, UniMarkApp.Dem("SELECT COUNT(*) FROM tkbBoMon WHERE ID_bm = @B", Db.P("@B", ID_bm)))
        ' con counts the grid rows that still carry the key, so 0 shows that the list dropped the
        ' department as well as the table.
        Assert.Equal(0, con)
    End Sub

    <Fact>
    Public Sub SearchAndRemoveBeforeADepartmentIsClicked()
        ' No department yet, as on a new install: the empty list is clicked too.
        Db.Exec("DELETE FROM tkbBoMon")
        ' With tkbBoMon empty, the grid has no rows, and no department is current for any of the
        ' steps below.
        Dim f As frmBoMonList = UniMarkApp.Mo(Of frmBoMonList)("3794")
        Ui.Run(Sub()
                   Using dc As New DialogCloser(MsgBoxResult.Yes)
                       ' The point is 10 pixels in from the left and 10 pixels up from the grid's
                       ' bottom edge, inside the grid where no row exists.
                       Nhan(f.grdViewBoMon, 10, f.grdViewBoMon.Height - 10)
                       ' Nothing is asserted, so the test passes as long as typing in both search
                       ' boxes and clicking remove raise no exception with no department current.
                       f.txtMa_mon_hoc.Text = "TH"
                       f.txtTen_giao_vien.Text = "Nguyễn"
                       f.btnXoaGV.PerformClick()
                   End Using
               End Sub)
        UniMarkApp.Dong(f)
    End Sub

    <Fact>
    Public Sub ProgrammeIsAddedWithItsSubjects()
        Dim d As New CurriculumData("CTDT", 2)
        ' A programme numbered 1 already exists for the same level, faculty, cohort and major, so
        ' the one added through the dialog takes So 2 beside it.
        d.ChuongTrinh(1, d.ID_mon(0))
        Dim f As frmChuongTrinhDaoTaoList = UniMarkApp.Mo(Of frmChuongTrinhDaoTaoList)("312")
        Dim msgs = Ui.Run(Function()
                              Using dc As New DialogCloser()
                                  ' OnForm is given each form that appears. It returns True for
                                  ' the two dialogs this test fills and False for any other form.
                                  dc.OnForm = Function(x)
                                                  If TypeOf x Is frmChuongTrinhDaotaoAdd Then
                                                      Dim a As frmChuongTrinhDaotaoAdd = x
                                                      ' The filling is posted with BeginInvoke, so it runs
                                                      ' on the dialog's thread once OnForm has returned.
                                                      a.BeginInvoke(New MethodInvoker(Sub()
                                                      a.cmbID_he.SelectedValue = d.ID_he
                                                      a.cmbID_khoa.SelectedValue = d.ID_khoa
                                                      a.cmbKhoa_hoc.SelectedValue = 2024
                                                      a.cmbID_chuyen_nganh.SelectedValue = d.ID_chuyen_nganh
                                                      a.txtSo.Text = "2"
                                                      a.txtSo_tin_chi.Text = "6"
                                                      a.cmdSave.PerformClick()
                                                                                      End Sub))
                                                      Return True
                                                  ElseIf TypeOf x Is frmChuongTrinhDaoTaoChonMon Then
                                                      Dim c As frmChuongTrinhDaoTaoChonMon = x
                                                      c.BeginInvoke(New MethodInvoker(Sub()
                                                      ' Every listed subject is ticked and moved to term
                                                      ' 2, so both of the major's subjects end up in the
                                                      ' new programme.
                                                      Dim dv As DataView = c.grdViewMonHoc.DataSource
                                                      For i As Integer = 0 To dv.Count - 1
                                                          Bam(c.grdViewMonHoc, i, "Chon")
                                                          dv(i)("Ky_thu") = 2
                                                      Next
                                                      c.cmdSave.PerformClick()
                                                                                      End Sub))
                                                      Return True
                                                  End If
                                                  Return False
                                              End Function
                                  f.mnuAdd.PerformClick()
                                  Return dc.Messages
                              End Using
                          End Function)
        UniMarkApp.Dong(f)
        ' The new programme is found by every value typed; So 2 keeps it apart from the programme
        ' numbered 1 made above.
        Dim ID_dt As Integer = UniMarkApp.Dem("SELECT ID_dt FROM svChuongTrinhDaoTao WHERE ID_he = @H AND ID_khoa = @K AND Khoa_hoc = 2024 AND ID_chuyen_nganh = @C AND So = 2 AND So_tin_chi = 6",
            Db.P("@H", d.ID_he), Db.P("@K", d.ID_khoa), Db.P("@C", d.ID_chuyen_nganh))
        ' If no programme is found, the collected messages are joined into the failure text.
        Assert.True(ID_dt > 0, String.Join(" | ", msgs))
        ' Both subjects must be stored in term 2, not in the term 1 that ChuongTrinh uses.
        Assert.Equal(2, UniMarkApp.Dem("SELECT COUNT(*) FROM svChuongTrinhDaoTaoChiTiet WHERE ID_dt = @D AND Ky_thu = 2", Db.P("@D", ID_dt)))
    End Sub

    <Fact>
    Public Sub GroupComboShowsTheSubjectPicked()
        Dim d As New CurriculumData("CTNH", 2)
        Dim f As frmMonHocList = UniMarkApp.Mo(Of frmMonHocList)("311")
        Dim ids As String = Ui.Run(Function()
                                       ' Picking the second subject in the group combo must narrow
                                       ' the subject grid to that single subject.
                                       f.cmbID_nhom.SelectedValue = d.ID_mon(1)
                                       Dim dv As DataView = f.grdDanhsachHocPhan.DataSource
                                       ' The IDs are joined with commas, so any extra row would
                                       ' appear as a second ID in the compared string.
                                       Return String.Join(",", Enumerable.Range(0, dv.Count).Select(Function(i) dv(i)("ID_mon").ToString()))
                                   End Function)
        UniMarkApp.Dong(f)
        Assert.Equal(d.ID_mon(1).ToString(), ids)
    End Sub

    <Fact>
    Public Sub SubjectNameWithABracketIsFound()
        Dim d As New CurriculumData("CTNB", 2)
        ' One name contains a '[', and the other shares its start "Excel " without the bracket.
        ' The search text "Excel [CTNB" must match only the first.
        Db.Exec("UPDATE svMonHoc SET Ten_mon = 'Excel [CTNB] nâng cao' WHERE ID_mon = @M", Db.P("@M", d.ID_mon(0)))
        Db.Exec("UPDATE svMonHoc SET Ten_mon = 'Excel cơ bản CTNB' WHERE ID_mon = @M", Db.P("@M", d.ID_mon(1)))
        Dim f As frmMonHocList = UniMarkApp.Mo(Of frmMonHocList)("311")
        Dim ids As String = Ui.Run(Function()
                                       ' The bracket is the character under test; the search runs
                                       ' from the text typed into the name box.
                                       Danh(f.txtTen_mon, "Excel [CTNB")
                                       Dim dv As DataView = f.grdDanhsachHocPhan.DataSource
                                       Return String.Join(",", Enumerable.Range(0, dv.Count).Select(Function(i) dv(i)("ID_mon").ToString()))
                                   End Function)
        UniMarkApp.Dong(f)
        Assert.Equal(d.ID_mon(0).ToString(), ids)
        ' The departments' search of the subjects with no department takes the same text.
        Db.Exec("INSERT INTO tkbBoMon (Ma_bo_mon, Bo_mon) VALUES ('CTNB', 'Bộ môn CTNB')")
        Dim b As frmBoMonList = UniMarkApp.Mo(Of frmBoMonList)("3794")
        ids = Ui.Run(Function()
                         ' The point is 60 pixels in and 5 pixels below the column headers, which
                         ' lands on the first data row.
                         Nhan(b.grdViewBoMon, 60, b.grdViewBoMon.ColumnHeadersHeight + 5)
                         Danh(b.txtTen_mon_hoc, "Excel [CTNB")
                         Dim dv As DataView = b.grdViewMonHoc.DataSource
                         Return String.Join(",", Enumerable.Range(0, dv.Count).Select(Function(i) dv(i)("ID_mon").ToString()))
                     End Function)
        UniMarkApp.Dong(b)
        ' Only the subject with the bracket may appear, the same result as in the subject list.
        Assert.Equal(d.ID_mon(0).ToString(), ids)
    End Sub

    <Fact>
    Public Sub SubjectMovedToALevelHoldingItsCodeIsRefused()
        Dim d As New CurriculumData("CTHA", 1)
        Dim d2 As New CurriculumData("CTHB", 0)
        ' d2's level already holds a subject coded CTHAM1, the same code d's subject received, so
        ' moving d's subject into that level would repeat the code there.
        Db.Exec("INSERT INTO svMonHoc (Ky_hieu, Ten_mon, ID_he) VALUES ('CTHAM1', 'Môn trùng', @H)", Db.P("@H", d2.ID_he))
        Dim f As frmMonHocList = UniMarkApp.Mo(Of frmMonHocList)("311")
        Dim msgs = Ui.Run(Function()
                              Using dc = UniMarkApp.Khi(Of frmMonHoc)(Sub(m)
                                                                          ' Shown again after a refusal, the dialog is left.
                                                                          AddHandler m.VisibleChanged, Sub() If m.Visible Then m.BeginInvoke(New MethodInvoker(Sub() m.cmdClose.PerformClick()))
                                                                          ' Only the level is changed; the subject keeps its
                                                                          ' code CTHAM1.
                                                                          m.cmbID_he.SelectedValue = d2.ID_he
                                                                          m.cmdSave.PerformClick()
                                                                      End Sub)
                                  For Each r As DataGridViewRow In f.grdDanhsachHocPhan.Rows
                                      ' d's subject is made the current row, so cmdEdit opens the
                                      ' dialog on it.
                                      If CInt(r.Cells("ID_mon").Value) = d.ID_mon(0) Then f.grdDanhsachHocPhan.CurrentCell = r.Cells("Ky_hieu")
                                  Next
                                  f.cmdEdit.PerformClick()
                                  Return dc.Messages
                              End Using
                          End Function)
        UniMarkApp.Dong(f)
        Assert.Contains("Mã môn học trong hệ đã tồn tại !", msgs)
        ' d2's level still holds exactly one CTHAM1, which shows the refusal wrote nothing.
        Assert.Equal(1, UniMarkApp.Dem("SELECT COUNT(*) FROM svMonHoc WHERE Ky_hieu = 'CTHAM1' AND ID_he = @H", Db.P("@H", d2.ID_he)))
    End Sub

    <Fact>
    Public Sub ElectiveIsTicked()
        Dim d As New CurriculumData("CTTC", 1)
        Dim ID_dt As Integer = d.ChuongTrinh(1, d.ID_mon(0))
        Dim f As frmChuongTrinhDaoTaoList = UniMarkApp.Mo(Of frmChuongTrinhDaoTaoList)("312")
        Dim msgs = Ui.Run(Function()
                              Using dc = UniMarkApp.Khi(Of frmChuongTrinhDaoTaoMonChon)(Sub(x)
                                                                                            ' Row 0 is the programme's only subject, the one
                                                                                            ' ChuongTrinh stored above.
                                                                                            Bam(x.grdViewMonHoc, 0, "Tu_chon")
                                                                                            Nhan(x.cmdSave, 5, 5)
                                                                                            ' The dialog is closed after the save, so the list's
                                                                                            ' button click can return.
                                                                                            x.Close()
                                                                                        End Sub)
                                  Dim dv As DataView = f.grdViewCTDT.DataSource
                                  ' First throws if the programme is not in the view, which fails
                                  ' the test at this step.
                                  Dim i As Integer = Enumerable.Range(0, dv.Count).First(Function(k) CInt(dv(k)("ID_dt")) = ID_dt)
                                  ' The current cell is set on the first visible column, because a
                                  ' DataGridView cannot make a hidden cell current.
                                  f.grdViewCTDT.CurrentCell = f.grdViewCTDT.Rows(i).Cells(f.grdViewCTDT.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index)
                                  ' Clicking this button opens frmChuongTrinhDaoTaoMonChon, which
                                  ' the handler above fills.
                                  f.cmdNhomTuChon.PerformClick()
                                  Return dc.Messages
                              End Using
                          End Function)
        UniMarkApp.Dong(f)
        Assert.Contains("Đã cập nhật thành công !", msgs)
        ' Stored as SQL Server's bit stores a tick, so the statistics' Tu_chon = 1 finds it.
        Assert.Equal(1, UniMarkApp.Dem("SELECT COUNT(*) FROM svChuongTrinhDaoTaoChiTiet WHERE ID_dt = @D AND Tu_chon = 1", Db.P("@D", ID_dt)))
    End Sub

    <Fact>
    Public Sub DuplicateSubjectIsMergedIntoTheOther()
        Dim d As New CurriculumData("CTDB", 2)
        ' Only the second subject belongs to the programme, so the merge has to move that detail
        ' row onto the first subject.
        Dim ID_dt As Integer = d.ChuongTrinh(1, d.ID_mon(1))
        Dim f As frmMonHocList = UniMarkApp.Mo(Of frmMonHocList)("311")
        Dim msgs = Ui.Run(Function()
                              Using dc = UniMarkApp.Khi(Of frmChuongTrinhDaoTaoMonHocDongBo)(Sub(x)
                                                                                                    ' CTDBM1 is the subject that is kept and CTDBM2 the
                                                                                                    ' one merged away, as the two asserts below check.
                                                                                                    x.txtKy_hieu.Text = "CTDBM1"
                                                                                                    x.txtKy_hieu1.Text = "CTDBM2"
                                                                                                    Dim dv As DataView = x.grdMonDongBo.DataSource
                                                                                                    ' Row 0 of the candidate view is ticked as the pair
                                                                                                    ' to merge.
                                                                                                    dv(0)("Chon") = 1
                                                                                                    x.cmdSave.PerformClick()
                                                                                                    x.Close()
                                                                                                End Sub, MsgBoxResult.Yes)
                                  f.cmdUpdate_MonHoctrung.PerformClick()
                                  Return dc.Messages
                              End Using
                          End Function)
        UniMarkApp.Dong(f)
        Assert.Contains("Đã cập nhật thành công", msgs)
        ' The merged-away subject row must be gone.
        Assert.Equal(0, UniMarkApp.Dem("SELECT COUNT(*) FROM svMonHoc WHERE ID_mon = @M", Db.P("@M", d.ID_mon(1))))
        ' The programme's detail row must now point at the kept subject.
        Assert.Equal(1, UniMarkApp.Dem("SELECT COUNT(*) FROM svChuongTrinhDaoTaoChiTiet WHERE ID_dt = @D AND ID_mon = @M", Db.P("@D", ID_dt), Db.P("@M", d.ID_mon(0))))
    End Sub

    <Fact>
    Public Sub LecturerIsAdded()
        Dim d As New CurriculumData("CTGV", 0)
        Dim f As frmGiaoVienList = UniMarkApp.Mo(Of frmGiaoVienList)("3793")
        Dim msgs = Ui.Run(Function()
                              Using dc = UniMarkApp.Khi(Of frmGiaoVien)(Sub(g)
                                                                            g.txtMaCanBo.Text = "CTGV01"
                                                                            g.txtHoTen.Text = "Nguyễn Văn Giảng"
                                                                            ' The birth date is set through the picker rather
                                                                            ' than by assigning a value in code.
                                                                            GoNgay(g.dtpNgaySinh, New Date(1980, 5, 1))
                                                                            ' The click lands 5 pixels in from the left, halfway
                                                                            ' down the check box.
                                                                            Nhan(g.chkThinh_giang, 5, g.chkThinh_giang.Height \ 2)
                                                                            g.cmbKhoa.SelectedValue = d.ID_khoa
                                                                            ' This dialog saves with cmdAdd, while the other
                                                                            ' dialogs in these tests use cmdSave.
                                                                            g.cmdAdd.PerformClick()
                                                                        End Sub)
                                  f.cmdAdd.PerformClick()
                                  Return dc.Messages
                              End Using
                          End Function)
        UniMarkApp.Dong(f)
        Assert.Contains("Đã cập nhật thành công !", msgs)
        ' The birth date typed (day › month › year) and the Thỉnh giảng ticked are stored as typed and ticked.
        Assert.Equal(1, UniMarkApp.Dem("SELECT COUNT(*) FROM tkbGiaoVien WHERE Ma_cb = 'CTGV01' AND Ho_ten = 'Nguyễn Văn Giảng' AND ID_khoa = @K AND Ngay_sinh = '1980-05-01' AND Thinh_giang = 1 AND Co_huu = 0", Db.P("@K", d.ID_khoa)))
    End Sub

    <Fact>
    Public Sub DepartmentCodeMustBeNew()
        Db.Exec("INSERT INTO tkbBoMon (Ma_bo_mon, Bo_mon) VALUES ('CTBMX', 'Bộ môn X')")
        Dim f As frmBoMonList = UniMarkApp.Mo(Of frmBoMonList)("3794")
        Dim msgs = Ui.Run(Function()
                              Using dc As New DialogCloser()
                                  ' OnForm returns True for frmBoMon, the dialog the timer below
                                  ' drives; every other form gets False.
                                  dc.OnForm = Function(x) TypeOf x Is frmBoMon
                                  ' The list shows its dialog again after a refused code: the code is typed the
                                  ' first time, the dialog left the second.
                                  Dim lan As Integer = 0
                                  ' dang stays True while one showing of the dialog has already
                                  ' been handled, so each showing is acted on only once. It resets
                                  ' when no dialog is visible, which lets the next showing count.
                                  Dim dang As Boolean = False
                                  ' A Windows Forms timer ticks on the UI thread, so it keeps
                                  ' firing while the dialog's modal loop runs.
                                  Dim t As New Timer With {.Interval = 50}
                                  AddHandler t.Tick, Sub()
                                                         ' Only a visible dialog is counted, since a hidden
                                                         ' instance may still be among the open forms.
                                                         Dim b = Application.OpenForms.OfType(Of frmBoMon)().FirstOrDefault(Function(x) x.Visible)
                                                         If b Is Nothing Then dang = False
                                                         If b Is Nothing OrElse dang Then Return
                                                         dang = True
                                                         lan += 1
                                                         If lan = 1 Then
                                                             b.txtMa_bo_mon.Text = "CTBMX"
                                                             b.txtBo_mon.Text = "Bộ môn trùng"
                                                             ' The save is posted rather than clicked inside the
                                                             ' tick, so the tick handler returns first.
                                                             b.BeginInvoke(New MethodInvoker(Sub() b.cmdSave.PerformClick()))
                                                         Else
                                                             b.BeginInvoke(New MethodInvoker(Sub() b.cmdClose.PerformClick()))
                                                         End If
                                                     End Sub
                                  t.Start()
                                  f.cmdAdd.PerformClick()
                                  ' The timer is disposed once cmdAdd returns, after both showings
                                  ' have been handled.
                                  t.Dispose()
                                  Return dc.Messages
                              End Using
                          End Function)
        UniMarkApp.Dong(f)
        Assert.Contains("Mã bộ môn này đã tồn tại !", msgs)
        ' Only the row inserted at the start carries CTBMX, so the refused code added nothing.
        Assert.Equal(1, UniMarkApp.Dem("SELECT COUNT(*) FROM tkbBoMon WHERE Ma_bo_mon = 'CTBMX'"))
    End Sub

    <Fact>
    Public Sub EquivalentSubjectsArePaired()
        Dim d As New CurriculumData("CTTD", 2)
        ' Both subjects belong to one programme, so the equivalence dialog can offer the pair.
        d.ChuongTrinh(1, d.ID_mon(0), d.ID_mon(1))
        Dim f As frmChuongTrinhDaoTaoList = UniMarkApp.Mo(Of frmChuongTrinhDaoTaoList)("312")
        Dim msgs = Ui.Run(Function()
                              Using dc = UniMarkApp.Khi(Of frmMonHocTuongDuong)(Sub(x)
                                                                                    x.txtKy_hieu.Text = "CTTDM1"
                                                                                    x.txtKy_hieu1.Text = "CTTDM2"
                                                                                    ' Row 0, column 1 of each grid is made current
                                                                                    ' before btnAdd1 pairs them.
                                                                                    x.grdMonHoc.CurrentCell = x.grdMonHoc.Rows(0).Cells(1)
                                                                                    x.grdMonHoc1.CurrentCell = x.grdMonHoc1.Rows(0).Cells(1)
                                                                                    x.btnAdd1.PerformClick()
                                                                                    x.Close()
                                                                                End Sub)
                                  f.mnuHocPhanTuongDuong.PerformClick()
                                  Return dc.Messages
                              End Using
                          End Function)
        UniMarkApp.Dong(f)
        Assert.Contains("Đã thêm mới môn tương đương thành công !", msgs)
        ' The pair is stored in the order it was picked: the first subject in ID_mon and the
        ' second in ID_mon1.
        Assert.Equal(1, UniMarkApp.Dem("SELECT COUNT(*) FROM svMonHocTuongDuong WHERE ID_mon = @A AND ID_mon1 = @B", Db.P("@A", d.ID_mon(0)), Db.P("@B", d.ID_mon(1))))
    End Sub
End Class

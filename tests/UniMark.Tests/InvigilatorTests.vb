Imports System.Reflection
Imports UniMark

''' <summary>Invigilators given to exam rooms, and the checks for students and rooms with two exams at once, from the exam list (frmToChucThiList).</summary>
Public Class InvigilatorTests
    ''' <summary>Opens the exam list on the class's term; the exams belong to the class's specialisation, which the list filters on.</summary>
    Private Shared Function Mo(ByVal d As MarkData, ByVal ParamArray ID_thi() As Integer) As frmToChucThiList
        ' Each exam given is moved onto d's specialisation before the list opens. One left on
        ' another specialisation would be filtered out of the search, and the lookups that call
        ' First on the list's rows would then throw.
        For Each t As Integer In ID_thi
            Db.Exec("UPDATE svToChucThi SET ID_chuyen_nganh = @C WHERE ID_thi = @T", Db.P("@C", d.ID_chuyen_nganh), Db.P("@T", t))
        Next
        ' The form is created first. Its term, year and class are set afterwards on the UI thread,
        ' so every later cmdSearch click reads d's class.
        Dim f As frmToChucThiList = UniMarkApp.Mo(Of frmToChucThiList)("322")
        Ui.Run(Sub()
                   f.cmbHoc_ky.SelectedValue = 1
                   f.cmbNam_hoc.SelectedValue = 2024
                   TranscriptTests.Chon_lop(f.HeKhoaKhoaLop1, d)
               End Sub)
        Return f
    End Function

    ''' <summary>The exam's date, shift and periods.</summary>
    Private Shared Sub Lich(ByVal ID_thi As Integer, ByVal Ngay As Date)
        ' Every exam gets shift 1 and periods 1 to 3, so only the date decides whether two
        ' scheduled exams overlap. Exams on different days never clash, and two on the same day
        ' always share their time.
        Db.Exec("UPDATE svToChucThi SET Ngay_thi = @N, Ca_thi = 1, Tu_tiet = 1, Den_tiet = 3 WHERE ID_thi = @T", Db.P("@N", Ngay), Db.P("@T", ID_thi))
    End Sub

    ''' <summary>
    ''' A lecturer dragged from the lecturer grid and dropped on a cell of the room grid: what the
    ''' lecturer grid's MouseMove takes up before its drag, then the room grid's DragDrop at the
    ''' cell's point on the screen.
    ''' </summary>
    Private Shared Sub Keo(ByVal q As frmToChucThiPhanGiamThi, ByVal Ma_cb As String, ByVal ID_phong_thi As Integer, ByVal Col As Integer)
        Dim bf As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim t As Type = GetType(frmToChucThiPhanGiamThi)
        ' Rows 1 to Rows.Count - 1 are searched and row 0 is left out. First throws when no row
        ' has the code, which stops the test at once.
        Dim gv As Integer = Enumerable.Range(1, q.fgGiaoVien.Rows.Count - 1).First(Function(i) q.fgGiaoVien.Item(i, "Ma_cb").ToString = Ma_cb)
        t.GetField("ID_cb", bf).SetValue(q, CInt(q.fgGiaoVien.Item(gv, "ID_cb")))
        t.GetField("Ho_ten", bf).SetValue(q, q.fgGiaoVien.Item(gv, "Ho_ten").ToString)
        ' The three private fields are written before the handler runs because the event args
        ' carry only the string "x" as data, not the lecturer.
        t.GetField("Drop", bf).SetValue(q, True)
        Dim row As Integer = Hang(q, ID_phong_thi)
        Dim r As Rectangle = q.fgLop.GetCellDisplayRectangle(Col, row, False)
        ' DragEventArgs takes screen coordinates, so the cell's centre is converted from the
        ' grid's client area. A cell at X 200, Y 40 sized 100 by 22 gives the client point 250, 51
        ' before PointToScreen.
        Dim p As Point = q.fgLop.PointToScreen(New Point(r.X + r.Width \ 2, r.Y + r.Height \ 2))
        ' The handler gets fgLop as sender, no key state, and Copy as both the allowed and the
        ' chosen effect.
        t.GetMethod("fgLop_DragDrop", bf).Invoke(q, New Object() {q.fgLop, New DragEventArgs(New DataObject("x"), 0, p.X, p.Y, DragDropEffects.Copy, DragDropEffects.Copy)})
    End Sub

    ''' <summary>The room's row in the picker's room grid.</summary>
    Private Shared Function Hang(ByVal q As frmToChucThiPhanGiamThi, ByVal ID_phong_thi As Integer) As Integer
        Return Enumerable.Range(1, q.fgLop.Rows.Count - 1).First(Function(i) q.fgLop.Item(i, "ID_phong_thi").ToString = ID_phong_thi.ToString)
    End Function

    <Fact>
    Public Sub InvigilatorsAreGivenToRoomsOnceAtATime()
        Dim d As New MarkData("GTH", 3, 3)
        ' Slot 0 of the result is used as the exam's ID_thi, and slots 1 and 2 as the ID_phong_thi
        ' of its two rooms.
        Dim ids() As Integer = d.To_chuc_thi(d.ID_mon(0))
        ' Both rooms belong to this one exam, so they share its date, shift and periods. One
        ' lecturer in both would be in two places at once.
        Lich(ids(0), New Date(2024, 12, 20))
        ' A's and B's IDs are kept for the checks on the saved rooms. C and D are found later by
        ' their codes only.
        Dim gA As Integer = CInt(Db.Scalar("INSERT INTO tkbGiaoVien (Ma_cb, Ho_ten) VALUES ('GTH-A', 'Giảng viên GTH A') RETURNING ID_cb"))
        Dim gB As Integer = CInt(Db.Scalar("INSERT INTO tkbGiaoVien (Ma_cb, Ho_ten) VALUES ('GTH-B', 'Giảng viên GTH B') RETURNING ID_cb"))
        Db.Exec("INSERT INTO tkbGiaoVien (Ma_cb, Ho_ten) VALUES ('GTH-C', 'Giảng viên GTH C'), ('GTH-D', 'Giảng viên GTH D')")
        Dim f As frmToChucThiList = Mo(d, ids(0))
        Dim Ten_C As String = ""
        Dim msgs = Ui.Run(Function()
                              f.cmdSearch.PerformClick()
                              ' The exam's first room is the current row of the list.
                              Dim g As DataGridView = f.grdViewDanhSachPhongThi
                              Dim dv As DataView = g.DataSource
                              Dim r As Integer = Enumerable.Range(0, dv.Count).First(Function(i) dv(i)("ID_phong_thi").ToString = ids(1).ToString)
                              ' A hidden cell cannot be made current in a DataGridView, so the
                              ' first visible column is used.
                              Dim col As DataGridViewColumn = g.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible)
                              g.CurrentCell = g.Rows(r).Cells(col.Index)
                              ' Setting CurrentCell does not raise CellClick, so the list's
                              ' private handler is called directly to act on the chosen room.
                              GetType(frmToChucThiList).GetMethod("grdViewDanhSachPhongThi_CellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {g, New DataGridViewCellEventArgs(col.Index, r)})
                              ' The callback runs on the picker when cmdPhanGiamThi opens it
                              ' below, and the messages shown meanwhile are gathered in
                              ' dc.Messages.
                              Using dc = UniMarkApp.Khi(Of frmToChucThiPhanGiamThi)(Sub(q)
                                                                                        ' Invigilator 1 of the first room: A; A again in the second room at the same time is refused, B is taken.
                                                                                        Keo(q, "GTH-A", ids(1), 17)
                                                                                        ' This drop of A on the second room must give the
                                                                                        ' first of the two refusal messages.
                                                                                        Keo(q, "GTH-A", ids(2), 17)
                                                                                        Keo(q, "GTH-B", ids(2), 17)
                                                                                        ' D as the first room's invigilator 4; D again as the second room's invigilator 3 is refused too.
                                                                                        Keo(q, "GTH-D", ids(1), 20)
                                                                                        ' Slot 4 of room 1 and slot 3 of room 2 are expected
                                                                                        ' to clash, so this refusal is the second message.
                                                                                        Keo(q, "GTH-D", ids(2), 19)
                                                                                        ' C as the first room's invigilator 2, taken off again with Delete on his cell.
                                                                                        Keo(q, "GTH-C", ids(1), 18)
                                                                                        ' The name is read before the delete, showing that
                                                                                        ' the drop in column 18 filled Ten_giam_thi2. The 0
                                                                                        ' found after saving therefore comes from the Delete
                                                                                        ' and not from a missed drop.
                                                                                        Ten_C = q.fgLop.Item(Hang(q, ids(1)), "Ten_giam_thi2").ToString
                                                                                        q.fgLop.CurrentCell = CType(q.fgLop, DataGridView)(18, Hang(q, ids(1)))
                                                                                        ' The form's own KeyDown handler is called with the
                                                                                        ' form as sender, and Delete acts on the current
                                                                                        ' cell set just above.
                                                                                        GetType(frmToChucThiPhanGiamThi).GetMethod("frmPhanPhongHoc_KeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(q, New Object() {q, New KeyEventArgs(Keys.Delete)})
                                                                                        q.cmdSave.PerformClick()
                                                                                    End Sub)
                                  f.cmdPhanGiamThi.PerformClick()
                                  Return dc.Messages
                              End Using
                          End Function)
        UniMarkApp.Dong(f)
        ' Only the two repeated drops are refused. B's and C's drops and the Delete show nothing,
        ' so the save message comes third.
        Assert.Equal({"Tại thời điểm này, Giám thị này đã được phân thi rồi, bạn chọn giám thị khác !", "Tại thời điểm này, Giám thị này đã được phân thi rồi, bạn chọn giám thị khác !", "Đã lưu thành công "}, msgs.ToArray())
        Assert.Equal(gA, UniMarkApp.Dem("SELECT ID_giam_thi1 FROM svToChucThiPhong WHERE ID_phong_thi = @P", Db.P("@P", ids(1))))
        Assert.Equal(gB, UniMarkApp.Dem("SELECT ID_giam_thi1 FROM svToChucThiPhong WHERE ID_phong_thi = @P", Db.P("@P", ids(2))))
        ' Room 2's slot 3 stays at 0 because D's drop there was refused.
        Assert.Equal(0, UniMarkApp.Dem("SELECT ID_giam_thi3 FROM svToChucThiPhong WHERE ID_phong_thi = @P", Db.P("@P", ids(2))))
        Assert.Equal("Giảng viên GTH C", Ten_C)
        Assert.Equal(0, UniMarkApp.Dem("SELECT ID_giam_thi2 FROM svToChucThiPhong WHERE ID_phong_thi = @P", Db.P("@P", ids(1))))
    End Sub

    <Fact>
    Public Sub StudentsAndRoomsWithTwoExamsAtOnceAreReported()
        Dim d As New MarkData("GTT", 2, 3, 3)
        ' Slot 0 of each result is the exam's ID_thi and slot 1 the ID_phong_thi of its first
        ' room, as Lich and the room update below use them.
        Dim t1() As Integer = d.To_chuc_thi(d.ID_mon(0))
        Dim t2() As Integer = d.To_chuc_thi(d.ID_mon(1))
        ' On different days the two exams cannot overlap, so the first run of the checks must find
        ' no clash.
        Lich(t1(0), New Date(2024, 12, 20))
        Lich(t2(0), New Date(2024, 12, 21))
        Dim f As frmToChucThiList = Mo(d, t1(0), t2(0))
        ' Each run searches again and presses both checks in order, so student lines always come
        ' before room lines. The list is copied before dc is disposed.
        Dim Kiem = Function() As List(Of String)
                       Return Ui.Run(Function()
                                         Using dc As New DialogCloser()
                                             ' The lists the checks show: each clash row as a line.
                                             dc.OnForm = Function(x As Form)
                                                             Dim sv As frmToChucThiListTrungSinhVien = TryCast(x, frmToChucThiListTrungSinhVien)
                                                             Dim ph As frmToChucThiListTrungPhong = TryCast(x, frmToChucThiListTrungPhong)
                                                             If sv IsNot Nothing Then
                                                                 For Each r As DataRowView In CType(sv.grdViewDanhSachSV.DataSource, DataView)
                                                                     dc.Messages.Add("SV " & r("Ma_sv").ToString & ": " & r("Ten_mon_trung").ToString & " / " & r("Ten_mon").ToString)
                                                                 Next
                                                             ElseIf ph IsNot Nothing Then
                                                                 For Each r As DataRowView In CType(ph.grdViewDanhSachPhongThi.DataSource, DataView)
                                                                     dc.Messages.Add("P " & r("Ten_phong").ToString & ": " & r("Ten_mon").ToString)
                                                                 Next
                                                             Else
                                                                 Return False
                                                             End If
                                                             ' The clash form is closed once its rows are read,
                                                             ' so no clash window is left open when the next
                                                             ' check is pressed.
                                                             x.Close()
                                                             Return True
                                                         End Function
                                             ' The list is searched again on every run so the
                                             ' checks see the schedule and rooms after the updates
                                             ' made between runs.
                                             f.cmdSearch.PerformClick()
                                             f.cmdCheckLichSinhVien.PerformClick()
                                             f.cmdCheckLichPhong.PerformClick()
                                             Return dc.Messages.ToList()
                                         End Using
                                     End Function)
                   End Function
        Dim m1 = Kiem()
        ' The second exam on the same day, shift and periods, in the first exam's room.
        Lich(t2(0), New Date(2024, 12, 20))
        ' Room t2(1) is pointed at the physical room of t1(1), so both exams now use GTT-P1 on the
        ' same day, shift and periods.
        Db.Exec("UPDATE svToChucThiPhong SET ID_phong = (SELECT ID_phong FROM svToChucThiPhong WHERE ID_phong_thi = @P1) WHERE ID_phong_thi = @P2", Db.P("@P1", t1(1)), Db.P("@P2", t2(1)))
        Dim m2 = Kiem()
        UniMarkApp.Dong(f)
        Assert.Equal({"Không có sinh viên trùng lịch thi !", "Không có phòng học trùng lịch thi !"}, m1.ToArray())
        ' Each student twice (each exam finds the other), each room once.
        Assert.Equal({"SV GTT01: Môn 1 GTT / Môn 2 GTT", "SV GTT01: Môn 2 GTT / Môn 1 GTT", "SV GTT02: Môn 1 GTT / Môn 2 GTT", "SV GTT02: Môn 2 GTT / Môn 1 GTT",
                      "P GTT-P1: Môn 1 GTT", "P GTT-P1: Môn 2 GTT"}, m2.ToArray())
    End Sub
End Class

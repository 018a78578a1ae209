Imports UniMark

''' <summary>Exam marks entered by bag of sealed papers, and locked bag by bag for the exam round.</summary>
Public Class BagTests
    <Fact>
    Public Sub ExamMarksByBagAndTheRoundsLock()
        Dim d As New MarkData("TUI", 3, 3)
        For Each sv As Integer In d.ID_sv
            d.Nhap_diem(d.ID_mon(0), sv, 8, 6, -1)
        Next
        ' thi(0) is the exam whose bags are closed with Dong_tui before the entry window opens. It
        ' is also the ID_thi the check query filters on.
        Dim thi() As Integer = d.To_chuc_thi(d.ID_mon(0))
        d.Dong_tui(thi(0))
        Dim f As frmNhapDiemTuiThi = UniMarkApp.Mo(Of frmNhapDiemTuiThi)("338")
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser()
                                                     MarkEntryTests.Chon_node(f.trvPhongThi, d, thi(0), thi(1), 1)
                                                     ' If no bag was loaded, the test fails here with the
                                                     ' messages the window showed, instead of failing
                                                     ' later at the grid.
                                                     If f.grdViewDiem.DataSource Is Nothing Then Throw New Exception("no bag: " & String.Join("; ", dc.Messages))
                                                     ' Every row of the bag gets an exam mark of 9.
                                                     Ghi(f.grdViewDiem, Function(x) 9, "Diem_thi")
                                                     f.cmdSave.PerformClick()
                                                     ' After the save, the subject marks the grid shows
                                                     ' are recorded next to the messages, so that the
                                                     ' Contains check below can find them.
                                                     dc.Messages.Add(Hien(f.grdViewDiem, "TBCMH"))
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        UniMarkApp.Dong(f)
        ' The two papers of bag 1 each show 8.0, since 6.5*0.4 + 9*0.6 = 2.6 + 5.4 = 8.0.
        Assert.Contains("8.0 8.0", msgs)
        ' Bag 1 holds the first room's two papers: their subject mark is 6.5*0.4 + 9*0.6 = 8.
        Const Sql As String = "SELECT h.TBCHP, t.Locked FROM svDiemHocPhan h JOIN svDiemThi t ON t.ID_diem=h.ID_diem AND t.Lan_thi=h.Lan_thi JOIN svDiem d ON d.ID_diem=h.ID_diem " &
            "JOIN svToChucThiChiTiet c ON c.ID_sv=d.ID_sv WHERE c.ID_thi=@T AND c.Tui_so=1 AND d.ID_mon=@M"
        Dim dt As DataTable = Db.Table(Sql, Db.P("@T", thi(0)), Db.P("@M", d.ID_mon(0)))
        ' The query joins through Tui_so=1, so it must return exactly the two students of bag 1.
        Assert.True(dt.Rows.Count = 2, String.Join("; ", msgs))
        For Each r As DataRow In dt.Rows
            Assert.Equal(8.0, CDbl(r("TBCHP")), 2)
        Next
        ' The round's lock, bag by bag: the chosen marks of bag 1 are locked.
        Dim k As frmKhoaDiemHocPhanDotThi = UniMarkApp.Mo(Of frmKhoaDiemHocPhanDotThi)("366")
        Ui.Run(Sub()
                   Using dc As New DialogCloser()
                       MarkEntryTests.Chon_node(k.trvPhongThi, d, thi(0), thi(1), 1)
                       If k.grdViewDiem.DataSource Is Nothing Then Throw New Exception("no bag to lock: " & String.Join("; ", dc.Messages))
                       ' chkAll selects every row of the bag before the lock, so the lock covers
                       ' all of them.
                       k.chkAll.Checked = True
                       k.cmdLock.PerformClick()
                   End Using
               End Sub)
        UniMarkApp.Dong(k)
        ' The same query is run again after the lock: every mark of bag 1 must now be locked.
        dt = Db.Table(Sql, Db.P("@T", thi(0)), Db.P("@M", d.ID_mon(0)))
        For Each r As DataRow In dt.Rows
            Assert.True(CBool(r("Locked")))
        Next
    End Sub
End Class

Imports UniMark

''' <summary>Exam marks entered and locked by exam room.</summary>
Public Class ExamRoomTests
    <Fact>
    Public Sub ExamMarksByRoomAndTheRoomsLock()
        ' The marks are entered through MarkData for every student of the class before any form
        ' opens, so the room form has marks to combine with the exam mark typed in later.
        Dim d As New MarkData("PTH", 3, 3)
        For Each sv As Integer In d.ID_sv
            d.Nhap_diem(d.ID_mon(0), sv, 8, 6, -1)
        Next
        ' Element 0 of the array To_chuc_thi returns is used as the exam id and element 1 as the
        ' exam-room id, both by the tree selection and by the queries below.
        Dim thi() As Integer = d.To_chuc_thi(d.ID_mon(0))
        Dim f As frmNhapDiemThiPhong = UniMarkApp.Mo(Of frmNhapDiemThiPhong)("337")
        ' Ui.Run hands back what the function returns, here the captured dialog messages, so the
        ' assertions can read them after the form is closed.
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser()
                                                     MarkEntryTests.Chon_node(f.trvPhongThi, d, thi(0), thi(1))
                                                     Ghi(f.grdViewDiem, Function(x) 7, "Diem_thi")
                                                     f.cmdSave.PerformClick()
                                                     ' The grid's TBCMH value, read after the save, is
                                                     ' added to the message list so a single Contains
                                                     ' check covers both the shown mark and the result of
                                                     ' the save.
                                                     dc.Messages.Add(Hien(f.grdViewDiem, "TBCMH"))
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        UniMarkApp.Dong(f)
        ' The first room's two candidates have their exam mark and their subject mark 6.5*0.4 + 7*0.6 = 6.8, shown again.
        Assert.Contains("6.8 6.8", msgs)
        Dim dt As DataTable = Db.Table("SELECT h.TBCHP FROM svDiemHocPhan h JOIN svDiem d ON d.ID_diem=h.ID_diem JOIN svToChucThiChiTiet c ON c.ID_sv=d.ID_sv " &
            "WHERE c.ID_phong_thi=@P AND d.ID_mon=@M", Db.P("@P", thi(1)), Db.P("@M", d.ID_mon(0)))
        ' The failure text joins every captured message, so a refused save explains why the row
        ' count is not two.
        Assert.True(dt.Rows.Count = 2, String.Join("; ", msgs))
        For Each r As DataRow In dt.Rows
            Assert.Equal(6.8, CDbl(r("TBCHP")), 2)
        Next
        ' The lock of the room locks its candidates' exam marks.
        Dim k As frmKhoaDulieuDiemThiTheoPhong = UniMarkApp.Mo(Of frmKhoaDulieuDiemThiTheoPhong)("365")
        Ui.Run(Sub()
                   Using dc As New DialogCloser()
                       MarkEntryTests.Chon_node(k.trvPhongThi, d, thi(0), thi(1))
                       ' chkAll is ticked before Lock so the lock covers every candidate of the
                       ' chosen room, which the count of two below relies on.
                       k.chkAll.Checked = True
                       k.cmdLock.PerformClick()
                   End Using
               End Sub)
        UniMarkApp.Dong(k)
        Assert.Equal(2L, CLng(Db.Scalar("SELECT COUNT(*) FROM svDiemThi t JOIN svDiem d ON d.ID_diem=t.ID_diem JOIN svToChucThiChiTiet c ON c.ID_sv=d.ID_sv " &
            "WHERE c.ID_phong_thi=@P AND d.ID_mon=@M AND t.Locked=1", Db.P("@P", thi(1)), Db.P("@M", d.ID_mon(0)))))
    End Sub
End Class

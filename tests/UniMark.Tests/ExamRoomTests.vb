Imports UniMark

''' <summary>Exam marks entered and locked by exam room.</summary>
Public Class ExamRoomTests
    <Fact>
    Public Sub ExamMarksByRoomAndTheRoomsLock()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("PTH", 3, 3)
        For Each sv As Integer In d.ID_sv
            d.Nhap_diem(d.ID_mon(0), sv, 8, 6, -1)
        Next
        Dim thi() As Integer = d.To_chuc_thi(d.ID_mon(0))
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser()
                                                     Dim f As New frmNhapDiemThiPhong
                                                     f.Show()
                                                     MarkEntryTests.Chon_node(f.trvPhongThi, d, thi(0), thi(1))
                                                     Dim dv As DataView = CType(f.grdViewDiem.DataSource, DataView)
                                                     For i As Integer = 0 To dv.Count - 1
                                                         dv(i)("Diem_thi") = 7
                                                         dv(i).EndEdit()
                                                     Next
                                                     f.cmdSave.PerformClick()
                                                     f.Close()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        ' The first room's two candidates have their exam mark and their subject mark 6.5*0.4 + 7*0.6 = 6.8.
        Dim dt As DataTable = Db.Table("SELECT h.TBCHP FROM svDiemHocPhan h JOIN svDiem d ON d.ID_diem=h.ID_diem JOIN svToChucThiChiTiet c ON c.ID_sv=d.ID_sv " &
            "WHERE c.ID_phong_thi=@P AND d.ID_mon=@M", Db.P("@P", thi(1)), Db.P("@M", d.ID_mon(0)))
        Assert.True(dt.Rows.Count = 2, String.Join("; ", msgs))
        For Each r As DataRow In dt.Rows
            Assert.Equal(6.8, CDbl(r("TBCHP")), 2)
        Next
        ' The lock of the room locks its candidates' exam marks.
        Ui.Run(Sub()
                   Using dc As New DialogCloser()
                       Dim f As New frmKhoaDulieuDiemThiTheoPhong
                       f.Show()
                       MarkEntryTests.Chon_node(f.trvPhongThi, d, thi(0), thi(1))
                       f.chkAll.Checked = True
                       f.cmdLock.PerformClick()
                       f.Close()
                   End Using
               End Sub)
        Assert.Equal(2L, CLng(Db.Scalar("SELECT COUNT(*) FROM svDiemThi t JOIN svDiem d ON d.ID_diem=t.ID_diem JOIN svToChucThiChiTiet c ON c.ID_sv=d.ID_sv " &
            "WHERE c.ID_phong_thi=@P AND d.ID_mon=@M AND t.Locked=1", Db.P("@P", thi(1)), Db.P("@M", d.ID_mon(0)))))
    End Sub
End Class

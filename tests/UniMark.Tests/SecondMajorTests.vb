Imports UniMark

''' <summary>Second-major students and their exam marks, entered on the second programme.</summary>
Public Class SecondMajorTests
    <Fact>
    Public Sub SecondMajorExamMarksGoToTheSecondProgramme()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("NG1", 3, 3)
        Dim d2 As New MarkData("NG2", 0, 3)
        ' Two students of d's class study d2's programme as their second major.
        For Each sv As Integer In {d.ID_sv(0), d.ID_sv(1)}
            Db.Exec("INSERT INTO svDanhSachNganh2 (ID_sv, ID_dt2, Khoa_hoc2, Hoc_ky, Nam_hoc) VALUES (@S, @DT, 2024, 1, @NH)", Db.P("@S", sv), Db.P("@DT", d2.ID_dt), Db.P("@NH", d.Nam_hoc))
            d.Nhap_diem(d2.ID_mon(0), sv, 8, 6, -1, ID_dt:=d2.ID_dt)
        Next
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser()
                                                     Dim f As New frmNhapDiemThiNganh2
                                                     f.Show()
                                                     Dim r As Boolean = f.AutoTest(d2.ID_he, d2.ID_chuyen_nganh, d2.ID_dt, d2.ID_mon(0), 1, d.Nam_hoc)
                                                     dc.Messages.Add("AutoTest=" & r)
                                                     f.Close()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        ' The exam marks sit on the second programme's mark records of the two students only, each
        ' giving the subject mark 6.5*0.4 + exam*0.6: the exam is sat in the form's exam term, a later
        ' year than the course, and the study attempt's component marks still count.
        Dim dt As DataTable = Db.Table("SELECT d.ID_sv, t.Diem_thi, h.TBCHP FROM svDiemThi t JOIN svDiem d ON d.ID_diem=t.ID_diem " &
            "LEFT JOIN svDiemHocPhan h ON h.ID_diem=t.ID_diem AND h.Lan_thi=t.Lan_thi WHERE d.ID_mon=@M", Db.P("@M", d2.ID_mon(0)))
        Assert.True(dt.Rows.Count > 0, String.Join("; ", msgs))
        For Each r As DataRow In dt.Rows
            Assert.Contains(CInt(r("ID_sv")), {d.ID_sv(0), d.ID_sv(1)})
            Assert.True(Math.Abs(Math.Round(6.5 * 0.4 + CDbl(r("Diem_thi")) * 0.6, 1, MidpointRounding.AwayFromZero) - CDbl(r("TBCHP"))) < 0.01, String.Join("; ", msgs))
        Next
        Assert.Equal(0L, CLng(Db.Scalar("SELECT COUNT(*) FROM svDiemThi t JOIN svDiem d ON d.ID_diem=t.ID_diem WHERE d.ID_mon=@M AND d.ID_dt<>@DT",
            Db.P("@M", d2.ID_mon(0)), Db.P("@DT", d2.ID_dt))))
    End Sub
End Class

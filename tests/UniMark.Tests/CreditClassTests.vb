Imports UniMark

''' <summary>Exam marks entered by credit class.</summary>
Public Class CreditClassTests
    <Fact>
    Public Sub ExamMarksByCreditClassGiveTheSubjectMark()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("LTC", 3, 3)
        For Each sv As Integer In d.ID_sv
            d.Nhap_diem(d.ID_mon(0), sv, 8, 6, -1)
        Next
        Dim tc() As Integer = d.Lop_tin_chi(d.ID_mon(0))
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser()
                                                     Dim f As New frmNhapDiemThiLopTinChi
                                                     f.Show()
                                                     Dim r As Boolean = f.AutoTest(d.ID_he, tc(0), tc(1), d.ID_mon(0), 1, d.Nam_hoc)
                                                     dc.Messages.Add("AutoTest=" & r)
                                                     f.Close()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        ' Every exam mark stored gives the subject mark 6.5*0.4 + exam*0.6.
        Dim dt As DataTable = Db.Table("SELECT t.Diem_thi, h.TBCHP FROM svDiemThi t JOIN svDiem d ON d.ID_diem=t.ID_diem LEFT JOIN svDiemHocPhan h ON h.ID_diem=t.ID_diem AND h.Lan_thi=t.Lan_thi " &
            "WHERE d.ID_mon=@M", Db.P("@M", d.ID_mon(0)))
        Assert.True(dt.Rows.Count > 0, String.Join("; ", msgs))
        For Each r As DataRow In dt.Rows
            Assert.True(Math.Abs(Math.Round(6.5 * 0.4 + CDbl(r("Diem_thi")) * 0.6, 1, MidpointRounding.AwayFromZero) - CDbl(r("TBCHP"))) < 0.01, String.Join("; ", msgs))
        Next
    End Sub
End Class

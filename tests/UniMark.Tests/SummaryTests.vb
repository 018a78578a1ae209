Imports UniMark

''' <summary>Summaries through their forms: term, year, whole course.</summary>
Public Class SummaryTests
    <Fact>
    Public Sub TermSummaryStoresEachStudentsAverages()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("THK", 2, 2, 4)
        For Each sv As Integer In d.ID_sv
            d.Nhap_diem(d.ID_mon(0), sv, 9, 9, 9)
            d.Nhap_diem(d.ID_mon(1), sv, 6, 6, 6)
        Next
        Dim n As Integer = Ui.Run(Function()
                                      Using dc As New DialogCloser()
                                          Dim f As New frmTongHopHocKy
                                          f.Show()
                                          Assert.True(f.AutoTest(d.ID_he, d.ID_khoa, d.Khoa_hoc, d.dsID_lop, 1, d.Nam_hoc, 1), String.Join("; ", dc.Messages))
                                          Dim c As Integer = CType(f.fgTongHopKy.DataSource, DataView).Count
                                          f.Close()
                                          Return c
                                      End Using
                                  End Function)
        Assert.Equal(2, n)
        Dim r As DataRow = Db.Table("SELECT * FROM svTongHopDiem WHERE ID_sv=@S AND Loai='HK' AND Hoc_ky=1", Db.P("@S", d.ID_sv(0))).Rows(0)
        Assert.Equal(7.0, CDbl(r("TBCHT10")), 2)
        Assert.Equal("Khá", r("Xep_loai10").ToString())
    End Sub
End Class

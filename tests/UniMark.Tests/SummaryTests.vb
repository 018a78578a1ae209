Imports UniMark

''' <summary>Summaries through their forms: term, year, whole course.</summary>
Public Class SummaryTests
    <Fact>
    Public Sub TermSummaryStoresEachStudentsAverages()
        ' Logs in before the class and its marks are created, as Lop_co_diem does for the other
        ' tests.
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("THK", 2, 2, 4)
        For Each sv As Integer In d.ID_sv
            ' All three values are equal, so the subject mark is 9 however the components are
            ' weighted; the second subject comes out at 6 the same way.
            d.Nhap_diem(d.ID_mon(0), sv, 9, 9, 9)
            d.Nhap_diem(d.ID_mon(1), sv, 6, 6, 6)
        Next
        ' n carries the grid's row count out of the closure; it is read before Close because the
        ' DataView is taken from the open form.
        Dim n As Integer = Ui.Run(Function()
                                      Using dc As New DialogCloser()
                                          Dim f As New frmTongHopHocKy
                                          f.Show()
                                          ' AutoTest's result is asserted with the collected
                                          ' dialog messages as the failure text, so a refused
                                          ' summary shows why.
                                          Assert.True(f.AutoTest(d.ID_he, d.ID_khoa, d.Khoa_hoc, d.dsID_lop, 1, d.Nam_hoc, 1), String.Join("; ", dc.Messages))
                                          Dim c As Integer = CType(f.fgTongHopKy.DataSource, DataView).Count
                                          f.Close()
                                          Return c
                                      End Using
                                  End Function)
        Assert.Equal(2, n)
        ' Reads back the stored term row of the first student; Rows(0) throws if the summary
        ' stored nothing, so a missing row fails here.
        Dim r As DataRow = Db.Table("SELECT * FROM svTongHopDiem WHERE ID_sv=@S AND Loai='HK' AND Hoc_ky=1", Db.P("@S", d.ID_sv(0))).Rows(0)
        ' Expected 7.0 from subject marks 9 and 6; the third argument of Assert.Equal compares to
        ' two decimal places.
        Assert.Equal(7.0, CDbl(r("TBCHT10")), 2)
        Assert.Equal("Khá", r("Xep_loai10").ToString())
    End Sub

    ''' <summary>A class with two subjects marked 9 and 6 for each student.</summary>
    Private Shared Function Lop_co_diem(ByVal Ten As String) As MarkData
        MarkEntryTests.DangNhap()
        Dim d As New MarkData(Ten, 2, 2, 4)
        For Each sv As Integer In d.ID_sv
            d.Nhap_diem(d.ID_mon(0), sv, 9, 9, 9)
            d.Nhap_diem(d.ID_mon(1), sv, 6, 6, 6)
        Next
        Return d
    End Function

    ''' <summary>
    ''' Opens a new form of type T, runs fn on it, closes it and then asserts fn's result with the
    ''' dialog messages as failure text. Closing comes before the assert, so a failing check does
    ''' not leave the form open. The value returned is True whenever the method returns.
    ''' </summary>
    Private Shared Function Chay(Of T As {Form, New})(ByVal fn As Func(Of T, Boolean)) As Boolean
        Return Ui.Run(Function()
                          Using dc As New DialogCloser()
                              Dim f As New T
                              f.Show()
                              Dim r As Boolean = fn(f)
                              f.Close()
                              Assert.True(r, String.Join("; ", dc.Messages))
                              Return r
                          End Using
                      End Function)
    End Function

    <Fact>
    Public Sub YearSummaryStoresTheYearsAverages()
        Dim d As MarkData = Lop_co_diem("TNH")
        Chay(Of frmTongHopNamHoc)(Function(f) f.AutoTest(d.ID_he, d.ID_khoa, d.Khoa_hoc, d.dsID_lop, 1, d.Nam_hoc, 1))
        ' Looks up the year row ('NH') of the second student, so the summary must cover more than
        ' the first student.
        Dim r As DataRow = Db.Table("SELECT * FROM svTongHopDiem WHERE ID_sv=@S AND Loai='NH' AND Nam_hoc=@N", Db.P("@S", d.ID_sv(1)), Db.P("@N", d.Nam_hoc)).Rows(0)
        Assert.Equal(7.0, CDbl(r("TBCHT10")), 2)
        ' Marks of 9 and 6 must both count as passed, leaving no owed subject.
        Assert.Equal(0, CInt(r("So_mon_no")))
    End Sub

    <Fact>
    Public Sub WholeCourseSummaryListsEachSubjectColumn()
        Dim d As MarkData = Lop_co_diem("TTK")
        ' Counted inside the closure from the form's grid and read after Chay returns.
        Dim cot As Integer = 0
        Chay(Of frmTongHopHocToanKhoa)(Function(f)
                                           Dim ok As Boolean = f.AutoTest(d.ID_he, d.ID_khoa, d.Khoa_hoc, d.dsID_lop)
                                           Dim dv As DataView = CType(f.fgTongHopToanKhoa.DataSource, DataView)
                                           For Each c As DataColumn In dv.Table.Columns
                                               ' Like pattern: an M, one digit, then any text that
                                               ' holds an underscore; the test expects one such
                                               ' column per subject, so two subjects give 2.
                                               If c.ColumnName Like "M#*_*" Then cot += 1
                                           Next
                                           Return ok
                                       End Function)
        Assert.Equal(2, cot)
        ' One whole-course row ('TK') for each of the two students; COUNT is converted with CLng
        ' and compared as a Long.
        Assert.Equal(2L, CLng(Db.Scalar("SELECT COUNT(*) FROM svTongHopDiem WHERE Loai='TK' AND ID_sv IN (@A, @B)", Db.P("@A", d.ID_sv(0)), Db.P("@B", d.ID_sv(1)))))
    End Sub

    <Fact>
    Public Sub AccumulatedSummaryCountsThePassedCredits()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("TTL", 1, 2, 4)
        ' The 4-credit subject failed: 2 of 6 credits accumulated, 4 owed.
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 9, 9, 9)
        d.Nhap_diem(d.ID_mon(1), d.ID_sv(0), 2, 2, 2)
        ' The accumulation summary runs over the whole class; it takes no term or year arguments.
        Chay(Of frmTongHopHocTichLuy)(Function(f) f.AutoTest(d.ID_he, d.ID_khoa, d.Khoa_hoc, d.dsID_lop))
        Dim r As DataRow = Db.Table("SELECT * FROM svTongHopDiem WHERE ID_sv=@S AND Loai='TK'", Db.P("@S", d.ID_sv(0))).Rows(0)
        Assert.Equal(2.0, CDbl(r("Tong_so_tin_chi_tich_luy")), 2)
        Assert.Equal(4.0, CDbl(r("So_tin_chi_no")), 2)
        ' The failed subject is the only owed one.
        Assert.Equal(1, CInt(r("So_mon_no")))
    End Sub

    <Fact>
    Public Sub YearSummaryWithComponentsKeepsTheStudentsValues()
        Dim d As MarkData = Lop_co_diem("TNP")
        Dim ten As String = Nothing
        Chay(Of frmTongHopNamHoc)(Function(f)
                                      ' Ticked before AutoTest so that the year summary is built
                                      ' with its component layout.
                                      f.chkThanh_phan.Checked = True
                                      Dim ok As Boolean = f.AutoTest(d.ID_he, d.ID_khoa, d.Khoa_hoc, d.dsID_lop, 1, d.Nam_hoc, 1)
                                      ' Row 0's name is kept for the check below and must be read
                                      ' while the form is still open.
                                      ten = CType(f.fgTongHopKy.DataSource, DataView)(0)("Ho_ten").ToString()
                                      Return ok
                                  End Function)
        ' The text compared against is a column label; row 0 holding it would mean a label row
        ' sits where the first student's row should be.
        Assert.NotEqual("Số học trình/tín chỉ", ten)
    End Sub
End Class

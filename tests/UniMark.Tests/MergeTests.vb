Imports UniMark

''' <summary>Merging duplicate subjects (frmChuongTrinhDaoTaoMonHocDongBo) and its "Xem điểm" window.</summary>
Public Class MergeTests
    ''' <summary>
    ''' Builds one student with a first-attempt exam mark of 7 in each of two subjects, drives the
    ''' duplicate-subject merge dialog from the subject list, and records the marks window's title,
    ''' placement, visible column headers and rows in kq, which must match the expected array
    ''' element by element.
    ''' </summary>
    <Fact>
    Public Sub MarksOfBothSubjectsAreShownBeforeMerging()
        ' The codes typed into the merge dialog below, CTXDM1 and CTXDM2, are the subject codes
        ' that the marks window's rows are expected to show.
        Dim d As New CurriculumData("CTXD", 2)
        Dim sv As Integer = CInt(Db.Scalar("INSERT INTO svSinhVien (Ma_sv, Ho_ten, ID_lop) VALUES ('CTXD01', 'Sinh viên CTXD', @L) RETURNING ID_sv", Db.P("@L", d.ID_lop)))
        For Each m As Integer In d.ID_mon
            ' Each subject gets its own svDiem row and an exam row for attempt 1 with mark 7. This
            ' gives the two expected rows "CTXDM1 7" and "CTXDM2 7".
            Dim ID_diem As Integer = CInt(Db.Scalar("INSERT INTO svDiem (ID_sv, ID_mon, Hoc_ky, Nam_hoc) VALUES (@S, @M, 1, '2024-2025') RETURNING ID_diem", Db.P("@S", sv), Db.P("@M", m)))
            Db.Exec("INSERT INTO svDiemThi (ID_diem, Lan_thi, Hoc_ky, Nam_hoc, Diem_thi) VALUES (@D, 1, 1, '2024-2025', 7)", Db.P("@D", ID_diem))
        Next
        Dim f As frmMonHocList = UniMarkApp.Mo(Of frmMonHocList)("311")
        Dim kq As New List(Of String)
        Ui.Run(Sub()
                   Using dc As New DialogCloser()
                       ' The handler answers True for the two forms it deals with and False for
                       ' any other form.
                       dc.OnForm = Function(x)
                                       If TypeOf x Is frmChuongTrinhDaoTaoMonHocDongBo Then
                                           Dim g As frmChuongTrinhDaoTaoMonHocDongBo = x
                                           ' BeginInvoke queues the typing, ticking and clicking
                                           ' on the dialog's message loop and returns at once. The
                                           ' handler therefore returns True before any of that
                                           ' work runs.
                                           g.BeginInvoke(New MethodInvoker(Sub()
                                                                               g.txtKy_hieu.Text = "CTXDM1"
                                                                               g.txtKy_hieu1.Text = "CTXDM2"
                                                                               Dim dv As DataView = g.grdMonDongBo.DataSource
                                                                               ' Ticks the first row of the duplicate list, so that
                                                                               ' Xem điểm has a pair to show.
                                                                               Bam(g.grdMonDongBo, 0, "Chon")
                                                                               g.cmdXemDiem.PerformClick()
                                                                               g.Close()
                                                                           End Sub))
                                           Return True
                                       End If
                                       Dim v As frmChuongTrinhDaoTaoMonHocDongBoXemDiem = TryCast(x, frmChuongTrinhDaoTaoMonHocDongBoXemDiem)
                                       If v Is Nothing Then Return False
                                       kq.Add(v.Text)
                                       ' The expected value "giữa" means the marks window must not
                                       ' open at the screen's top-left corner (Point.Empty).
                                       kq.Add(If(v.Location = Point.Empty, "góc trên trái", "giữa"))
                                       ' Only visible columns are joined, in the order of the
                                       ' Columns collection, so hiding or reordering a column
                                       ' changes this string.
                                       kq.Add(String.Join(",", v.grdViewDiem.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.HeaderText)))
                                       For Each r As DataGridViewRow In v.grdViewDiem.Rows
                                           ' FormattedValue compares the marks as displayed text,
                                           ' so a mark of 7 shown as "7.0" would fail the test.
                                           kq.Add(r.Cells("Ky_hieu1").FormattedValue.ToString() & " " & r.Cells("Diem_thi").FormattedValue.ToString())
                                       Next
                                       v.Close()
                                       Return True
                                   End Function
                       f.cmdUpdate_MonHoctrung.PerformClick()
                       ' Messages are appended after the window's entries, and the expected array
                       ' contains none. Any message box raised during the merge therefore fails
                       ' the test.
                       kq.AddRange(dc.Messages)
                   End Using
               End Sub)
        UniMarkApp.Dong(f)
        Assert.Equal({"Xem điểm", "giữa", "Mã SV,Họ tên,Ký hiệu,Tên môn,Học kỳ TP,Năm học TP,Điểm TP,Học kỳ thi,Năm học thi,Lần thi,Điểm thi", "CTXDM1 7", "CTXDM2 7"}, kq.ToArray())
    End Sub
End Class

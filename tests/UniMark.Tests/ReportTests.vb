Imports UniMark

''' <summary>Statistics and transcripts through their forms.</summary>
Public Class ReportTests
    ''' <summary>
    ''' Two students take one subject with 9 and 6 in every mark. The term summary is run through
    ''' DiemTongHop for term 1 of the data's year and class before the form opens. The form is then
    ''' given the class and its period settings and asked to count.
    ''' </summary>
    <Fact>
    Public Sub ClassificationStatisticsCountEachClass()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("TKX", 2, 3)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 9, 9, 9)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(1), 6, 6, 6)
        ' The Call keyword is needed here because a Visual Basic statement cannot begin with a New
        ' expression on which a method is called.
        Call New GarviLin.MarkCore.Business.DiemTongHop(d.ID_he, "admin").TongHopDiemHocKy(1, d.Nam_hoc, d.Lop(), True)
        ' The lambda returns an Object array. Slot 0 is the grid's row count, 1 is Tong_so_sv of
        ' the first row, 2 and 3 are the count and percentage in class XL1, and 4 holds the dialog
        ' messages joined with "; ".
        Dim r() As Object = Ui.Run(Function()
                                       Using dc As New DialogCloser()
                                           Dim f As New frmThongKeXepLoaiHocTapTheoLop
                                           f.Show()
                                           StandingTests.Chon(f.HeKhoaKhoaLop1, d)
                                           ' Index 1 picks the second kind of statistics period.
                                           ' Index 0 of cmbHoc_ky is term 1, as the print test
                                           ' below also uses it.
                                           f.cmbKyThongKe.SelectedIndex = 1
                                           f.cmbHoc_ky.SelectedIndex = 0
                                           f.cmbNam_hoc.Text = d.Nam_hoc
                                           f.cmbNhomTheo.SelectedIndex = 0
                                           f.cmbThangDiem.SelectedIndex = 0
                                           f.cmdThongKe.PerformClick()
                                           Dim dv As DataView = CType(f.fgKetQuaThongKe.DataSource, DataView)
                                           ' Every value is copied out of the DataView before
                                           ' f.Close, while the grid still holds its source.
                                           Dim kq() As Object = {dv.Count, dv(0)("Tong_so_sv"), dv(0)("Tong_so_sv_XL1"), dv(0)("Tong_pt_sv_XL1"), String.Join("; ", dc.Messages)}
                                           f.Close()
                                           Return kq
                                       End Using
                                   End Function)
        ' The messages are checked first, so a dialog raised during the count fails here with its
        ' text rather than at a number.
        Assert.Equal("", CStr(r(4)))
        ' One row is expected, since the data has one class.
        Assert.Equal(1, CInt(r(0)))
        Assert.Equal(2, CInt(r(1)))
        ' One of the two has 4.0 on the 4 scale: excellent, 50 percent.
        Assert.Equal(1, CInt(r(2)))
        ' One of two students in XL1 gives 1 / 2 = 50 percent. The third argument compares both
        ' values rounded to 2 decimal places.
        Assert.Equal(50.0, CDbl(r(3)), 2)
    End Sub

    ''' <summary>
    ''' No summary is run beforehand here. The classification form is reached from the term
    ''' summary's cmdThongKeXepLoai button and not opened directly. Its period combo must show the
    ''' scholarship term.
    ''' </summary>
    <Fact>
    Public Sub ScholarshipStatisticsCountTheScholarshipSummary()
        Dim m As frmMain = UniMarkApp.Main
        Dim d As New MarkData("TKHB", 2, 3)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 9, 9, 9)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(1), 6, 6, 6)
        Dim r() As Object = Ui.Run(Function()
                                       Using dc As New DialogCloser()
                                           ' The term summary for scholarships, then its "Thống kê xếp loại" on the class.
                                           Dim f As New frmTongHopHocKy
                                           f.Show()
                                           f.AutoTest(d.ID_he, d.ID_khoa, d.Khoa_hoc, d.dsID_lop, 1, d.Nam_hoc, 0)
                                           f.cmdThongKeXepLoai.PerformClick()
                                           ' OpenForms lists forms in the order they opened, so
                                           ' Last takes the newest classification form. It throws
                                           ' if the button opened none.
                                           Dim t As frmThongKeXepLoaiHocTapTheoLop = Application.OpenForms.OfType(Of frmThongKeXepLoaiHocTapTheoLop)().Last()
                                           StandingTests.Chon(t.HeKhoaKhoaLop1, d)
                                           t.cmdThongKe.PerformClick()
                                           Dim dv As DataView = CType(t.fgKetQuaThongKe.DataSource, DataView)
                                           ' The If guard yields 0 for an empty result instead of
                                           ' throwing on dv(0), so the count assert reports the
                                           ' problem.
                                           Dim kq() As Object = {t.cmbKyThongKe.Text, dv.Count, If(dv.Count > 0, dv(0)("Tong_so_sv"), 0), String.Join("; ", dc.Messages)}
                                           t.Close()
                                           f.Close()
                                           Return kq
                                       End Using
                                   End Function)
        ' On failure the message argument shows the dialog texts collected during the run.
        Assert.True(CStr(r(0)) = "Học kỳ (xét học bổng)", CStr(r(3)))
        Assert.Equal(1, CInt(r(1)))
        Assert.Equal(2, CInt(r(2)))
    End Sub

    ''' <summary>
    ''' Two students get 8 and 6 in one subject. The first student's line is picked in the term
    ''' summary, and the transcript it opens must show one line: subject symbol, 3 credits and the
    ''' best subject average of 8.
    ''' </summary>
    <Fact>
    Public Sub TermSummaryShowsAStudentsTranscript()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("TKBD", 2, 3)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 8, 8, 8)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(1), 6, 6, 6)
        Dim kq As List(Of String) = Ui.Run(Function()
                                               Using dc As New DialogCloser()
                                                   Dim diem As New List(Of String)
                                                   ' The handler answers only frmBangDiemView. It
                                                   ' returns False for any other form. For the
                                                   ' transcript it reads each grid row's formatted
                                                   ' symbol, credits and TBCMH_max, then closes the
                                                   ' view.
                                                   dc.OnForm = Function(x)
                                                                   Dim v As frmBangDiemView = TryCast(x, frmBangDiemView)
                                                                   If v Is Nothing Then Return False
                                                                   For Each r As DataGridViewRow In v.BangDiemSinhVien.grdViewDiem.Rows
                                                                       diem.Add(r.Cells("Ky_hieu").FormattedValue.ToString() & " " & r.Cells("So_tin_chi").FormattedValue.ToString() & " " & r.Cells("TBCMH_max").FormattedValue.ToString())
                                                                   Next
                                                                   v.Close()
                                                                   Return True
                                                               End Function
                                                   Dim f As New frmTongHopHocKy
                                                   f.Show()
                                                   f.AutoTest(d.ID_he, d.ID_khoa, d.Khoa_hoc, d.dsID_lop, 1, d.Nam_hoc, 1)
                                                   ' The first student's line picked, then "Xem bảng điểm".
                                                   Dim g As DataGridView = f.fgTongHopKy
                                                   ' The current cell is put in the first visible
                                                   ' column, because a DataGridView throws when
                                                   ' CurrentCell is set to a cell of a hidden column.
                                                   g.CurrentCell = g.Rows(f.fgTongHopKy.Rows.Fixed).Cells(g.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index)
                                                   f.cmdViewBangDiem.PerformClick()
                                                   f.Close()
                                                   ' Messages go after the transcript lines, so any
                                                   ' dialog text lengthens the list and fails the
                                                   ' one-element comparison.
                                                   diem.AddRange(dc.Messages)
                                                   Return diem
                                               End Using
                                           End Function)
        Assert.Equal({"TKBDM1 3 8"}, kq.ToArray())
    End Sub

    ''' <summary>
    ''' Both students get 8 and 6 in the first two marks. The exam mark is 7 for the first and -1
    ''' for the second. Only the second may be listed, with the note Thiếu điểm thi.
    ''' </summary>
    <Fact>
    Public Sub MissingExamMarksListTheStudentWithoutOne()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("TKT", 2, 3)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 8, 6, 7)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(1), 8, 6, -1)
        ' The ma list lives outside the lambda so the closure can fill it and the assert can read
        ' it after the run. The lambda itself returns only the messages.
        Dim ma As New List(Of String)
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser()
                                                     Dim f As New frmThongKeSinhVienThieuDiemThanhPhanVaDiemThi
                                                     f.Show()
                                                     TranscriptTests.Chon_lop(f.HeKhoaKhoaLop1, d)
                                                     f.cmbHoc_ky.SelectedIndex = 0
                                                     f.cmbNam_hoc.Text = d.Nam_hoc
                                                     f.cmbID_mon.SelectedValue = d.ID_mon(0)
                                                     f.cmbThongKeTheo.SelectedIndex = 1
                                                     f.cmdThongKe.PerformClick()
                                                     ' TryCast leaves ma empty when the grid has no
                                                     ' DataView, so the assert fails with the messages
                                                     ' instead of a cast exception.
                                                     Dim dv As DataView = TryCast(f.grdViewHocPhan.DataSource, DataView)
                                                     If dv IsNot Nothing Then
                                                         For Each r As DataRowView In dv
                                                             ma.Add(r("Ma_sv").ToString() & ":" & r("Ghi_chu").ToString())
                                                         Next
                                                     End If
                                                     f.Close()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        ' SequenceEqual demands exactly this one entry. The failure text joins the dialog messages
        ' with the rows found.
        Assert.True(ma.SequenceEqual({"TKT02:Thiếu điểm thi"}), String.Join("; ", msgs) & " | " & String.Join(", ", ma))
    End Sub

    ''' <summary>
    ''' One student has 9 in everything, and the term summary is run first. The form is opened
    ''' through its ShowDialog overload for term 2; term 1 is then picked before counting and
    ''' printing, so the printed title must follow the combo.
    ''' </summary>
    <Fact>
    Public Sub ClassificationStatisticsPrintTheTermCounted()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("TKY", 2, 3)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 9, 9, 9)
        Call New GarviLin.MarkCore.Business.DiemTongHop(d.ID_he, "admin").TongHopDiemHocKy(1, d.Nam_hoc, d.Lop(), True)
        Dim r() As Object = PrintTests.In_ra(Sub()
                                                 ' Opened for term 2; the user picks term 1, counts, then prints.
                                                 Dim f As New frmThongKeXepLoaiHocTapTheoLop
                                                 f.ShowDialog(d.ID_he, 2, d.Nam_hoc, 1)
                                                 StandingTests.Chon(f.HeKhoaKhoaLop1, d)
                                                 f.cmbHoc_ky.SelectedIndex = 0
                                                 f.cmdThongKe.PerformClick()
                                                 f.cmdPrintMau1.PerformClick()
                                                 f.Close()
                                             End Sub)
        ' Slot 2 of the array from PrintTests.In_ra is compared to the expected title. Slot 3
        ' appears only in the failure message.
        Assert.True(CStr(r(2)) = "THỐNG KÊ XẾP LOẠI HỌC TẬP HỌC KỲ 1 NĂM HỌC " & d.Nam_hoc, CStr(r(2)) & " | " & CStr(r(3)))
    End Sub
End Class

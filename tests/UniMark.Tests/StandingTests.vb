Imports UniMark

''' <summary>Academic standing through its forms: credit warnings, dismissals, the year-system review.</summary>
Public Class StandingTests
    ''' <summary>Chooses the class selection of a HeKhoaKhoaLop picker.</summary>
    Friend Shared Sub Chon(ByVal hk As HeKhoaKhoaLop, ByVal d As MarkData)
        ' Only system, faculty and intake are set. The class itself is not chosen here.
        hk.cmbID_he.SelectedValue = d.ID_he
        hk.cmbID_khoa.SelectedValue = d.ID_khoa
        hk.cmbKhoa_hoc.SelectedValue = d.Khoa_hoc
    End Sub

    <Fact>
    Public Sub CreditWarningListsAndRecordsTheWeakStudent()
        MarkEntryTests.DangNhap()
        ' The first student gets 2 for every mark and the second gets 9. Only the first student
        ' should be warned.
        Dim d As New MarkData("HVC", 2, 3)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 2, 2, 2)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(1), 9, 9, 9)
        Dim n As Integer = Ui.Run(Function()
                                      Using dc As New DialogCloser()
                                          Dim f As New frmXetCanhBaoTinChi
                                          f.Show()
                                          Chon(f.HeKhoaKhoaLop1, d)
                                          f.cmbHoc_ky.SelectedIndex = 0
                                          f.cmbNam_hoc.Text = d.Nam_hoc
                                          ' The summary fills the review grid. Its row count is
                                          ' taken before any row is ticked or added.
                                          f.cmdTong_hop.PerformClick()
                                          Dim dv As DataView = CType(f.grdViewXetCanhBao.DataSource, DataView)
                                          Dim c As Integer = dv.Count
                                          For i As Integer = 0 To dv.Count - 1
                                              ' Every listed row is ticked, so if the strong
                                              ' student were listed he would be recorded too.
                                              Bam(f.grdViewXetCanhBao, i, "Chon")
                                          Next
                                          f.btnAddCanhBao.PerformClick()
                                          f.Close()
                                          ' The form is closed inside the UI call, and the count
                                          ' is returned to the test thread.
                                          Return c
                                      End Using
                                  End Function)
        ' Only the student with 2s is listed.
        Assert.Equal(1, n)
        ' Both students are queried, so the check also shows the student with 9s was not recorded.
        Dim dt As DataTable = Db.Table("SELECT * FROM svTongHopXetThoiHocCanhBao WHERE ID_sv IN (@A, @B)", Db.P("@A", d.ID_sv(0)), Db.P("@B", d.ID_sv(1)))
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal(d.ID_sv(0), CInt(dt.Rows(0)("ID_sv")))
    End Sub

    <Fact>
    Public Sub YearReviewSortsContinueStopAndDismiss()
        MarkEntryTests.DangNhap()
        ' Three students get year marks of 8, 4 and 2, one for each outcome.
        Dim d As New MarkData("HVN", 3, 3)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 8, 8, 8)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(1), 4, 4, 4)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(2), 2, 2, 2)
        Dim hv As New GarviLin.MarkCore.Business.DiemHocVu(d.ID_he, "admin")
        ' The business layer is called directly without a form. The load calls below read the
        ' result stored by this review.
        hv.XetNgungHocThoiHocNienChe(d.Nam_hoc, d.Lop(), "admin")
        ' Continue from 5, dismissed below 3.5, stopped between.
        Assert.Equal(d.ID_sv(0), CInt(hv.Load_DanhSachSinhVien_HocTiep_NienChe(d.Nam_hoc, d.Lop())(0)("ID_sv")))
        Assert.Equal(d.ID_sv(1), CInt(hv.Load_DanhSachSinhVien_NgungHoc_NienChe(d.Nam_hoc, d.Lop())(0)("ID_sv")))
        Assert.Equal(d.ID_sv(2), CInt(hv.Load_DanhSachSinhVien_ThoiHoc_NienChe(d.Nam_hoc, d.Lop())(0)("ID_sv")))
    End Sub

    <Fact>
    Public Sub YearReviewFormListsEachStudentUnderItsResult()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("HVF", 3, 3)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 8, 8, 8)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(1), 4, 4, 4)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(2), 2, 2, 2)
        ' One list of student ids for each of the three result grids, in the order continue, stop,
        ' dismiss.
        Dim ds(2) As List(Of Integer)
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser()
                                                     Dim f As New frmXetHocTiepThoiHocNgungHoc
                                                     f.Show()
                                                     TranscriptTests.Chon_lop(f.HeKhoaKhoaLop1, d)
                                                     f.cmbNam_hoc.Text = d.Nam_hoc
                                                     f.cmdTongHop.PerformClick()
                                                     Dim g() As DataGridView = {f.grdViewHocTiep, f.grdViewNgungHoc, f.grdViewThoiHoc}
                                                     For i As Integer = 0 To 2
                                                         ds(i) = New List(Of Integer)
                                                         ' A grid with no data source leaves its list empty,
                                                         ' and the assertion then fails on that list.
                                                         If g(i).DataSource Is Nothing Then Continue For
                                                         For Each r As DataRowView In CType(g(i).DataSource, DataView)
                                                             ds(i).Add(CInt(r("ID_sv")))
                                                         Next
                                                     Next
                                                     ' Thôi học: the student ticked by a click goes to the decision.
                                                     dc.OnForm = Function(x)
                                                                     If Not TypeOf x Is frmQuyetDinhThoiHoc Then Return False
                                                                     dc.Messages.Add("qd=" & CType(CType(x, frmQuyetDinhThoiHoc).grdViewSinhVien.DataSource, DataView).Count)
                                                                     x.Close()
                                                                     Return True
                                                                 End Function
                                                     ' The dismissal tab is selected before the tick and
                                                     ' the decision button.
                                                     f.TabControl1.SelectedIndex = 2
                                                     ' Only the first dismissed row is ticked, so the
                                                     ' decision form should receive exactly one student.
                                                     Bam(f.grdViewThoiHoc, 0, "Chon")
                                                     f.cmdNhapQuyetDinh.PerformClick()
                                                     f.Close()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        ' Continue from a year average of 5, dismissed below 3.5, stopped between (the regulation's parameters).
        Assert.True(ds(0).SequenceEqual({d.ID_sv(0)}), String.Join("; ", msgs))
        Assert.Equal({d.ID_sv(1)}, ds(1).ToArray())
        Assert.Equal({d.ID_sv(2)}, ds(2).ToArray())
        ' The one ticked student reached the decision form.
        Assert.Contains("qd=1", msgs)
    End Sub

    <Fact>
    Public Sub DismissalTabsWarningListLeavesTheWarningReview()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("HVW", 2, 3)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 2, 2, 2)
        Dim giu As Boolean = Ui.Run(Function()
                                        Using dc As New DialogCloser()
                                            Dim f As New frmXetCanhBaoTinChi
                                            f.Show()
                                            Chon(f.HeKhoaKhoaLop1, d)
                                            f.cmbHoc_ky.SelectedIndex = 0
                                            f.cmbNam_hoc.Text = d.Nam_hoc
                                            f.cmdTong_hop.PerformClick()
                                            ' The review grid's data source is kept so it can be
                                            ' compared after the radio button changes.
                                            Dim xet As Object = f.grdViewXetCanhBao.DataSource
                                            ' The dismissal tab's radio for the warning list.
                                            f.optDSSVCanhBao.Checked = True
                                            ' Reference equality checks that the same DataView
                                            ' object is still bound, not merely one with equal
                                            ' rows.
                                            Dim r As Boolean = xet IsNot Nothing AndAlso xet Is f.grdViewXetCanhBao.DataSource
                                            f.Close()
                                            Return r
                                        End Using
                                    End Function)
        Assert.True(giu, "the warning review's list was replaced")
    End Sub
End Class

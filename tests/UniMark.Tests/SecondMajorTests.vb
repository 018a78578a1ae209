Imports UniMark

''' <summary>Second-major students and their exam marks, entered on the second programme.</summary>
Public Class SecondMajorTests
    ''' <summary>A class of three, two of whom study the second programme d2 (regulation 95, two subjects): the first with 9 everywhere, the second with 6.</summary>
    Private Shared Function Nganh2(ByVal Ten As String) As MarkData()
        ' The class's first two students are enrolled below on the second programme's training
        ' record, and the third is left only on his own class. The regulation number set here is
        ' the key under which later tests add their parameter rows.
        MarkEntryTests.DangNhap()
        Dim d As New MarkData(Ten & "1", 3, 3)
        Dim d2 As New MarkData(Ten & "2", 0, 3, 3)
        ' Putting d2's system under regulation 95 is what lets the graduation test's threshold row
        ' for regulation 95 apply to these students.
        Db.Exec("UPDATE svHe SET Quy_che=95 WHERE ID_he=@H", Db.P("@H", d2.ID_he))
        ' Only the first two students are enrolled, so the class's third student must not show up
        ' in any second-programme list.
        For Each sv As Integer In {d.ID_sv(0), d.ID_sv(1)}
            Db.Exec("INSERT INTO svDanhSachNganh2 (ID_sv, ID_dt2, Khoa_hoc2, Hoc_ky, Nam_hoc) VALUES (@S, @DT, 2024, 1, @NH)", Db.P("@S", sv), Db.P("@DT", d2.ID_dt), Db.P("@NH", d.Nam_hoc))
            For Each m As Integer In d2.ID_mon
                ' The marks go through d but are tagged with d2's training id, so they belong to
                ' the second programme and not the student's own. The first student gets 9 for all
                ' three marks and the second gets 6, in each of d2's subjects.
                d.Nhap_diem(m, sv, If(sv = d.ID_sv(0), 9, 6), If(sv = d.ID_sv(0), 9, 6), If(sv = d.ID_sv(0), 9, 6), ID_dt:=d2.ID_dt)
            Next
        Next
        ' Index 0 owns the students and their class, and index 1 is the second programme. The
        ' second-programme pickers are always filled from x(1).
        Return {d, d2}
    End Function

    ''' <summary>
    ''' Fills a HeKhoaKhoaNganh2 picker with d2's system, faculty and intake, setting them outer to
    ''' inner.
    ''' </summary>
    Private Shared Sub Chon(ByVal hk As HeKhoaKhoaNganh2, ByVal d2 As MarkData)
        hk.cmbID_he.SelectedValue = d2.ID_he
        hk.cmbID_khoa.SelectedValue = d2.ID_khoa
        hk.cmbKhoa_hoc.SelectedValue = d2.Khoa_hoc
    End Sub

    ''' <summary>
    ''' Joins the Ma_sv values of the grid's bound DataView with commas, in the view's current
    ''' order. An empty view gives an empty string, which lets a test assert that a list is empty.
    ''' </summary>
    Private Shared Function Ma_sv(ByVal g As DataGridView) As String
        Return String.Join(",", CType(g.DataSource, DataView).Cast(Of DataRowView).Select(Function(r) r("Ma_sv").ToString()))
    End Function

    <Fact>
    Public Sub SecondMajorAccumulatedSummaryHoldsItsStudents()
        ' Each enrolled student has two subjects of 3 credits, so 6 credits accumulate.
        Dim x() As MarkData = Nganh2("TLN")
        Dim f As frmTongHopHocTichLuyNganh2 = UniMarkApp.Mo(Of frmTongHopHocTichLuyNganh2)("385")
        Dim kq = Ui.Run(Function()
                            Using dc As New DialogCloser()
                                Chon(f.HeKhoaKhoaNganh21, x(1))
                                f.cmdTongHop.PerformClick()
                                Dim dv As DataView = CType(f.fgTongHopToanKhoa.DataSource, DataView)
                                ' Sorting by student code fixes the row order the assertion
                                ' compares against.
                                dv.Sort = "Ma_sv"
                                ' Any dialog messages are appended after the rows, so an
                                ' unexpected message makes the array differ and the test fail.
                                Return dv.Cast(Of DataRowView).Select(Function(r) r("Ma_sv").ToString() & " " & r("TBCHT4_tich_luy").ToString() & " " & r("Tong_so_hoc_trinh_tich_luy").ToString()).Concat(dc.Messages).ToArray()
                            End Using
                        End Function)
        UniMarkApp.Dong(f)
        ' The 4-point averages are 4 for the student with 9 everywhere and 2 for the student with
        ' 6. The class's third student is absent because he is not enrolled.
        Assert.Equal({"TLN101 4 6", "TLN102 2 6"}, kq)
    End Sub

    <Fact>
    Public Sub SecondMajorGraduatesAreReviewedAndListed()
        Dim x() As MarkData = Nganh2("TNN")
        ' This sets a graduation threshold of 2.5 for regulation 95. The first student's 4 passes
        ' it and the second student's 2 does not.
        Db.Exec("INSERT INTO svThamSoQuyChe (Quy_che, Ma_tham_so, Gia_tri) VALUES (95, 'TBC_tot_nghiep', '2.5')")
        Dim f As frmXetTotNghiep = UniMarkApp.Mo(Of frmXetTotNghiep)("386")
        Dim kq = Ui.Run(Function()
                            Using dc As New DialogCloser()
                                Chon(f.HeKhoaKhoaNganh21, x(1))
                                ' The year is chosen by its exact text, so it must appear in the
                                ' combo's list. Otherwise FindStringExact returns -1 and no year
                                ' is selected.
                                f.cmbNam_hoc.SelectedIndex = f.cmbNam_hoc.FindStringExact(x(0).Nam_hoc)
                                f.cmbLan_thu.SelectedIndex = 0
                                f.cmdXet_tot_nghiep.PerformClick()
                                ' The review runs first, and the search then reloads the graduate
                                ' and non-graduate grids from its result.
                                f.cmdSeach.PerformClick()
                                Return New String() {Ma_sv(f.grdViewTotNghiep), Ma_sv(f.grdViewChuaTotNghiep)}.Concat(dc.Messages).ToArray()
                            End Using
                        End Function)
        UniMarkApp.Dong(f)
        ' The expected values are the graduates, then the non-graduates, then the single success
        ' message.
        Assert.Equal({"TNN101", "TNN102", "Đã xét tốt nghiệp thành công !"}, kq)
        ' The graduate's row is marked Nganh=2 and carries the second programme's training id.
        Assert.Equal(x(1).ID_dt, UniMarkApp.Dem("SELECT ID_dt FROM svDanhSachTotNghiep WHERE ID_sv=@S AND Nganh=2", Db.P("@S", x(0).ID_sv(0))))
    End Sub

    <Fact>
    Public Sub MainProgrammeReviewsLeaveSecondMajorMarksOut()
        Dim x() As MarkData = Nganh2("XNC")
        Dim d As MarkData = x(0)
        ' The first student's own programme: one subject of 3 credits with 6 (his second major: two of 3 credits with 9).
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 6, 6, 6)
        ' Both forms are opened before the UI work starts, and each is closed after it finishes.
        Dim g As frmXetTotNghiep = UniMarkApp.Mo(Of frmXetTotNghiep)("357")
        Dim t As frmXetDienKienThucTap = UniMarkApp.Mo(Of frmXetDienKienThucTap)("358")
        Dim kq = Ui.Run(Function()
                            Using dc As New DialogCloser()
                                ' Both reviews are driven from the student's own class through the
                                ' class picker, not from the second programme.
                                TranscriptTests.Chon_lop(g.HeKhoaKhoaLop1, d)
                                g.cmbNam_hoc.SelectedIndex = g.cmbNam_hoc.FindStringExact(d.Nam_hoc)
                                g.cmbLan_thu.SelectedIndex = 0
                                g.cmdXet_tot_nghiep.PerformClick()
                                TranscriptTests.Chon_lop(t.HeKhoaKhoaLop1, d)
                                t.btnSeach.PerformClick()
                                Dim dv As DataView = t.grdViewDanhSach.DataSource
                                ' This finds the first student's row. First throws if he is not
                                ' listed.
                                Dim i As Integer = Enumerable.Range(0, dv.Count).First(Function(k) CInt(dv(k)("ID_sv")) = d.ID_sv(0))
                                ' The accumulated credits are read before the row is ticked and
                                ' added.
                                Dim tc As Object = t.grdViewDanhSach.Rows(i).Cells("So_tin_chi_tich_luy1").Value
                                Bam(t.grdViewDanhSach, i, "Chon")
                                ' Five credits are required, so the student's 3 own credits fall
                                ' short. If his second-major 6 credits were counted, he would have
                                ' 9.
                                t.txtSo_tin_chi_tich_luy.Text = "5"
                                t.btnThem.PerformClick()
                                ' The credit value and the joined messages come back together, so
                                ' a failing assertion can show the dialogs.
                                Return New Object() {tc, String.Join("; ", dc.Messages)}
                            End Using
                        End Function)
        UniMarkApp.Dong(t)
        UniMarkApp.Dong(g)
        ' The graduation review's average: his own subject's 6, not (6*3 + 9*6) / 9 = 8.
        Assert.Equal(6.0, CDbl(Db.Scalar("SELECT TBCHT10 FROM svDanhSachTotNghiep WHERE ID_sv=@S UNION ALL SELECT TBCHT10 FROM svDanhSachChuaTotNghiep WHERE ID_sv=@S", Db.P("@S", d.ID_sv(0)))), 2)
        ' The internship review: 3 credits accumulated, not 9, under the 5 asked, so he is not listed as fit.
        Assert.True(CDbl(kq(0)) = 3, kq(0).ToString() & " | " & kq(1).ToString())
        ' No internship row is written for him, because 3 is less than the 5 required.
        Assert.Equal(0, UniMarkApp.Dem("SELECT COUNT(*) FROM svDanhSachXetThucTap WHERE ID_sv=@S", Db.P("@S", d.ID_sv(0))))
    End Sub

    <Fact>
    Public Sub SecondMajorCertificateIsGrantedAndListed()
        Dim x() As MarkData = Nganh2("CCN")
        ' RETURNING gives back the new certificate id from the same statement.
        Dim ID_cc As Integer = CInt(Db.Scalar("INSERT INTO svLoaiChungChi (Ky_hieu, Loai_chung_chi) VALUES ('CCN', 'Chứng chỉ CCN') RETURNING ID_chung_chi"))
        ' The certificate needs only d2's first subject, counted on the second programme.
        Db.Exec("INSERT INTO svLoaiChungChiDanhSachMon (ID_chung_chi, ID_mon, ID_dt) VALUES (@C, @M, @DT)", Db.P("@C", ID_cc), Db.P("@M", x(1).ID_mon(0)), Db.P("@DT", x(1).ID_dt))
        Dim f As frmXetMonChungChi = UniMarkApp.Mo(Of frmXetMonChungChi)("389")
        Dim kq = Ui.Run(Function()
                            Using dc As New DialogCloser()
                                Chon(f.HeKhoaKhoaNganh21, x(1))
                                f.cmbID_chung_chi.SelectedValue = ID_cc
                                ' Each subject must reach 7: the second student (6) does not.
                                f.chkTung_hoc_phan.Checked = True : f.txtDiem_HP_dat.Text = "7"
                                ' Turning off the average criterion leaves the per-subject
                                ' threshold as the only test.
                                f.chkTBC_hoc_phan.Checked = False
                                f.cmdTongHop.PerformClick()
                                Dim dv As DataView = CType(f.grdViewDanhSachChuaCap.DataSource, DataView)
                                ' Row 0 is ticked, and EndEdit commits the tick to the row before
                                ' the add button reads it.
                                dv(0)("Chon") = True : dv(0).EndEdit()
                                ' The not-granted list is captured before the grant, because the
                                ' grant moves the student out of it.
                                Dim chua As String = Ma_sv(f.grdViewDanhSachChuaCap)
                                f.btnThem1.PerformClick()
                                Return New String() {chua, Ma_sv(f.grdViewDanhSachDaCap)}.Concat(dc.Messages).ToArray()
                            End Using
                        End Function)
        UniMarkApp.Dong(f)
        ' The first student is listed as not granted before the add and as granted after it. The
        ' second student, whose 6 is under 7, never qualifies.
        Assert.Equal({"CCN101", "CCN101", "Đã xét chứng chỉ thành công !", "Đã thêm chứng chỉ thành công !"}, kq)
        ' The certificate is stored with Nganh=2 and the second programme's training id.
        Assert.Equal(x(1).ID_dt, UniMarkApp.Dem("SELECT ID_dt FROM svChungChiSinhVien WHERE ID_chung_chi=@C AND Nganh=2", Db.P("@C", ID_cc)))
    End Sub

    ''' <summary>Picks the second programme's major in a second-major tree, as a click on its node does.</summary>
    Friend Shared Sub Chon(ByVal tv As TreeViewNganh2, ByVal d2 As MarkData)
        ' A breadth-first walk over every node, starting from the roots.
        Dim q As New Queue(Of TreeNode)(tv.trvNganh2.Nodes.Cast(Of TreeNode)())
        While q.Count > 0
            Dim n As TreeNode = q.Dequeue()
            For Each c As TreeNode In n.Nodes : q.Enqueue(c) : Next
            ' A node matches when its Tag ends in "#" followed by the major id, then "#" and the
            ' training id. The first match in breadth-first order is selected. If nothing matches,
            ' the method returns without selecting anything.
            If n.Tag IsNot Nothing AndAlso n.Tag.ToString().EndsWith("#" & d2.ID_chuyen_nganh & "#" & d2.ID_dt) Then
                ' The tree is given focus before the node is set, as it would have after a user's
                ' click.
                tv.trvNganh2.Focus()
                tv.trvNganh2.SelectedNode = n
                Return
            End If
        End While
    End Sub

    <Fact>
    Public Sub SecondMajorExamMarksGoToTheSecondProgramme()
        Dim d As New MarkData("NG1", 3, 3)
        ' d2 only supplies a programme and its subjects. Both students come from d's class.
        Dim d2 As New MarkData("NG2", 0, 3)
        ' Two students of d's class study d2's programme as their second major.
        For Each sv As Integer In {d.ID_sv(0), d.ID_sv(1)}
            Db.Exec("INSERT INTO svDanhSachNganh2 (ID_sv, ID_dt2, Khoa_hoc2, Hoc_ky, Nam_hoc) VALUES (@S, @DT, 2024, 1, @NH)", Db.P("@S", sv), Db.P("@DT", d2.ID_dt), Db.P("@NH", d.Nam_hoc))
            ' The component marks are 8 and 6, and -1 is passed for the third mark. The exam mark
            ' itself is entered through the form.
            d.Nhap_diem(d2.ID_mon(0), sv, 8, 6, -1, ID_dt:=d2.ID_dt)
        Next
        Dim f As frmNhapDiemThiNganh2 = UniMarkApp.Mo(Of frmNhapDiemThiNganh2)("383")
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser()
                                                     ' Term, year, the second programme's major and the subject; exam marks 7 and 9.
                                                     f.cmbHoc_ky.SelectedIndex = 0
                                                     ' The year is typed into the combo as text instead
                                                     ' of being chosen by index.
                                                     f.cmbNam_hoc.Text = d.Nam_hoc
                                                     Chon(f.TreeViewNganh2, d2)
                                                     f.cmbID_mon.SelectedValue = d2.ID_mon(0)
                                                     ' The first student's exam mark is 7 and every other
                                                     ' listed student's is 9.
                                                     Go(f.grdViewDiem, Function(r) If(CInt(r("ID_sv")) = d.ID_sv(0), 7, 9), "Diem_thi")
                                                     f.cmdSave.PerformClick()
                                                     ' The subject marks shown after the save are added
                                                     ' to the messages, so the assertion can find them.
                                                     dc.Messages.Add(Hien(f.grdViewDiem, "TBCMH"))
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        UniMarkApp.Dong(f)
        ' 6.5*0.4 + 7*0.6 = 6.8 and 6.5*0.4 + 9*0.6 = 8.0.
        Assert.Contains("6.8 8.0", msgs)
        ' The exam marks sit on the second programme's mark records of the two students only, each
        ' giving the subject mark 6.5*0.4 + exam*0.6: the exam is sat in the form's exam term, a later
        ' year than the course, and the study attempt's component marks still count.
        Dim dt As DataTable = Db.Table("SELECT d.ID_sv, t.Diem_thi, h.TBCHP FROM svDiemThi t JOIN svDiem d ON d.ID_diem=t.ID_diem " &
            "LEFT JOIN svDiemHocPhan h ON h.ID_diem=t.ID_diem AND h.Lan_thi=t.Lan_thi WHERE d.ID_mon=@M", Db.P("@M", d2.ID_mon(0)))
        ' Exactly two exam rows exist for the subject, one for each enrolled student.
        Assert.True(dt.Rows.Count = 2, String.Join("; ", msgs))
        For Each r As DataRow In dt.Rows
            Assert.Contains(CInt(r("ID_sv")), {d.ID_sv(0), d.ID_sv(1)})
            ' The expected mark is rounded to one decimal away from zero, then compared with a
            ' tolerance of 0.01.
            Assert.True(Math.Abs(Math.Round(6.5 * 0.4 + CDbl(r("Diem_thi")) * 0.6, 1, MidpointRounding.AwayFromZero) - CDbl(r("TBCHP"))) < 0.01, String.Join("; ", msgs))
        Next
        ' No exam row for this subject may sit on any other programme's mark record.
        Assert.Equal(0L, CLng(Db.Scalar("SELECT COUNT(*) FROM svDiemThi t JOIN svDiem d ON d.ID_diem=t.ID_diem WHERE d.ID_mon=@M AND d.ID_dt<>@DT",
            Db.P("@M", d2.ID_mon(0)), Db.P("@DT", d2.ID_dt))))
    End Sub
End Class

Imports UniMark

''' <summary>A second major beside the student's own programme: the main programme's summaries and graduation review, and improvement registrations' credits.</summary>
Public Class SecondMajorSummaryTests
    ''' <summary>A student whose own programme's 3-credit subject has Diem, studying a second programme d2 (two subjects of 3 credits: 9 and a failed 2).</summary>
    Private Shared Function Nganh2(ByVal Ten As String, ByVal Diem As Double) As MarkData()
        ' The own programme d has one student; d2 supplies the second programme. The student is
        ' put into svDanhSachNganh2 for d2's ID_dt, course 2024, term 1 of d's year. Marks in d2's
        ' subjects are entered with ID_dt d2, which keeps them apart from the own subject. Index 0
        ' of the result is the own programme.
        MarkEntryTests.DangNhap()
        Dim d As New MarkData(Ten & "1", 1, 3)
        Dim d2 As New MarkData(Ten & "2", 0, 3, 3)
        Db.Exec("INSERT INTO svDanhSachNganh2 (ID_sv, ID_dt2, Khoa_hoc2, Hoc_ky, Nam_hoc) VALUES (@S, @DT, 2024, 1, @NH)", Db.P("@S", d.ID_sv(0)), Db.P("@DT", d2.ID_dt), Db.P("@NH", d.Nam_hoc))
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), Diem, Diem, Diem)
        d.Nhap_diem(d2.ID_mon(0), d.ID_sv(0), 9, 9, 9, ID_dt:=d2.ID_dt)
        d.Nhap_diem(d2.ID_mon(1), d.ID_sv(0), 2, 2, 2, ID_dt:=d2.ID_dt)
        Return {d, d2}
    End Function

    ''' <summary>
    ''' Reads the first row only. TBCHT10 is formatted with the invariant culture, so 7 becomes
    ''' "7.00" whatever the machine's decimal separator.
    ''' </summary>
    Private Shared Function Dong_sv(ByVal dv As DataView) As String
        Return CDbl(dv(0)("TBCHT10")).ToString("0.00", Globalization.CultureInfo.InvariantCulture) & " " & dv(0)("Xep_loai10").ToString() & " " & dv(0)("So_mon_no").ToString()
    End Function

    <Fact>
    Public Sub TermAndWholeCourseSummariesCountTheOwnProgrammeOnly()
        ' The own subject has 7. Both the term summary (344) and the whole-course summary (346)
        ' must count only that subject.
        Dim d As MarkData = Nganh2("THN", 7)(0)
        Dim hk As frmTongHopHocKy = UniMarkApp.Mo(Of frmTongHopHocKy)("344")
        Dim tk As frmTongHopHocToanKhoa = UniMarkApp.Mo(Of frmTongHopHocToanKhoa)("346")
        Dim kq = Ui.Run(Function()
                            Using dc As New DialogCloser()
                                TranscriptTests.Chon_lop(hk.HeKhoaKhoaLop1, d)
                                hk.cmbHoc_ky.SelectedValue = 1
                                hk.cmbNam_hoc.Text = d.Nam_hoc
                                hk.cmbLan_thi.SelectedIndex = 1
                                hk.cmdTongHop.PerformClick()
                                TranscriptTests.Chon_lop(tk.HeKhoaKhoaLop1, d)
                                tk.cmdTongHop.PerformClick()
                                ' Each grid's DataSource is handed to Dong_sv as a DataView, so a
                                ' different source type throws InvalidCastException. Messages
                                ' follow the two lines, so any dialog breaks the expected
                                ' two-element array.
                                Return New String() {Dong_sv(hk.fgTongHopKy.DataSource), Dong_sv(tk.fgTongHopToanKhoa.DataSource)}.Concat(dc.Messages).ToArray()
                            End Using
                        End Function)
        UniMarkApp.Dong(tk)
        UniMarkApp.Dong(hk)
        ' His own subject's 7, Khá, nothing owed: not (7*3 + 9*3 + 2*3) / 9 = 6, Trung bình, one subject owed.
        Assert.Equal({"7.00 Khá 0", "7.00 Khá 0"}, kq)
    End Sub

    ''' <summary>Runs Xét tốt nghiệp of the first programme (357) or of the second majors (386) for round 1 of the year.</summary>
    Private Shared Function Xet(ByVal ID As String, ByVal x() As MarkData) As String
        ' Review 357 picks the class of x(0). Review 386 sets system, faculty and course from the
        ' second programme x(1). The year is found by exact text, and an unlisted year gives index
        ' -1, which clears the choice. The joined messages are returned for use in assert texts.
        Dim f As frmXetTotNghiep = UniMarkApp.Mo(Of frmXetTotNghiep)(ID)
        Dim kq As String = Ui.Run(Function()
                                      Using dc As New DialogCloser()
                                          If ID = "357" Then
                                              TranscriptTests.Chon_lop(f.HeKhoaKhoaLop1, x(0))
                                          Else
                                              f.HeKhoaKhoaNganh21.cmbID_he.SelectedValue = x(1).ID_he
                                              f.HeKhoaKhoaNganh21.cmbID_khoa.SelectedValue = x(1).ID_khoa
                                              f.HeKhoaKhoaNganh21.cmbKhoa_hoc.SelectedValue = x(1).Khoa_hoc
                                          End If
                                          f.cmbNam_hoc.SelectedIndex = f.cmbNam_hoc.FindStringExact(x(0).Nam_hoc)
                                          f.cmbLan_thu.SelectedIndex = 0
                                          f.cmdXet_tot_nghiep.PerformClick()
                                          Return String.Join("; ", dc.Messages)
                                      End Using
                                  End Function)
        UniMarkApp.Dong(f)
        Return kq
    End Function

    <Fact>
    Public Sub GraduationReviewsKeepTheOtherProgrammesRows()
        ' A mark of 2 fails the own subject too. Each review must write its own programme's row
        ' without removing the other's, and running 357 again after 386 checks that the
        ' second-major row survives.
        Dim x() As MarkData = Nganh2("XTN", 2)
        ' Not graduated in either programme: the first-programme review, the second majors', the first again.
        Dim m As String = Xet("357", x) & " | " & Xet("386", x) & " | " & Xet("357", x)
        ' Ordering by Nganh must place the own programme's row first and the second major's
        ' second.
        Dim dt As DataTable = Db.Table("SELECT Nganh, ID_dt FROM svDanhSachChuaTotNghiep WHERE ID_sv=@S ORDER BY Nganh", Db.P("@S", x(0).ID_sv(0)))
        Assert.True(dt.Rows.Count = 2, m)
        Assert.Equal(x(0).ID_dt, CInt(dt.Rows(0)("ID_dt")))
        Assert.Equal(x(1).ID_dt, CInt(dt.Rows(1)("ID_dt")))
    End Sub

    <Fact>
    Public Sub ImprovementRegistrationIsListedWithItsSubjectsCredits()
        ' One student has 6 in a subject whose credits must reach the improvement list as 4. The
        ' registration is made on form 326 for the student found by code, with the first row
        ' ticked.
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("CTH", 1, 4)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 6, 6, 6)
        ' Lập danh sách thi cải thiện (326): the student's subject ticked, registered for term 2 of 2024-2025.
        Dim f As frmLapDanhSachThiCaiThienDiem = UniMarkApp.Mo(Of frmLapDanhSachThiCaiThienDiem)("326")
        Dim m As String = Ui.Run(Function()
                                     Using dc As New DialogCloser()
                                         TranscriptTests.Chon_lop(f.HeKhoaKhoaLop1, d)
                                         ' Index 1 is term 2, the registration term named above.
                                         f.cmbHoc_ky.SelectedIndex = 1
                                         f.cmbNam_hoc.SelectedValue = 2024
                                         f.txtMa_ten_sv.Text = "CTH01"
                                         f.cmdLietkeBangdiem.PerformClick()
                                         Bam(f.grdDanhSachSinhVien, 0, "Chon")
                                         f.cmdThem.PerformClick()
                                         Return String.Join("; ", dc.Messages)
                                     End Using
                                 End Function)
        UniMarkApp.Dong(f)
        ' Tổng hợp sv thi lại (343) › Danh sách đăng ký thi cải thiện: the subject's Số HT.
        Dim th As frmTongHopSinhVienThiLai = UniMarkApp.Mo(Of frmTongHopSinhVienThiLai)("343")
        Dim ds = Ui.Run(Function()
                            Dim kq As New List(Of String)
                            ' The handler given to Khi reads the subject grid of the
                            ' improvement-registration list, opened by the button inside the Using
                            ' block, and closes it.
                            Using dc = UniMarkApp.Khi(Of frmDanhSachDangKyThiCaiThien)(Sub(l)
                                                                                            l.cmbHoc_ky.SelectedValue = 2
                                                                                            l.cmbNam_hoc.SelectedValue = 2024
                                                                                            For Each r As DataGridViewRow In l.grdDanhSachMon.Rows
                                                                                                kq.Add(r.Cells("Ky_hieu").FormattedValue.ToString() & " " & r.Cells("So_hoc_trinh").FormattedValue.ToString())
                                                                                            Next
                                                                                            l.Close()
                                                                                        End Sub)
                                th.cmdDSDaDangKyThiCaiThien.PerformClick()
                            End Using
                            Return kq
                        End Function)
        UniMarkApp.Dong(th)
        ' Exactly one line, symbol and credits, is expected. The failure text carries the
        ' registration messages and the lines found.
        Assert.True(ds.SequenceEqual({"CTHM1 4"}), m & " | " & String.Join(", ", ds))
    End Sub
End Class

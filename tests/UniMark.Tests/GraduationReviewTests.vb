Imports UniMark

''' <summary>The graduation review (frmXetTotNghiep): who graduates, with the class of degree, and why the others do not.</summary>
Public Class GraduationReviewTests
    ''' <summary>
    ''' Three students take the same two subjects. The first gets 8 in both. The second gets 2 in
    ''' the second subject. The third has no mark at all in the second subject. One review of the
    ''' class must therefore produce one graduate and two non-graduates, each with a different
    ''' reason. The same form session then numbers the graduate's diploma and prints the graduation
    ''' list.
    ''' </summary>
    <Fact>
    Public Sub ReviewGraduatesTheStudentWhoPassedTheWholeProgrammeAndNumbersHisDiploma()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("TOT", 3, 3, 2)
        ' The three component marks are equal, so any weighting of them averages to the same 8.
        ' That keeps the expected 4-scale value and class of degree easy to trace.
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 8, 8, 8)
        d.Nhap_diem(d.ID_mon(1), d.ID_sv(0), 8, 8, 8)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(1), 8, 8, 8)
        ' This 2 is the failed subject that the reason "Nợ 1 học phần" is expected to name for the
        ' second student.
        d.Nhap_diem(d.ID_mon(1), d.ID_sv(1), 2, 2, 2)
        ' The third student has no mark in the second subject, so it was never taken rather than
        ' failed. His expected reason is therefore "Chưa đạt 1 học phần bắt buộc", not a debt.
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(2), 8, 8, 8)
        ' Ui.Run hands back what the function returns. Here that is the texts collected by the
        ' closer, which the assertions below join into their failure message.
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 ' The closer lives only for this block, so its
                                                 ' Messages are read before the block ends and it is
                                                 ' disposed.
                                                 Using dc As New DialogCloser()
                                                     ' The graduation-major global is set before the form
                                                     ' is created and shown, so the form finds it already
                                                     ' set.
                                                     gNganh_xet_tot_nghiep = 1
                                                     Dim f As New frmXetTotNghiep
                                                     f.Show()
                                                     ' The class is chosen through the form's own picker,
                                                     ' so the review runs only on the test's class.
                                                     TranscriptTests.Chon_lop(f.HeKhoaKhoaLop1, d)
                                                     f.cmbNam_hoc.Text = "2027-2028"
                                                     ' Index 0 is the first entry of the review-round
                                                     ' list; the assertion Lan_xet = 1 below depends on
                                                     ' it.
                                                     f.cmbLan_thu.SelectedIndex = 0
                                                     ' The review writes svDanhSachTotNghiep and
                                                     ' svDanhSachChuaTotNghiep, which are queried after
                                                     ' Ui.Run returns.
                                                     f.cmdXet_tot_nghiep.PerformClick()
                                                     ' Then the diplomas of the ticked graduates are numbered: "TN" and 4 digits from 7, "/2028".
                                                     Dim dsTN As DataView = TryCast(f.grdViewTotNghiep.DataSource, DataView)
                                                     ' TryCast gives Nothing when the grid is not bound
                                                     ' to a DataView. No row is then ticked, and the
                                                     ' diploma-number assertion fails instead of this
                                                     ' line throwing.
                                                     If dsTN IsNot Nothing Then
                                                         For i As Integer = 0 To dsTN.Count - 1
                                                             ' Every row of the graduates' grid is ticked, so
                                                             ' every graduate is included in the numbering.
                                                             Bam(f.grdViewTotNghiep, i, "Chon")
                                                         Next
                                                     End If
                                                     ' Worked example: start 7, prefix "TN", 4 digits and
                                                     ' suffix "/2028" give "TN" & "0007" & "/2028" =
                                                     ' "TN0007/2028", the number asserted for student 1.
                                                     f.txtTu_so.Text = "7"
                                                     f.txtDau_so_bang.Text = "TN"
                                                     f.txtDuoi_so_bang.Text = "/2028"
                                                     f.txtSo_ky_tu.Text = "4"
                                                     ' The decision number is stored with each numbered
                                                     ' diploma; the So_quyet_dinh assertion reads it
                                                     ' back.
                                                     f.txtSo_quyet_dinh.Text = "125/QĐ-ĐT"
                                                     ' The numbering handler is invoked by name through
                                                     ' Goi rather than by a click on its button.
                                                     Goi(f, "btnLap_so_vb_Click")
                                                     ' In danh sách › Danh sách tốt nghiệp mẫu 1 counts the graduates by class of degree.
                                                     f.cmdPrintDSTN_Mau1.PerformClick()
                                                     f.Close()
                                                     ' The messages are read while still inside the Using
                                                     ' block, before the closer is disposed.
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        ' Student 1 passed every subject: graduates with 8 (3.5 on the 4 scale, the regulation's
        ' scale for the class of degree): "Giỏi" from 3.2.
        Dim tn As DataTable = Db.Table("SELECT ID_sv, TBCHT10, TBCHT4, Xep_loai, Lan_xet, Nam_hoc FROM svDanhSachTotNghiep WHERE ID_dt=@DT", Db.P("@DT", d.ID_dt))
        ' Two checks share one assertion: exactly one graduate row, and no collected message
        ' containing "column". All messages, joined, form the failure text.
        Assert.True(tn.Rows.Count = 1 AndAlso Not msgs.Any(Function(x) x.Contains("column")), String.Join("; ", msgs))
        Assert.Equal(d.ID_sv(0), CInt(tn.Rows(0)("ID_sv")))
        ' An average of 8 is expected as 3.5 on the 4 scale, to two decimals. Since 3.5 ≥ 3.2, the
        ' class of degree asserted next is "Giỏi".
        Assert.Equal(3.5, CDbl(tn.Rows(0)("TBCHT4")), 2)
        Assert.Equal("Giỏi", tn.Rows(0)("Xep_loai").ToString())
        ' Lan_xet = 1 matches the first review round picked in cmbLan_thu.
        Assert.Equal(1, CInt(tn.Rows(0)("Lan_xet")))
        ' The student's id alone finds his graduation row, which holds the number built from the
        ' fields typed above.
        Assert.Equal("TN0007/2028", Db.Scalar("SELECT So_hieu_bang FROM svDanhSachTotNghiep WHERE ID_sv=@S", Db.P("@S", d.ID_sv(0))).ToString())
        Assert.Equal("125/QĐ-ĐT", Db.Scalar("SELECT So_quyet_dinh FROM svDanhSachTotNghiep WHERE ID_sv=@S", Db.P("@S", d.ID_sv(0))).ToString())
        ' Student 2 failed a subject, student 3 has not taken one: not graduated, each with the reason.
        Dim ctn As DataTable = Db.Table("SELECT ID_sv, Ly_do FROM svDanhSachChuaTotNghiep WHERE ID_dt=@DT ORDER BY ID_sv", Db.P("@DT", d.ID_dt))
        ' The graduate has no row here, so exactly the two failing students remain.
        Assert.Equal(2, ctn.Rows.Count)
        Assert.Contains("Nợ 1 học phần", ctn.Rows(0)("Ly_do").ToString())
        Assert.Contains("Chưa đạt 1 học phần bắt buộc", ctn.Rows(1)("Ly_do").ToString())
    End Sub

    ''' <summary>
    ''' Both students pass both subjects with 8, so both graduate as "Giỏi". The list is printed
    ''' twice: once for the whole class, then narrowed by one student's code.
    ''' </summary>
    <Fact>
    Public Sub GraduationListPrintedForOneFoundStudentCountsHimAlone()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("TNL", 2, 3, 2)
        ' Each student of the class gets 8 in both subjects.
        For Each sv As Integer In d.ID_sv
            d.Nhap_diem(d.ID_mon(0), sv, 8, 8, 8)
            d.Nhap_diem(d.ID_mon(1), sv, 8, 8, 8)
        Next
        ' The list of both graduates printed, then the list of the one found by his code.
        Dim kq() As Object = PrintTests.In_ra(Sub()
                                                   gNganh_xet_tot_nghiep = 1
                                                   Dim f As New frmXetTotNghiep
                                                   f.Show()
                                                   TranscriptTests.Chon_lop(f.HeKhoaKhoaLop1, d)
                                                   f.cmbNam_hoc.Text = "2027-2028"
                                                   f.cmbLan_thu.SelectedIndex = 0
                                                   f.cmdXet_tot_nghiep.PerformClick()
                                                   ' The first print covers both graduates.
                                                   f.cmdPrintDSTN_Mau1.PerformClick()
                                                   ' The code filter names the second student, so the
                                                   ' next print finds only him.
                                                   f.txtMa_ho_ten.Text = "TNL02"
                                                   ' The second print is the one whose rows the
                                                   ' assertions below expect.
                                                   f.cmdPrintDSTN_Mau1.PerformClick()
                                                   f.Close()
                                               End Sub)
        Dim rows As DataView = kq(1)
        ' The printed data is one summary row; anything else fails with the text in kq(3).
        Assert.True(rows IsNot Nothing AndAlso rows.Count = 1, CStr(kq(3)))
        ' Both graduate "Giỏi": the list printed shows one of them, 100 %.
        Assert.Equal("1", rows(0)("Gioi").ToString())
        Assert.Equal("100", rows(0)("PTGioi").ToString())
    End Sub
End Class

''' <summary>The internship eligibility review (frmXetDienKienThucTap) from the whole-course summary.</summary>
Public Class InternshipTests
    ''' <summary>
    ''' The first student passes both subjects with 8, the second takes only the first subject, and
    ''' the third scores 2 in the first. Only the first student is expected to reach both minima.
    ''' </summary>
    <Fact>
    Public Sub OnlyStudentsMeetingTheCreditAndAverageMinimaAreListed()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("TTP", 3, 3, 2)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 8, 8, 8)
        d.Nhap_diem(d.ID_mon(1), d.ID_sv(0), 8, 8, 8)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(1), 8, 8, 8)
        ' The third student's 2 fails his only marked subject.
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(2), 2, 2, 2)
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser()
                                                     Dim f As New frmXetDienKienThucTap
                                                     f.Show()
                                                     TranscriptTests.Chon_lop(f.HeKhoaKhoaLop1, d)
                                                     ' The second entry of the semester list, with year
                                                     ' 2026-2027, picks the summary the search reads
                                                     ' from.
                                                     f.cmbHoc_ky.SelectedIndex = 1
                                                     f.cmbNam_hoc.Text = "2026-2027"
                                                     ' The search binds the candidates to
                                                     ' grdViewDanhSach. When it binds nothing, the next
                                                     ' lines throw with the collected messages so the
                                                     ' cause is visible.
                                                     f.btnSeach.PerformClick()
                                                     Dim dv As DataView = CType(f.grdViewDanhSach.DataSource, DataView)
                                                     If dv Is Nothing Then Throw New Exception("no candidates: " & String.Join("; ", dc.Messages))
                                                     For i As Integer = 0 To dv.Count - 1
                                                         ' Every candidate is ticked, so only the two minima
                                                         ' decide who ends up listed.
                                                         Bam(f.grdViewDanhSach, i, "Chon")
                                                     Next
                                                     ' At least 5 credits accumulated and an average of 5.
                                                     f.txtSo_tin_chi_tich_luy.Text = "5"
                                                     ' The average minimum is on the 10 scale; each
                                                     ' student's marks average to 8 or 2.
                                                     f.txtTBCHT10_dat.Text = "5"
                                                     ' The Add button, as clicked (PerformClick needs it on screen).
                                                     f.GetType().GetMethod("btnThem1_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f.btnThem, EventArgs.Empty})
                                                     f.Close()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        ' Only the first student passed 5 credits with an average of 8: listed as eligible.
        Dim dt As DataTable = Db.Table("SELECT x.ID_sv, x.Du_dieu_kien_thuc_tap, x.So_tin_chi_tich_luy FROM svDanhSachXetThucTap x JOIN svSinhVien s ON s.ID_sv=x.ID_sv WHERE s.ID_lop=@L", Db.P("@L", d.ID_lop))
        ' A count of 1 means neither the second nor the third student was written, whatever the
        ' search listed.
        Assert.True(dt.Rows.Count = 1, String.Join("; ", msgs))
        Assert.Equal(d.ID_sv(0), CInt(dt.Rows(0)("ID_sv")))
        Assert.True(CBool(dt.Rows(0)("Du_dieu_kien_thuc_tap")))
        ' The first student's accumulated credits are stored as 5, which meets the minimum of 5
        ' typed above.
        Assert.Equal(5.0, CDbl(dt.Rows(0)("So_tin_chi_tich_luy")), 2)
    End Sub
End Class

''' <summary>The certificate review (frmXetMonChungChi): the certificate's subjects each passed, its class from the average.</summary>
Public Class CertificateTests
    ''' <summary>
    ''' The certificate is made of both subjects. The first student has 8 in both, the second 8 and
    ''' 2, so with a pass mark of 5 per subject only the first is eligible.
    ''' </summary>
    <Fact>
    Public Sub StudentsWhoPassedEveryCertificateSubjectAreEligible()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("CCH", 2, 3, 2)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 8, 8, 8)
        d.Nhap_diem(d.ID_mon(1), d.ID_sv(0), 8, 8, 8)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(1), 8, 8, 8)
        d.Nhap_diem(d.ID_mon(1), d.ID_sv(1), 2, 2, 2)
        ' RETURNING hands back the new certificate id in the same statement, which Db.Scalar
        ' reads.
        Dim cc As Integer = CInt(Db.Scalar("INSERT INTO svLoaiChungChi (Ky_hieu, Loai_chung_chi) VALUES ('CCH', 'Chứng chỉ CCH') RETURNING ID_chung_chi"))
        For Each m As Integer In d.ID_mon
            ' Each of the class's subjects is linked to the certificate under this programme's
            ' ID_dt.
            Db.Exec("INSERT INTO svLoaiChungChiDanhSachMon (ID_chung_chi, ID_mon, ID_dt) VALUES (@C, @M, @DT)", Db.P("@C", cc), Db.P("@M", m), Db.P("@DT", d.ID_dt))
        Next
        ' Both are filled inside the UI run and read by the assertions after it.
        Dim dat As New List(Of String), tat_ca As DataTable = Nothing
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser()
                                                     gNganh_xet_tot_nghiep = 1
                                                     Dim f As New frmXetMonChungChi
                                                     f.Show()
                                                     TranscriptTests.Chon_lop(f.HeKhoaKhoaLop1, d)
                                                     ' The certificate was inserted before the form was
                                                     ' created, so its id can be selected here.
                                                     f.cmbID_chung_chi.SelectedValue = cc
                                                     f.cmbLan_xet1.SelectedIndex = 0
                                                     ' Each subject at least 5.
                                                     f.chkTung_hoc_phan.Checked = True
                                                     f.txtDiem_HP_dat.Text = "5"
                                                     f.chkTBC_hoc_phan.Checked = False
                                                     ' The summary binds grdViewDanhSachChuaCap, read
                                                     ' next.
                                                     f.cmdTongHop.PerformClick()
                                                     Dim dv As DataView = TryCast(f.grdViewDanhSachChuaCap.DataSource, DataView)
                                                     If dv IsNot Nothing Then
                                                         ' The view lists only eligible students, while its
                                                         ' underlying table also keeps rejected ones with
                                                         ' their reasons.
                                                         For Each r As DataRowView In dv
                                                             ' Each eligible row is recorded as code:rank, for
                                                             ' example "CCH01:Đạt".
                                                             dat.Add(r("Ma_sv").ToString() & ":" & r("Xep_hang").ToString())
                                                         Next
                                                         ' The whole table is kept so the rejected student's
                                                         ' reason can be checked after the run.
                                                         tat_ca = dv.Table
                                                     End If
                                                     f.Close()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        ' The first student passed both (average 8: "Đạt" from 5); the second has 2 in the second subject.
        Assert.True(dat.SequenceEqual({"CCH01:Đạt"}), String.Join("; ", msgs) & " | " & String.Join(", ", dat))
        ' Select on the full table finds the rejected student. His reason names the subject code
        ' and the mark it had to reach, "CCHM2 < 5".
        Assert.Contains("CCHM2 < 5", tat_ca.Select("Ma_sv='CCH02'")(0)("Ly_do").ToString())
    End Sub
End Class

''' <summary>Thesis defence committees (frmXetLuanVanHoiDongList and its Add dialog).</summary>
Public Class ThesisCommitteeTests
    ''' <summary>
    ''' A committee is entered in the Add dialog opened from the committees' list, then looked for
    ''' in the list and in the database.
    ''' </summary>
    <Fact>
    Public Sub CommitteeAddedInTheDialogIsListedForItsYear()
        MarkEntryTests.DangNhap()
        ' The random six-character suffix makes the name unique, so the lookups by Ten_hoi_dong
        ' find only this run's committee.
        Dim ten As String = "Hội đồng " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim ds As New List(Of String)
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser()
                                                     ' The handler fills the Add dialog and returns True
                                                     ' only for that form; for every other form it
                                                     ' returns False.
                                                     dc.OnForm = Function(x As Form)
                                                                     Dim a As frmXetLuanVanHoiDongAdd = TryCast(x, frmXetLuanVanHoiDongAdd)
                                                                     If a Is Nothing Then Return False
                                                                     a.cmbNam_hoc.Text = "2025-2026"
                                                                     a.txtTen_hoi_dong.Text = ten
                                                                     a.txtSoQD_hoi_dong.Text = "12/QĐ"
                                                                     ' The date picker is ticked so the defence date is
                                                                     ' actually set.
                                                                     a.dtmNgay_bao_ve.Checked = True
                                                                     a.dtmNgay_bao_ve.Value = New Date(2026, 6, 15)
                                                                     a.txtDia_diem_bao_ve.Text = "P.201"
                                                                     a.Ho_ten_thanh_vien1.Text = "Nguyễn Văn Chủ"
                                                                     a.Vai_tro_thanh_vien1.Text = "Chủ tịch"
                                                                     ' Saved once this answer has returned, as a click would be.
                                                                     a.BeginInvoke(New Action(Sub() a.cmdSave.PerformClick()))
                                                                     Return True
                                                                 End Function
                                                     Dim f As New frmXetLuanVanHoiDongList
                                                     f.Show()
                                                     f.cmbNam_hoc.Text = "2025-2026"
                                                     ' cmdAdd opens the dialog. The grid is read after
                                                     ' the call returns, so the new committee must
                                                     ' already appear in the reloaded list.
                                                     f.cmdAdd.PerformClick()
                                                     For Each r As DataRowView In CType(f.grdViewHoiDong.DataSource, DataView)
                                                         ds.Add(r("Ten_hoi_dong").ToString() & "|" & r("Ho_ten_thanh_vien1").ToString())
                                                     Next
                                                     f.Close()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        ' Name and first member are matched together as one "name|member" string.
        Assert.True(ds.Contains(ten & "|Nguyễn Văn Chủ"), String.Join("; ", msgs) & " | " & String.Join(", ", ds))
        ' The defence place typed in the dialog is stored with the committee.
        Assert.Equal("P.201", Db.Scalar("SELECT Dia_diem_bao_ve FROM svHoiDongBaoVeLuanVanTotNghiep WHERE Ten_hoi_dong=@T", Db.P("@T", ten)).ToString())
    End Sub

    ''' <summary>
    ''' The sheet has a chair and a second person whose title "Phản biện" matches no seat. The
    ''' import must not let that second person overwrite the chair's seat.
    ''' </summary>
    <Fact>
    Public Sub ImportedMemberWithAnUnknownTitleTakesNoOtherMembersSeat()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("HDX", 1, 3)
        ' The committee's sheet (header on row 3): its chair, then a member whose title names no seat.
        Dim tep As String = IO.Path.Combine(IO.Path.GetTempPath(), "hoidong_" & Guid.NewGuid().ToString("N") & ".xlsx")
        Using wb As New ClosedXML.Excel.XLWorkbook()
            Dim ws = wb.Worksheets.Add("HoiDong")
            ' Column headers go in row 3, and the two members in rows 4 and 5 below them.
            Dim o() As String = {"Ma_sv", "Ho_ten", "Ma_cb", "Ho_ten_cb", "Chuc_danh", "Don_vi_cong_tac"}
            Dim r1() As String = {"HDX01", "Học viên HDX", "", "Nguyễn Văn An", "Chủ tịch", "Khoa A"}
            Dim r2() As String = {"HDX01", "Học viên HDX", "", "Trần Văn Bình", "Phản biện", "Khoa B"}
            For c As Integer = 0 To 5
                ' Each pass writes one column of the header and of both data rows; the colons
                ' separate three statements.
                ws.Cell(3, c + 1).Value = o(c) : ws.Cell(4, c + 1).Value = r1(c) : ws.Cell(5, c + 1).Value = r2(c)
            Next
            ' The workbook is saved and closed before the import form reads it.
            wb.SaveAs(tep)
        End Using
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser()
                                                     dc.OnForm = Function(x As Form)
                                                                     Dim a As frmXetLuanVanHoiDongImportExcel = TryCast(x, frmXetLuanVanHoiDongImportExcel)
                                                                     If a Is Nothing Then Return False
                                                                     a.BeginInvoke(New Action(Sub()
                                                                                                  ' The workbook as chosen in the open dialog, then its sheet.
                                                                                                  a.GetType().GetField("xlsFileName", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(a, tep)
                                                                                                  ' The sheet names of the saved file fill the combo.
                                                                                                  ' "HoiDong" is the only sheet, so index 0 picks it.
                                                                                                  FillCombo(a.cmbChonFile, New GarviLin.UniLibrary.ExportToExcel().GetSheetNameTable(tep).DefaultView, "SheetName", "SheetName1")
                                                                                                  a.cmbChonFile.SelectedIndex = 0
                                                                                                  ' Save, then Close: both run inside the queued
                                                                                                  ' action, after the handler has returned True.
                                                                                                  a.cmdSave.PerformClick()
                                                                                                  a.Close()
                                                                                              End Sub))
                                                                     Return True
                                                                 End Function
                                                     Dim f As New frmXetLuanVanHoiDongList
                                                     f.Show()
                                                     f.cmdImportExcel.PerformClick()
                                                     f.Close()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        ' The temporary file is deleted before the assertions; if Ui.Run throws, this line is not
        ' reached.
        IO.File.Delete(tep)
        ' The committee is found by a name ending in the student's code in brackets, "(HDX01)".
        Dim h As DataTable = Db.Table("SELECT Ho_ten_thanh_vien1, Vai_tro_thanh_vien1 FROM svHoiDongBaoVeLuanVanTotNghiep WHERE Ten_hoi_dong LIKE '%(HDX01)'")
        ' Exactly one committee for the student, so the unknown title created no second one.
        Assert.True(h.Rows.Count = 1, String.Join("; ", msgs))
        Assert.Equal("Nguyễn Văn An", h.Rows(0)("Ho_ten_thanh_vien1").ToString())
        ' Seat 1 still holds the chair's name and title; "Phản biện" did not take it.
        Assert.Equal("Chủ tịch", h.Rows(0)("Vai_tro_thanh_vien1").ToString())
    End Sub
End Class

''' <summary>The thesis and graduation-exam review (frmXetLuanVan): the best go to a thesis, the others to the exam, those in debt to neither.</summary>
Public Class ThesisReviewTests
    ''' <summary>
    ''' The first student has 9 everywhere and the second 6. The third has 6 and 2, so he carries a
    ''' failed subject.
    ''' </summary>
    <Fact>
    Public Sub BestStudentsWriteAThesisOthersSitTheExamDebtorsNeither()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("KLN", 3, 3, 2)
        For Each m As Integer In d.ID_mon
            d.Nhap_diem(m, d.ID_sv(0), 9, 9, 9)
            d.Nhap_diem(m, d.ID_sv(1), 6, 6, 6)
        Next
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(2), 6, 6, 6)
        d.Nhap_diem(d.ID_mon(1), d.ID_sv(2), 2, 2, 2)
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser()
                                                     Dim f As New frmXetLuanVan
                                                     f.Show()
                                                     TranscriptTests.Chon_lop(f.HeKhoaKhoaLop1, d)
                                                     f.cmbNam_hoc.Text = "2027-2028"
                                                     f.cmbLan_thu.SelectedIndex = 0
                                                     f.cmbHoc_ky_xet.SelectedIndex = 1
                                                     f.cmbNam_hoc_xet.Text = "2027-2028"
                                                     ' A thesis from 8 (3.2 on the 4 scale), the exam from 5 (2.0), no failed subject for either.
                                                     f.txtTBCHT10_do_an_khoa_luan.Text = "8"
                                                     ' The 4-scale minimum is typed with a decimal comma,
                                                     ' as users of the form type it.
                                                     f.txtTBCHT4_do_an_khoa_luan.Text = "3,2"
                                                     f.txtTBCHT10_thi_tot_nghiep.Text = "5"
                                                     f.txtTBCHT4_thi_tot_nghiep.Text = "2"
                                                     ' Both routes require no failed subject, which shuts
                                                     ' out the third student from either.
                                                     f.chkKhong_no_hoc_phan_do_an_khoa_luan.Checked = True
                                                     f.chkKhong_no_hoc_phan_thi_tot_nghiep.Checked = True
                                                     f.cmdXetTuDong.PerformClick()
                                                     f.Close()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        ' The student ids are joined with commas and split back into an int array in SQL; ANY
        ' matches any of them.
        Dim lv As DataTable = Db.Table("SELECT ID_sv FROM svDanhSachLuanVan WHERE ID_sv = ANY(string_to_array(@S, ',')::int[])", Db.P("@S", String.Join(",", d.ID_sv)))
        ' Only the first student reaches the thesis minima.
        Assert.True(lv.Rows.Count = 1, String.Join("; ", msgs))
        Assert.Equal(d.ID_sv(0), CInt(lv.Rows(0)("ID_sv")))
        Dim thi As DataTable = Db.Table("SELECT ID_sv, Du_dieu_kien, Ly_do FROM svDanhSachThiTotNghiep WHERE ID_sv = ANY(string_to_array(@S, ',')::int[]) ORDER BY ID_sv", Db.P("@S", String.Join(",", d.ID_sv)))
        ' The second and third students both get an exam row: one eligible, one not.
        Assert.Equal(2, thi.Rows.Count)
        Assert.Equal(d.ID_sv(1), CInt(thi.Rows(0)("ID_sv")))
        ' Student 2's average of 6 meets the exam minimum of 5 with no failed subject, so
        ' Du_dieu_kien = 1.
        Assert.Equal(1, CInt(thi.Rows(0)("Du_dieu_kien")))
        Assert.Equal(0, CInt(thi.Rows(1)("Du_dieu_kien")))
        ' Student 3's failed subject makes him ineligible, and his reason states the debt in
        ' credits.
        Assert.Contains("Nợ 2 tín chỉ", thi.Rows(1)("Ly_do").ToString())
    End Sub
End Class

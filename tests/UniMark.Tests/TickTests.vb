Imports UniMark

''' <summary>Lists ticked row by row with a mouse click on the tick box, then their action.</summary>
Public Class TickTests
    <Fact>
    Public Sub BarredStudentTickedByAClickIsApproved()
        Dim d As New MarkData("TKKT", 2, 3)
        For Each sv As Integer In d.ID_sv
            d.Nhap_diem(d.ID_mon(0), sv, 7, 7, 7)
            ' Each student gets an unapproved (Duyet 0) barred row for the subject in term 1 of
            ' the class's year.
            Db.Exec("INSERT INTO svDanhSachKhongThi (ID_sv, ID_mon, Hoc_ky, Nam_hoc, Ly_do, Lan_hoc, Ky_hieu_khong_thi, Duyet) VALUES (@S, @M, 1, @N, 'Nghỉ quá số tiết', 1, 'K', 0)",
                Db.P("@S", sv), Db.P("@M", d.ID_mon(0)), Db.P("@N", d.Nam_hoc))
        Next
        ' Opened through the main window's function list, as a menu does; Mo throws if no form of
        ' this type appears.
        Dim f As frmDanhSachKhongDuDieuKienThi = UniMarkApp.Mo(Of frmDanhSachKhongDuDieuKienThi)("321")
        Dim msgs = Ui.Run(Function()
                              Using dc As New DialogCloser()
                                  f.cmbHoc_ky.SelectedValue = 1
                                  f.cmbNam_hoc.SelectedValue = 2024
                                  TranscriptTests.Chon_lop(f.HeKhoaKhoaLop1, d)
                                  ' The list must be built before any of its rows can be ticked.
                                  f.cmdTongHop.PerformClick()
                                  ' Only row 1 is ticked; the final check expects that row to be
                                  ' the second student.
                                  Bam(f.grdViewKhongDuThi, 1, "Chon")
                                  ' Adds each row's Chon value and its type name to the messages,
                                  ' so a failed assertion shows what the tick left in the view.
                                  dc.Messages.Add("v=" & String.Join(",", CType(f.grdViewKhongDuThi.DataSource, DataView).Cast(Of DataRowView).Select(Function(r) r("Chon").ToString() & "/" & r("Chon").GetType().Name)))
                                  f.cmdDuyet.PerformClick()
                                  Return dc.Messages
                              End Using
                          End Function)
        ' Closed outside the closure, after the messages have been taken.
        UniMarkApp.Dong(f)
        Assert.True(msgs.Contains("Đã Duyệt 1 sinh viên không đủ điều kiện dự thi !"), String.Join("; ", msgs))
        ' Exactly one approved row for the second student; Dem converts the scalar count to
        ' Integer.
        Assert.Equal(1, UniMarkApp.Dem("SELECT COUNT(*) FROM svDanhSachKhongThi WHERE ID_sv = @S AND Duyet=1", Db.P("@S", d.ID_sv(1))))
    End Sub

    <Fact>
    Public Sub LecturerTakesTheTwoSubjectsTicked()
        Dim d As New CurriculumData("TKGV", 3)
        ' A teacher found later by its code TKGV01.
        Db.Exec("INSERT INTO tkbGiaoVien (Ma_cb, Ho_ten, Ten, ID_gioi_tinh, ID_khoa) VALUES ('TKGV01', 'Lê Văn Tư', 'Tư', 0, @K)", Db.P("@K", d.ID_khoa))
        Dim f As frmGiaoVienList = UniMarkApp.Mo(Of frmGiaoVienList)("3793")
        Dim msgs = Ui.Run(Function()
                              Using dc As New DialogCloser()
                                  f.cmdSearch.PerformClick()
                                  Dim grd As DataGridView = f.grdViewGiangVien
                                  Dim dv As DataView = grd.DataSource
                                  ' Makes that teacher's row current on its first visible column,
                                  ' because a DataGridView rejects a hidden cell as the current
                                  ' cell; First throws if the code is not listed.
                                  grd.CurrentCell = grd.Rows(Enumerable.Range(0, dv.Count).First(Function(k) dv(k)("Ma_cb").ToString = "TKGV01")).Cells(grd.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index)
                                  Goi(f, "dgvGiangVien_Click")
                                  ' Filters the subject list to this test's subjects; the checks
                                  ' below expect rows 0 and 2 to be its first and third subjects.
                                  f.txtTen_mon.Text = "TKGV"
                                  Bam(f.dgMonHoc, 0, "Chon")
                                  Bam(f.dgMonHoc, 2, "Chon")
                                  ' Adds only the ticked subjects to the teacher.
                                  f.cmdAddMon.PerformClick()
                                  Return dc.Messages
                              End Using
                          End Function)
        UniMarkApp.Dong(f)
        Assert.True(UniMarkApp.Dem("SELECT COUNT(*) FROM tkbGiaoVienMonDay m JOIN tkbGiaoVien g ON g.ID_cb=m.ID_cb WHERE g.Ma_cb='TKGV01' AND m.ID_mon IN (@A, @B)", Db.P("@A", d.ID_mon(0)), Db.P("@B", d.ID_mon(2))) = 2, String.Join("; ", msgs))
        ' A total of 2 means the unticked middle subject was not added.
        Assert.Equal(2, UniMarkApp.Dem("SELECT COUNT(*) FROM tkbGiaoVienMonDay m JOIN tkbGiaoVien g ON g.ID_cb=m.ID_cb WHERE g.Ma_cb='TKGV01'"))
    End Sub

    <Fact>
    Public Sub ImprovementRegistrationOfAMergedSubjectIsListedOnceAndApprovedByAClick()
        Dim d As New MarkData("TKCT", 1, 3)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 6, 6, 6)
        ' Merging two subjects leaves the student two mark rows of the subject kept.
        Db.Exec("INSERT INTO svDiem (ID_sv, ID_mon, Hoc_ky, Nam_hoc, TBCHP) VALUES (@S, @M, 1, @N, 5)", Db.P("@S", d.ID_sv(0)), Db.P("@M", d.ID_mon(0)), Db.P("@N", d.Nam_hoc))
        ' One unapproved improvement registration for term 2 of the same year.
        Db.Exec("INSERT INTO svDanhSachThiCaiThien (ID_sv, ID_mon, Hoc_ky, Nam_hoc, Duyet) VALUES (@S, @M, 2, @N, 0)", Db.P("@S", d.ID_sv(0)), Db.P("@M", d.ID_mon(0)), Db.P("@N", d.Nam_hoc))
        Dim f As frmLapDanhSachThiCaiThienDiem = UniMarkApp.Mo(Of frmLapDanhSachThiCaiThienDiem)("326")
        ' -1 shows that the grid was never counted.
        Dim n As Integer = -1
        Dim msgs = Ui.Run(Function()
                              Using dc As New DialogCloser()
                                  TranscriptTests.Chon_lop(f.HeKhoaKhoaLop1, d)
                                  f.cmbHoc_ky.SelectedIndex = 1
                                  f.cmbNam_hoc.SelectedValue = 2024
                                  f.cmdSearch.PerformClick()
                                  ' Counted before ticking: the subject's two svDiem rows must
                                  ' make a single list row.
                                  n = CType(f.grdDanhSachThiCaiThien.DataSource, DataView).Count
                                  Bam(f.grdDanhSachThiCaiThien, 0, "Chon")
                                  ' Approves the ticked registration; the check below expects
                                  ' Duyet 1 for the student.
                                  f.cmdDuyet_dang_ky.PerformClick()
                                  Return dc.Messages
                              End Using
                          End Function)
        UniMarkApp.Dong(f)
        Assert.Equal(1, n)
        Assert.Contains("Duyệt đăng ký thi cải thiện thành công", msgs)
        Assert.Equal(1, UniMarkApp.Dem("SELECT COUNT(*) FROM svDanhSachThiCaiThien WHERE ID_sv=@S AND Duyet=1", Db.P("@S", d.ID_sv(0))))
    End Sub

    <Fact>
    Public Sub GraduateTickedByAClickMovesToNotYetGraduated()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("TKTN", 2, 3)
        For Each sv As Integer In d.ID_sv
            d.Nhap_diem(d.ID_mon(0), sv, 8, 8, 8)
        Next
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser()
                                                     ' Global set before the form is created.
                                                     gNganh_xet_tot_nghiep = 1
                                                     Dim f As New frmXetTotNghiep
                                                     f.Show()
                                                     TranscriptTests.Chon_lop(f.HeKhoaKhoaLop1, d)
                                                     f.cmbNam_hoc.Text = "2027-2028"
                                                     f.cmbLan_thu.SelectedIndex = 0
                                                     ' Both students, at 8 in the one subject, must enter
                                                     ' the graduation list for a row 1 to exist.
                                                     f.cmdXet_tot_nghiep.PerformClick()
                                                     Bam(f.grdViewTotNghiep, 1, "Chon")
                                                     ' Moves the ticked row out: 2 listed minus 1 moved
                                                     ' leaves 1 row for the programme.
                                                     f.cmdChuyenChuaTotNghiep.PerformClick()
                                                     f.Close()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        Assert.Contains("Đã chuyển 1 sinh viên thành công !", msgs)
        Assert.Equal(1, UniMarkApp.Dem("SELECT COUNT(*) FROM svDanhSachTotNghiep WHERE ID_dt=@DT", Db.P("@DT", d.ID_dt)))
    End Sub
End Class

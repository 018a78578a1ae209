Imports UniMark

''' <summary>The thesis review (frmXetLuanVan) of a student who also studies a second major.</summary>
Public Class ThesisSecondMajorTests
    <Fact>
    Public Sub SecondMajorMarksStayOutOfTheThesisAverage()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("KLH", 1, 3, 3)
        ' A second programme; only its ID_dt and first subject are used, to give the student marks
        ' outside the main programme.
        Dim d2 As New MarkData("KLH2", 0, 3)
        ' Registers the first student in the second programme, so the review must tell the two
        ' programmes' marks apart.
        Db.Exec("INSERT INTO svDanhSachNganh2 (ID_sv, ID_dt2) VALUES (@S, @DT)", Db.P("@S", d.ID_sv(0)), Db.P("@DT", d2.ID_dt))
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 8, 8, 8)
        d.Nhap_diem(d.ID_mon(1), d.ID_sv(0), 7, 7, 7)
        ' The 10 is stored under the second programme's ID_dt; if it were counted, a plain mean of
        ' all three marks would be 25 / 3 ≈ 8.33 instead of 7.5.
        d.Nhap_diem(d2.ID_mon(0), d.ID_sv(0), 10, 10, 10, ID_dt:=d2.ID_dt)
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser()
                                                     Dim f As New frmXetLuanVan
                                                     f.Show()
                                                     ' The class is chosen through the shared selector
                                                     ' helper before the year and round combos are set.
                                                     TranscriptTests.Chon_lop(f.HeKhoaKhoaLop1, d)
                                                     f.cmbNam_hoc.Text = "2027-2028"
                                                     f.cmbLan_thu.SelectedIndex = 0
                                                     f.cmbHoc_ky_xet.SelectedIndex = 1
                                                     f.cmbNam_hoc_xet.Text = "2027-2028"
                                                     f.txtTBCHT10_do_an_khoa_luan.Text = "5"
                                                     f.txtTBCHT4_do_an_khoa_luan.Text = "2"
                                                     f.txtTBCHT10_thi_tot_nghiep.Text = "5"
                                                     f.txtTBCHT4_thi_tot_nghiep.Text = "2"
                                                     ' Runs the automatic review with the thesis and
                                                     ' graduation exam values typed above.
                                                     f.cmdXetTuDong.PerformClick()
                                                     f.Close()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        ' The main programme's two subjects alone: (8 + 7) / 2.
        Dim tb As Object = Db.Scalar("SELECT TBCHT10 FROM svDanhSachLuanVan WHERE ID_sv = @S", Db.P("@S", d.ID_sv(0)))
        ' Checked before the conversion, so a student left out of the list fails with the
        ' collected dialog messages instead of a cast error.
        Assert.True(tb IsNot Nothing, String.Join("; ", msgs))
        Assert.Equal(7.5, CDbl(tb), 2)
    End Sub
End Class

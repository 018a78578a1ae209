Imports UniMark

''' <summary>The login hides the password; the detailed registration print has its layout; an exam added
''' on a day is found by that day; the thesis committee's dates re-open ticked.</summary>
Public Class LoginAndExamDateTests
    <Fact>
    Public Sub LoginHidesThePasswordTyped()
        ' As frmMain opens it when no user is handed over.
        Dim k As Char = Ui.Run(Function()
                                   Dim l As New frmLogin
                                   l.Show()
                                   Dim c As Char = l.txtPassWord.PasswordChar
                                   l.Dispose()
                                   Return c
                               End Function)
        Assert.Equal("*"c, k)
    End Sub

    <Fact>
    Public Sub DetailedRegistrationPrintListsTheRegistered()
        Dim d As New MarkData("LDDK", 2, 3)
        For Each sv As Integer In d.ID_sv
            Db.Exec("INSERT INTO svDanhSachTotNghiepDangKy (ID_sv, Dot_xet, Nam_hoc) VALUES (@S, 1, '2024-2025')", Db.P("@S", sv))
        Next
        Dim m As frmMain = UniMarkApp.Main
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Dim f As New frmDanhSachDangKyXetTotNghiep
                                                 f.Show()
                                                 Using dc As New DialogCloser()
                                                     TranscriptTests.Chon_lop(f.HeKhoaKhoaLop1, d)
                                                     f.cmbTrang_thai.SelectedIndex = 0
                                                     f.cmbNam_hoc.SelectedValue = 2024
                                                     dc.OnForm = Function(x)
                                                                     Dim rv As frmReportView = TryCast(x, frmReportView)
                                                                     If rv Is Nothing Then Return False
                                                                     Dim dt As DataTable = TryCast(rv.C1Report1.DataSource.Recordset, DataTable)
                                                                     dc.Messages.Add("Xem: " & If(dt Is Nothing, 0, dt.Rows.Count))
                                                                     rv.Close()
                                                                     Return True
                                                                 End Function
                                                     ' In › Danh sách chi tiết.
                                                     f.cmdPrintDanhSachDangKyXetTNChiTiet.PerformClick()
                                                     f.Close()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        Assert.Equal({"Xem: 2"}, msgs.ToArray())
    End Sub

    <Fact>
    Public Sub ExamAddedOnADayIsFoundByThatDay()
        Dim d As New MarkData("LDNT", 1, 3)
        Db.Exec("INSERT INTO svPhongHoc (Ten_phong, So_cho_thi) VALUES ('LDNT-P1', 30)")
        Dim ngay As New Date(2025, 4, 3)
        Dim f As frmToChucThiList = UniMarkApp.Mo(Of frmToChucThiList)("322")
        Dim so_phong As List(Of String) = Ui.Run(Function()
                                                     Using dc As New DialogCloser()
                                                         dc.OnForm = Function(x)
                                                                         If TypeOf x Is frmToChucThiAdd Then
                                                                             Dim a As frmToChucThiAdd = x
                                                                             a.BeginInvoke(New MethodInvoker(Sub()
                                                                                                                 TranscriptTests.Chon_lop(a.HeKhoaKhoaLop1, d)
                                                                                                                 a.cmbID_mon.SelectedIndex = -1
                                                                                                                 a.cmbID_mon.SelectedValue = d.ID_mon(0)
                                                                                                                 ' The day typed into the picker as a user does: a click into it, one on its day (no tick box: at the left), the keys.
                                                                                                                 Nhan(a.dtpNgay_thi, 8, a.dtpNgay_thi.Height \ 2)
                                                                                                                 Nhan(a.dtpNgay_thi, 8, a.dtpNgay_thi.Height \ 2)
                                                                                                                 Danh(a.dtpNgay_thi, "03›04›2025")
                                                                                                                 a.cmbCa.SelectedIndex = 1
                                                                                                                 a.cmbTu_tiet.SelectedIndex = 0
                                                                                                                 a.cmbDen_tiet.SelectedIndex = 1
                                                                                                                 a.txtGio_thi.Text = "7h30"
                                                                                                                 a.txtSo_sv_ke_hoach_thi.Text = "20"
                                                                                                                 a.cmdChon_phongthi.PerformClick()
                                                                                                                 a.cmdToChucThi.PerformClick()
                                                                                                                 a.Close()
                                                                                                             End Sub))
                                                                             Return True
                                                                         ElseIf TypeOf x Is frmToChucThiPhong Then
                                                                             Dim p As frmToChucThiPhong = x
                                                                             p.BeginInvoke(New MethodInvoker(Sub()
                                                                                                                 Dim dv As DataView = p.grdViewPhong.DataSource
                                                                                                                 Bam(p.grdViewPhong, Enumerable.Range(0, dv.Count).First(Function(i) dv(i)("Ten_phong").ToString = "LDNT-P1"), "Chon")
                                                                                                                 p.cmdChon.PerformClick()
                                                                                                             End Sub))
                                                                             Return True
                                                                         End If
                                                                         Return False
                                                                     End Function
                                                         f.cmbHoc_ky.SelectedValue = 1
                                                         f.cmbNam_hoc.SelectedValue = 2024
                                                         TranscriptTests.Chon_lop(f.HeKhoaKhoaLop1, d)
                                                         f.cmbLan_thi.SelectedIndex = 0
                                                         f.cmdLapKeHoachThi.PerformClick()
                                                         ' Tìm kiếm, then Ngày thi; then Đến ngày alone and Tìm kiếm.
                                                         f.cmdSearch.PerformClick()
                                                         Dim kq As New List(Of String) From {f.lblSo_phong.Text}
                                                         GoNgay(f.dtpNgay_thi, ngay)
                                                         kq.Add(f.lblSo_phong.Text)
                                                         Nhan(f.dtpNgay_thi, 8, f.dtpNgay_thi.Height \ 2)
                                                         GoNgay(f.dtpDen_ngay, ngay)
                                                         f.cmdSearch.PerformClick()
                                                         kq.Add(f.lblSo_phong.Text)
                                                         kq.AddRange(dc.Messages.Where(Function(s) s <> "Đã tổ chức thi thành công !"))
                                                         Return kq
                                                     End Using
                                                 End Function)
        UniMarkApp.Dong(f)
        Assert.Equal({"1", "1", "1"}, so_phong.ToArray())
    End Sub

    <Fact>
    Public Sub CommitteeEditedKeepsItsDates()
        MarkEntryTests.DangNhap()
        Db.Exec("INSERT INTO svHoiDongBaoVeLuanVanTotNghiep (Ten_hoi_dong, Nam_hoc, SoQD_hoi_dong, NgayQD_hoi_dong, Ngay_bao_ve, Dia_diem_bao_ve) VALUES ('Hội đồng LDHD', '2025-2026', '7/QĐ', '2026-05-04', '2026-06-15', 'P.101')")
        Dim ticks As String = ""
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser()
                                                     dc.OnForm = Function(x As Form)
                                                                     Dim a As frmXetLuanVanHoiDongAdd = TryCast(x, frmXetLuanVanHoiDongAdd)
                                                                     If a Is Nothing Then Return False
                                                                     ticks = a.dtmNgayQD_hoi_dong.Checked & " " & a.dtmNgay_bao_ve.Checked
                                                                     a.BeginInvoke(New Action(Sub()
                                                                         a.cmdSave.PerformClick()
                                                                         ' A refused Ghi leaves the dialog open: Đóng.
                                                                         If a.Visible Then a.cmdClose.PerformClick()
                                                                     End Sub))
                                                                     Return True
                                                                 End Function
                                                     Dim f As New frmXetLuanVanHoiDongList
                                                     f.Show()
                                                     f.cmbNam_hoc.Text = "2025-2026"
                                                     ' Sửa on the committee's row.
                                                     Bam(f.grdViewHoiDong, 0, "Ten_hoi_dong")
                                                     f.cmdEdit.PerformClick()
                                                     f.Close()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        Assert.Equal("True True", ticks)
        Assert.Equal({"Đã cập nhật hội đồng bảo vệ thành công !"}, msgs.ToArray())
        Dim r As DataRow = Db.Table("SELECT NgayQD_hoi_dong, Ngay_bao_ve FROM svHoiDongBaoVeLuanVanTotNghiep WHERE Ten_hoi_dong = 'Hội đồng LDHD'").Rows(0)
        Assert.Equal(New Date(2026, 5, 4), CDate(r(0)))
        Assert.Equal(New Date(2026, 6, 15), CDate(r(1)))
    End Sub
End Class

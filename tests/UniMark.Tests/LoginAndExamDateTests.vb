Imports UniMark

''' <summary>The login hides the password; the detailed registration print has its layout; the thesis
''' committee's dates re-open ticked.</summary>
Public Class LoginAndExamDateTests
    <Fact>
    Public Sub LoginHidesThePasswordTyped()
        ' As frmMain opens it when no user is handed over.
        Dim k As Char = Ui.Run(Function()
                                   ' Built and shown with nothing handed to it. The char is read
                                   ' after Show, so it is the value the shown form holds.
                                   Dim l As New frmLogin
                                   l.Show()
                                   Dim c As Char = l.txtPassWord.PasswordChar
                                   ' Disposed on the UI thread before the char leaves Ui.Run.
                                   l.Dispose()
                                   Return c
                               End Function)
        Assert.Equal("*"c, k)
    End Sub

    <Fact>
    Public Sub DetailedRegistrationPrintListsTheRegistered()
        ' A class of two students with one 3-credit subject.
        Dim d As New MarkData("LDDK", 2, 3)
        For Each sv As Integer In d.ID_sv
            ' Both students are registered for round 1 of 2024-2025, so the detailed print should
            ' list exactly 2.
            Db.Exec("INSERT INTO svDanhSachTotNghiepDangKy (ID_sv, Dot_xet, Nam_hoc) VALUES (@S, 1, '2024-2025')", Db.P("@S", sv))
        Next
        Dim m As frmMain = UniMarkApp.Main
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Dim f As New frmDanhSachDangKyXetTotNghiep
                                                 f.Show()
                                                 Using dc As New DialogCloser()
                                                     TranscriptTests.Chon_lop(f.HeKhoaKhoaLop1, d)
                                                     ' Filters: the first status entry and the year item
                                                     ' whose value is 2024.
                                                     f.cmbTrang_thai.SelectedIndex = 0
                                                     f.cmbNam_hoc.SelectedValue = 2024
                                                     ' For a frmReportView, the handler records its data
                                                     ' row count, closes it and returns True. For any
                                                     ' other form it returns False.
                                                     dc.OnForm = Function(x)
                                                                     Dim rv As frmReportView = TryCast(x, frmReportView)
                                                                     If rv Is Nothing Then Return False
                                                                     ' The report's recordset is read as a DataTable; a
                                                                     ' source of another type is counted as 0.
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
        ' Exactly one message: one report opened with two rows, and no other dialog added text.
        Assert.Equal({"Xem: 2"}, msgs.ToArray())
    End Sub

    <Fact>
    Public Sub CommitteeEditedKeepsItsDates()
        MarkEntryTests.DangNhap()
        ' One committee with decision date 2026-05-04 and defence date 2026-06-15, the values read
        ' back after the edit.
        Db.Exec("INSERT INTO svHoiDongBaoVeLuanVanTotNghiep (Ten_hoi_dong, Nam_hoc, SoQD_hoi_dong, NgayQD_hoi_dong, Ngay_bao_ve, Dia_diem_bao_ve) VALUES ('Hội đồng LDHD', '2025-2026', '7/QĐ', '2026-05-04', '2026-06-15', 'P.101')")
        ' Set only inside the dialog handler. It stays empty if the edit dialog never opens, and
        ' then the first assert fails.
        Dim ticks As String = ""
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser()
                                                     dc.OnForm = Function(x As Form)
                                                                     Dim a As frmXetLuanVanHoiDongAdd = TryCast(x, frmXetLuanVanHoiDongAdd)
                                                                     If a Is Nothing Then Return False
                                                                     ' Boolean Checked values concatenate as True/False,
                                                                     ' so two ticked pickers give "True True".
                                                                     ticks = a.dtmNgayQD_hoi_dong.Checked & " " & a.dtmNgay_bao_ve.Checked
                                                                     ' BeginInvoke posts the clicks to the message loop,
                                                                     ' so they run after OnForm has returned rather than
                                                                     ' inside the handler.
                                                                     a.BeginInvoke(New Action(Sub()
                                                                         a.cmdSave.PerformClick()
                                                                         ' A refused Ghi leaves the dialog open: Đóng.
                                                                         If a.Visible Then a.cmdClose.PerformClick()
                                                                     End Sub))
                                                                     Return True
                                                                 End Function
                                                     Dim f As New frmXetLuanVanHoiDongList
                                                     f.Show()
                                                     ' The year is chosen by text, matching the inserted
                                                     ' committee's Nam_hoc.
                                                     f.cmbNam_hoc.Text = "2025-2026"
                                                     ' Sửa on the committee's row.
                                                     Bam(f.grdViewHoiDong, 0, "Ten_hoi_dong")
                                                     f.cmdEdit.PerformClick()
                                                     f.Close()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        Assert.Equal("True True", ticks)
        ' The update confirmation is the only message; a refused save would have added its own
        ' text.
        Assert.Equal({"Đã cập nhật hội đồng bảo vệ thành công !"}, msgs.ToArray())
        ' The stored dates are read back: saving with both pickers ticked must leave the inserted
        ' dates unchanged.
        Dim r As DataRow = Db.Table("SELECT NgayQD_hoi_dong, Ngay_bao_ve FROM svHoiDongBaoVeLuanVanTotNghiep WHERE Ten_hoi_dong = 'Hội đồng LDHD'").Rows(0)
        Assert.Equal(New Date(2026, 5, 4), CDate(r(0)))
        Assert.Equal(New Date(2026, 6, 15), CDate(r(1)))
    End Sub
    <Fact>
    Public Sub LoginRefusesAnUnknownNameAfterAWrongPassword()
        Dim m As frmMain = UniMarkApp.Main
        Dim r As String = Ui.Run(Function()
                                     Using dc As New DialogCloser()
                                         Dim l As New frmLogin
                                         l.Show()
                                         ' A wrong password for admin, then admin's password under a name no account has.
                                         l.txtUserName.Text = "admin" : l.txtPassWord.Text = "sai"
                                         l.cmdDangNhap.PerformClick()
                                         l.txtUserName.Text = "khongcoai" : l.txtPassWord.Text = "Admin@2026"
                                         l.cmdDangNhap.PerformClick()
                                         ' Tag may be unset; Nothing becomes "" so the result
                                         ' keeps the "tag | message" form.
                                         Dim t As String = If(l.Tag Is Nothing, "", l.Tag.ToString())
                                         l.Dispose()
                                         ' dc.Last is the latest message gathered, which here
                                         ' comes from the second attempt.
                                         Return t & " | " & dc.Last
                                     End Using
                                 End Function)
        ' Tag is "0" after both attempts. The last message names the unknown login, not a wrong
        ' password, so the second attempt was judged on its name.
        Assert.Equal("0 | Không tồn tại tên đăng nhập này, hãy nhập tên đăng nhập khác !", r)
    End Sub
End Class

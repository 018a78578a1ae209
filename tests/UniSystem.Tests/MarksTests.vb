''' <summary>Locking and unlocking a class's exam marks (frmKhoaDulieuDiemThiLopHC).</summary>
Public Class MarksTests
    ''' <summary>
    ''' Builds a curriculum, a class, a student and an exam mark for the term and year the form
    ''' shows. It then locks and unlocks that mark, checking Locked after each click and the two
    ''' messages in order.
    ''' </summary>
    <Fact>
    Public Sub ExamMarksOfAClassAreLockedAndUnlocked()
        StandIns.Admin()
        Dim mon As Integer = CInt(Db.Scalar("INSERT INTO svMonHoc (Ky_hieu, Ten_mon) VALUES ('CSDL', 'Cơ sở dữ liệu') RETURNING ID_mon"))
        Dim diem As Integer
        Dim states As New List(Of Boolean)
        Dim msgs As List(Of String) = Ui.Run(Function()
            Using d As New DialogCloser()
                Dim frm As New frmKhoaDulieuDiemThiLopHC
                frm.Show()
                ' A class of this year's cohort, its curriculum holding the subject in the term shown.
                Dim hk As Integer = CInt(frm.cmbHoc_ky.SelectedValue)
                ' The year is read as the combo's text and stored as the class's Nien_khoa and as
                ' both marks' Nam_hoc, matching the year the form opened with.
                Dim nam As String = frm.cmbNam_hoc.Text
                Dim dt As Integer = CInt(Db.Scalar("INSERT INTO svChuongTrinhDaoTao (ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh) VALUES (1, 1, 2026, 1) RETURNING ID_dt"))
                Db.Exec("INSERT INTO svChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu, So_hoc_trinh) VALUES (@dt, @m, @k, 3)", Db.P("@dt", dt), Db.P("@m", mon), Db.P("@k", hk))
                Dim lop As Integer = CInt(Db.Scalar("INSERT INTO svLop (Ten_lop, ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh, ID_dt, Nien_khoa) VALUES ('CNTT-K26', 1, 1, 2026, 1, @dt, @nk) RETURNING ID_lop", Db.P("@dt", dt), Db.P("@nk", nam)))
                Dim sv As Integer = CInt(Db.Scalar("INSERT INTO svSinhVien (Ma_sv, Ho_ten, ID_lop) VALUES ('SV950', 'Vũ Thị Giang', @l) RETURNING ID_sv", Db.P("@l", lop)))
                ' The svDiem key is kept outside the lambda because Locked is read back by it
                ' after each click.
                diem = CInt(Db.Scalar("INSERT INTO svDiem (ID_sv, ID_mon, ID_dt, Hoc_ky, Nam_hoc) VALUES (@sv, @m, @dt, @hk, @nam) RETURNING ID_diem", Db.P("@sv", sv), Db.P("@m", mon), Db.P("@dt", dt), Db.P("@hk", hk), Db.P("@nam", nam)))
                Db.Exec("INSERT INTO svDiemThi (ID_diem, Lan_thi, Lan_hoc, Hoc_ky, Nam_hoc, Diem_thi) VALUES (@d, 1, 1, @hk, @nam, 7)", Db.P("@d", diem), Db.P("@hk", hk), Db.P("@nam", nam))
                ' dtLop is set to Nothing and the tree is loaded again after the inserts, before
                ' SelectClass looks for the new class.
                frm.TreeViewLop.dtLop = Nothing
                frm.TreeViewLop.Load_TreeView()
                AccountTests.SelectClass(frm.TreeViewLop, lop)
                frm.cmbMonHoc.SelectedIndex = 0
                ' The student's Chon cell is clicked before each action, once before the lock and
                ' once before the unlock.
                StandIns.ClickCell(frm.grdViewDiem, "Ma_sv", "SV950", "Chon")
                StandIns.Click(frm.cmdLock)
                states.Add(CBool(Db.Scalar("SELECT Locked FROM svDiemThi WHERE ID_diem = @d", Db.P("@d", diem))))
                StandIns.ClickCell(frm.grdViewDiem, "Ma_sv", "SV950", "Chon")
                StandIns.Click(frm.cmdUnLock)
                states.Add(CBool(Db.Scalar("SELECT Locked FROM svDiemThi WHERE ID_diem = @d", Db.P("@d", diem))))
                frm.Close()
                Return d.Messages
            End Using
        End Function)
        ' Assert.Equal takes these two messages in this order with nothing else, so any further
        ' dialog text fails the test.
        Assert.Equal({"Đã khoá điểm thành công !", "Đã mở khóa điểm thành công !"}, msgs)
        Assert.Equal({True, False}, states)
    End Sub
End Class

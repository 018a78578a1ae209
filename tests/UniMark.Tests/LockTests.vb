Imports UniMark

''' <summary>Locking and cancelling marks through their forms.</summary>
Public Class LockTests
    <Fact>
    Public Sub ComponentMarksOfAClassAreLockedAndUnlocked()
        ' Two students and one 3-credit subject. Each student gets CC 8 and GK 6 through
        ' DiemMonHoc before the form opens, so the lock has component rows to act on.
        Dim d As New MarkData("KTP", 2, 3)
        For Each sv As Integer In d.ID_sv
            d.Nhap_diem(d.ID_mon(0), sv, 8, 6, -1)
        Next
        ' Both values are filled inside the UI callback and asserted after Ui.Run returns.
        ' Chua_khoa is the class's unlocked component rows right after Locked. Sau_khoa is the
        ' first student's highest component mark after an entry made while locked.
        Dim Chua_khoa As Long, Sau_khoa As Double
        ' The form is opened before Ui.Run and closed with Dong after it, so the asserts run on a
        ' closed form.
        Dim f As frmKhoaDuLieuDiemThanhPhanLop = UniMarkApp.Mo(Of frmKhoaDuLieuDiemThanhPhanLop)("380")
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser()
                                                     f.cmbHoc_ky.SelectedValue = 1
                                                     f.cmbNam_hoc.Text = d.Nam_hoc
                                                     MarkEntryTests.Chon_lop(f.TreeViewLop, d)
                                                     f.cmbID_mon.SelectedValue = d.ID_mon(0)
                                                     ' Every student ticked and locked; then, after a later entry, ticked again and unlocked.
                                                     For Each nut As ToolStripItem In {f.cmdLocked, f.cmdUnLock}
                                                         ' Each pass ticks Chon on every row again before its
                                                         ' button. Mở khoá needs its own selection, not the
                                                         ' one left by Locked.
                                                         For i As Integer = 0 To f.grdViewDiem.RowCount - 1
                                                             Bam(f.grdViewDiem, i, "Chon")
                                                         Next
                                                         nut.PerformClick()
                                                         If nut Is f.cmdLocked Then
                                                             ' Counted before any new entry. 0 means the lock
                                                             ' reached every component row of every student in
                                                             ' the class.
                                                             Chua_khoa = CLng(Db.Scalar("SELECT COUNT(*) FROM svDiemThanhPhan tp JOIN svDiem d ON d.ID_diem=tp.ID_diem JOIN svSinhVien s ON s.ID_sv=d.ID_sv WHERE s.ID_lop=@L AND tp.Locked=0", Db.P("@L", d.ID_lop)))
                                                             ' An entry made while the marks are locked. Written
                                                             ' through, the 2s would replace the 8 and the 6.
                                                             d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 2, 2, -1)
                                                             ' With a single subject the student's component rows
                                                             ' are CC 8 and GK 6. MAX stays 8 only if the locked
                                                             ' rows refused the 2s.
                                                             Sau_khoa = CDbl(Db.Scalar("SELECT MAX(tp.Diem) FROM svDiemThanhPhan tp JOIN svDiem d ON d.ID_diem=tp.ID_diem WHERE d.ID_sv=@S", Db.P("@S", d.ID_sv(0))))
                                                         End If
                                                     Next
                                                     ' The messages leave Ui.Run so the unlock
                                                     ' confirmation can be checked once the form is
                                                     ' closed.
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        UniMarkApp.Dong(f)
        Assert.Equal(0L, Chua_khoa)
        ' A locked mark is not changed by a later entry.
        Assert.Equal(8.0, Sau_khoa, 2)
        Assert.Contains("Mở khoá điểm thành công !", msgs)
        ' After the second pass, no component row of the class is still locked.
        Assert.Equal(0L, CLng(Db.Scalar("SELECT COUNT(*) FROM svDiemThanhPhan tp JOIN svDiem d ON d.ID_diem=tp.ID_diem JOIN svSinhVien s ON s.ID_sv=d.ID_sv WHERE s.ID_lop=@L AND tp.Locked=1", Db.P("@L", d.ID_lop))))
        ' An unlocked mark takes a new entry.
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 9, 9, -1)
        ' The 9s replace 8 and 6, so MAX becomes 9 only if unlocking let the entry through.
        Assert.Equal(9.0, CDbl(Db.Scalar("SELECT MAX(tp.Diem) FROM svDiemThanhPhan tp JOIN svDiem d ON d.ID_diem=tp.ID_diem WHERE d.ID_sv=@S", Db.P("@S", d.ID_sv(0)))), 2)
    End Sub

    <Fact>
    Public Sub CancellingAnImprovementRestoresTheFirstPass()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("HKQ", 1, 3)
        ' First pass: components 6 and 6 with exam 5. At the 0.4/0.6 split MarkEntryTests asserts,
        ' 6*0.4 + 5*0.6 = 2.4 + 3 = 5.4.
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 6, 6, 5)
        ' An improvement exam raises the subject mark from 5.4 to 8.4.
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 6, 6, 10, 1, 2)
        ' The student has one subject and so one svDiem row; Scalar returns its ID_diem.
        Dim ID_diem As Integer = CInt(Db.Scalar("SELECT ID_diem FROM svDiem WHERE ID_sv=@S", Db.P("@S", d.ID_sv(0))))
        Assert.Equal(8.4, CDbl(Db.Scalar("SELECT TBCHP FROM svDiem WHERE ID_diem=@D", Db.P("@D", ID_diem))), 2)
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser()
                                                     Dim f As New frmHuyKetQuaDiem
                                                     f.Show()
                                                     ' HKQ01 is the first student's code: the MarkData
                                                     ' name plus a two-digit index.
                                                     f.txtMa_sv.Text = "HKQ01"
                                                     Bam(f.grdViewDiem, 0, "Chon")
                                                     f.btnHuyDiem.PerformClick()
                                                     ' Rows left in the deleted-marks grid after Hủy. One
                                                     ' is expected: the improvement pass.
                                                     Dim xoa As Integer = CType(f.grdViewDiemXoa.DataSource, DataView).Count
                                                     f.Close()
                                                     ' The count is added to the messages list, so a
                                                     ' single returned list carries both the dialog text
                                                     ' and the count.
                                                     dc.Messages.Add("xoa=" & xoa)
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        Assert.Contains("Đã xóa điểm để cải thiện thành công", msgs)
        Assert.Contains("xoa=1", msgs)
        ' The subject mark is back to the first pass's 5.4 once the improvement is removed.
        Assert.Equal(5.4, CDbl(Db.Scalar("SELECT TBCHP FROM svDiem WHERE ID_diem=@D", Db.P("@D", ID_diem))), 2)
    End Sub
End Class

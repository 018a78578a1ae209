Imports UniMark

''' <summary>Marks entered and locked by credit class.</summary>
Public Class CreditClassTests
    <Fact>
    Public Sub ExamMarksByCreditClassAndTheClassLock()
        Dim d As New MarkData("LTC", 3, 3)
        For Each sv As Integer In d.ID_sv
            d.Nhap_diem(d.ID_mon(0), sv, 8, 6, -1)
        Next
        ' tc(0) and tc(1) are the two keys Chon_node uses to find the credit class node in the
        ' tree.
        Dim tc() As Integer = d.Lop_tin_chi(d.ID_mon(0))
        ' Exam marks 7, 8, 9 typed and saved: shown again with the subject mark 6.5*0.4 + exam*0.6.
        Dim f As frmNhapDiemThiLopTinChi = UniMarkApp.Mo(Of frmNhapDiemThiLopTinChi)("336")
        Dim kq() As String = Ui.Run(Function()
                                        Using dc As New DialogCloser()
                                            MarkEntryTests.Chon_node(f.trvLopTinChi, d, tc(0), tc(1))
                                            ' Each student's exam mark is 7 plus the student's
                                            ' position in ID_sv, which gives 7, 8 and 9.
                                            Ghi(f.grdViewDiem, Function(x) 7 + d.ID_sv.IndexOf(CInt(x("ID_sv"))), "Diem_thi")
                                            f.cmdSave.PerformClick()
                                            Return {Hien(f.grdViewDiem, "TBCMH"), String.Join("; ", dc.Messages)}
                                        End Using
                                    End Function)
        UniMarkApp.Dong(f)
        ' The subject marks shown are 6.5*0.4 + 7*0.6 = 6.8, then 2.6 + 4.8 = 7.4, then 2.6 + 5.4
        ' = 8.0.
        Assert.True(kq(0) = "6.8 7.4 8.0", kq(0) & " | " & kq(1))
        ' The credit class's lock: its exam marks are locked, chosen all at once.
        Dim k As frmKhoaDulieuDiemThiLopTinChi = UniMarkApp.Mo(Of frmKhoaDulieuDiemThiLopTinChi)("370")
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser()
                                                     MarkEntryTests.Chon_node(k.trvLopTinChi, d, tc(0), tc(1))
                                                     ' chkAll selects every row, so the lock must leave
                                                     ' no unlocked exam mark for the subject.
                                                     k.chkAll.Checked = True
                                                     k.cmdLock.PerformClick()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        UniMarkApp.Dong(k)
        Assert.True(CLng(Db.Scalar("SELECT COUNT(*) FROM svDiemThi t JOIN svDiem d ON d.ID_diem=t.ID_diem WHERE d.ID_mon=@M AND t.Locked=0", Db.P("@M", d.ID_mon(0)))) = 0,
            String.Join("; ", msgs))
        ' A locked mark is refused: the entry window shows the marks read-only and offers no save.
        f = UniMarkApp.Mo(Of frmNhapDiemThiLopTinChi)("336")
        Dim khoa As String = Ui.Run(Function()
                                        MarkEntryTests.Chon_node(f.trvLopTinChi, d, tc(0), tc(1))
                                        ' The result joins the count of read-only exam cells with
                                        ' whether Save is enabled. After the lock, all 3 rows must
                                        ' be read-only and Save must be off.
                                        Return f.grdViewDiem.Rows.Cast(Of DataGridViewRow)().Count(Function(r) r.Cells("Diem_thi").ReadOnly) & "/" & f.cmdSave.Enabled
                                    End Function)
        UniMarkApp.Dong(f)
        Assert.Equal("3/False", khoa)
    End Sub

    <Fact>
    Public Sub ComponentMarksByCreditClassFromTheMenu()
        Dim d As New MarkData("TPC", 3, 3)
        Dim tc() As Integer = d.Lop_tin_chi(d.ID_mon(0))
        Dim f As frmNhapDiemThanhPhanLopTinChi = UniMarkApp.Mo(Of frmNhapDiemThanhPhanLopTinChi)("334")
        ' The credit class picked in the tree; every component mark of student i typed as 5 + i, then saved.
        Dim kq As String() = Ui.Run(Function()
                                        Using dc As New DialogCloser()
                                            MarkEntryTests.Chon_node(f.trvLopTinChi, d, tc(0), tc(1))
                                            ' This snapshot is taken before typing. "3/" means
                                            ' three rows and no message from loading the class.
                                            Dim so_sv As String = f.grdViewDiem.RowCount & "/" & String.Join("; ", dc.Messages)
                                            Dim cot As Integer = Cot_thanh_phan(f.grdViewDiem).Length
                                            ' Every component column of student i (counted from 0
                                            ' in ID_sv) gets 6 + i. Each student's component
                                            ' average is therefore 6.0, 7.0 and 8.0.
                                            Ghi(f.grdViewDiem, Function(x) 6 + d.ID_sv.IndexOf(CInt(x("ID_sv"))), Cot_thanh_phan(f.grdViewDiem))
                                            f.cmdSave.PerformClick()
                                            Return {so_sv, Hien(f.grdViewDiem, "TBCBP"), String.Join("; ", dc.Messages), cot.ToString()}
                                        End Using
                                    End Function)
        UniMarkApp.Dong(f)
        Assert.Equal("3/", kq(0))
        ' Shown again after the save with each student's component average.
        Assert.Equal("6.0 7.0 8.0", kq(1))
        Assert.Contains("Đã lưu điểm thành công", kq(2))
        ' Three students times the number of component columns gives the number of saved component
        ' marks, all at 6 or above.
        Assert.Equal(3L * CInt(kq(3)), CLng(Db.Scalar("SELECT COUNT(*) FROM svDiemThanhPhan t JOIN svDiem d ON d.ID_diem=t.ID_diem WHERE d.ID_mon=@M AND t.Diem>=6", Db.P("@M", d.ID_mon(0)))))
    End Sub

    <Fact>
    Public Sub CreditClassListShowsItsStudentsAndCounts()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("DSL", 3, 3)
        ' One of the three students has ID_gioi_tinh changed, so that the men and women counts
        ' differ.
        Db.Exec("UPDATE svSinhVien SET ID_gioi_tinh=1 WHERE ID_sv=@S", Db.P("@S", d.ID_sv(2)))
        Dim tc() As Integer = d.Lop_tin_chi(d.ID_mon(0))
        Dim ma As New List(Of String), so() As String = Nothing
        Ui.Run(Sub()
                   Using dc As New DialogCloser()
                       Dim f As New frmDanhSachSinhVienLopTinChi
                       f.Show()
                       MarkEntryTests.Chon_node(f.trvLopTinChi, d, tc(0), tc(1))
                       ' The grid is bound to a DataView, and its rows give the student codes in
                       ' the order shown.
                       For Each r As DataRowView In CType(f.grdViewDanhSachSinhVien.DataSource, DataView)
                           ma.Add(r("Ma_sv").ToString())
                       Next
                       so = {f.txtSo_sv.Text, f.txtNam.Text, f.txtNu.Text}
                       f.Close()
                   End Using
               End Sub)
        Assert.Equal({"DSL01", "DSL02", "DSL03"}, ma.ToArray())
        ' Three students: two men, one woman.
        Assert.Equal({"3", "2", "1"}, so)
    End Sub

    <Fact>
    Public Sub CreditClassComponentLockLocksEveryComponentMark()
        Dim d As New MarkData("KTP", 3, 3)
        For Each sv As Integer In d.ID_sv
            d.Nhap_diem(d.ID_mon(0), sv, 8, 6, -1)
        Next
        Dim tc() As Integer = d.Lop_tin_chi(d.ID_mon(0))
        Dim f As frmKhoaDulieuDiemThanhPhanLopTinChi = UniMarkApp.Mo(Of frmKhoaDulieuDiemThanhPhanLopTinChi)("369")
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser()
                                                     MarkEntryTests.Chon_node(f.trvLopTinChi, d, tc(0), tc(1))
                                                     ' Without a loaded class the lock would do nothing,
                                                     ' so the test stops here with the window's messages.
                                                     If f.grdViewDiem.DataSource Is Nothing Then Throw New Exception("no class to lock: " & String.Join("; ", dc.Messages))
                                                     f.chkAll.Checked = True
                                                     f.cmdLock.PerformClick()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        UniMarkApp.Dong(f)
        Const Sql As String = "SELECT COUNT(*) FROM svDiemThanhPhan t JOIN svDiem d ON d.ID_diem=t.ID_diem WHERE d.ID_mon=@M AND t.Locked=@L"
        ' Six component rows are locked and none is left unlocked, so the class lock reached every
        ' component mark of the subject.
        Assert.True(CLng(Db.Scalar(Sql, Db.P("@M", d.ID_mon(0)), Db.P("@L", 1))) = 6, String.Join("; ", msgs))
        Assert.Equal(0L, CLng(Db.Scalar(Sql, Db.P("@M", d.ID_mon(0)), Db.P("@L", 0))))
    End Sub

    <Fact>
    Public Sub UnlockByCreditClassAlsoUnlocksThePracticalMarks()
        Dim d As New MarkData("MTH", 2, 3)
        For Each sv As Integer In d.ID_sv
            d.Nhap_diem(d.ID_mon(0), sv, 8, 6, 7)
        Next
        ' A subject with a practical part, each student with a practical mark.
        Db.Exec("UPDATE svChuongTrinhDaoTaoChiTiet SET Mon_thuc_hanh=1 WHERE ID_mon=@M", Db.P("@M", d.ID_mon(0)))
        ' Each mark row of the subject gets a practical mark of 7 for the first round, the first
        ' attempt, term 1 and the test year.
        Db.Exec("INSERT INTO svDiemThucHanh (ID_diem, Lan_thi, Lan_hoc, Hoc_ky, Nam_hoc, Diem_thuc_hanh) SELECT ID_diem, 1, 1, 1, @NH, 7 FROM svDiem WHERE ID_mon=@M",
            Db.P("@NH", d.Nam_hoc), Db.P("@M", d.ID_mon(0)))
        Dim tc() As Integer = d.Lop_tin_chi(d.ID_mon(0))
        Dim f As frmNhapDiemThiLopTinChi = UniMarkApp.Mo(Of frmNhapDiemThiLopTinChi)("336")
        Dim kq As String = Ui.Run(Function()
                                      Using dc As New DialogCloser()
                                          MarkEntryTests.Chon_node(f.trvLopTinChi, d, tc(0), tc(1))
                                          ' Lock and then unlock run in turn on the same class;
                                          ' after both, the practical marks must be unlocked
                                          ' again.
                                          f.cmdLock.PerformClick()
                                          f.cmdUnLock.PerformClick()
                                          ' The result joins the number of read-only practical
                                          ' cells with the messages; 0 means all of them can be
                                          ' edited again.
                                          Return f.grdViewDiem.Rows.Cast(Of DataGridViewRow)().Count(Function(r) r.Cells("Diem_thuc_hanh").ReadOnly) & "/" & String.Join("; ", dc.Messages)
                                      End Using
                                  End Function)
        UniMarkApp.Dong(f)
        ' Both students' practical marks must end with Locked=0.
        Assert.Equal(2L, CLng(Db.Scalar("SELECT COUNT(*) FROM svDiemThucHanh t JOIN svDiem d ON d.ID_diem=t.ID_diem WHERE d.ID_mon=@M AND t.Locked=0", Db.P("@M", d.ID_mon(0)))))
        ' Unlocked, the practical marks can be typed again.
        Assert.StartsWith("0/", kq)
    End Sub

    <Fact>
    Public Sub ComponentLockRoundChangeAfterAFacultyNodeLoadsNoClass()
        Dim d As New MarkData("KLT", 2, 3)
        Dim tc() As Integer = d.Lop_tin_chi(d.ID_mon(0))
        Dim f As frmKhoaDulieuDiemThanhPhanLopTinChi = UniMarkApp.Mo(Of frmKhoaDulieuDiemThanhPhanLopTinChi)("369")
        ' The class, then its faculty (no class: the grid empties), then the next test round.
        Dim kq() As String = Ui.Run(Function()
                                        Using dc As New DialogCloser()
                                            MarkEntryTests.Chon_node(f.trvLopTinChi, d, tc(0), tc(1))
                                            ' "0" stands for no bound data; otherwise the value is
                                            ' the row count, which is 2 for the class.
                                            Dim lop As String = If(f.grdViewDiem.DataSource Is Nothing, "0", CStr(f.grdViewDiem.Rows.Count))
                                            ' Chon_node with d alone picks the faculty node, which
                                            ' holds no class, so the grid must empty.
                                            MarkEntryTests.Chon_node(f.trvLopTinChi, d)
                                            ' At least two test rounds are needed for the round
                                            ' change below.
                                            If f.cmbLan_kiem_tra.Items.Count < 2 Then Throw New Exception("one test round only")
                                            f.cmbLan_kiem_tra.SelectedIndex = 1
                                            ' After the round change, the grid must still hold no
                                            ' rows.
                                            Return {lop, If(f.grdViewDiem.DataSource Is Nothing, "0", CStr(f.grdViewDiem.Rows.Count)), String.Join("; ", dc.Messages)}
                                        End Using
                                    End Function)
        UniMarkApp.Dong(f)
        Assert.True(kq(0) = "2", kq(0) & " | " & kq(2))
        ' The previous class's marks are not loaded under the faculty.
        Assert.True(kq(1) = "0", kq(1) & " | " & kq(2))
    End Sub
End Class

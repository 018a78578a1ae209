Imports UniMark

''' <summary>Mark entry through the marks forms: component marks, exam marks, the change log, bonus points, cancelling.</summary>
Public Class MarkEntryTests
    ''' <summary>
    ''' Logs admin in through AutoLogin on the UI thread. If it returns False, the gathered messages
    ''' become the assert's failure text.
    ''' </summary>
    Friend Shared Sub DangNhap()
        ' As the launcher starts the program for its user; anew each time, as the forms' automatic
        ' runs narrow the user's classes.
        Ui.Run(Sub()
                   Using dc As New DialogCloser()
                       Assert.True(mdlCommon.AutoLogin("admin"), String.Join("; ", dc.Messages))
                   End Using
               End Sub)
    End Sub

    ''' <summary>Picks a test class in a class tree, as a click on its node does.</summary>
    Friend Shared Sub Chon_lop(ByVal tv As TreeViewLop, ByVal d As MarkData)
        ' A class node's key joins system, faculty, course, specialisation and class with '#',
        ' e.g. "3#5#2024#7#12".
        Dim key As String = d.ID_he & "#" & d.ID_khoa & "#" & d.Khoa_hoc & "#" & d.ID_chuyen_nganh & "#" & d.ID_lop
        tv.trvLop.Focus()
        ' Find searches every level. (0) throws when no node has the key, so a class absent from
        ' the tree fails the test here.
        tv.trvLop.SelectedNode = tv.trvLop.Nodes.Find(key, True)(0)
    End Sub

    ''' <summary>Picks a node of the first term of the test year in a term tree (credit class, exam room,
    ''' bag), as a click does: keys are its key values below the programme and faculty.</summary>
    Friend Shared Sub Chon_node(ByVal tv As TreeViewHocKy, ByVal d As MarkData, ByVal ParamArray keys() As Integer)
        ' The first term entry and the test year are set before the node is looked up.
        tv.cmbHoc_ky.SelectedIndex = 0
        tv.cmbNam_hoc.Text = d.Nam_hoc
        ' The given keys follow the faculty in order, e.g. system 3, faculty 5 and keys {10, 20}
        ' give "3#5#10#20".
        Dim key As String = d.ID_he & "#" & d.ID_khoa & String.Concat(keys.Select(Function(k) "#" & k))
        tv.trvHocKy.Focus()
        tv.trvHocKy.SelectedNode = tv.trvHocKy.Nodes.Find(key, True)(0)
    End Sub

    ''' <summary>
    ''' Counts rows of table Bang, joined to svDiem by ID_diem, for the class's students in the
    ''' subject. Bang is concatenated into the SQL, so it must be a table name with an ID_diem
    ''' column.
    ''' </summary>
    Private Shared Function Dem(ByVal Bang As String, ByVal d As MarkData, ByVal ID_mon As Integer) As Integer
        Return CInt(Db.Scalar("SELECT COUNT(*) FROM " & Bang & " x JOIN svDiem d ON d.ID_diem=x.ID_diem JOIN svSinhVien s ON s.ID_sv=d.ID_sv WHERE s.ID_lop=@L AND d.ID_mon=@M",
            Db.P("@L", d.ID_lop), Db.P("@M", ID_mon)))
    End Function

    <Fact>
    Public Sub ComponentMarksByAdministrativeClass()
        ' Four students and one 3-credit subject, with no marks entered yet.
        Dim d As New MarkData("NTP", 4, 3)
        Dim f As frmNhapDiemThanhPhanLop = UniMarkApp.Mo(Of frmNhapDiemThanhPhanLop)("333")
        ' Term, year, the class in the tree and the subject; every component mark 7, saved.
        Dim kq() As String = Ui.Run(Function()
                                        Using dc As New DialogCloser()
                                            f.cmbHoc_ky.SelectedValue = 1
                                            f.cmbNam_hoc.Text = d.Nam_hoc
                                            Chon_lop(f.TreeViewLop, d)
                                            f.cmbID_mon.SelectedValue = d.ID_mon(0)
                                            ' The number of component columns the grid shows,
                                            ' taken before typing; the counts asserted below scale
                                            ' with it.
                                            Dim so_cot As Integer = Cot_thanh_phan(f.grdViewDiem).Length
                                            ' Writes 7 in each component cell of each row.
                                            Ghi(f.grdViewDiem, Function(x) 7, Cot_thanh_phan(f.grdViewDiem))
                                            f.cmdSave.PerformClick()
                                            ' Returns the column count, the TBCBP column as shown,
                                            ' and the dialog messages to use as failure text.
                                            Return {so_cot.ToString(), Hien(f.grdViewDiem, "TBCBP"), String.Join("; ", dc.Messages)}
                                        End Using
                                    End Function)
        UniMarkApp.Dong(f)
        ' Four students, each with a mark in every component the form shows, shown again with their average.
        Assert.True(CInt(kq(0)) > 0, kq(2))
        Assert.Equal("7.0 7.0 7.0 7.0", kq(1))
        ' One stored row per student per component column: with 2 columns, 4 × 2 = 8.
        Assert.Equal(4 * CInt(kq(0)), Dem("svDiemThanhPhan", d, d.ID_mon(0)))
        ' Each mark written is in the change log.
        Assert.Equal(Dem("svDiemThanhPhan", d, d.ID_mon(0)), CInt(Db.Scalar("SELECT COUNT(*) FROM svDiemLog g JOIN svDiem d ON d.ID_diem=g.ID_diem JOIN svSinhVien s ON s.ID_sv=d.ID_sv " &
            "WHERE s.ID_lop=@L AND g.Loai='ThanhPhan' AND g.Hanh_dong='Them'", Db.P("@L", d.ID_lop))))
    End Sub

    <Fact>
    Public Sub ComponentMarksTypedBeforeAPrintOrAComponentChangeAreSaved()
        Dim d As New MarkData("IDT", 2, 3)
        Dim f As frmNhapDiemThanhPhanLop = UniMarkApp.Mo(Of frmNhapDiemThanhPhanLop)("333")
        ' Marks 7 typed, the class's mark sheet printed, then Lưu; marks 8 typed, the components
        ' dialog accepted with Lưu, then Lưu.
        Dim kq As String = Ui.Run(Function()
                                      ' Khi returns a DialogCloser that also clicks Lưu on
                                      ' frmThayDoiThanhPhan when that dialog opens.
                                      Using dc As DialogCloser = UniMarkApp.Khi(Of frmThayDoiThanhPhan)(Sub(t) t.cmdSave.PerformClick())
                                          f.cmbHoc_ky.SelectedValue = 1
                                          f.cmbNam_hoc.Text = d.Nam_hoc
                                          Chon_lop(f.TreeViewLop, d)
                                          f.cmbID_mon.SelectedValue = d.ID_mon(0)
                                          Dim so_cot As Integer = Cot_thanh_phan(f.grdViewDiem).Length
                                          Ghi(f.grdViewDiem, Function(x) 7, Cot_thanh_phan(f.grdViewDiem))
                                          ' The print comes between typing and Lưu, so the typed
                                          ' 7s must survive it.
                                          f.cmdPrintBangDiemQuaTrinhCoDinh.PerformClick()
                                          f.cmdSave.PerformClick()
                                          ' Stored component rows after the first Lưu: 2 × columns
                                          ' for two students.
                                          Dim luu As Integer = Dem("svDiemThanhPhan", d, d.ID_mon(0))
                                          Ghi(f.grdViewDiem, Function(x) 8, Cot_thanh_phan(f.grdViewDiem))
                                          ' Opens the components dialog, which Khi's action
                                          ' accepts, between typing the 8s and Lưu.
                                          f.cmdThanh_phan_diem.PerformClick()
                                          f.cmdSave.PerformClick()
                                          Return so_cot & " " & luu & " " & Hien(f.grdViewDiem, "TBCBP") & " | " & String.Join("; ", dc.Messages)
                                      End Using
                                  End Function)
        UniMarkApp.Dong(f)
        ' Both students' marks in every component, saved by each Lưu.
        Dim cot As Integer = CInt(kq.Split(" "c)(0))
        ' The expected prefix with 2 columns is "2 4 8.0 8.0 |". That is the column count, the
        ' rows after the first Lưu, and both averages of 8.0 after the second Lưu.
        Assert.True(cot > 0 AndAlso kq.StartsWith(cot & " " & 2 * cot & " 8.0 8.0 |"), kq)
    End Sub

    <Fact>
    Public Sub ExamMarksByAdministrativeClassGiveTheSubjectMark()
        ' Three students with CC 8 and GK 6 entered beforehand; the form takes only their exam
        ' marks.
        Dim d As New MarkData("NTL", 3, 3)
        For Each sv As Integer In d.ID_sv
            d.Nhap_diem(d.ID_mon(0), sv, 8, 6, -1)
        Next
        Dim f As frmNhapDiemThiLop = UniMarkApp.Mo(Of frmNhapDiemThiLop)("335")
        ' Exam marks 7, 8, 9, saved and shown again with the subject mark 6.5*0.4 + exam*0.6.
        Dim kq() As String = Ui.Run(Function()
                                        Using dc As New DialogCloser()
                                            f.cmbHoc_ky.SelectedValue = 1
                                            f.cmbNam_hoc.Text = d.Nam_hoc
                                            Chon_lop(f.TreeViewLop, d)
                                            f.cmbID_mon.SelectedValue = d.ID_mon(0)
                                            ' Each exam mark is set by the student's place in
                                            ' ID_sv: 7, 8 and 9.
                                            Ghi(f.grdViewDiem, Function(x) 7 + d.ID_sv.IndexOf(CInt(x("ID_sv"))), "Diem_thi")
                                            f.cmdSave.PerformClick()
                                            Return {Hien(f.grdViewDiem, "TBCMH"), String.Join("; ", dc.Messages)}
                                        End Using
                                    End Function)
        UniMarkApp.Dong(f)
        ' 6.5*0.4 = 2.6, plus 7*0.6 = 4.2 gives 6.8. Exams 8 and 9 give 7.4 and 8.0.
        Assert.True(kq(0) = "6.8 7.4 8.0", kq(0) & " | " & kq(1))
        ' Each exam mark joined to the subject mark of the same Lan_thi: one row per student.
        Dim dt As DataTable = Db.Table("SELECT t.Diem_thi, h.TBCHP FROM svDiemThi t JOIN svDiemHocPhan h ON h.ID_diem=t.ID_diem AND h.Lan_thi=t.Lan_thi JOIN svDiem d ON d.ID_diem=t.ID_diem " &
            "JOIN svSinhVien s ON s.ID_sv=d.ID_sv WHERE s.ID_lop=@L", Db.P("@L", d.ID_lop))
        Assert.Equal(3, dt.Rows.Count)
        For Each r As DataRow In dt.Rows
            ' Recomputes the subject mark from the stored exam mark, rounded to one decimal with
            ' halves away from zero.
            Assert.Equal(Math.Round(6.5 * 0.4 + CDbl(r("Diem_thi")) * 0.6, 1, MidpointRounding.AwayFromZero), CDbl(r("TBCHP")), 2)
        Next
    End Sub
    <Fact>
    Public Sub LockedComponentMarksStayLockedAfterTheOthersAreDeleted()
        Dim d As New MarkData("XTP", 2, 3)
        For Each sv As Integer In d.ID_sv
            d.Nhap_diem(d.ID_mon(0), sv, 8, 6, -1)
        Next
        ' The first student's marks are locked; Xoá clears the second's.
        Db.Exec("UPDATE svDiemThanhPhan SET Locked=1 WHERE ID_diem IN (SELECT ID_diem FROM svDiem WHERE ID_sv=@S)", Db.P("@S", d.ID_sv(0)))
        Dim f As frmNhapDiemThanhPhanLop = UniMarkApp.Mo(Of frmNhapDiemThanhPhanLop)("333")
        Dim kq As String = Ui.Run(Function()
                                      ' Yes answers the delete confirmation.
                                      Using dc As New DialogCloser(MsgBoxResult.Yes)
                                          f.cmbHoc_ky.SelectedValue = 1
                                          f.cmbNam_hoc.Text = d.Nam_hoc
                                          Chon_lop(f.TreeViewLop, d)
                                          f.cmbID_mon.SelectedValue = d.ID_mon(0)
                                          f.cmdDelete.PerformClick()
                                          ' The row is found by its code, XTP01, not by its
                                          ' position.
                                          Dim r As DataGridViewRow = f.grdViewDiem.Rows.Cast(Of DataGridViewRow)().First(Function(x) CType(x.DataBoundItem, DataRowView)("Ma_sv").ToString() = "XTP01")
                                          ' Builds "True ... True | messages": ReadOnly for each
                                          ' component cell, then whether the lock image cell has a
                                          ' value.
                                          Return String.Join(" ", Cot_thanh_phan(f.grdViewDiem).Select(Function(c) r.Cells(c).ReadOnly)) & " " & (r.Cells("imgLock").Value IsNot Nothing) & " | " & String.Join("; ", dc.Messages)
                                      End Using
                                  End Function)
        UniMarkApp.Dong(f)
        ' The locked row stays read-only with its lock icon.
        Assert.True(kq.StartsWith("True") AndAlso Not kq.Split("|"c)(0).Contains("False"), kq)
        ' The delete went through for the class while the locked row kept its state.
        Assert.Contains("Đã xoá điểm thành công", kq)
    End Sub

    <Fact>
    Public Sub StudentsBarredFromTheExamAreShownByTheirChoice()
        Dim d As New MarkData("KDK", 3, 3)
        For Each sv As Integer In d.ID_sv
            d.Nhap_diem(d.ID_mon(0), sv, 8, 6, -1)
        Next
        ' The second student is barred from the subject's exam.
        Db.Exec("INSERT INTO svDanhSachKhongThi (ID_sv, ID_mon, Hoc_ky, Nam_hoc, Lan_hoc) VALUES (@S, @M, 1, @NH, 1)", Db.P("@S", d.ID_sv(1)), Db.P("@M", d.ID_mon(0)), Db.P("@NH", d.Nam_hoc))
        Dim f As frmNhapDiemThanhPhanLop = UniMarkApp.Mo(Of frmNhapDiemThanhPhanLop)("333")
        Dim kq As String = Ui.Run(Function()
                                      Using dc As New DialogCloser()
                                          f.cmbHoc_ky.SelectedValue = 1
                                          f.cmbNam_hoc.Text = d.Nam_hoc
                                          Chon_lop(f.TreeViewLop, d)
                                          f.cmbID_mon.SelectedValue = d.ID_mon(0)
                                          ' The display filter is set to index 2.
                                          f.cmbHien_thi.SelectedIndex = 2
                                          ' Codes joined by spaces, with the messages appended
                                          ' without a separator, so any dialog message breaks the
                                          ' equality.
                                          Return String.Join(" ", f.grdViewDiem.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CType(r.DataBoundItem, DataRowView)("Ma_sv"))) & String.Join("; ", dc.Messages)
                                      End Using
                                  End Function)
        UniMarkApp.Dong(f)
        Assert.Equal("KDK02", kq)
    End Sub

    <Fact>
    Public Sub ChangeLogListsAddedAndChangedMarks()
        DangNhap()
        Dim d As New MarkData("LOG", 1, 3)
        ' The first entry adds CC, GK and exam 7. The second changes the exam to 9.
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 8, 6, 7)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 8, 6, 9)
        Dim n() As Integer = Ui.Run(Function()
                                        Using dc As New DialogCloser()
                                            Dim f As New frmTraCuuLogDiem
                                            f.Show()
                                            StandingTests.Chon(f.HeKhoaKhoaLop1, d)
                                            f.txtMa_sv.Text = "LOG01"
                                            ' Index 0 fills the component grid with additions;
                                            ' index 1 below fills the exam grid with changes.
                                            f.cmbLoaiSuKien.SelectedIndex = 0
                                            f.cmdSearch.PerformClick()
                                            Dim them As Integer = CType(f.grdViewDiemThanhPhan.DataSource, DataView).Count
                                            f.cmbLoaiSuKien.SelectedIndex = 1
                                            f.cmdSearch.PerformClick()
                                            Dim sua As Integer = CType(f.grdViewDiemThi.DataSource, DataView).Count
                                            ' The old exam value of the first change row. Val
                                            ' reads its leading number, so "7" becomes 7.
                                            Dim cu As String = CType(f.grdViewDiemThi.DataSource, DataView)(0)("Diem_thi_cu").ToString()
                                            f.Close()
                                            Return New Integer() {them, sua, CInt(Val(cu))}
                                        End Using
                                    End Function)
        ' Two component marks added; the exam mark changed once, from 7.
        Assert.Equal(2, n(0))
        Assert.Equal(1, n(1))
        Assert.Equal(7, n(2))
    End Sub

    <Fact>
    Public Sub BonusPointsOverTheCourseAreSaved()
        ' Two students and no subjects; the bonus is stored per student over the course.
        Dim d As New MarkData("THG", 2)
        Dim f As frmDiemThuongToanKhoa = UniMarkApp.Mo(Of frmDiemThuongToanKhoa)("3313")
        Ui.Run(Sub()
                   Using dc As New DialogCloser()
                       Chon_lop(f.trvLop, d)
                       Dim dv As DataView = CType(f.grdDanhSachSinhVien.DataSource, DataView)
                       ' Sorted by Ma_sv, so dv(0) is THG01, the student whose ID is ID_sv(0).
                       dv.Sort = "Ma_sv"
                       dv(0)("Diem") = 0.5
                       dv(0)("Ly_do") = "Giải Olympic"
                       ' EndEdit commits the row view before Lưu is clicked.
                       dv(0).EndEdit()
                       f.cmdSave.PerformClick()
                       ' The latest message must be the save confirmation.
                       Assert.Contains("Đã cập nhập điểm thưởng", dc.Last)
                   End Using
               End Sub)
        UniMarkApp.Dong(f)
        Dim r As DataRow = Db.Table("SELECT * FROM svDiemThuongToanKhoa WHERE ID_sv=@S", Db.P("@S", d.ID_sv(0))).Rows(0)
        Assert.Equal(0.5, CDbl(r("Diem")), 2)
        Assert.Equal("Giải Olympic", r("Ly_do").ToString())
        ' Only the edited student gets a row; the second student has none.
        Assert.Equal(0L, CLng(Db.Scalar("SELECT COUNT(*) FROM svDiemThuongToanKhoa WHERE ID_sv=@S", Db.P("@S", d.ID_sv(1)))))
    End Sub

    <Fact>
    Public Sub ExamMarksSavedOnLeavingTheSubjectKeepTheirSubject()
        ' Two subjects of 3 credits each; only the first one gets component marks.
        Dim d As New MarkData("NTD", 2, 3, 3)
        For Each sv As Integer In d.ID_sv
            d.Nhap_diem(d.ID_mon(0), sv, 8, 6, -1)
        Next
        Dim f As frmNhapDiemThiLop = UniMarkApp.Mo(Of frmNhapDiemThiLop)("335")
        ' Exam marks typed for the first subject, then the second one chosen: Yes to saving first.
        Dim msgs As String = Ui.Run(Function()
                                        Using dc As New DialogCloser(MsgBoxResult.Yes)
                                            f.cmbHoc_ky.SelectedValue = 1
                                            f.cmbNam_hoc.Text = d.Nam_hoc
                                            Chon_lop(f.TreeViewLop, d)
                                            f.cmbID_mon.SelectedValue = d.ID_mon(0)
                                            ' The 7s are entered with Go and no Lưu is clicked, so
                                            ' only the prompt on leaving the subject can save
                                            ' them.
                                            Go(f.grdViewDiem, Function(x) 7, "Diem_thi")
                                            ' Choosing the second subject with unsaved marks
                                            ' brings the prompt, which the closer answers Yes.
                                            f.cmbID_mon.SelectedValue = d.ID_mon(1)
                                            Return String.Join("; ", dc.Messages)
                                        End Using
                                    End Function)
        UniMarkApp.Dong(f)
        ' Both marks are stored under the first subject and none under the second.
        Assert.True(Dem("svDiemThi", d, d.ID_mon(0)) = 2 AndAlso Dem("svDiemThi", d, d.ID_mon(1)) = 0, msgs)
    End Sub

    <Fact>
    Public Sub ExamMarksHiddenByTheDisplayFilterAreSavedToo()
        Dim d As New MarkData("NTA", 3, 3)
        For Each sv As Integer In d.ID_sv
            d.Nhap_diem(d.ID_mon(0), sv, 8, 6, -1)
        Next
        Dim f As frmNhapDiemThiLop = UniMarkApp.Mo(Of frmNhapDiemThiLop)("335")
        ' Exam marks typed, then the list narrowed to retaking students (none here), then saved.
        Dim msgs As String = Ui.Run(Function()
                                        Using dc As New DialogCloser()
                                            f.cmbHoc_ky.SelectedValue = 1
                                            f.cmbNam_hoc.Text = d.Nam_hoc
                                            Chon_lop(f.TreeViewLop, d)
                                            f.cmbID_mon.SelectedValue = d.ID_mon(0)
                                            Ghi(f.grdViewDiem, Function(x) 7, "Diem_thi")
                                            ' The display filter is narrowed to index 1 after
                                            ' typing and before Lưu.
                                            f.cmbHien_thi.SelectedIndex = 1
                                            f.cmdSave.PerformClick()
                                            Return String.Join("; ", dc.Messages)
                                        End Using
                                    End Function)
        UniMarkApp.Dong(f)
        ' All three students' 7s are stored, though the narrowed list showed none of their rows at
        ' Lưu.
        Assert.True(3L = CLng(Db.Scalar("SELECT COUNT(*) FROM svDiemThi t JOIN svDiem d ON d.ID_diem=t.ID_diem JOIN svSinhVien s ON s.ID_sv=d.ID_sv WHERE s.ID_lop=@L AND t.Diem_thi=7",
            Db.P("@L", d.ID_lop))), msgs)
    End Sub
End Class

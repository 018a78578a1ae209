Imports UniMark

''' <summary>Students who must study a subject again, registered to retake classes from Tổng hợp sv thi lại (343) and listed as registered.</summary>
Public Class RetakeTests
    ''' <summary>
    ''' Makes row i current by its first visible text-box column. Hidden columns cannot hold the
    ''' current cell, and check-box columns are skipped. First throws if the grid has no such
    ''' column.
    ''' </summary>
    Private Shared Sub Dong(ByVal g As DataGridView, ByVal i As Integer)
        g.CurrentCell = g.Rows(i).Cells(g.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible AndAlso TypeOf c Is DataGridViewTextBoxColumn).Index)
    End Sub

    ''' <summary>Answers the retake-class dialog: term 2 of 2024-2025, a new class by its name or (name "") the listed one.</summary>
    Private Shared Sub Lop_hoc_lai(ByVal dc As DialogCloser, ByVal Ten As String)
        ' The handler returns True for the retake-class dialog and False for every other form. The
        ' dialog is filled through BeginInvoke, so the work runs once the dialog's message loop
        ' picks it up, after the handler has returned.
        dc.OnForm = Function(x As Form)
                        Dim a As frmDanhSachLopHocLai = TryCast(x, frmDanhSachLopHocLai)
                        If a Is Nothing Then Return False
                        a.BeginInvoke(New MethodInvoker(Sub()
                                                            Try
                                                                ' Term 2 and year value 2024 are the term 2 of
                                                                ' 2024-2025 named in the summary.
                                                                a.cmbHoc_ky.SelectedValue = 2
                                                                a.cmbNam_hoc.SelectedValue = 2024
                                                                a.txtTen_lop_hoc_lai.Text = Ten
                                                                ' With an empty name, row 0 of the listed retake
                                                                ' classes is made current before Add, so the
                                                                ' registration joins that class instead of creating
                                                                ' one.
                                                                If Ten = "" Then Dong(a.grdDsLopHocLai, 0)
                                                                a.cmdAdd.PerformClick()
                                                            Catch ex As Exception
                                                                dc.Messages.Add(ex.Message)
                                                                a.Close()
                                                            End Try
                                                        End Sub))
                        Return True
                    End Function
    End Sub

    ''' <summary>
    ''' Three students: two get 2 in every mark on both exam attempts, and the third gets 8. The
    ''' summary must find the two failed students. Both are registered into retake class HL-A over
    ''' two registrations, then read back from the registered list and its printed detail.
    ''' </summary>
    <Fact>
    Public Sub StudentsToStudyAgainAreRegisteredToARetakeClassAndListed()
        MarkEntryTests.DangNhap()
        ' Two students failed both exam attempts, the third passed.
        Dim d As New MarkData("HLA", 3, 3)
        For Each sv As Integer In {d.ID_sv(0), d.ID_sv(1)}
            d.Nhap_diem(d.ID_mon(0), sv, 2, 2, 2)
            d.Nhap_diem(d.ID_mon(0), sv, 2, 2, 2, Lan_thi:=2)
        Next
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(2), 8, 8, 8)
        ' Form 343 is opened before the UI run and closed after it with UniMarkApp.Dong.
        Dim f As frmTongHopSinhVienThiLai = UniMarkApp.Mo(Of frmTongHopSinhVienThiLai)("343")
        Dim kq = Ui.Run(Function()
                            Dim o As New List(Of String)
                            Using dc As New DialogCloser()
                                TranscriptTests.Chon_lop(f.HeKhoaKhoaLop1, d)
                                f.cmbHienThi.SelectedIndex = 1
                                f.cmdTongHop.PerformClick()
                                ' The list narrowed to the subject and the term it was studied in.
                                f.cmbID_mon.SelectedValue = d.ID_mon(0)
                                f.cmbHoc_ky.SelectedIndex = 0
                                f.cmbNam_hoc.SelectedValue = 2024
                                Dim dv As DataView = CType(f.grdViewDanhsachChitiet.DataSource, DataView)
                                ' The count is expected to be 2, the two students who failed
                                ' twice.
                                o.Add(dv.Count.ToString())
                                ' The first goes to a new retake class, the second to the class now listed.
                                Bam(f.grdViewDanhsachChitiet, 0, "Chon")
                                ' The handler is set before the button is clicked, because the
                                ' click opens the dialog the handler answers.
                                Lop_hoc_lai(dc, "HL-A")
                                f.cmdDangKyHocLai.PerformClick()
                                Bam(f.grdViewDanhsachChitiet, 0, "Chon") : Bam(f.grdViewDanhsachChitiet, 1, "Chon")
                                ' Assigning OnForm again replaces the first handler, so this
                                ' registration uses the already listed class.
                                Lop_hoc_lai(dc, "")
                                f.cmdDangKyHocLai.PerformClick()
                                ' The last handler answers two forms. The registered list is
                                ' filled through BeginInvoke. The report view opened by the list's
                                ' detail print is counted and closed directly.
                                dc.OnForm = Function(x As Form)
                                                Dim rv As frmReportView = TryCast(x, frmReportView)
                                                If rv IsNot Nothing Then
                                                    ' In › Chi tiết: the registered students printed.
                                                    o.Add(rv.mReportName & ": " & CType(rv.C1Report1.DataSource.Recordset, DataTable).Rows.Count)
                                                    rv.Close()
                                                    Return True
                                                End If
                                                Dim l As frmDanhSachDangKyHocLai = TryCast(x, frmDanhSachDangKyHocLai)
                                                If l Is Nothing Then Return False
                                                ' Inside the list: term 2 of 2024, the first subject
                                                ' row made current, each registered student recorded
                                                ' as code and class name, then the detail print and
                                                ' close.
                                                l.BeginInvoke(New MethodInvoker(Sub()
                                                                                    l.cmbHoc_ky.SelectedValue = 2
                                                                                    l.cmbNam_hoc.SelectedValue = 2024
                                                                                    Dong(l.grdDanhSachMon, 0)
                                                                                    For Each r As DataRowView In CType(l.grdDanhSachSinhVienHocLai.DataSource, DataView)
                                                                                        o.Add(r("Ma_sv").ToString() & " " & r("Ten_lop_hoc_lai").ToString())
                                                                                    Next
                                                                                    l.cmdPrintChiTiet.PerformClick()
                                                                                    l.Close()
                                                                                End Sub))
                                                Return True
                                            End Function
                                f.cmdDSDaDangKyHocLai.PerformClick()
                                ' The dialog messages come last. Two registrations give two
                                ' success messages, the ok twice in the expected array.
                                o.AddRange(dc.Messages)
                            End Using
                            Return o
                        End Function)
        UniMarkApp.Dong(f)
        Dim ok As String = "Đã đăng ký học lại thành công, bạn kiểm tra trong danh sách đăng ký học lại !"
        ' Expected in order: 2 students found, both in HL-A, a printed detail of 2 rows, and one
        ' success message per registration.
        Assert.Equal({"2", "HLA01 HL-A", "HLA02 HL-A", "DanhSachHocLaiDangKyChiTiet: 2", ok, ok}, kq.ToArray())
    End Sub

    ''' <summary>
    ''' Both students are written straight into svDanhSachHocLai as registered for the subject in
    ''' term 1 of 2024-2025, class HL-E. Building the exam list from form 322 must then add both
    ''' through Thêm SV học lại.
    ''' </summary>
    <Fact>
    Public Sub RegisteredStudentsAreAddedToAnExamFromTheRetakeList()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("HLE", 2, 3)
        For Each sv As Integer In d.ID_sv
            Db.Exec("INSERT INTO svDanhSachHocLai (ID_sv, ID_mon, Hoc_ky, Nam_hoc, So_hoc_trinh, Ten_lop_hoc_lai) VALUES (@S, @M, 1, '2024-2025', 3, 'HL-E')", Db.P("@S", sv), Db.P("@M", d.ID_mon(0)))
        Next
        Dim f As frmToChucThiList = UniMarkApp.Mo(Of frmToChucThiList)("322")
        ' The result is the student count followed by any dialog messages, so a message makes it
        ' differ from "2".
        Dim so_sv As String = Ui.Run(Function()
                                         Dim kq As String = ""
                                         Using dc As New DialogCloser()
                                             dc.OnForm = Function(x As Form)
                                                             Dim a As frmToChucThiAdd = TryCast(x, frmToChucThiAdd)
                                                             Dim l As frmDanhSachDangKyHocLai = TryCast(x, frmDanhSachDangKyHocLai)
                                                             If a IsNot Nothing Then
                                                                 ' Lập danh sách thi: the subject, then Thêm SV học lại.
                                                                 a.BeginInvoke(New MethodInvoker(Sub()
                                                                                                     TranscriptTests.Chon_lop(a.HeKhoaKhoaLop1, d)
                                                                                                     a.cmbID_mon.SelectedValue = d.ID_mon(0)
                                                                                                     a.cmdAdd_SVHL.PerformClick()
                                                                                                     kq = a.txtSo_sv.Text
                                                                                                     a.Close()
                                                                                                 End Sub))
                                                             ElseIf l IsNot Nothing Then
                                                                 ' The registered list: a click on the subject lists its students, both ticked.
                                                                 l.BeginInvoke(New MethodInvoker(Sub()
                                                                                                     Dong(l.grdDanhSachMon, 0)
                                                                                                     ' Setting CurrentCell does not raise CellClick, so
                                                                                                     ' the non-public handler is invoked by reflection.
                                                                                                     ' EventArgs.Empty is passed as its second argument,
                                                                                                     ' so this call binds only while that parameter
                                                                                                     ' accepts a plain EventArgs.
                                                                                                     l.GetType().GetMethod("grdDanhSachMon_CellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l, {l.grdDanhSachMon, EventArgs.Empty})
                                                                                                     For Each r As DataRowView In CType(l.grdDanhSachSinhVienHocLai.DataSource, DataView)
                                                                                                         ' Setting Chon and calling EndEdit commits each tick
                                                                                                         ' to the row before cmdAdd_TCT reads the list.
                                                                                                         r("Chon") = 1 : r.EndEdit()
                                                                                                     Next
                                                                                                     l.cmdAdd_TCT.PerformClick()
                                                                                                 End Sub))
                                                             End If
                                                             ' Both dialogs count as handled because their work
                                                             ' was posted. Any other form is left to the closer.
                                                             Return a IsNot Nothing OrElse l IsNot Nothing
                                                         End Function
                                             f.cmbHoc_ky.SelectedValue = 1
                                             f.cmbNam_hoc.SelectedValue = 2024
                                             TranscriptTests.Chon_lop(f.HeKhoaKhoaLop1, d)
                                             f.cmbLan_thi.SelectedIndex = 0
                                             f.cmbDot_thi.SelectedIndex = 0
                                             f.cmdLapDanhSachThi.PerformClick()
                                             Return kq & String.Join("; ", dc.Messages)
                                         End Using
                                     End Function)
        UniMarkApp.Dong(f)
        Assert.Equal("2", so_sv)
    End Sub

    ''' <summary>
    ''' One subject has two registrations in term 2, in classes HLK-0 and HLK-1. Picking the HLK-0
    ''' line must list, and print, only its one student.
    ''' </summary>
    <Fact>
    Public Sub DetailListOfARetakeClassPrintsOnlyItsStudents()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("HLK", 2, 3)
        For i As Integer = 0 To 1
            Db.Exec("INSERT INTO svDanhSachHocLai (ID_sv, ID_mon, Hoc_ky, Nam_hoc, So_hoc_trinh, Ten_lop_hoc_lai) VALUES (@S, @M, 2, '2024-2025', 3, @T)", Db.P("@S", d.ID_sv(i)), Db.P("@M", d.ID_mon(0)), Db.P("@T", "HLK-" & i))
        Next
        Dim kq = Ui.Run(Function()
                            Dim o As New List(Of String)
                            Using dc As New DialogCloser()
                                ' Only the report view is handled. It records the printed table's
                                ' row count and closes.
                                dc.OnForm = Function(x As Form)
                                                Dim rv As frmReportView = TryCast(x, frmReportView)
                                                If rv Is Nothing Then Return False
                                                o.Add(CType(rv.C1Report1.DataSource.Recordset, DataTable).Rows.Count.ToString())
                                                rv.Close()
                                                Return True
                                            End Function
                                Dim l As New frmDanhSachDangKyHocLai
                                l.Show()
                                l.cmbHoc_ky.SelectedValue = 2
                                l.cmbNam_hoc.SelectedValue = 2024
                                ' The first of the subject's two retake classes, then In › Chi tiết.
                                Dim dv As DataView = CType(l.grdDanhSachMon.DataSource, DataView)
                                ' The index found in the DataView is used as the grid row. These
                                ' match because a bound grid shows its rows in the view's order.
                                ' First throws if no HLK-0 line is listed.
                                Dong(l.grdDanhSachMon, Enumerable.Range(0, dv.Count).First(Function(i) dv(i)("Ten_lop_hoc_lai").ToString() = "HLK-0"))
                                o.Add(CType(l.grdDanhSachSinhVienHocLai.DataSource, DataView).Count.ToString())
                                l.cmdPrintChiTiet.PerformClick()
                                l.Close()
                                o.AddRange(dc.Messages)
                            End Using
                            Return o
                        End Function)
        ' Both the listed and the printed count must be 1. Any dialog message lengthens the array
        ' and fails the test.
        Assert.Equal({"1", "1"}, kq.ToArray())
    End Sub
End Class

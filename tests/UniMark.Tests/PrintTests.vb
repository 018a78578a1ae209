Imports UniMark

''' <summary>Diplomas (frmXetTotNghiep), certificates (frmInChungChiSinhVien) and term summaries (frmTongHopHocKy) printed through frmReportView with the layouts stored for them.</summary>
Public Class PrintTests
    ''' <summary>Runs a print on the UI thread and returns what the preview was given: {report name, its rows, its first title, the messages}.</summary>
    Friend Shared Function In_ra(ByVal print As Action) As Object()
        ' Runs the print on the UI thread and records what the preview shows through variables
        ' captured by the OnForm handler. If no frmReportView opens, the result is {"", Nothing,
        ' "", messages}, so callers check kq(0) before they read the rows.
        Return Ui.Run(Function()
                          Dim ten As String = "", tieu_de As String = ""
                          Dim rows As DataView = Nothing
                          Using dc As New DialogCloser()
                              ' The handler returns False for any form other than the preview. For
                              ' the preview it reads the report name, its data and its title,
                              ' closes it, and then returns True.
                              dc.OnForm = Function(x As Form)
                                              Dim rv As frmReportView = TryCast(x, frmReportView)
                                              If rv Is Nothing Then Return False
                                              ten = rv.mReportName
                                              Dim rs As Object = rv.C1Report1.DataSource.Recordset
                                              ' A report's Recordset can be a DataTable or a
                                              ' DataView. A table is turned into its DefaultView
                                              ' so that callers index rows the same way in both
                                              ' cases; any other type becomes Nothing through
                                              ' TryCast.
                                              rows = If(TypeOf rs Is DataTable, CType(rs, DataTable).DefaultView, TryCast(rs, DataView))
                                              ' Not every layout has a Tieu_de1 field. Without it
                                              ' the title stays "".
                                              If rv.C1Report1.Fields.Contains("Tieu_de1") Then tieu_de = rv.C1Report1.Fields("Tieu_de1").Text
                                              rv.Close()
                                              Return True
                                          End Function
                              print()
                              ' The messages are joined with "; " so that a failing Assert can
                              ' show them as its message.
                              Return New Object() {ten, rows, tieu_de, String.Join("; ", dc.Messages)}
                          End Using
                      End Function)
    End Function

    <Fact>
    Public Sub DiplomaOfTheGraduateIsPreviewed()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("INB", 1, 3)
        ' The student's system is switched to rule set 91. Its TBC_tot_nghiep row is deleted
        ' before the insert, so a rerun still leaves exactly one row, with the value 2.0.
        Db.Exec("UPDATE svHe SET Quy_che = 91 WHERE ID_he = @H", Db.P("@H", d.ID_he))
        Db.Exec("DELETE FROM svThamSoQuyChe WHERE Quy_che = 91 AND Ma_tham_so = 'TBC_tot_nghiep'")
        Db.Exec("INSERT INTO svThamSoQuyChe (Quy_che, Ma_tham_so, Gia_tri) VALUES (91, 'TBC_tot_nghiep', '2.0')")
        ' The first student gets 9, 9, 9 in the first subject, which is enough to pass the
        ' graduation review that follows.
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 9, 9, 9)
        Dim kq() As Object = In_ra(Sub()
                                       ' Opened as frmMain.Show_form opens function 357.
                                       mdlCommon.gFunctionID = 357
                                       ' These globals are zeroed before New frmXetTotNghiep, so
                                       ' the form is built with them at zero whatever earlier
                                       ' tests left. gNganh_xet_tot_nghiep is set only after
                                       ' construction and before Show.
                                       mdlCommon.gID_he = 0 : mdlCommon.gID_khoa = 0 : mdlCommon.gKhoa_hoc = 0 : mdlCommon.gID_chuyen_nganh = 0 : mdlCommon.gID_lop = 0
                                       Dim f As New frmXetTotNghiep
                                       mdlCommon.gNganh_xet_tot_nghiep = 1
                                       f.Show()
                                       ' The same three assignments are made in two passes, so
                                       ' each picker is set again after the pickers before it
                                       ' already hold their values.
                                       For i As Integer = 1 To 2
                                           f.HeKhoaKhoaLop1.cmbID_he.SelectedValue = d.ID_he
                                           f.HeKhoaKhoaLop1.cmbID_khoa.SelectedValue = d.ID_khoa
                                           f.HeKhoaKhoaLop1.cmbKhoa_hoc.SelectedValue = d.Khoa_hoc
                                       Next
                                       ' FindStringExact gives -1 when the year is not listed, and
                                       ' that leaves no year selected.
                                       f.cmbNam_hoc.SelectedIndex = f.cmbNam_hoc.FindStringExact(d.Nam_hoc)
                                       f.cmbLan_thu.SelectedIndex = 0
                                       f.cmdXet_tot_nghiep.PerformClick()
                                       ' The diploma tab: the school's name, signed in Hanoi on 3 June 2026, then the graduate's row and its preview.
                                       f.TabControl1.SelectedTab = f.TabInVanBang
                                       f.txtTen_truong.Text = "Trường INB"
                                       f.txtNoi_ky_en.Text = "Hanoi"
                                       f.dtpNgay_ky.Value = New Date(2026, 6, 3)
                                       Dim g As DataGridView = f.grdViewTotNghiepInBang
                                       ' The current cell is placed in the first visible column of
                                       ' row 0. DataGridView throws when CurrentCell is set to a
                                       ' cell in a hidden column, and the graduate's row must be
                                       ' current before the preview is asked for.
                                       g.CurrentCell = g.Rows(0).Cells(g.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index)
                                       f.btXemMauBang.PerformClick()
                                       f.Close()
                                   End Sub)
        ' The dialog messages are the failure text, so a wrong or missing report shows what the
        ' form reported.
        Assert.True(CStr(kq(0)) = "BangTotNghiep", CStr(kq(3)))
        ' kq(1) is Nothing when no preview opened, and then rows.Count fails with a
        ' NullReferenceException.
        Dim rows As DataView = kq(1)
        Assert.Equal(1, rows.Count)
        Assert.Equal("Sinh viên INB 1", rows(0)("Ho_ten_vn").ToString)
        ' The same birth date is expected in two forms: dd-MM-yyyy here and the English long form
        ' below.
        Assert.Equal("01-01-2005", rows(0)("Ngay_sinh_vn").ToString)
        Assert.Equal("Trường INB", rows(0)("Ten_truong").ToString)
        Assert.Equal("1 January 2005", rows(0)("Ngay_sinh_en").ToString)
        ' Noi_ky_en joins the place typed at txtNoi_ky_en with the signing date from dtpNgay_ky:
        ' "Hanoi" and 3 June 2026 give "Hanoi, 3 June 2026".
        Assert.Equal("Hanoi, 3 June 2026", rows(0)("Noi_ky_en").ToString)
    End Sub

    <Fact>
    Public Sub TickedCertificatesArePrinted()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("ICC", 2, 3)
        For Each sv As Integer In d.ID_sv
            ' Each of the two students gets certificate 1 of program d.ID_dt for 2024-2025, so the
            ' grid has two rows to choose from.
            Db.Exec("INSERT INTO svChungChiSinhVien (ID_sv, ID_dt, ID_chung_chi, Nam_hoc) VALUES (@S, @DT, 1, '2024-2025')", Db.P("@S", sv), Db.P("@DT", d.ID_dt))
        Next
        Dim kq() As Object = In_ra(Sub()
                                       Dim f As New frmInChungChiSinhVien
                                       f.Show()
                                       MarkEntryTests.Chon_lop(f.trvLop, d)
                                       ' The second student ticked.
                                       Dim dv As DataView = f.grdViewChungChi.DataSource
                                       ' Only row 1 is ticked. EndEdit commits the DataRowView
                                       ' edit, so the print sees it.
                                       dv(1)("Chon") = 1
                                       dv(1).EndEdit()
                                       f.cmdPrint.PerformClick()
                                       f.Close()
                                   End Sub)
        Assert.True(CStr(kq(0)) = "ChungChiSinhVien", CStr(kq(3)))
        Assert.Equal("CHỨNG CHỈ", CStr(kq(2)))
        Dim rows As DataView = kq(1)
        ' The print holds only the ticked student, ICC02, not both students that hold
        ' certificates.
        Assert.Equal(1, rows.Count)
        Assert.Equal("ICC02", rows(0)("Ma_sv").ToString)
        Assert.Equal("Giáo dục thể chất", rows(0)("Loai_chung_chi").ToString)
    End Sub

    <Fact>
    Public Sub TermSummaryIsPrintedWithItsSubjects()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("ITH", 2, 3)
        For Each sv As Integer In d.ID_sv
            d.Nhap_diem(d.ID_mon(0), sv, 8, 8, 8)
        Next
        ' This test keeps its own capture instead of In_ra, because it reads the form's C1Report1
        ' after the print and before the form closes, all within one UI call.
        Dim kq() As Object = Ui.Run(Function()
                                        Dim ten As String = ""
                                        Using dc As New DialogCloser()
                                            dc.OnForm = Function(x As Form)
                                                            Dim rv As frmReportView = TryCast(x, frmReportView)
                                                            If rv Is Nothing Then Return False
                                                            ten = rv.mReportName
                                                            rv.Close()
                                                            Return True
                                                        End Function
                                            Dim f As New frmTongHopHocKy
                                            f.Show()
                                            f.AutoTest(d.ID_he, d.ID_khoa, d.Khoa_hoc, d.dsID_lop, 1, d.Nam_hoc, 1)
                                            f.cmdInBangDiemChiTiet.PerformClick()
                                            ' The subject's column in each student's line, the classification under the list.
                                            Dim r As C1.C1Report.C1Report = f.C1Report1
                                            ' The subject's field name carries the credits after
                                            ' an underscore: 3 credits give "1M<ID_mon>_3".
                                            ' AndAlso makes a missing field give False instead of
                                            ' failing on Fields(...).
                                            Dim kq_in() As Object = {ten, r.Fields.Contains("1M" & d.ID_mon(0) & "_3") AndAlso r.Fields("1M" & d.ID_mon(0) & "_3").Calculated,
                                                                     r.Fields("PhanLoaiKetQuaHocTap").Text, String.Join("; ", dc.Messages)}
                                            f.Close()
                                            Return kq_in
                                        End Using
                                    End Function)
        Assert.True(CStr(kq(0)) = "TongHopKetQuaDiemTheoHocKyA4Ngang", CStr(kq(3)))
        ' Calculated is True when the field holds an expression rather than fixed text.
        Assert.True(CBool(kq(1)))
        Assert.NotEqual("", CStr(kq(2)))
    End Sub

    <Fact>
    Public Sub TermSummaryWithComponentMarksIsPrinted()
        MarkEntryTests.DangNhap()
        ' The subject has 2.5 credits, so its field names end in "_2_5", as in the check below.
        Dim d As New MarkData("ITC", 2, 2.5)
        For Each sv As Integer In d.ID_sv
            d.Nhap_diem(d.ID_mon(0), sv, 8, 8, 8)
        Next
        ' The field names are captured outside In_ra because it returns only its four fixed
        ' values.
        Dim truong As String = ""
        Dim kq() As Object = In_ra(Sub()
                                       Dim f As New frmTongHopHocKy
                                       f.Show()
                                       f.AutoTest(d.ID_he, d.ID_khoa, d.Khoa_hoc, d.dsID_lop, 1, d.Nam_hoc, 1)
                                       ' Ticking chkHien_thi_diem_TP before the print picks the
                                       ' layout whose name ends in _HienThiDiem_QuaTrinh, checked
                                       ' at 285.
                                       f.chkHien_thi_diem_TP.Checked = True
                                       f.cmdInBangDiemChiTiet.PerformClick()
                                       ' Every field name of the loaded report is joined with "|"
                                       ' so that Assert.Contains can search them all as one
                                       ' string.
                                       truong = String.Join("|", f.C1Report1.Fields.Select(Function(t) t.Name))
                                       f.Close()
                                   End Sub)
        Assert.True(CStr(kq(0)) = "TongHopKetQuaDiemTheoHocKyA4Ngang_HienThiDiem_QuaTrinh", CStr(kq(3)))
        Assert.Contains("M" & d.ID_mon(0) & "_2_5", truong)
    End Sub

    <Fact>
    Public Sub WholeCourseSummaryIsPrintedOnA4()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("ITK", 2, 3)
        For Each sv As Integer In d.ID_sv
            d.Nhap_diem(d.ID_mon(0), sv, 8, 8, 8)
        Next
        Dim kq() As String = Ui.Run(Function()
                                        Dim ten As String = ""
                                        Using dc As New DialogCloser()
                                            dc.OnForm = Function(x As Form)
                                                            Dim rv As frmReportView = TryCast(x, frmReportView)
                                                            If rv Is Nothing Then Return False
                                                            ten = rv.mReportName
                                                            rv.Close()
                                                            Return True
                                                        End Function
                                            Dim f As New frmTongHopHocToanKhoa
                                            f.Show()
                                            f.AutoTest(d.ID_he, d.ID_khoa, d.Khoa_hoc, d.dsID_lop)
                                            f.cmdPrintA4To1.PerformClick()
                                            ' The If keeps a layout without PhanLoaiKetQuaHocTap
                                            ' from failing here. It gives "", and then StartsWith
                                            ' fails with that value shown.
                                            Dim pl As String = If(f.C1Report1.Fields.Contains("PhanLoaiKetQuaHocTap"), f.C1Report1.Fields("PhanLoaiKetQuaHocTap").Text, "")
                                            f.Close()
                                            Return {ten, pl, String.Join("; ", dc.Messages)}
                                        End Using
                                    End Function)
        ' The report name must be the A4 layout of sheet 1 (cmdPrintA4To1). Otherwise the messages
        ' explain why.
        Assert.True(kq(0) = "TongHopKetQuaDiemTheoToanKhoaA42ToSo1", kq(2))
        Assert.StartsWith("Phân loại kết quả học tập:", kq(1))
    End Sub

    <Fact>
    Public Sub TermCheckSheetPrintsASubjectOfTwoAndAHalfCredits()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("ITR", 2, 2.5)
        For Each sv As Integer In d.ID_sv
            d.Nhap_diem(d.ID_mon(0), sv, 8, 8, 8)
        Next
        Dim kq() As Object = In_ra(Sub()
                                       Dim f As New frmTongHopHocKy
                                       f.Show()
                                       f.AutoTest(d.ID_he, d.ID_khoa, d.Khoa_hoc, d.dsID_lop, 1, d.Nam_hoc, 1)
                                       f.cmdBangDiemKiemTraTo1.PerformClick()
                                       f.Close()
                                   End Sub)
        ' Only a non-empty report name is required: "" means no preview opened for a subject of
        ' 2.5 credits.
        Assert.True(CStr(kq(0)) <> "", CStr(kq(3)))
    End Sub
End Class

Imports System.Reflection
Imports ClosedXML.Excel
Imports UniMark

''' <summary>Exam marks imported from an Excel workbook (frmNhapDiemExcel).</summary>
Public Class ExcelImportTests
    <Fact>
    Public Sub ExamMarksImportedFromAWorkbookByStudentCode()
        ' The three students each get marks for the first subject before the import, so that the
        ' imported exam mark has marks to combine with; the lowercase code on the second workbook
        ' row checks that codes are matched without regard to case.
        Dim d As New MarkData("XLS", 3, 3)
        For Each sv As Integer In d.ID_sv
            d.Nhap_diem(d.ID_mon(0), sv, 8, 6, -1)
        Next
        ' The workbook: a student code column and a mark column; the third student has no mark.
        Dim tep As String = IO.Path.Combine(IO.Path.GetTempPath(), "diem_" & Guid.NewGuid().ToString("N") & ".xlsx")
        Using wb As New XLWorkbook()
            Dim ws As IXLWorksheet = wb.Worksheets.Add("Diem")
            ws.Cell(1, 1).Value = "Ma_sv" : ws.Cell(1, 2).Value = "Diem"
            ws.Cell(2, 1).Value = "XLS01" : ws.Cell(2, 2).Value = 7
            ws.Cell(3, 1).Value = "xls02" : ws.Cell(3, 2).Value = 9
            ' This row has a code but an empty mark cell, so the assertions further down expect
            ' two stored rows, not three.
            ws.Cell(4, 1).Value = "XLS03"
            ' The workbook is saved to a unique temporary path so that parallel or repeated runs
            ' never share a file; it is deleted only after the form is closed.
            wb.SaveAs(tep)
        End Using
        Dim f As frmNhapDiemExcel = UniMarkApp.Mo(Of frmNhapDiemExcel)("339")
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser()
                                                     ' First the workbook, as chosen in the open dialog, and its sheet.
                                                     Dim fl As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
                                                     ' The private field is set through reflection in
                                                     ' place of choosing the file in the open dialog, so
                                                     ' no dialog needs to appear.
                                                     f.GetType().GetField("xlsFileName", fl).SetValue(f, tep)
                                                     ' The sheet combo is filled from the workbook's
                                                     ' sheet-name table, with SheetName and SheetName1 as
                                                     ' the display and value members.
                                                     FillCombo(f.cmbChonSheet, New GarviLin.UniLibrary.ExportToExcel().GetSheetNameTable(tep).DefaultView, "SheetName", "SheetName1")
                                                     ' Loader is set before the index changes and before
                                                     ' the handler is invoked directly with a null
                                                     ' sender, so the handler runs with the field already
                                                     ' set and loads the chosen sheet's columns.
                                                     f.GetType().GetField("Loader", fl).SetValue(f, True)
                                                     f.cmbChonSheet.SelectedIndex = 0
                                                     f.GetType().GetMethod("cmbChonSheet_SelectedIndexChanged", fl).Invoke(f, {Nothing, EventArgs.Empty})
                                                     ' Then the class, the term and the subject the marks are for.
                                                     TranscriptTests.Chon_lop(f.HeKhoaKhoaLop1, d)
                                                     f.cmbHoc_ky.SelectedIndex = 0
                                                     ' FindStringExact returns -1 when the year text is
                                                     ' missing, which would leave no year selected and
                                                     ' nothing to save against.
                                                     f.cmbNam_hoc.SelectedIndex = f.cmbNam_hoc.FindStringExact(d.Nam_hoc)
                                                     f.cmbID_mon.SelectedValue = d.ID_mon(0)
                                                     f.radDiemThi.Checked = True
                                                     ' The column names come from the header row written
                                                     ' at row 1, so they must match those header texts
                                                     ' exactly.
                                                     f.cmbCot_ma.SelectedItem = "Ma_sv"
                                                     f.cmbCot_diem.SelectedItem = "Diem"
                                                     f.cmdSave.PerformClick()
                                                     ' The grid's subject mark column is captured after
                                                     ' saving, so the message list also shows what was
                                                     ' displayed again.
                                                     dc.Messages.Add(Hien(f.grdViewDiem, "TBCMH"))
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        ' The form is closed before the temporary workbook is deleted, so the file is no longer in
        ' use when it is removed.
        UniMarkApp.Dong(f)
        IO.File.Delete(tep)
        ' Shown again with the subject marks.
        Assert.Contains("6.8 8.0 ", msgs)
        ' The two marks found by code (any case) are stored; each gives 6.5*0.4 + exam*0.6.
        Dim dt As DataTable = Db.Table("SELECT s.Ma_sv, t.Diem_thi, h.TBCHP FROM svDiemThi t JOIN svDiem d ON d.ID_diem=t.ID_diem JOIN svSinhVien s ON s.ID_sv=d.ID_sv " &
            "LEFT JOIN svDiemHocPhan h ON h.ID_diem=t.ID_diem AND h.Lan_thi=t.Lan_thi WHERE d.ID_mon=@M ORDER BY s.Ma_sv", Db.P("@M", d.ID_mon(0)))
        ' The joined message list is the failure text, so any prompt or error raised during the
        ' import shows up when the count is wrong.
        Assert.True(dt.Rows.Count = 2, String.Join("; ", msgs))
        ' The rows are ordered by Ma_sv, so the first row is XLS01 and the second is XLS02,
        ' whatever case the workbook used.
        Assert.Equal("XLS01", dt.Rows(0)("Ma_sv").ToString())
        Assert.Equal(7.0, CDbl(dt.Rows(0)("Diem_thi")), 2)
        ' 6.5*0.4 + 7*0.6 = 2.6 + 4.2 = 6.8.
        Assert.Equal(6.8, CDbl(dt.Rows(0)("TBCHP")), 2)
        Assert.Equal(9.0, CDbl(dt.Rows(1)("Diem_thi")), 2)
        ' 6.5*0.4 + 9*0.6 = 2.6 + 5.4 = 8.0.
        Assert.Equal(8.0, CDbl(dt.Rows(1)("TBCHP")), 2)
    End Sub
    <Fact>
    Public Sub ExamMarksOfARoomImportedFromAWorkbookByCandidateNumber()
        Dim d As New MarkData("XLP", 3, 3)
        For Each sv As Integer In d.ID_sv
            d.Nhap_diem(d.ID_mon(0), sv, 8, 6, -1)
        Next
        ' In this test, the first element is used as the exam's ID_thi and the second as a room's
        ' ID_phong_thi.
        Dim thi() As Integer = d.To_chuc_thi(d.ID_mon(0))
        ' Candidate numbers 1, 2, 3 (as the exam window numbers them); the workbook: each candidate of the first room by number, with the mark 7.
        Db.Exec("UPDATE svToChucThiChiTiet c SET So_bao_danh=s.n::text FROM (SELECT ID_sv, row_number() OVER (ORDER BY ID_sv) AS n FROM svToChucThiChiTiet WHERE ID_thi=@T) s WHERE c.ID_sv=s.ID_sv AND c.ID_thi=@T", Db.P("@T", thi(0)))
        Dim tep As String = IO.Path.Combine(IO.Path.GetTempPath(), "phong_" & Guid.NewGuid().ToString("N") & ".xlsx")
        Using wb As New XLWorkbook()
            Dim ws As IXLWorksheet = wb.Worksheets.Add("Diem")
            ws.Cell(1, 1).Value = "SBD" : ws.Cell(1, 2).Value = "Diem"
            Dim h As Integer = 2
            For Each r As DataRow In Db.Table("SELECT So_bao_danh FROM svToChucThiChiTiet WHERE ID_phong_thi=@P", Db.P("@P", thi(1))).Rows
                ' Candidate numbers are written as numeric cells, while So_bao_danh holds text, so
                ' the import has to match a number cell against a text column.
                ws.Cell(h, 1).Value = CInt(r(0)) : ws.Cell(h, 2).Value = 7 : h += 1
            Next
            wb.SaveAs(tep)
        End Using
        Dim f As frmNhapDiemThiPhong = UniMarkApp.Mo(Of frmNhapDiemThiPhong)("337")
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 ' The callback runs against the import form once it
                                                 ' opens; inside it, the room is picked, the file and
                                                 ' columns are set, the marks are saved and the form
                                                 ' is closed.
                                                 Using dc As DialogCloser = UniMarkApp.Khi(Of frmNhapDiemThiPhongImportExcel)(
                                                     Sub(x)
                                                         ' The node for the first room of the exam is
                                                         ' selected, so the import applies to that room's
                                                         ' candidates only.
                                                         MarkEntryTests.Chon_node(x.trvPhongThi, d, thi(0), thi(1))
                                                         ' The workbook as chosen in the open dialog, and its sheet.
                                                         Dat(x, "xlsFileName", tep)
                                                         FillCombo(x.cmbChonFile, New GarviLin.UniLibrary.ExportToExcel().GetSheetNameTable(tep).DefaultView, "SheetName", "SheetName1")
                                                         ' Selecting the first sheet loads its header names
                                                         ' into the two column combos set just below.
                                                         x.cmbChonFile.SelectedIndex = 0
                                                         x.cmbCot_SBD.SelectedItem = "SBD"
                                                         x.cmbCot_diem.SelectedItem = "Diem"
                                                         x.cmdSave.PerformClick()
                                                         x.Close()
                                                     End Sub)
                                                     f.cmdImportExcel.PerformClick()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        UniMarkApp.Dong(f)
        IO.File.Delete(tep)
        ' The room's two candidates have the mark and the subject mark 6.5*0.4 + 7*0.6 = 6.8.
        Dim dt As DataTable = Db.Table("SELECT h.TBCHP FROM svDiemHocPhan h JOIN svDiem d ON d.ID_diem=h.ID_diem JOIN svToChucThiChiTiet c ON c.ID_sv=d.ID_sv " &
            "WHERE c.ID_phong_thi=@P AND d.ID_mon=@M", Db.P("@P", thi(1)), Db.P("@M", d.ID_mon(0)))
        ' Only candidates in the chosen room are counted, so two rows means the third student, in
        ' another room, got no imported mark.
        Assert.True(dt.Rows.Count = 2, String.Join("; ", msgs))
        For Each r As DataRow In dt.Rows
            Assert.Equal(6.8, CDbl(r("TBCHP")), 2)
        Next
    End Sub
    <Fact>
    Public Sub CreditClassMarksTypedByHandAreSavedWhenAnotherNodeIsPicked()
        Dim d As New MarkData("XLT", 2, 3)
        For Each sv As Integer In d.ID_sv
            d.Nhap_diem(d.ID_mon(0), sv, 8, 6, -1)
        Next
        ' The two values are passed on to select the credit class node in the import form's tree.
        Dim tc() As Integer = d.Lop_tin_chi(d.ID_mon(0))
        Dim f As frmNhapDiemThiLopTinChi = UniMarkApp.Mo(Of frmNhapDiemThiLopTinChi)("336")
        ' Import Excel with no workbook: the credit class's exam marks typed as 7, then its faculty picked and Yes to saving.
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 ' MsgBoxResult.Yes is the answer given to the prompt
                                                 ' raised when the selection moves away from unsaved
                                                 ' edits.
                                                 Using dc As DialogCloser = UniMarkApp.Khi(Of FrmNhapDiemThiLopTinChiImportExcel)(
                                                     Sub(x)
                                                         MarkEntryTests.Chon_node(x.trvLopTinChi, d, tc(0), tc(1))
                                                         Go(x.grdViewDiem, Function(r) 7, "Diem_thi")
                                                         ' Selecting a node with no class or exam arguments
                                                         ' moves the selection away from the edited credit
                                                         ' class, which raises the save prompt.
                                                         MarkEntryTests.Chon_node(x.trvLopTinChi, d)
                                                         x.Close()
                                                     End Sub, MsgBoxResult.Yes)
                                                     f.cmdImportExcel.PerformClick()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        UniMarkApp.Dong(f)
        ' No save button is clicked in this test, so marks of 7 can reach svDiemThi only through
        ' the prompt answered Yes when the node changed.
        Assert.True(CLng(Db.Scalar("SELECT COUNT(*) FROM svDiemThi t JOIN svDiem d ON d.ID_diem=t.ID_diem WHERE d.ID_mon=@M AND t.Diem_thi=7", Db.P("@M", d.ID_mon(0)))) = 2,
            String.Join("; ", msgs))
    End Sub
    <Fact>
    Public Sub RoomMarksTypedByHandAreSavedWhenAnotherRoomIsPicked()
        Dim d As New MarkData("XLR", 3, 3)
        For Each sv As Integer In d.ID_sv
            d.Nhap_diem(d.ID_mon(0), sv, 8, 6, -1)
        Next
        Dim thi() As Integer = d.To_chuc_thi(d.ID_mon(0))
        Dim f As frmNhapDiemThiPhong = UniMarkApp.Mo(Of frmNhapDiemThiPhong)("337")
        ' Import Excel with no workbook: the first room's exam marks typed as 7, then the second room picked and Yes to saving.
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As DialogCloser = UniMarkApp.Khi(Of frmNhapDiemThiPhongImportExcel)(
                                                     Sub(x)
                                                         MarkEntryTests.Chon_node(x.trvPhongThi, d, thi(0), thi(1))
                                                         Go(x.grdViewDiem, Function(r) 7, "Diem_thi")
                                                         ' The third value selects a different room of the
                                                         ' same exam, which raises the save prompt for the
                                                         ' first room's edits.
                                                         MarkEntryTests.Chon_node(x.trvPhongThi, d, thi(0), thi(2))
                                                         x.Close()
                                                     End Sub, MsgBoxResult.Yes)
                                                     f.cmdImportExcel.PerformClick()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        UniMarkApp.Dong(f)
        ' Two rows with mark 7 means the first room's candidates were saved, and no one in the
        ' other room was given the typed mark.
        Assert.True(CLng(Db.Scalar("SELECT COUNT(*) FROM svDiemThi t JOIN svDiem d ON d.ID_diem=t.ID_diem WHERE d.ID_mon=@M AND t.Diem_thi=7", Db.P("@M", d.ID_mon(0)))) = 2,
            String.Join("; ", msgs))
    End Sub
End Class

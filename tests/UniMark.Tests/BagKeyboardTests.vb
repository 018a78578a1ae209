Imports System.Reflection
Imports ClosedXML.Excel
Imports UniMark

''' <summary>A bag's exam mark typed with the keys, as X hands a click and keys to the program; component marks imported from a workbook.</summary>
Public Class BagKeyboardTests
    <Fact>
    Public Sub ExamMarkTypedIntoTheBagAfterTheTreesMessage()
        Dim d As New MarkData("TBK", 2, 3)
        Dim thi() As Integer = d.To_chuc_thi(d.ID_mon(0))
        d.Dong_tui(thi(0))
        Dim f As frmNhapDiemTuiThi = UniMarkApp.Mo(Of frmNhapDiemTuiThi)("338")
        Dim sv As Object = Nothing
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser()
                                                     Dim tv As TreeView = f.trvPhongThi.trvHocKy
                                                     f.trvPhongThi.cmbHoc_ky.SelectedIndex = 0
                                                     f.trvPhongThi.cmbNam_hoc.Text = d.Nam_hoc
                                                     ' The first click into the tree picks the programme, which is no bag: the window says so in a message.
                                                     Chuot(tv, tv.Nodes(0).Bounds)
                                                     Dim tui As TreeNode = tv.Nodes.Find(d.ID_he & "#" & d.ID_khoa & "#" & thi(0) & "#" & thi(1) & "#1", True)(0)
                                                     tui.EnsureVisible()
                                                     Chuot(tv, tui.Bounds)
                                                     Dim g As DataGridView = f.grdViewDiem
                                                     sv = CType(g.Rows(0).DataBoundItem, DataRowView)("ID_sv")
                                                     Chuot(g, g.GetCellDisplayRectangle(g.Columns("Diem_thi").Index, 0, False))
                                                     ' The keys go where the X driver sends them: to the window holding the keyboard, if any.
                                                     Dim fw As IntPtr = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUIX11").GetField("FocusWindow", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
                                                     If Control.FromChildHandle(fw) IsNot Nothing Then Danh(Control.FromChildHandle(fw), "8")
                                                     Chuot(f.ToolStrip, f.cmdSave.Bounds)
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        UniMarkApp.Dong(f)
        Dim diem As Object = Db.Scalar("SELECT t.Diem_thi FROM svDiemThi t JOIN svDiem d ON d.ID_diem=t.ID_diem WHERE d.ID_sv=@S AND d.ID_mon=@M", Db.P("@S", sv), Db.P("@M", d.ID_mon(0)))
        Assert.True(diem IsNot Nothing AndAlso Not IsDBNull(diem), String.Join("; ", msgs))
        Assert.Equal(8.0, CDbl(diem), 2)
    End Sub

    <Fact>
    Public Sub ComponentMarksImportedFromAWorkbook()
        Dim d As New MarkData("XTP", 2, 3)
        ' The workbook: the student code and a column for each component (CC, GK).
        Dim tep As String = IO.Path.Combine(IO.Path.GetTempPath(), "tp_" & Guid.NewGuid().ToString("N") & ".xlsx")
        Using wb As New XLWorkbook()
            Dim ws As IXLWorksheet = wb.Worksheets.Add("Diem")
            ws.Cell(1, 1).Value = "Ma_sv" : ws.Cell(1, 2).Value = "CC" : ws.Cell(1, 3).Value = "GK"
            ws.Cell(2, 1).Value = "XTP01" : ws.Cell(2, 2).Value = 8 : ws.Cell(2, 3).Value = 6
            ws.Cell(3, 1).Value = "XTP02" : ws.Cell(3, 2).Value = 7 : ws.Cell(3, 3).Value = 5
            wb.SaveAs(tep)
        End Using
        Dim f As frmNhapDiemExcel = UniMarkApp.Mo(Of frmNhapDiemExcel)("339")
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser()
                                                     ' The class, the term and the subject, in the default mode (component marks).
                                                     TranscriptTests.Chon_lop(f.HeKhoaKhoaLop1, d)
                                                     f.cmbHoc_ky.SelectedIndex = 0
                                                     f.cmbNam_hoc.SelectedIndex = f.cmbNam_hoc.FindStringExact(d.Nam_hoc)
                                                     f.cmbID_mon.SelectedValue = d.ID_mon(0)
                                                     ' Then the workbook, as the open dialog gives it, and its sheet: the components are listed.
                                                     Dat(f, "xlsFileName", tep)
                                                     FillCombo(f.cmbChonSheet, New GarviLin.UniLibrary.ExportToExcel().GetSheetNameTable(tep).DefaultView, "SheetName", "SheetName1")
                                                     f.cmbChonSheet.SelectedIndex = 0
                                                     dc.Messages.Add(String.Join(" ", f.grdViewThanhPhan.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("Ky_hieu").Value)))
                                                     ' Each component's column of the workbook, chosen in its row.
                                                     For Each r As DataGridViewRow In f.grdViewThanhPhan.Rows
                                                         If {"CC", "GK"}.Contains(r.Cells("Ky_hieu").Value.ToString()) Then r.Cells("Cot_du_lieu_diem").Value = r.Cells("Ky_hieu").Value
                                                     Next
                                                     f.cmbCot_ma.SelectedItem = "Ma_sv"
                                                     f.cmdSave.PerformClick()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        UniMarkApp.Dong(f)
        IO.File.Delete(tep)
        Dim dt As DataTable = Db.Table("SELECT s.Ma_sv, k.Ky_hieu, t.Diem FROM svDiemThanhPhan t JOIN svDiem d ON d.ID_diem=t.ID_diem JOIN svSinhVien s ON s.ID_sv=d.ID_sv " &
            "JOIN svThanhPhanMon k ON k.ID_thanh_phan=t.ID_thanh_phan WHERE d.ID_mon=@M ORDER BY s.Ma_sv, k.Ky_hieu", Db.P("@M", d.ID_mon(0)))
        Assert.StartsWith("XTP01 CC 8; XTP01 GK 6; XTP02 CC 7; XTP02 GK 5 | CC CK GK", String.Join("; ", dt.Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString() & " " & r(1).ToString() & " " & CDbl(r(2)).ToString())) & " | " & String.Join("; ", msgs))
    End Sub

    ''' <summary>A left click in the middle of the rectangle, as X hands it over: the control gets the button messages, no focus first.</summary>
    Private Shared Sub Chuot(ByVal c As Control, ByVal r As Rectangle)
        Dim l As New IntPtr(((r.Y + r.Height \ 2) << 16) Or (r.X + r.Width \ 2))
        For Each m As Integer In {&H200, &H201, &H202}
            GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {Message.Create(c.Handle, m, New IntPtr(If(m = &H201, 1, 0)), l)})
            Application.DoEvents()
        Next
    End Sub
End Class

Imports System.IO
Imports GarviLin.hrUniLibrary

''' <summary>A staff member's documents and photo, and the Word report templates, kept in the database.</summary>
Public Class DocumentTests
    ''' <summary>
    ''' Writes the bytes to a file of this name under the temp folder "cattests", creating the
    ''' folder if needed and overwriting an earlier file, and returns the full path.
    ''' </summary>
    Private Shared Function TempFile(ByVal name As String, ByVal bytes() As Byte) As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "cattests")
        Directory.CreateDirectory(dir)
        Dim p As String = Path.Combine(dir, name)
        File.WriteAllBytes(p, bytes)
        Return p
    End Function

    <Fact>
    Public Sub DocumentsUploadListDownloadDelete()
        Dim src As String = TempFile("quyet_dinh.pdf", {1, 2, 3, 250, 0, 7})
        ' back.pdf sits beside the source, and the byte-for-byte compare after download shows that
        ' storing and retrieving keep every byte, including 250 and 0.
        Dim back As String = Path.Combine(Path.GetDirectoryName(src), "back.pdf")
        Dim counts = Ui.Run(Function()
                                ' Yes answers the confirmation that cmdDelete asks for.
                                Using d As New DialogCloser(MsgBoxResult.Yes)
                                    Dim frm As New Form
                                    Dim ctl As New FileUploadDocument
                                    frm.Controls.Add(ctl)
                                    frm.Show()
                                    ' The control is hosted on a plain form, and its fields are
                                    ' set for staff 41 before that staff's files are loaded; the
                                    ' final query checks that the same id is left with none.
                                    ctl.mUpLoad_Hoso = True
                                    ctl.mID_can_bo = 41
                                    ctl.Load_FileUpload_CanBo(41, "admin")
                                    ctl.UpLoadFile(src)
                                    Dim grd = CatalogueTests.Ctl(Of DataGridView)(ctl, "grdViewFile")
                                    Dim listed As Integer = grd.Rows.Count
                                    ' The grid lists the stored file under its original name,
                                    ' without the temp folder.
                                    Dim name As String = grd.Rows(0).Cells("FileName").Value.ToString()
                                    ' DownLoadFile writes the listed row, the only one, to back;
                                    ' cmdDelete then has to remove it from both the grid and
                                    ' htFileUpload.
                                    ctl.DownLoadFile(back)
                                    CatalogueTests.Ctl(Of Button)(ctl, "cmdDelete").PerformClick()
                                    Dim after As Integer = grd.Rows.Count
                                    frm.Dispose()
                                    Return Tuple.Create(listed, name, after)
                                End Using
                            End Function)
        Assert.Equal(1, counts.Item1)
        Assert.Equal("quyet_dinh.pdf", counts.Item2)
        Assert.Equal(File.ReadAllBytes(src), File.ReadAllBytes(back))
        Assert.Equal(0, counts.Item3)
        Assert.Equal(0, CInt(Db.Scalar("SELECT COUNT(*) FROM htFileUpload WHERE ID_can_bo = 41")))
    End Sub

    <Fact>
    Public Sub ContractDocumentsWindowListsOnlyItsTable()
        Dim src As String = TempFile("hop_dong.doc", {9, 8, 7})
        ' The same file is stored for staff 42 under two tables, and the window opened for
        ' hrHopDong must list one row, so it has to filter by table as well as by id.
        Ui.Run(Sub()
                   Dim rpt As New Reports
                   rpt.StoreFile("hrHopDong", 42, src, "QĐ", "admin")
                   rpt.StoreFile("hrQuaTrinhCongTac", 42, src, "", "admin")
               End Sub)
        Dim rows = Ui.Run(Function()
                              Dim n As Integer = -1
                              Using d As New DialogCloser()
                                  ' The window is opened modally through its own ShowDialog
                                  ' overload, so its grid is counted from OnForm while it is up.
                                  ' Any other form returns False and is recorded and closed by the
                                  ' closer, and n stays -1 if this window never appears.
                                  d.OnForm = Function(f As Form)
                                                 If f.Name <> "frmFileUploadDocument" Then Return False
                                                 n = CatalogueTests.Ctl(Of DataGridView)(f, "grdViewFile").Rows.Count
                                                 f.Close()
                                                 Return True
                                             End Function
                                  Dim frm As New frmFileUploadDocument
                                  frm.ShowDialog("hrHopDong", 42, "Upload", "QĐ", "admin")
                              End Using
                              Return n
                          End Function)
        Assert.Equal(1, rows)
    End Sub

    <Fact>
    Public Sub PhotoIsStoredAndReplaced()
        Dim first As String = TempFile("anh1.jpg", {1, 1, 1})
        Dim second As String = TempFile("anh2.jpg", {2, 2})
        Dim res = Ui.Run(Function()
                             Dim rpt As New Reports
                             Dim name As String = ""
                             Dim bytes() As Byte = Nothing
                             ' With no photo yet stored for staff 43, the download leaves bytes
                             ' Nothing. After the second store, name and bytes come from the
                             ' second file, so a store replaces the photo rather than adding one.
                             rpt.DownloadFile_HoSoAnh(43, name, bytes)
                             Dim none As Boolean = bytes Is Nothing
                             rpt.StoreFile_HoSoAnh(first, 43, "admin")
                             rpt.StoreFile_HoSoAnh(second, 43, "admin")
                             rpt.DownloadFile_HoSoAnh(43, name, bytes)
                             Return Tuple.Create(none, name, bytes)
                         End Function)
        Assert.True(res.Item1)
        Assert.Equal("anh2.jpg", res.Item2)
        Assert.Equal(New Byte() {2, 2}, res.Item3)
    End Sub

    <Fact>
    Public Sub WordReportListAddsDownloadsDeletesAndNeedsAName()
        Dim src As String = TempFile("so_yeu_ly_lich.docx", {80, 75, 3, 4, 20})
        Dim back As String = Path.Combine(Path.GetDirectoryName(src), "mau.docx")
        Dim res = Ui.Run(Function()
                             Using d As New DialogCloser(MsgBoxResult.Yes)
                                 Dim frm As New frmReportWordList
                                 frm.Show()
                                 ' The first recorded message must contain "tên báo cáo"; the name
                                 ' is then typed, and AddReport stores src under it.
                                 CatalogueTests.Ctl(Of Button)(frm, "cmdAdd").PerformClick()
                                 CatalogueTests.Ctl(Of TextBox)(frm, "txtReportName").Text = "Sơ yếu lý lịch"
                                 frm.AddReport(src)
                                 Dim grd = CatalogueTests.Ctl(Of DataGridView)(frm, "grdViewReport")
                                 ' The new row's group must be the first of htNhomTruong by
                                 ' FieldGroup, since none is chosen here.
                                 Dim group As String = grd.Rows(0).Cells("GroupName").Value.ToString()
                                 ' SaveReport writes the selected template to back for the byte
                                 ' compare, and the delete, answered Yes, must leave the grid
                                 ' empty.
                                 frm.SaveReport(back)
                                 CatalogueTests.Ctl(Of Button)(frm, "cmdDelete").PerformClick()
                                 Dim after As Integer = grd.Rows.Count
                                 frm.Dispose()
                                 Return Tuple.Create(group, after, d.Messages)
                             End Using
                         End Function)
        Assert.Equal(CStr(Db.Scalar("SELECT GroupName FROM htNhomTruong ORDER BY FieldGroup LIMIT 1")), res.Item1)
        Assert.Equal(File.ReadAllBytes(src), File.ReadAllBytes(back))
        Assert.Equal(0, res.Item2)
        Assert.Contains("tên báo cáo", res.Item3(0))
    End Sub
End Class

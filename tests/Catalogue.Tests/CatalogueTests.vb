Imports GarviLin.Catalogue

''' <summary>The catalogue windows that 004's and 006's menus open: list, add, edit, delete and their checks.</summary>
Public Class CatalogueTests
    ''' <summary>
    ''' Searches f and every container nested under it for a control with this Name and casts the
    ''' first match to T. If no control has the name, the index throws, and a control of another
    ''' type makes the cast throw, so either way the test fails at this point.
    ''' </summary>
    Friend Shared Function Ctl(Of T As Control)(ByVal f As Control, ByVal name As String) As T
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>
    ''' PerformClick raises the button's Click as a user click would, so the form's own handlers
    ''' run, along with any boxes they open, which the surrounding DialogCloser then answers.
    ''' </summary>
    Private Shared Sub Click(ByVal f As Form, ByVal name As String)
        Ctl(Of Button)(f, name).PerformClick()
    End Sub

    ''' <summary>
    ''' Yields one case for each type in the catalogue assembly that derives from frmDanhMuc at any
    ''' depth, passing only the type name as the case argument. A new subclass is tested without any
    ''' change to this list.
    ''' </summary>
    Public Shared Iterator Function Forms() As IEnumerable(Of Object())
        For Each t As Type In GetType(frmDanhMuc).Assembly.GetTypes()
            If t.IsSubclassOf(GetType(frmDanhMuc)) Then Yield New Object() {t.Name}
        Next
    End Function

    <Theory>
    <MemberData(NameOf(Forms))>
    Public Sub EachCatalogueOpensAndListsItsTable(ByVal formName As String)
        ' The form is built by reflection from its name, so each subclass needs a public
        ' parameterless constructor and must sit in the GarviLin.Catalogue namespace, or GetType
        ' returns Nothing and CreateInstance throws.
        Dim res = Ui.Run(Function()
                             Using d As New DialogCloser()
                                 Dim frm As Form = CType(Activator.CreateInstance(GetType(frmDanhMuc).Assembly.GetType("GarviLin.Catalogue." & formName)), Form)
                                 frm.Show()
                                 ' The rows are counted right after Show, so the grid has to be
                                 ' filled while the form is shown and not on some later message.
                                 Dim n As Integer = Ctl(Of DataGridView)(frm, "grdViewDanhMuc").Rows.Count
                                 frm.Dispose()
                                 Return Tuple.Create(n, d.Messages)
                             End Using
                         End Function)
        ' A box recorded while opening, such as an error, fails the case, and so does a catalogue
        ' whose table has no rows.
        Assert.Empty(res.Item2)
        Assert.True(res.Item1 > 0)
    End Sub

    <Fact>
    Public Sub CodeAndNameCatalogueAddsEditsDeletes()
        Dim msgs = Ui.Run(Function()
                              ' Every box is answered Yes, which lets the delete confirmation go
                              ' through; the single message asserted at the end is that
                              ' confirmation.
                              Using d As New DialogCloser(MsgBoxResult.Yes)
                                  Dim frm As New frmDMKhoa
                                  frm.Show()
                                  Dim grd = Ctl(Of DataGridView)(frm, "grdViewDanhMuc")
                                  ' At opening the grid must show exactly as many rows as svKhoa
                                  ' holds.
                                  Assert.Equal(CInt(Db.Scalar("SELECT COUNT(*) FROM svKhoa")), grd.Rows.Count)
                                  Click(frm, "cmdAdd")
                                  Ctl(Of TextBox)(frm, "txtMa_khoa").Text = "NN"
                                  Ctl(Of TextBox)(frm, "txtTen_khoa").Text = "Ngoại ngữ"
                                  ' After a save of a new row, the grid's current row must be that
                                  ' row, which the next check reads through its Ten_khoa cell.
                                  Click(frm, "cmdSave")
                                  Assert.Equal("Ngoại ngữ", CStr(Db.Scalar("SELECT Ten_khoa FROM svKhoa WHERE Ma_khoa = 'NN'")))
                                  Assert.Equal("Ngoại ngữ", grd.CurrentRow.Cells("Ten_khoa").Value.ToString())
                                  ' Saving again while the new row is still current edits it in
                                  ' place; the name is read back by its code.
                                  Ctl(Of TextBox)(frm, "txtTen_khoa").Text = "Khoa Ngoại ngữ"
                                  Click(frm, "cmdSave")
                                  Assert.Equal("Khoa Ngoại ngữ", CStr(Db.Scalar("SELECT Ten_khoa FROM svKhoa WHERE Ma_khoa = 'NN'")))
                                  ' Delete acts on the current row, the one just saved and edited,
                                  ' and a count of 0 shows it is gone from the table.
                                  Click(frm, "cmdDelete")
                                  Assert.Equal(0, CInt(Db.Scalar("SELECT COUNT(*) FROM svKhoa WHERE Ma_khoa = 'NN'")))
                                  frm.Dispose()
                                  Return d.Messages
                              End Using
                          End Function)
        ' Exactly one message over the whole run: adding and editing must raise none, leaving only
        ' the delete confirmation, whose text contains "xoá".
        Assert.Single(msgs)
        Assert.Contains("xoá", msgs(0))
    End Sub

    <Fact>
    Public Sub MissingNameAndDuplicateCodeAreRefused()
        ' The row count is taken before and compared after, so neither refused save may insert
        ' anything.
        Dim before As Integer = CInt(Db.Scalar("SELECT COUNT(*) FROM hrDanToc"))
        Dim msgs = Ui.Run(Function()
                              Using d As New DialogCloser()
                                  Dim frm As New frmDMDanToc
                                  frm.Show()
                                  ' The first save has a code but no name and must be refused with
                                  ' a message containing "tên dân tộc".
                                  Click(frm, "cmdAdd")
                                  Ctl(Of TextBox)(frm, "txtMa_dan_toc").Text = "99"
                                  Click(frm, "cmdSave")
                                  ' The second save pads code 01 with spaces, so "đã có" is
                                  ' reported only if the code is trimmed before the duplicate
                                  ' check; the test data must already hold code 01.
                                  Ctl(Of TextBox)(frm, "txtMa_dan_toc").Text = " 01 "
                                  Ctl(Of TextBox)(frm, "txtTen_dan_toc").Text = "Mường"
                                  Click(frm, "cmdSave")
                                  frm.Dispose()
                                  Return d.Messages
                              End Using
                          End Function)
        ' Exactly two messages, in the order of the two refused saves.
        Assert.Equal(2, msgs.Count)
        Assert.Contains("tên dân tộc", msgs(0))
        Assert.Contains("đã có", msgs(1))
        Assert.Equal(before, CInt(Db.Scalar("SELECT COUNT(*) FROM hrDanToc")))
    End Sub

    <Fact>
    Public Sub LookupCatalogueShowsTheLookedUpNameAndNeedsIt()
        Dim res = Ui.Run(Function()
                             Using d As New DialogCloser()
                                 Dim frm As New frmDMHuyen
                                 frm.Show()
                                 ' The first save leaves cmbID_tinh unset and must be refused;
                                 ' setting SelectedValue to 1 then lets the second save go
                                 ' through.
                                 Click(frm, "cmdAdd")
                                 Ctl(Of TextBox)(frm, "txtMa_huyen").Text = "002"
                                 Ctl(Of TextBox)(frm, "txtTen_huyen").Text = "Hoàn Kiếm"
                                 Click(frm, "cmdSave")
                                 Ctl(Of ComboBox)(frm, "cmbID_tinh").SelectedValue = 1
                                 Click(frm, "cmdSave")
                                 ' The grid shows the looked-up name in column ID_tinh_ten rather
                                 ' than the id: for id 1 the test data gives "Hà Nội", while
                                 ' hrHuyen keeps the id 1 itself.
                                 Dim shown As String = Ctl(Of DataGridView)(frm, "grdViewDanhMuc").CurrentRow.Cells("ID_tinh_ten").Value.ToString()
                                 frm.Dispose()
                                 Return Tuple.Create(shown, d.Messages)
                             End Using
                         End Function)
        ' Single also fails if a second message appeared, so the successful save must show none.
        Assert.Contains("tỉnh", res.Item2.Single())
        Assert.Equal("Hà Nội", res.Item1)
        Assert.Equal(1, CInt(Db.Scalar("SELECT ID_tinh FROM hrHuyen WHERE Ten_huyen = 'Hoàn Kiếm'")))
    End Sub

    <Fact>
    Public Sub NumberFieldMustBeANumber()
        Dim msgs = Ui.Run(Function()
                              Using d As New DialogCloser()
                                  Dim frm As New frmDMChucVu
                                  frm.Show()
                                  Click(frm, "cmdAdd")
                                  Ctl(Of TextBox)(frm, "txtMa_chuc_vu").Text = "PK"
                                  Ctl(Of TextBox)(frm, "txtTen_chuc_vu").Text = "Phó khoa"
                                  ' "x" is refused with one message containing "phải là số". The
                                  ' retry "0,4" must be stored as 0.4, so the form has to read a
                                  ' comma as the decimal mark.
                                  Ctl(Of TextBox)(frm, "txtHe_so_phu_cap_chuc_vu").Text = "x"
                                  Click(frm, "cmdSave")
                                  Ctl(Of TextBox)(frm, "txtHe_so_phu_cap_chuc_vu").Text = "0,4"
                                  Click(frm, "cmdSave")
                                  frm.Dispose()
                                  Return d.Messages
                              End Using
                          End Function)
        Assert.Contains("phải là số", msgs.Single())
        Assert.Equal(0.4D, CDec(Db.Scalar("SELECT He_so_phu_cap_chuc_vu FROM hrChucVu WHERE Ma_chuc_vu = 'PK'")))
    End Sub

    <Fact>
    Public Sub ScaleCatalogueKeepsToItsScale()
        Dim shown = Ui.Run(Function()
                               Using d As New DialogCloser()
                                   ' The form must list only the rows with Thang_diem 10, and a
                                   ' row added here must get Thang_diem 10 although only two
                                   ' fields are filled. The rows of scale 4 must still exist
                                   ' afterwards.
                                   Dim frm As New frmDMXepLoaiHocTapThang10
                                   frm.Show()
                                   Click(frm, "cmdAdd")
                                   Ctl(Of TextBox)(frm, "txtXep_loai").Text = "Trung bình"
                                   Ctl(Of TextBox)(frm, "txtTu_diem").Text = "5"
                                   Click(frm, "cmdSave")
                                   Dim n As Integer = Ctl(Of DataGridView)(frm, "grdViewDanhMuc").Rows.Count
                                   frm.Dispose()
                                   Return n
                               End Using
                           End Function)
        Assert.Equal(CInt(Db.Scalar("SELECT COUNT(*) FROM svXepLoaiHocTap WHERE Thang_diem = 10")), shown)
        Assert.Equal(10, CInt(Db.Scalar("SELECT Thang_diem FROM svXepLoaiHocTap WHERE Xep_loai = 'Trung bình'")))
        Assert.True(CInt(Db.Scalar("SELECT COUNT(*) FROM svXepLoaiHocTap WHERE Thang_diem = 4")) > 0)
    End Sub

    <Fact>
    Public Sub PlaceAddedInTheDialogTellsTheCallerToReload()
        Dim tag = Ui.Run(Function()
                             Using d As New DialogCloser()
                                 ' ShowDialog blocks, so the dialog is driven from OnForm, which
                                 ' the closer's timer calls once it sees the form. It fills the
                                 ' field, saves and closes, and returning True keeps the closer
                                 ' from recording and closing the form itself.
                                 d.OnForm = Function(f As Form)
                                                Ctl(Of TextBox)(f, "txtNoi_thuc_tap").Text = "Bệnh viện B"
                                                Click(f, "cmdSave")
                                                f.Close()
                                                Return True
                                            End Function
                                 Dim frm As New frmDMNoiThucTap
                                 frm.ShowDialog()
                                 ' Tag is read after ShowDialog returns, while the closed form is
                                 ' still undisposed; the value 1 is what tells the caller to
                                 ' reload.
                                 Return frm.Tag
                             End Using
                         End Function)
        Assert.Equal(1, CInt(tag))
        Assert.Equal(1, CInt(Db.Scalar("SELECT COUNT(*) FROM svNoiThucTap WHERE Noi_thuc_tap = 'Bệnh viện B'")))
    End Sub
End Class

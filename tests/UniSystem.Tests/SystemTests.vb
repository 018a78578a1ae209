Imports ClosedXML.Excel

''' <summary>System and regulation parameters, backups, field definitions, units and departments.</summary>
Public Class SystemTests
    ''' <summary>
    ''' The parameter group is picked before typing so that the Ten_truong row is among the rows the
    ''' grid holds when TypeIn looks it up by ID_tham_so. The final checks read the stored row back
    ''' and expect UserName "admin", the account the first step is relied on to log in.
    ''' </summary>
    <Fact>
    Public Sub SystemParameterIsChangedAndLogged()
        StandIns.Admin()
        Dim msgs As List(Of String) = Ui.Run(Function()
            Using d As New DialogCloser()
                Dim frm As New frmThamSoHeThong
                frm.Show()
                frm.cmbNhomThamso.SelectedValue = "Đơn vị"
                StandIns.TypeIn(frm.grdThamSoHeThong, "ID_tham_so", "Ten_truong", "Gia_tri", "Trường Đại học Mẫu")
                ' A single cell is changed, so the confirmation checked below must carry the count
                ' 1.
                StandIns.Click(frm.cmdSave)
                frm.Close()
                Return d.Messages
            End Using
        End Function)
        Assert.Contains("Đã cập nhật 1 tham số hệ thống thành công !", msgs)
        Dim dt As DataTable = Db.Table("SELECT Gia_tri, UserName FROM htThamSoHeThong WHERE ID_tham_so = 'Ten_truong'")
        ' Rows(0) is the only row, because ID_tham_so is matched to one fixed value.
        Assert.Equal("Trường Đại học Mẫu", dt.Rows(0)("Gia_tri").ToString)
        Assert.Equal("admin", dt.Rows(0)("UserName").ToString)
    End Sub

    <Fact>
    Public Sub RegulationParameterIsChanged()
        StandIns.Admin()
        Dim shown As Integer
        Dim msgs As List(Of String) = Ui.Run(Function()
            Using d As New DialogCloser()
                Dim frm As New frmThamSoQuyChe
                frm.Show()
                ' The count is taken straight after Show, before any edit, so it reflects only
                ' what the window loads for the regulation it offers first.
                shown = frm.grdThamSoQC.Rows.Count
                ' A decimal typed (2,75) and saved, and Active of another row clicked off; then the decimal and a stored one (1.0)
                ' saved again as the user retypes what each cell shows.
                StandIns.TypeIn(frm.grdThamSoQC, "Ma_tham_so", "TBC_lam_do_an", "Gia_tri", "2,75")
                ' The Active box of Thi_he_so is cleared. The last check expects that row's stored
                ' Gia_tri to be 0 afterwards.
                StandIns.ClickCell(frm.grdThamSoQC, "Ma_tham_so", "Thi_he_so", "Active")
                ' The first save covers two changes: the typed decimal and the cleared Active box.
                ' That gives the count 2 in its message.
                StandIns.Click(frm.cmdSave)
                For Each ma As String In {"TBC_lam_do_an", "TBC_ky_canh_bao"}
                    ' FormattedValue is the text the cell displays, not its underlying value.
                    ' Retyping it reproduces what a user would see and enter back.
                    Dim cell As DataGridViewCell = frm.grdThamSoQC.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("Ma_tham_so").Value.ToString = ma).Cells("Gia_tri")
                    ' If the displayed text did not parse back to the same number, the second save
                    ' would store a different value. For example, 2.75 shown as "2,75" must be
                    ' read again as 2.75, not 275, and the stored 1.0 must stay 1.0.
                    StandIns.TypeIn(frm.grdThamSoQC, "Ma_tham_so", ma, "Gia_tri", cell.FormattedValue.ToString)
                Next
                ' The second save again covers two parameters, the two retyped cells. So the same
                ' "2 parameters" message is expected twice in all.
                StandIns.Click(frm.cmdSave)
                frm.Close()
                Return d.Messages
            End Using
        End Function)
        ' The seeded parameters of the programmes' regulation (1), the one the window offers first.
        Assert.Equal(CInt(Db.Scalar("SELECT COUNT(*) FROM svThamSoQuyChe WHERE Quy_che = 1")), shown)
        ' The message text ends with a space, so the exact string, space included, is what is
        ' counted.
        Assert.Equal(2, msgs.Where(Function(m) m = "Đã thay đổi 2 tham số quy chế thành công ").Count)
        ' QuyCheDiem(1) reads the regulation's parameters back through the library rather than the
        ' grid. That shows the typed "2,75" was stored with the comma taken as the decimal
        ' separator.
        Dim qc As New GarviLin.MarkCore.Entity.QuyCheDiem(1)
        ' The expected values are the typed 2.75, the untouched 1.0 and 0 for the row whose Active
        ' box was cleared. The last is read straight from svThamSoQuyChe.
        Assert.Equal({2.75, 1.0, 0}, {qc.ThamSo("TBC_lam_do_an"), qc.ThamSo("TBC_ky_canh_bao"), CDbl(Db.Scalar("SELECT Gia_tri FROM svThamSoQuyChe WHERE Quy_che = 1 AND Ma_tham_so = 'Thi_he_so'"))})
    End Sub

    <Fact>
    Public Sub BackupIsRecordedAndListed()
        StandIns.Admin()
        ' The value mixes double quotes, a backslash and a line feed. Each of these must be
        ' escaped in JSON, so an exact match after parsing proves the round trip.
        Dim text As String = "Tên ""trích dẫn"" \ một" & vbLf & "dòng hai"
        Db.Exec("INSERT INTO htThamSoHeThong (ID_tham_so, Gia_tri) VALUES ('Sao_luu_thu', @v)", Db.P("@v", text))
        Dim rows As Integer = Ui.Run(Function()
            Using d As New DialogCloser()
                Dim frm As New frmSaoLuuDuLieu
                frm.Show()
                StandIns.Click(frm.cmdSave)
                ' The count comes from the DataView bound to the grid, so it counts the backups
                ' the list holds after the save, not the grid's display rows.
                Dim n As Integer = CType(frm.grdViewBackup.DataSource, DataView).Count
                ' The column headers are compared in order, so a reordered or renamed column fails
                ' the test.
                Assert.Equal({"Tên bản sao lưu", "Tệp sao lưu", "Cơ sở dữ liệu", "Người sao lưu", "Bắt đầu", "Kết thúc"}, frm.grdViewBackup.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText))
                Assert.Contains("Đã sao lưu xong CSDL !", d.Messages)
                frm.Close()
                Return n
            End Using
        End Function)
        ' Exactly one backup must be listed, the one just made by the save click.
        Assert.Equal(1, rows)
        ' htSaoLuuDuLieu records the database name and the path of the file written, and both are
        ' read back.
        Dim b As DataTable = Db.Table("SELECT database_name, physical_device_name FROM htSaoLuuDuLieu")
        Assert.Equal("evrenia", b.Rows(0)("database_name").ToString)
        ' physical_device_name is used as a file path and parsed as a JSON object. Each table
        ' appears under its lower-case name as a list of rows whose keys are lower-case column
        ' names.
        Dim doc As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(IO.File.ReadAllText(b.Rows(0)("physical_device_name").ToString))
        ' Contains needs one gia_tri equal to the full original text, so any character lost or
        ' altered in escaping fails the test.
        Assert.Contains(text, doc("htthamsohethong").Select(Function(r) r("gia_tri").ToString))
    End Sub

    <Fact>
    Public Sub DisplayAndSearchFieldsAreAddedNamedAndTrimmed()
        StandIns.Admin()
        Dim shown As New List(Of Integer)
        Dim msgs As List(Of String) = Ui.Run(Function()
            Using d As New DialogCloser()
                Dim frm As New frmFieldManager
                frm.Show()
                ' Index 0 is the group that the later queries filter as FieldGroup = 1.
                frm.cmbID_nhom_truong.SelectedIndex = 0
                ' cmdAddField acts on the tab in front. Here that is the display tab, and the row
                ' count it leaves is recorded before anything is named.
                StandIns.Click(frm.cmdAddField)
                shown.Add(frm.grdViewTruongHienThi.Rows.Count)
                ' Only the fullname row is given a name, so it is the only one whose FieldName is
                ' checked afterwards.
                StandIns.TypeIn(frm.grdViewTruongHienThi, "FieldID", "fullname", "FieldName", "Họ tên")
                StandIns.Click(frm.cmdSaveField)
                ' Tab index 1 is the search tab. The same Add button now fills
                ' grdViewTruongTimKiem and htTimKiemTruong.
                frm.TabControl1.SelectedIndex = 1
                StandIns.Click(frm.cmdAddField)
                shown.Add(frm.grdViewTruongTimKiem.Rows.Count)
                frm.Close()
                Return d.Messages
            End Using
        End Function)
        ' The three messages must arrive in exactly this order: add, save of the name, add. An
        ' extra message fails the comparison.
        Assert.Equal({"Đã thêm trường mới thành công !", "Đã cập nhật thành công !", "Đã thêm trường mới thành công !"}, msgs)
        ' Both tabs must show 5 rows after Add, and the search table must hold the same 5 rows for
        ' vwhtUsers.
        Assert.Equal({5, 5}, shown)
        ' string_agg joins the FieldID:FieldName pairs of group 1 with commas. The expected result
        ' holds a single pair, with the ID lower-cased so the comparison does not depend on how it
        ' was stored.
        Assert.Equal("fullname:Họ tên", CStr(Db.Scalar("SELECT string_agg(lower(FieldID) || ':' || FieldName, ',') FROM htHienThiTruong WHERE FieldGroup = 1")))
        Assert.Equal(5, CInt(Db.Scalar("SELECT COUNT(*) FROM htTimKiemTruong WHERE FieldGroup = 1 AND WTable = 'vwhtUsers'")))
    End Sub

    <Fact>
    Public Sub UnitsAndDepartmentsAddedRefusedAndExported()
        StandIns.Admin()
        Dim file As String = ""
        Dim msgs As List(Of String) = Ui.Run(Function()
            ' The closer is given MsgBoxResult.Yes as the answer for questions raised during the
            ' run.
            Using d As New DialogCloser(MsgBoxResult.Yes)
                Dim dv As New frmDanhSachDonVi
                dv.Show()
                StandIns.Click(dv.cmdAdd)
                dv.txtMa_dv.Text = "DHM"
                dv.txtTen_dv.Text = "Đại học Mẫu"
                StandIns.Click(dv.cmdSave)
                ' The new unit's ID is read from the table because the department's unit box is
                ' set by SelectedValue, which takes the ID and not the name.
                Dim idDv As Integer = CInt(Db.Scalar("SELECT ID_don_vi FROM hrDonVi WHERE Ma_don_vi = 'DHM'"))
                Dim pb As New frmDanhSachPhongBan
                pb.Show()
                StandIns.Click(pb.cmdAdd)
                pb.txtMa_phong_ban.Text = "PDT"
                pb.txtTen_phong_ban.Text = "Phòng Đào tạo"
                pb.cmbDon_vi.SelectedValue = idDv
                StandIns.Click(pb.cmdSave)
                ' The export's output path is read back from ExportToExcel.LastFile, so the file
                ' the click wrote can be opened below.
                StandIns.Click(pb.cmdExcel)
                file = GarviLin.UniLibrary.ExportToExcel.LastFile
                pb.Close()
                ' The unit selected for deletion now has a department that refers to it. The
                ' refusal message checked below shows the delete was stopped.
                StandIns.SelectRow(dv.grdViewDonvi, "Ma_don_vi", "DHM")
                StandIns.Click(dv.cmdDelete)
                dv.Close()
                Return d.Messages
            End Using
        End Function)
        Assert.Contains("Bạn đã cập nhật thành công đơn vị !", msgs)
        Assert.Contains("Bạn đã cập nhật thành công phòng ban !", msgs)
        Assert.Contains("Bạn không thể xóa đơn vị !", msgs)
        ' The join proves the department was saved with the chosen unit's ID.
        Assert.Equal("Đại học Mẫu", CStr(Db.Scalar("SELECT d.Ten_don_vi FROM hrPhongBan p JOIN hrDonVi d ON d.ID_don_vi = p.ID_don_vi WHERE p.Ma_phong_ban = 'PDT'")))
        Using wb As New XLWorkbook(file)
            ' Every used cell of the first sheet is read as text. Finding the unit's name there
            ' shows the export writes the name and not the ID.
            Dim cells = wb.Worksheet(1).CellsUsed().Select(Function(c) c.GetString()).ToList()
            Assert.Contains("Phòng Đào tạo", cells)
            Assert.Contains("Đại học Mẫu", cells)
        End Using
    End Sub

    <Fact>
    Public Sub DepartmentChosenShowsItsUnitAndParentAndKeepsThemOnAnEdit()
        StandIns.Admin()
        ' RETURNING gives back the generated ID, which then serves as the unit of the departments
        ' inserted below.
        Dim dv As Integer = CInt(Db.Scalar("INSERT INTO hrDonVi (Ma_don_vi, Ten_don_vi) VALUES ('DVT', 'Đơn vị Thử') RETURNING ID_don_vi"))
        Dim cha As Integer = CInt(Db.Scalar("INSERT INTO hrPhongBan (Ma_phong_ban, Ten_phong_ban, ID_don_vi) VALUES ('PTC', 'Phòng Tổ chức', @DV) RETURNING ID_phong_ban", Db.P("@DV", dv)))
        ' BTS has both a unit and a parent, Phòng Tổ chức. It is used below to check that a plain
        ' edit keeps both.
        Db.Exec("INSERT INTO hrPhongBan (Ma_phong_ban, Ten_phong_ban, ID_don_vi, ID_phong_ban_cha) VALUES ('BTS', 'Ban Tuyển sinh', @DV, @Cha)", Db.P("@DV", dv), Db.P("@Cha", cha))
        ' BGH, without a parent, heads the list; PKT, to be deleted, has a parent that is not the parent box's first item.
        Db.Exec("INSERT INTO hrPhongBan (Ma_phong_ban, Ten_phong_ban, ID_don_vi, ID_phong_ban_cha) VALUES ('BGH', 'Ban Giám hiệu', @DV, 0), ('PKT', 'Phòng Kế toán', @DV, @Cha)", Db.P("@DV", dv), Db.P("@Cha", cha))
        ' BKH is saved without a unit; "Cơ sở chính" heads the unit box, so DVT is not its first item.
        Db.Exec("INSERT INTO hrPhongBan (Ma_phong_ban, Ten_phong_ban) VALUES ('BKH', 'Ban Khoa học')")
        ' The second unit is inserted after the first and is the first item of the unit box.
        Db.Exec("INSERT INTO hrDonVi (Ma_don_vi, Ten_don_vi) VALUES ('CSC', 'Cơ sở chính')")
        Dim shown As String = Ui.Run(Function()
            Using d As New DialogCloser(MsgBoxResult.Yes)
                Dim pb As New frmDanhSachPhongBan
                pb.Show()
                StandIns.ClickCell(pb.grdViewPhongban, "Ma_phong_ban", "BTS", "Ten_phong_ban")
                ' The box texts for BTS are its unit and its parent, the first two parts of the
                ' expected string.
                Dim s As String = pb.cmbDon_vi.Text & "|" & pb.cmbPhong_ban_cha.Text
                StandIns.Click(pb.cmdEdit)
                pb.txtSo_dien_thoai.Text = "024 3869 2008"
                ' Only the phone number changes. The last checks require BTS to keep both its unit
                ' ID and its parent ID.
                StandIns.Click(pb.cmdSave)
                ' PKT deleted, the list comes back with BGH current; its phone edited.
                StandIns.ClickCell(pb.grdViewPhongban, "Ma_phong_ban", "PKT", "Ten_phong_ban")
                StandIns.Click(pb.cmdDelete)
                ' After the delete, the current row is BGH, whose parent is 0. The expected part
                ' is "BGH:" with nothing after the colon.
                s &= "|" & pb.txtMa_phong_ban.Text & ":" & pb.cmbPhong_ban_cha.Text
                StandIns.Click(pb.cmdEdit)
                pb.txtSo_dien_thoai.Text = "024 3869 2000"
                ' BGH is saved while its parent box is empty, and its stored parent must still
                ' read 0.
                StandIns.Click(pb.cmdSave)
                ' Thêm after BTS, whose parent is not the box's first item: an empty parent box.
                StandIns.ClickCell(pb.grdViewPhongban, "Ma_phong_ban", "BTS", "Ten_phong_ban")
                StandIns.Click(pb.cmdAdd)
                ' The parent box must be empty on Add, even though BTS, the row current before,
                ' showed a parent.
                s &= "|" & pb.cmbPhong_ban_cha.Text
                StandIns.Click(pb.cmdCancel)
                ' BKH clicked after BGH, whose unit is not the box's first item: an empty unit box; its phone edited.
                StandIns.ClickCell(pb.grdViewPhongban, "Ma_phong_ban", "BGH", "Ten_phong_ban")
                StandIns.ClickCell(pb.grdViewPhongban, "Ma_phong_ban", "BKH", "Ten_phong_ban")
                ' BKH has no unit, so its unit box must come out empty here, not keep BGH's unit.
                s &= "|" & pb.cmbDon_vi.Text
                StandIns.Click(pb.cmdEdit)
                pb.txtSo_dien_thoai.Text = "024 3869 2010"
                ' Saving BKH must leave its ID_don_vi at 0 rather than take a unit from the box.
                StandIns.Click(pb.cmdSave)
                pb.Close()
                Return s & "|" & String.Join("|", d.Messages)
            End Using
        End Function)
        ' The expected string is built up as follows. First come the unit and parent for BTS, then
        ' "BGH:", then two empty parts for the Add and for BKH. The five messages follow in order:
        ' update, delete question, delete done, update, update.
        Assert.Equal("Đơn vị Thử|Phòng Tổ chức|BGH:|||Bạn đã cập nhật thành công phòng ban !|Bạn có muốn xóa phòng ban không ?|Bạn đã xóa thành công phòng ban !|Bạn đã cập nhật thành công phòng ban !|Bạn đã cập nhật thành công phòng ban !", shown)
        ' The stored unit and phone are joined into one string, so one comparison checks both. A
        ' unit set by mistake fails it.
        Assert.Equal("0|024 3869 2010", Db.Scalar("SELECT ID_don_vi || '|' || So_dien_thoai_phong_ban FROM hrPhongBan WHERE Ma_phong_ban = 'BKH'").ToString)
        Assert.Equal("0|024 3869 2000", Db.Scalar("SELECT ID_phong_ban_cha || '|' || So_dien_thoai_phong_ban FROM hrPhongBan WHERE Ma_phong_ban = 'BGH'").ToString)
        Dim r As DataRow = Db.Table("SELECT ID_don_vi, ID_phong_ban_cha, So_dien_thoai_phong_ban FROM hrPhongBan WHERE Ma_phong_ban = 'BTS'").Rows(0)
        Assert.Equal({dv, cha}, {CInt(r("ID_don_vi")), CInt(r("ID_phong_ban_cha"))})
        Assert.Equal("024 3869 2008", r("So_dien_thoai_phong_ban").ToString)
    End Sub

    <Fact>
    Public Sub ParametersEditedInTwoGroupsAreBothSaved()
        StandIns.Admin()
        ' Each group holds only its own parameter, so switching groups replaces the rows the grid
        ' shows.
        Db.Exec("INSERT INTO htThamSoHeThong (ID_tham_so, Gia_tri, Ten_tham_so, Nhom_tham_so, ID_ph) VALUES ('Thu_a', '1', 'A', 'Nhóm A', 9), ('Thu_b', '2', 'B', 'Nhóm B', 9)")
        Dim msgs As List(Of String) = Ui.Run(Function()
            Using d As New DialogCloser()
                Dim frm As New frmThamSoHeThong
                frm.Show()
                frm.cmbNhomThamso.SelectedValue = "Nhóm A"
                StandIns.TypeIn(frm.grdThamSoHeThong, "ID_tham_so", "Thu_a", "Gia_tri", "10")
                ' The group changes after the first value is typed. The save must still include
                ' Thu_a, which is no longer listed.
                frm.cmbNhomThamso.SelectedValue = "Nhóm B"
                StandIns.TypeIn(frm.grdThamSoHeThong, "ID_tham_so", "Thu_b", "Gia_tri", "20")
                StandIns.Click(frm.cmdSave)
                frm.Close()
                Return d.Messages
            End Using
        End Function)
        ' The count 2 in the message shows that both edits were counted in one save.
        Assert.Contains("Đã cập nhật 2 tham số hệ thống thành công !", msgs)
        ' ORDER BY ID_tham_so fixes the joined order: Thu_a first, then Thu_b.
        Assert.Equal("10|20", CStr(Db.Scalar("SELECT string_agg(Gia_tri, '|' ORDER BY ID_tham_so) FROM htThamSoHeThong WHERE ID_tham_so IN ('Thu_a', 'Thu_b')")))
    End Sub

    <Fact>
    Public Sub UnitOrDepartmentWithACodeInUseIsRefused()
        StandIns.Admin()
        Db.Exec("INSERT INTO hrDonVi (Ma_don_vi, Ten_don_vi) VALUES ('DVX', 'Đơn vị X')")
        Db.Exec("INSERT INTO hrPhongBan (Ma_phong_ban, Ten_phong_ban) VALUES ('PBX', 'Phòng X')")
        Dim msgs As List(Of String) = Ui.Run(Function()
            Using d As New DialogCloser()
                ' The row with the code is current when Thêm is clicked.
                Dim dv As New frmDanhSachDonVi
                dv.Show()
                StandIns.SelectRow(dv.grdViewDonvi, "Ma_don_vi", "DVX")
                ' Add is clicked while the row with the same code is selected. The save must treat
                ' the entry as new and check its code, not update the selected row.
                StandIns.Click(dv.cmdAdd)
                dv.txtMa_dv.Text = "DVX"
                dv.txtTen_dv.Text = "Đơn vị Y"
                StandIns.Click(dv.cmdSave)
                ' cmdSave still being visible shows the form stays in entry mode after the
                ' refusal.
                Assert.True(dv.cmdSave.Visible)
                dv.Close()
                Dim pb As New frmDanhSachPhongBan
                pb.Show()
                StandIns.ClickCell(pb.grdViewPhongban, "Ma_phong_ban", "PBX", "Ten_phong_ban")
                StandIns.Click(pb.cmdAdd)
                pb.txtMa_phong_ban.Text = "PBX"
                pb.txtTen_phong_ban.Text = "Phòng Y"
                StandIns.Click(pb.cmdSave)
                pb.Close()
                Return d.Messages
            End Using
        End Function)
        ' Exactly two messages are expected, one refusal per form, with no success message.
        Assert.Equal({"Mã đơn vị đã tồn tại !", "Mã phòng ban đã tồn tại !"}, msgs)
        ' Each code still appears once, so neither refused entry was written.
        Assert.Equal(1, CInt(Db.Scalar("SELECT COUNT(*) FROM hrDonVi WHERE Ma_don_vi = 'DVX'")))
        Assert.Equal(1, CInt(Db.Scalar("SELECT COUNT(*) FROM hrPhongBan WHERE Ma_phong_ban = 'PBX'")))
    End Sub
End Class

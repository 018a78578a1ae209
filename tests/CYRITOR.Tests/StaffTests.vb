''' <summary>Finding and adding staff, their photo, asset declarations, the unit/department tree.</summary>
Public Class StaffTests
    ''' <summary>
    ''' The grid's DataSource is cast to a DataView, so this only works for grids bound to a
    ''' DataView and throws for any other source. The list holds the rows the view shows at the
    ''' moment of the call, after its filter and sort.
    ''' </summary>
    Private Shared Function Rows(ByVal grd As DataGridView) As List(Of DataRowView)
        Return CType(grd.DataSource, DataView).Cast(Of DataRowView)().ToList()
    End Function

    ''' <summary>
    ''' The quick-add window is driven as a user would drive it: a department is picked and the
    ''' code, name and birth date are filled. The HoSoChinh control's save handler is then raised,
    ''' and the stored row is read back by its code.
    ''' </summary>
    <Fact>
    Public Sub QuickAddCreatesAStaffMemberInTheDepartmentChosen()
        DossierTests.Prepare()
        ' The suffix is the clock ticks mod 100000, so it takes one of 100000 values. Ticks ending
        ' in ...0412345 give "HS6N12345". This lets re-runs against the same database use a new
        ' code in most cases.
        Dim ma As String = "HS6N" & (Now.Ticks Mod 100000).ToString
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim frm As New frmNhanSuThemMoi
                                        frm.Show()
                                        frm.cmbPhong_ban.SelectedValue = DossierTests.ID_phong_ban
                                        frm.HoSoChinh.txtMa_can_bo.Text = ma
                                        frm.HoSoChinh.txtHo_ten.Text = "Trần Thị Mới"
                                        frm.HoSoChinh.dtpNgay_sinh.Value = New Date(1990, 2, 3)
                                        ' Checked is set explicitly after Value, so the date
                                        ' counts as entered whatever the picker's state was; the
                                        ' Ngay_sinh assert expects the date to be kept.
                                        frm.HoSoChinh.dtpNgay_sinh.Checked = True
                                        ' The save handler belongs to the embedded HoSoChinh
                                        ' control, not to frmNhanSuThemMoi, so it is that control
                                        ' that is passed.
                                        RecordTests.Fire(frm.HoSoChinh, "cmdSave_Click")
                                        frm.Close()
                                    End Sub)
        ' Contains, not equality, so other messages collected during the run do not fail the test.
        Assert.Contains("Bạn đã cập nhật thành công thông tin nhân sự !", msgs)
        ' Rows(0) throws when nothing was stored under the code, so a failed insert stops the test
        ' here.
        Dim dr As DataRow = Db.Table("SELECT Ho_ten, ID_phong_ban, ID_trang_thai_lam_viec, Ngay_sinh FROM hrHoSoChinh WHERE Ma_can_bo = @Ma", Db.P("@Ma", ma)).Rows(0)
        Assert.Equal("Trần Thị Mới", dr("Ho_ten").ToString)
        Assert.Equal(DossierTests.ID_phong_ban, CInt(dr("ID_phong_ban")))
        ' The test never sets the working status, so the value 1 is the one the save gives a new
        ' person on its own.
        Assert.Equal(1, CInt(dr("ID_trang_thai_lam_viec")))
        ' .Date drops any time part the column returns, so only the day is compared.
        Assert.Equal(New Date(1990, 2, 3), CDate(dr("Ngay_sinh")).Date)
    End Sub

    ''' <summary>
    ''' A new person given a photo, saved, then corrected and saved again in the same window, stays one person
    ''' (working) with the correction and the photo.
    ''' </summary>
    <Fact>
    Public Sub NewPersonSavedAgainIsUpdated()
        DossierTests.Prepare()
        ' The person is looked up later by name and exactly one row is expected, so the name
        ' carries the tick suffix to differ between runs.
        Dim ten As String = "Trần Thị Hai " & (Now.Ticks Mod 100000).ToString
        ' The file name is fixed and overwritten on each run. A blank 30x40 PNG is enough, because
        ' only where the photo is stored gets checked.
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "hs6n_anh.png")
        Using bmp As New Bitmap(30, 40)
            bmp.Save(file, Imaging.ImageFormat.Png)
        End Using
        Dim msgs = DossierTests.Run(Sub(d)
                                        ' Only a form whose type is named DialogForm is answered
                                        ' here. For it, the path is typed and the dialog is
                                        ' accepted, and True is returned; any other form gets
                                        ' False.
                                        d.OnForm = Function(f)
                                                       If f.GetType().Name <> "DialogForm" Then Return False
                                                       ' The search covers the dialog's direct controls and
                                                       ' their children, two levels deep only. It takes the
                                                       ' first editable (DropDown) ComboBox, and First
                                                       ' throws if none exists.
                                                       Dim box = f.Controls.Cast(Of Control).SelectMany(Function(c) c.Controls.Cast(Of Control)).Concat(f.Controls.Cast(Of Control)) _
                                                           .OfType(Of ComboBox).First(Function(x) x.DropDownStyle = ComboBoxStyle.DropDown)
                                                       box.Text = file
                                                       CType(f.AcceptButton, Button).PerformClick()
                                                       Return True
                                                   End Function
                                        Dim frm As New frmNhanSuThemMoi
                                        frm.Show()
                                        ' The photo is picked before any department, name or save,
                                        ' so the person has no ID yet; this is the case the last
                                        ' assert checks.
                                        RecordTests.Fire(frm.HoSoChinh, "picAnh_Click")
                                        frm.cmbPhong_ban.SelectedValue = DossierTests.ID_phong_ban
                                        frm.HoSoChinh.txtHo_ten.Text = ten
                                        frm.HoSoChinh.dtpNgay_sinh.Value = New Date(1992, 6, 7)
                                        frm.HoSoChinh.dtpNgay_sinh.Checked = True
                                        RecordTests.Fire(frm.HoSoChinh, "cmdSave_Click")
                                        ' The second save from the same window, after a change,
                                        ' must update the person saved first, not insert a second
                                        ' one.
                                        frm.HoSoChinh.txtDien_thoai_di_dong.Text = "0912345678"
                                        RecordTests.Fire(frm.HoSoChinh, "cmdSave_Click")
                                        frm.Close()
                                    End Sub)
        ' One success message per save, two in all.
        Assert.Equal(2, msgs.Where(Function(m) m = "Bạn đã cập nhật thành công thông tin nhân sự !").Count)
        Dim dt As DataTable = Db.Table("SELECT ID_can_bo, Dien_thoai_di_dong, ID_trang_thai_lam_viec FROM hrHoSoChinh WHERE Ho_ten = @Ten", Db.P("@Ten", ten))
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("0912345678", dt.Rows(0)("Dien_thoai_di_dong").ToString)
        Assert.Equal(1, CInt(dt.Rows(0)("ID_trang_thai_lam_viec")))
        ' The photo was picked before the person had an ID: it is stored under his, not under 0.
        Assert.Equal("1|0", Db.Scalar("SELECT COUNT(*) FROM hrHoSoAnh WHERE ID_can_bo = @ID", Db.P("@ID", dt.Rows(0)("ID_can_bo"))).ToString & "|" & Db.Scalar("SELECT COUNT(*) FROM hrHoSoAnh WHERE ID_can_bo = 0").ToString)
    End Sub

    <Fact>
    Public Sub PhotoStoredIsShownInTheDossier()
        ' Prepare returns the ID of the prepared person, whose photo is stored and whose dossier
        ' is opened.
        Dim id As Integer = DossierTests.Prepare()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "hs6a_anh.png")
        Using bmp As New Bitmap(30, 40)
            bmp.Save(file, Imaging.ImageFormat.Png)
        End Using
        Dim size As Size
        Dim msgs = DossierTests.Run(Sub(d)
                                        ' As the photo box's click stores the file the user picks.
                                        Call New GarviLin.hrUniLibrary.Reports().StoreFile_HoSoAnh(file, id, "admin")
                                        Dim frm As New frmHoSoNhanSu(Nothing, id)
                                        frm.Show()
                                        ' The size is read while the form is open. Reading it
                                        ' needs picAnh to hold an image, so a dossier that loaded
                                        ' no photo fails here.
                                        size = frm.HoSoChinh.picAnh.Image.Size
                                        frm.Close()
                                    End Sub)
        ' Joining into one string makes an empty result mean no message box at all, and it shows
        ' any unexpected texts in the failure.
        Assert.Equal("", String.Join("|", msgs))
        ' 30x40 is the size of the bitmap that was saved, so the shown image is the stored one at
        ' its own size.
        Assert.Equal(New Size(30, 40), size)
    End Sub

    <Fact>
    Public Sub AssetDeclarationsAreRecordedAndCleared()
        DossierTests.Prepare()
        Dim ids As New List(Of String)
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim frm As New frmDanhSachKeKhaiTaiSan
                                        frm.Show()
                                        ' Find with True searches nested controls; (0) throws if
                                        ' the tree is not there.
                                        Dim trv As TreeView = CType(frm.DonViPhongBan.Controls.Find("trvDonViPhongBan", True)(0), TreeView)
                                        ' The loop does not stop at a match, so if several nodes
                                        ' share the text, the last one is selected.
                                        For Each n As TreeNode In trv.Nodes
                                            If n.Text = "Đơn vị hồ sơ 6a" Then trv.SelectedNode = n
                                        Next
                                        frm.cmbKeKhaiTaiSan.SelectedIndex = 2
                                        ' The note typed into its cell, then the row ticked, with the mouse and keyboard.
                                        Dim i As Integer = Rows(frm.grdViewDanhSachCanBo).FindIndex(Function(x) x("Ma_can_bo").ToString = "HS6A01")
                                        ' i comes from the DataView's order and is used as the
                                        ' grid's row index, which holds while the grid shows rows
                                        ' in the view's order. FindIndex gives -1 when HS6A01 is
                                        ' missing, and the cell lookup then fails.
                                        UserInput.ClickCell(frm.grdViewDanhSachCanBo, "Ghi_chu_ke_khai_tai_san", i)
                                        ' The keys go to whichever control has the focus after the
                                        ' click, which is the cell's editor, so the text lands in
                                        ' the note cell.
                                        UserInput.Type(frm, "Ke khai nam nay")
                                        UserInput.ClickCell(frm.grdViewDanhSachCanBo, "Chon", i)
                                        ' The add button records the declaration for the ticked
                                        ' row, with its note.
                                        frm.cmdAdd.PerformClick()
                                        ' Declared only.
                                        frm.cmbKeKhaiTaiSan.SelectedIndex = 0
                                        frm.txtHo_ten.Text = "Nguyễn Văn"
                                        ' Each remaining row is read as its name plus its declared
                                        ' flag; the assert expects only HS6A01's row, marked True.
                                        ids.AddRange(Rows(frm.grdViewDanhSachCanBo).Select(Function(r) r("Ho_ten").ToString & " " & r("Ke_khai_tai_san").ToString))
                                        frm.Close()
                                    End Sub)
        ' Exactly one message: the save's, with no error alongside it.
        Assert.Equal({"Bạn đã cập nhật thành công trạng thái kê khai tài sản !"}, msgs.ToArray())
        Assert.Equal({"Nguyễn Văn HS6A01 True"}, ids.ToArray())
        Dim dr As DataRow = Db.Table("SELECT Ke_khai_tai_san, Ghi_chu_ke_khai_tai_san FROM hrHoSoChinh WHERE Ma_can_bo = 'HS6A01'").Rows(0)
        Assert.True(CBool(dr("Ke_khai_tai_san")))
        Assert.Equal("Ke khai nam nay", dr("Ghi_chu_ke_khai_tai_san").ToString)
    End Sub

    <Fact>
    Public Sub UnitTreeListsUnitsWithTheirDepartments()
        DossierTests.Prepare()
        Dim unit As TreeNode = Nothing
        Dim list As String = ""
        DossierTests.Run(Sub(d)
                             ' The control is hosted in a bare form that is shown before the tree
                             ' is loaded.
                             Dim ctl As New DonViPhongBan
                             Dim f As New Form
                             f.Controls.Add(ctl)
                             f.Show()
                             ' The load is called directly, so the test does not depend on any
                             ' load event filling the tree.
                             ctl.Load_DonViPhongBan()
                             Dim trv As TreeView = CType(ctl.Controls.Find("trvDonViPhongBan", True)(0), TreeView)
                             unit = trv.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = "Đơn vị hồ sơ 6a")
                             ' Selecting the unit is what fills ID_phong_ban_list, which is read
                             ' next.
                             trv.SelectedNode = unit
                             list = ctl.ID_phong_ban_list
                             f.Close()
                         End Sub)
        Assert.Equal("Phòng hồ sơ 6a", unit.Nodes(0).Text)
        ' The list must be exactly the single prepared department ID, with no separators or other
        ' IDs.
        Assert.Equal(DossierTests.ID_phong_ban.ToString, list)
    End Sub
End Class

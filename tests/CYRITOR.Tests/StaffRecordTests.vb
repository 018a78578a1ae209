''' <summary>Staff records kept through the dossier and the record windows of the staff menu.</summary>
Public Class StaffRecordTests
    ''' <summary>Opens the dossier of person ID (on List, if given) on an inner tab, its outer tab and then itself clicked as a user does.</summary>
    Friend Shared Function Dossier(ByVal ID As Integer, ByVal Page As Func(Of frmHoSoNhanSu, TabPage), Optional ByVal List As DataView = Nothing) As frmHoSoNhanSu
        ' List may be Nothing, in which case the dossier is opened on the single person ID; the
        ' window is shown before any tab is clicked so that its tabs exist on screen.
        Dim frm As New frmHoSoNhanSu(List, ID)
        frm.Show()
        ' The inner TabPage sits in an inner TabControl, and that control sits on an outer TabPage
        ' of TabNhanSu, so pg.Parent.Parent is the outer tab.
        Dim pg As TabPage = Page(frm)
        ' The outer tab is clicked first so that the inner tab strip is on show before its own tab
        ' is clicked.
        UserInput.ClickTab(frm.TabNhanSu, CType(pg.Parent.Parent, TabPage))
        UserInput.ClickTab(CType(pg.Parent, TabControl), pg)
        ' The window is returned still open; each caller closes it.
        Return frm
    End Function

    ''' <summary>A foreign-language course entered on the short-course tab, printed for a person with no political record.</summary>
    <Fact>
    Public Sub CvPrintsACourseEnteredInTheDossier()
        ' The person is created without a political record, as the test's summary requires.
        Dim id As Integer = HrTestData.CanBo("CV6S01", "Phạm Văn Khóa", New Date(1985, 6, 1), 0)
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim frm = Dossier(id, Function(f) f.Tab2BoiDuongNghiepVu)
                                        With frm.QuaTrinhBoiDuongNghiepVu
                                            .cmdAdd.PerformClick()
                                            ' Picks the course kind by its stored value 1, not by
                                            ' its place in the list.
                                            .cmbLoai_boi_duong.SelectedValue = 1
                                            ' The start of the course is typed as month/year text.
                                            .txtTu_thang_nam_boi_duong.Text = "03/2015"
                                            .txtTen_don_vi_boi_duong.Text = "Trung tâm ngoại ngữ"
                                            .cmdSave.PerformClick()
                                        End With
                                        ' Printing follows the save, and the expected messages
                                        ' record the report window's name, frmReportView, right
                                        ' after the save confirmation.
                                        frm.cmdPrint.PerformClick()
                                        frm.Close()
                                    End Sub)
        ' Exactly two messages, in order: the save confirmation, then the report window.
        Assert.Equal("Bạn đã cập nhật thành công !|frmReportView", String.Join("|", msgs))
    End Sub

    ''' <summary>A period of the person's history saved on the history tab shows in its list.</summary>
    <Fact>
    Public Sub HistorySavedShowsInTheList()
        ' CanBo returns the new person's ID, which is used to open the dossier.
        Dim id As Integer = HrTestData.CanBo("LS6S01", "Đỗ Thị Lịch", New Date(1984, 2, 2), 1)
        Dim shown As String = ""
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim frm = Dossier(id, Function(f) f.Tab2LichSuBanThan)
                                        With frm.LichSuBanThan
                                            .cmdAdd.PerformClick()
                                            .txtThoi_gian1.Text = "2000-2004"
                                            .txtLichSuBanThan1.Text = "Sinh viên Trường Đại học Thử"
                                            .cmdSave.PerformClick()
                                            ' Reads the first grid row right after the save; the
                                            ' person has no other history entry, so Rows(0) must
                                            ' be the one just saved and the list must have been
                                            ' refreshed by the save.
                                            shown = .grdViewLichSuBanThan.Rows(0).Cells("LichSuBanThan1").FormattedValue.ToString
                                        End With
                                        frm.Close()
                                    End Sub)
        Assert.Equal("Bạn đã cập nhật thành công thông tin về lịch sử bản thân !", String.Join("|", msgs))
        Assert.Equal("Sinh viên Trường Đại học Thử", shown)
    End Sub

    ''' <summary>Ghi on a history row left empty stores nothing.</summary>
    <Fact>
    Public Sub HistoryRowLeftEmptyIsNotSaved()
        Dim id As Integer = HrTestData.CanBo("LS6S02", "Đỗ Văn Trống", New Date(1985, 3, 3), 0)
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim frm = Dossier(id, Function(f) f.Tab2LichSuBanThan)
                                        ' A new history row is added and saved with every field
                                        ' left empty.
                                        frm.LichSuBanThan.cmdAdd.PerformClick()
                                        frm.LichSuBanThan.cmdSave.PerformClick()
                                        frm.Close()
                                    End Sub)
        ' The only message is the request to refill the boxes marked in red.
        Assert.Equal("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", String.Join("|", msgs))
        ' COUNT(*) is compared as a Long, and a count of 0 shows that nothing was written for the
        ' person.
        Assert.Equal(0L, CLng(Db.Scalar("SELECT COUNT(*) FROM hrLichSuBanThan WHERE ID_can_bo = @ID", Db.P("@ID", id))))
    End Sub

    ''' <summary>The main data of a person saved as loaded keeps the birth date and the ID card's date; picked in Danh sách nhân sự (4203) after another person, and saved, it keeps its birthplace district.</summary>
    <Fact>
    Public Sub MainDataSavedAsLoadedKeepsItsDates()
        Dim id As Integer = HrTestData.CanBo("TC6S01", "Vũ Văn Chính", New Date(1979, 11, 30), 0)
        ' The tested person gets an ID card date and birthplace province and district 2.
        Db.Exec("UPDATE hrHoSoChinh SET So_CMND = '012345678', Ngay_cap_CMND = '2010-04-05', ID_tinh_noi_sinh = 2, ID_huyen_noi_sinh = 2 WHERE ID_can_bo = @ID", Db.P("@ID", id))
        ' A second person is created inline, since CanBo returns its ID, and gets birthplace
        ' province and district 1, so that selecting this person first fills the district list
        ' from another province.
        Db.Exec("UPDATE hrHoSoChinh SET ID_tinh_noi_sinh = 1, ID_huyen_noi_sinh = 1 WHERE ID_can_bo = @ID", Db.P("@ID", HrTestData.CanBo("TC6S02", "Vũ Thị Chính", New Date(1980, 1, 2), 1)))
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim frm = Dossier(id, Function(f) f.Tab2ThongTinChinh)
                                        ' The main data is saved exactly as it was loaded; the
                                        ' dates checked at the end must survive this save.
                                        frm.HoSoChinh.cmdSave.PerformClick()
                                        frm.Close()
                                        Dim ds As New frmDanhSachNhanSu
                                        ds.Show()
                                        ' Picking TC6S02 first and TC6S01 second makes the
                                        ' main-data control reload from another person's province
                                        ' and district before showing the tested one.
                                        ChonNguoi(ds, "TC6S02")
                                        ChonNguoi(ds, "TC6S01")
                                        ' The main-data control is the first control of the record
                                        ' window's first tab.
                                        Dim c As ThongTinChinh = CType(ds.TabQuaTrinh.TabPages(0).Controls(0), ThongTinChinh)
                                        ' The district text as shown is recorded between the two
                                        ' save messages and checked against the expected string.
                                        d.Messages.Add(c.cmbHuyen_noi_sinh.Text)
                                        c.cmdSave.PerformClick()
                                        ds.Close()
                                    End Sub)
        ' Expected: a save from the dossier, then the district text, then a save from Danh sách
        ' nhân sự.
        Assert.Equal("Bạn đã cập nhật thành công thông tin nhân sự !|Quận 1|Bạn đã cập nhật thành công thông tin nhân sự !", String.Join("|", msgs))
        Dim r As DataRow = Db.Table("SELECT Ngay_sinh, Ngay_cap_CMND, ID_huyen_noi_sinh FROM hrHoSoChinh WHERE ID_can_bo = @ID", Db.P("@ID", id)).Rows(0)
        Assert.Equal(New Date(1979, 11, 30), CDate(r("Ngay_sinh")).Date)
        Assert.Equal(New Date(2010, 4, 5), CDate(r("Ngay_cap_CMND")).Date)
        ' The stored district is still 2 after both saves, so the other person's district 1 did
        ' not carry over.
        Assert.Equal(2, CInt(r("ID_huyen_noi_sinh")))
    End Sub

    ''' <summary>The dossier on the list of the people Ma (in that order), opened on the first of them and the inner tab Page.</summary>
    Friend Shared Function DossierOnList(ByVal Page As Func(Of frmHoSoNhanSu, TabPage), ByVal ParamArray Ma() As String) As frmHoSoNhanSu
        ' Loads every person of the test department, and the returned table's DefaultView is used
        ' as the list.
        Dim dv As DataView = New HoSoChinh_BLL().Load_HoSoChinh_List(HrTestData.ID_phong_ban.ToString).DefaultView
        ' Builds an IN filter from the codes; for example "CT6S01" and "CT6S02" give Ma_can_bo IN
        ' ('CT6S01', 'CT6S02').
        dv.RowFilter = "Ma_can_bo IN ('" & String.Join("', '", Ma) & "')"
        ' Sorting by code fixes the list order; callers pass their codes in ascending order, so
        ' the first code given is also dv(0).
        dv.Sort = "Ma_can_bo"
        ' The dossier opens on the first row and gets the filtered view as its list, so cmdNext
        ' moves to the next code.
        Return Dossier(CInt(dv(0)("ID_can_bo")), Page, dv)
    End Function

    ''' <summary>The next person of the dossier's list, who has no political record, is saved with none of the party, army and wound data of the person shown before.</summary>
    <Fact>
    Public Sub NextPersonKeepsNoPoliticalDataOfThePrevious()
        Dim a As Integer = HrTestData.CanBo("CT6S01", "Lê Văn Đảng", New Date(1975, 5, 5), 0)
        Dim b As Integer = HrTestData.CanBo("CT6S02", "Lê Thị Dân", New Date(1990, 6, 6), 1)
        ' Only the first person gets a political record, with the party, army and wound fields
        ' filled in.
        Db.Exec("INSERT INTO hrHoSoChinhTri (ID_can_bo, Dang_vien, So_the_dang_vien, Tham_gia_quan_doi, Cap_bac, Thuong_tat, Phan_tram_thuong_tat) VALUES (@ID, 1, 'DV-6S01', 1, 'Trung úy', 1, 21)", Db.P("@ID", a))
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim frm = DossierOnList(Function(f) f.Tab2ThongChinhTri, "CT6S01", "CT6S02")
                                        ' Moves to the second person, who has no political record,
                                        ' while the political tab is still the one showing.
                                        frm.cmdNext.PerformClick()
                                        frm.HoSoChinhTri.cmdSave.PerformClick()
                                        frm.Close()
                                    End Sub)
        Assert.Equal("Bạn đã cập nhật thành công thông tin nhân sự !", String.Join("|", msgs))
        Dim r As DataRow = Db.Table("SELECT Dang_vien, So_the_dang_vien, Tham_gia_quan_doi, Cap_bac, Thuong_tat, Phan_tram_thuong_tat FROM hrHoSoChinhTri WHERE ID_can_bo = @ID", Db.P("@ID", b)).Rows(0)
        ' DBNull and empty text both print as "", so "0||0||0|0" means the three flags and the
        ' percentage are 0 and the card number and rank are empty.
        Assert.Equal("0||0||0|0", String.Join("|", r.ItemArray.Select(Function(x) x.ToString)))
    End Sub

    ''' <summary>On the next person of the dossier's list, who has no family entry, Sửa finds nothing to change, and the previous person's entry stays his.</summary>
    <Fact>
    Public Sub NextPersonWithoutFamilyCannotChangeThePreviousOnesEntry()
        Dim a As Integer = HrTestData.CanBo("GD6S01", "Phan Văn Cha", New Date(1970, 1, 1), 0)
        HrTestData.CanBo("GD6S02", "Phan Thị Con", New Date(1995, 2, 2), 1)
        ' Only the first person gets a family entry.
        Db.Exec("INSERT INTO hrQuanHeGiaDinh (ID_can_bo, ID_quan_he, Ho_ten_gia_dinh, ID_gioi_tinh_gia_dinh) VALUES (@ID, 1, 'Phan Văn Ông', 0)", Db.P("@ID", a))
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim frm = DossierOnList(Function(f) f.Tab2GiaDinh, "GD6S01", "GD6S02")
                                        frm.cmdNext.PerformClick()
                                        With frm.QuanHeGiaDinh
                                            ' Sửa is pressed on the second person, who has no
                                            ' entry, and the expected message says there is
                                            ' nothing to change.
                                            .cmdEdit.PerformClick()
                                            .txtHo_ten_gia_dinh.Text = "Người khác"
                                            .cmbQuan_he.SelectedIndex = 0
                                            .cmbGioi_tinh_gia_dinh.SelectedIndex = 0
                                            ' Save is clicked only if it is on show, so a refused
                                            ' edit that leaves Save hidden adds no further message
                                            ' to the list.
                                            If .cmdSave.Available Then .cmdSave.PerformClick()
                                        End With
                                        frm.Close()
                                    End Sub)
        ' The edit refusal must be the only message.
        Assert.Equal("Bạn chưa có thông tin nào để sửa", String.Join("|", msgs))
        ' string_agg joins every family name stored for the first person; a single unchanged name
        ' shows that nothing was added to or changed in that person's entries.
        Assert.Equal("Phan Văn Ông", Db.Scalar("SELECT string_agg(Ho_ten_gia_dinh, ',') FROM hrQuanHeGiaDinh WHERE ID_can_bo = @ID", Db.P("@ID", a)).ToString)
    End Sub

    ''' <summary>The other data of the next person of the dossier's list, who has none stored, is saved without the previous person's.</summary>
    <Fact>
    Public Sub NextPersonKeepsNoOtherDataOfThePrevious()
        HrTestData.CanBo("TK6S01", "Đinh Văn Nhà", New Date(1972, 3, 3), 0)
        Dim b As Integer = HrTestData.CanBo("TK6S02", "Đinh Thị Đất", New Date(1992, 4, 4), 1)
        ' The row is inserted through a SELECT by code because the first person's ID was not kept.
        Db.Exec("INSERT INTO hrThongTinKhac (ID_can_bo, cap_uy_hien_tai, Nha_duoc_cap) SELECT ID_can_bo, 'Đảng ủy viên', 'Nhà tập thể' FROM hrHoSoChinh WHERE Ma_can_bo = 'TK6S01'")
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim frm = DossierOnList(Function(f) f.Tab2ThongTinKhac, "TK6S01", "TK6S02")
                                        frm.cmdNext.PerformClick()
                                        ' Saves the second person's other-data tab right after
                                        ' moving from the first person.
                                        frm.ThongTinHoSoKhac1.cmdSave.PerformClick()
                                        frm.Close()
                                    End Sub)
        Assert.Equal("Bạn đã cập nhật thành công thông tin nhân sự !", String.Join("|", msgs))
        ' COALESCE turns NULL into "", so "|" means both fields are empty for the second person.
        Assert.Equal("|", Db.Scalar("SELECT COALESCE(cap_uy_hien_tai, '') || '|' || COALESCE(Nha_duoc_cap, '') FROM hrThongTinKhac WHERE ID_can_bo = @ID", Db.P("@ID", b)).ToString)
    End Sub

    ''' <summary>Recruitment data saved, changed and saved again on one visit; Lưu asks for the recruitment form and the department
    ''' while none is chosen, as when the form was cleared with the Delete key, and a kind of staff so cleared is stored as none.</summary>
    <Fact>
    Public Sub RecruitmentSavedTwiceOnOneVisit()
        Dim id As Integer = HrTestData.CanBo("TD6S01", "Hoàng Văn Tuyển", New Date(1988, 8, 8), 0)
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim frm = Dossier(id, Function(f) f.Tab2TuyenDung)
                                        With frm.TuyenDung
                                            .txtDon_vi_tuyen_dung.Text = "Phòng tổ chức"
                                            ' The date box is ticked before its value is set, so
                                            ' the date counts as entered.
                                            .dtpNgay_tuyen_dung.Checked = True
                                            .dtpNgay_tuyen_dung.Value = New Date(2012, 9, 1)
                                            ' First save: no recruitment form or department has
                                            ' been chosen yet, so this save gives the first
                                            ' red-box message.
                                            .cmdSave.PerformClick()
                                            .cmbHinh_thuc_tuyen_dung.SelectedValue = 2
                                            .cmbID_phong_ban_tuyen_dung.SelectedValue = HrTestData.ID_phong_ban
                                            .cmbID_doi_tuong_can_bo.SelectedValue = 2
                                            ' The Delete key clears the recruitment form as a user
                                            ' would, so the save at the next step lacks the form
                                            ' even though a department is now set.
                                            UserInput.Key(.cmbHinh_thuc_tuyen_dung, Keys.Delete)
                                            ' The kind of staff is cleared the same way; the final
                                            ' check expects it stored as 0.
                                            UserInput.Key(.cmbID_doi_tuong_can_bo, Keys.Delete)
                                            .cmdSave.PerformClick()
                                            .cmbHinh_thuc_tuyen_dung.SelectedValue = 2
                                            ' With the form chosen again this save succeeds, and
                                            ' the next save after the text change succeeds too, on
                                            ' the same visit.
                                            .cmdSave.PerformClick()
                                            .txtCong_viec_duoc_giao.Text = "Giảng dạy"
                                            .cmdSave.PerformClick()
                                        End With
                                        frm.Close()
                                    End Sub)
        ' Expected messages: two red-box requests, then two success messages, in that order.
        Assert.Equal(String.Join("|", Enumerable.Repeat("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", 2).Concat(Enumerable.Repeat("Bạn đã cập nhật thành công thông tin tuyển dụng nhân sự !", 2))), String.Join("|", msgs))
        Dim t As DataTable = Db.Table("SELECT Cong_viec_duoc_giao, Ngay_tuyen_dung, ID_hinh_thuc_tuyen_dung || '|' || ID_phong_ban_tuyen_dung || '|' || ID_doi_tuong_can_bo AS Ids FROM hrTuyenDung WHERE ID_can_bo = @ID", Db.P("@ID", id))
        ' One row only, so the second successful save updated the row rather than adding another.
        Assert.Equal(1, t.Rows.Count)
        Assert.Equal("Giảng dạy", t.Rows(0)("Cong_viec_duoc_giao").ToString)
        Assert.Equal(New Date(2012, 9, 1), CDate(t.Rows(0)("Ngay_tuyen_dung")).Date)
        ' "2" is the form chosen again, then the department, then 0 for the cleared kind of staff.
        Assert.Equal("2|" & HrTestData.ID_phong_ban & "|0", t.Rows(0)("Ids").ToString)
    End Sub

    ''' <summary>A name typed into the quick search stays in its box and narrows the list.</summary>
    <Fact>
    Public Sub QuickSearchKeepsTheKeyboard()
        HrTestData.CanBo("TN6S01", "Trần Binh", New Date(1980, 1, 1), 1)
        ' A second person whose name does not contain "Binh" lets the check show that the list was
        ' narrowed.
        HrTestData.CanBo("TN6S02", "Lê Bich", New Date(1981, 1, 1), 1)
        Dim typed As String = "", ma As String = ""
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim frm As New frmQuanlyKhenthuong
                                        frm.Show()
                                        frm.DonViCanBo1.txtHo_ten.Focus()
                                        ' The text is typed key by key into the focused window, so
                                        ' the box holds all of "Binh" only if the focus stays in
                                        ' it between keys.
                                        UserInput.Type(frm, "Binh")
                                        typed = frm.DonViCanBo1.txtHo_ten.Text
                                        ma = String.Join(",", CType(frm.DonViCanBo1.grdViewDanhSachNhanSu.DataSource, DataView).Cast(Of DataRowView).Select(Function(r) r("Ma_can_bo").ToString))
                                        frm.Close()
                                    End Sub)
        ' No message may appear while searching.
        Assert.Equal("", String.Join("|", msgs))
        Assert.Equal("Binh", typed)
        ' Only TN6S01 remains in the list.
        Assert.Equal("TN6S01", ma)
    End Sub
    ''' <summary>Picks person Ma in a record window's staff list with a click.</summary>
    Private Shared Sub ChonNguoi(ByVal frm As frmQuanLyTheoCanBo, ByVal Ma As String)
        ' The grid's DataSource is a DataView, and the row index is found by code in that view.
        Dim dv As DataView = CType(frm.DonViCanBo1.grdViewDanhSachNhanSu.DataSource, DataView)
        ' Clicks the name cell of that row; FindIndex gives -1 if the code is not in the list.
        UserInput.ClickCell(frm.DonViCanBo1.grdViewDanhSachNhanSu, "Ho_ten", dv.Cast(Of DataRowView).ToList().FindIndex(Function(r) r("Ma_can_bo").ToString = Ma))
    End Sub

    ''' <summary>The reward decision of the person picked in the rewards window (4211) is given to one more person.</summary>
    <Fact>
    Public Sub RewardOfThePersonPickedIsGivenToMorePeople()
        Dim id As Integer = HrTestData.CanBo("KN6S01", "Mai Văn Thưởng", New Date(1980, 4, 4), 0)
        HrTestData.CanBo("KN6S02", "Mai Thị Thưởng", New Date(1981, 4, 4), 1)
        HrTestData.CanBo("KN6S03", "Lê Văn Thưởng", New Date(1982, 4, 4), 0)
        ' Only KN6S01 holds the reward decision to begin with.
        Db.Exec("INSERT INTO hrKhenThuong (ID_can_bo, ID_cap_khen_thuong, ID_hinh_thuc_khen_thuong, So_QD_khen_thuong, Ngay_QD_khen_thuong, Ly_do_khen_thuong) VALUES (@ID, 1, 1, 'KN6/QĐ', '2025-03-01', 'Giỏi')", Db.P("@ID", id))
        Dim msgs = DossierTests.Run(Sub(d)
                                        ' The handler acts only on the staff-search window,
                                        ' returning False for any other form and True once it has
                                        ' ticked the two people and confirmed.
                                        d.OnForm = Function(f)
                                                       Dim s As frmSearchNhanSu = TryCast(f, frmSearchNhanSu)
                                                       If s Is Nothing Then Return False
                                                       Dim dv As DataView = CType(s.grdViewNhanSu.DataSource, DataView)
                                                       ' Maps a code to its row index in the search grid's
                                                       ' view.
                                                       Dim at = Function(ma As String) dv.Cast(Of DataRowView).ToList().FindIndex(Function(r) r("Ma_can_bo").ToString = ma)
                                                       UserInput.ClickCell(s.grdViewNhanSu, "Chon", at("KN6S02"))
                                                       UserInput.ClickCell(s.grdViewNhanSu, "Chon", at("KN6S03"))
                                                       ' The first tick still shows once the next row is ticked.
                                                       d.Messages.Add(s.grdViewNhanSu.Rows(at("KN6S02")).Cells("Chon").FormattedValue.ToString)
                                                       ' cmdChon confirms the two ticked people.
                                                       s.cmdChon.PerformClick()
                                                       Return True
                                                   End Function
                                        Dim frm As New frmQuanlyKhenthuong
                                        frm.Show()
                                        ChonNguoi(frm, "KN6S01")
                                        ' The multi-person reward tab is the second tab page.
                                        UserInput.ClickTab(frm.TabQuaTrinh, frm.TabQuaTrinh.TabPages(1))
                                        Dim c As QuaTrinhKhenThuongNhieuNguoi = CType(frm.TabQuaTrinh.TabPages(1).Controls(0), QuaTrinhKhenThuongNhieuNguoi)
                                        ' Records the decision number shown on that tab; expected
                                        ' "KN6/QĐ", the picked person's decision.
                                        d.Messages.Add(c.txtSo_QD_khen_thuong.Text)
                                        ' Opens the staff search, which the handler above answers;
                                        ' the expected message reports that 2 people were added.
                                        c.cmdAddNhanSu.PerformClick()
                                        ' The save reports 3 people: the one picked plus the two
                                        ' added.
                                        c.cmdSave.PerformClick()
                                        frm.Close()
                                    End Sub)
        Assert.Equal("KN6/QĐ|True|Đã thêm 2 nhân sự thành công !|Đã cập nhật quyết định thành công cho 3 nhân sự !", String.Join("|", msgs))
        ' Three rows now carry the same number and reason.
        Assert.Equal(3L, CLng(Db.Scalar("SELECT COUNT(*) FROM hrKhenThuong WHERE So_QD_khen_thuong = 'KN6/QĐ' AND Ly_do_khen_thuong = 'Giỏi'")))
    End Sub

    ''' <summary>The decision picked in the decisions window (4215) is edited for everyone it names.</summary>
    <Fact>
    Public Sub DecisionPickedIsEditedForEveryoneItNames()
        For i As Integer = 1 To 2
            ' Builds codes QN6S01 and QN6S02, each with a birth month equal to i.
            Dim id As Integer = HrTestData.CanBo("QN6S0" & i, "Người quyết định " & i, New Date(1980, i, 1), 0)
            ' Both people get the same decision number, so the decision names two people.
            Db.Exec("INSERT INTO hrQuyetDinh (ID_can_bo, Loai_quyet_dinh, So_quyet_dinh, Ngay_quyet_dinh, Noi_dung_quyet_dinh) VALUES (@ID, 6, 'QN6/QĐ', '2025-01-02', 'Trở lại')", Db.P("@ID", id))
        Next
        Dim msgs = DossierTests.Run(Sub(d)
                                        d.OnForm = Function(f)
                                                       Dim s As frmSuaQuyetDinhNhieuNguoi = TryCast(f, frmSuaQuyetDinhNhieuNguoi)
                                                       If s Is Nothing Then Return False
                                                       ' Records how many people the edit window lists;
                                                       ' expected 2.
                                                       d.Messages.Add(CType(s.SuaQuyetDinhNhieuNguoi1.grdViewDanhSachCanBo.DataSource, DataView).Count.ToString)
                                                       s.SuaQuyetDinhNhieuNguoi1.txtNguoi_ky_quyet_dinh.Text = "Hiệu trưởng"
                                                       ' The save and close are posted to the window's
                                                       ' message queue, so they run after the handler has
                                                       ' returned True.
                                                       s.BeginInvoke(New MethodInvoker(Sub()
                                                                                           s.SuaQuyetDinhNhieuNguoi1.cmdSave.PerformClick()
                                                                                           s.Close()
                                                                                       End Sub))
                                                       Return True
                                                   End Function
                                        Dim frm As New frmQuanlyQuyetDinh
                                        frm.Show()
                                        ChonNguoi(frm, "QN6S01")
                                        Dim c As Quyet_Dinh = CType(frm.TabQuaTrinh.TabPages(0).Controls(0), Quyet_Dinh)
                                        ' The last button of the decision tab's tool strip opens
                                        ' the multi-person edit window.
                                        c.ToolStrip.Items(c.ToolStrip.Items.Count - 1).PerformClick()
                                        frm.Close()
                                    End Sub)
        ' The count of people comes first, then the edit confirmation.
        Assert.Equal("2|Bạn đã sửa thành công thông tin quyết định!", String.Join("|", msgs))
        ' Both rows now carry the new signer.
        Assert.Equal(2L, CLng(Db.Scalar("SELECT COUNT(*) FROM hrQuyetDinh WHERE So_quyet_dinh = 'QN6/QĐ' AND Nguoi_ky_quyet_dinh = 'Hiệu trưởng'")))
    End Sub

    ''' <summary>Once logged in, the main window shows the dashboard.</summary>
    <Fact>
    Public Sub DashboardOpensOnceLoggedIn()
        Dim msgs As New List(Of String)
        ' Ui.Run returns the value of the function, here the joined names of the open child
        ' windows.
        Dim shown As String = Ui.Run(Function()
                                         Dim frm As frmMain = StartTests.OpenMain(msgs)
                                         ' The names of the main window's child windows, joined by
                                         ' commas; expected only the dashboard.
                                         Dim names As String = String.Join(",", frm.MdiChildren.Select(Function(f) f.Name))
                                         frm.Close()
                                         Return names
                                     End Function)
        ' Logging in and opening the main window must show no message.
        Assert.Equal("", String.Join("|", msgs))
        Assert.Equal("frmBangDieuKhien", shown)
    End Sub

    ''' <summary>After a department is added from CYRITOR, the advanced search still shows the unit tree and searches.</summary>
    <Fact>
    Public Sub UnitTreeStaysAfterADepartmentIsAdded()
        HrTestData.CanBo("PB6S01", "Đinh Văn Phòng", New Date(1982, 2, 2), 0)
        Dim units As String = "", ma As New List(Of String)
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim pb As New UniSystem.frmDanhSachPhongBan
                                        pb.Show()
                                        ' UniSystem's window keeps its controls to itself (Friend).
                                        Dim c = Function(n As String) pb.GetType().GetProperty(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(pb)
                                        CType(c("cmdAdd"), ToolStripButton).PerformClick()
                                        CType(c("txtMa_phong_ban"), TextBox).Text = "PB6S"
                                        CType(c("txtTen_phong_ban"), TextBox).Text = "Phòng mới 6s"
                                        ' The department is placed in the test data's own unit.
                                        CType(c("cmbDon_vi"), ComboBox).SelectedValue = HrTestData.ID_don_vi
                                        CType(c("cmdSave"), ToolStripButton).PerformClick()
                                        pb.Close()
                                        Dim frm As New frmTimKiemNangCao
                                        frm.Show()
                                        ' Find with True searches nested controls; the first match
                                        ' is the unit tree.
                                        Dim trv As TreeView = CType(frm.DonViPhongBan.Controls.Find("trvDonViPhongBan", True)(0), TreeView)
                                        ' Only the top-level node texts are joined; expected
                                        ' exactly the test unit's name.
                                        units = String.Join(",", trv.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
                                        ' Choosing the unit fills the staff list, which must still
                                        ' hold the test person.
                                        HrTestData.ChonDonVi(frm.DonViPhongBan)
                                        ma = CType(frm.grdViewDanhSachCanBo.DataSource, DataView).Cast(Of DataRowView).Select(Function(r) r("Ma_can_bo").ToString).ToList()
                                        frm.Close()
                                    End Sub)
        Assert.Equal("Bạn đã cập nhật thành công phòng ban !", String.Join("|", msgs))
        ' The logged-in user's department access list must stay empty after the department is
        ' added.
        Assert.Equal("", mdlCommon.gobjUser.ID_phong_ban_access_list)
        Assert.Equal(HrTestData.Ten_don_vi, units)
        Assert.Contains("PB6S01", ma)
    End Sub

    ''' <summary>The person clicked in the asset declarations list (4217) shows with the sex and contract type.</summary>
    <Fact>
    Public Sub AssetListShowsTheSexAndContractOfThePersonClicked()
        Dim id As Integer = HrTestData.CanBo("KK6S01", "Lý Thị Kê", New Date(1983, 3, 3), 1)
        ' Gives the person a contract of type 2, marked as in force.
        Db.Exec("INSERT INTO hrBienCheHopDong (ID_can_bo, ID_loai_hop_dong, Ngay_bat_dau_hop_dong, Hieu_luc_hop_dong) VALUES (@ID, 2, '2020-01-01', 1)", Db.P("@ID", id))
        Dim shown As String = ""
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim frm As New frmDanhSachKeKhaiTaiSan
                                        frm.Show()
                                        HrTestData.ChonDonVi(frm.DonViPhongBan)
                                        Dim dv As DataView = CType(frm.grdViewDanhSachCanBo.DataSource, DataView)
                                        ' Clicks the person's name, found by code in the list's
                                        ' DataView.
                                        UserInput.ClickCell(frm.grdViewDanhSachCanBo, "Ho_ten", dv.Cast(Of DataRowView).ToList().FindIndex(Function(r) r("Ma_can_bo").ToString = "KK6S01"))
                                        ' Joins the sex and contract texts shown in the quick view
                                        ' with "|", for comparison as one string.
                                        shown = frm.NhanSuHienThiNhanh.cmbGioi_tinh.Text & "|" & frm.NhanSuHienThiNhanh.cmbLoai_hop_dong.Text
                                        frm.Close()
                                    End Sub)
        ' Clicking the person must show no message.
        Assert.Equal("", String.Join("|", msgs))
        Assert.Equal("Nữ|Hợp đồng có thời hạn", shown)
    End Sub
End Class

Imports CYRITOR

''' <summary>
''' Jobs the other test classes leave out: the dossier's family, income, books, other-data and
''' file-keeping tabs; a record window of the staff menu; interruption periods; advanced search;
''' the staff figures.
''' </summary>
Public Class JobTests
    ''' <summary>
    ''' Passes the control and the handler's name straight through to RecordTests.Fire, so each test
    ''' here names an event handler as a string instead of pressing the button that owns it.
    ''' </summary>
    Private Shared Sub Fire(ByVal target As Object, ByVal handler As String)
        RecordTests.Fire(target, handler)
    End Sub

    ''' <summary>What a grid shows, row by row, in its visible column bound to Field (any case).</summary>
    Private Shared Function Shown(ByVal grd As DataGridView, ByVal Field As String) As List(Of String)
        ' The column is matched on its bound field, not its name, and ignoring case, so "Ho_ten"
        ' finds a column bound to "ho_ten"; hidden columns are skipped even when bound to the
        ' field.
        Dim col As DataGridViewColumn = grd.Columns.Cast(Of DataGridViewColumn).FirstOrDefault(Function(c) c.Visible AndAlso String.Equals(c.DataPropertyName, Field, StringComparison.OrdinalIgnoreCase))
        ' A missing column yields a one-item list naming the field rather than an empty one, so an
        ' Assert.Contains or Equal that later fails prints which field was not found.
        If col Is Nothing Then Return New List(Of String) From {"no column " & Field}
        ' FormattedValue is the text the grid shows after formatting, so dates and numbers come
        ' back as the user sees them; rows keep the grid's own order, which lets indexes from two
        ' calls on one grid line up.
        Return grd.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(col.Index).FormattedValue.ToString).ToList()
    End Function

    ''' <summary>
    ''' The dossier's family, income, books, other-data and file-keeping tabs, each hosted on one
    ''' plain form, get a value typed and saved; every save's message and every stored value is then
    ''' checked.
    ''' </summary>
    <Fact>
    Public Sub FamilyIncomeBooksOtherDataAndFileKeepingAreKept()
        ' id is the integer DossierTests.Prepare returns, used below as the person's ID for every
        ' Load_ call and every query.
        Dim id As Integer = DossierTests.Prepare()
        ' ON CONFLICT DO NOTHING lets the test run again on the same database without a key clash;
        ' 9691 is the relation picked in the family tab's combo below.
        Db.Exec("INSERT INTO hrQuanHe (ID_quan_he, Quan_he) VALUES (9691, 'Bố đẻ 6d') ON CONFLICT DO NOTHING")
        Dim msgs = DossierTests.Run(Sub(d)
                                        ' Each tab is a control, so it is added to this shown host
                                        ' form before its Load_ call; closing f at the end
                                        ' disposes of all five.
                                        Dim f As New Form
                                        f.Show()
                                        ' The family tab starts with cmdAdd_Click_1, the books tab
                                        ' below with the same name, while the income tab uses
                                        ' cmdAdd_Click; the names must match each control's
                                        ' handler exactly.
                                        Dim gd As New ThongTinGiaDinh : f.Controls.Add(gd) : gd.Load_ThongTin_QuanHeGiaDinh(id)
                                        Fire(gd, "cmdAdd_Click_1")
                                        gd.txtHo_ten_gia_dinh.Text = "Nguyễn Văn Bố"
                                        ' SelectedValue 9691 picks the relation inserted above, so
                                        ' the row can be found again by ID_quan_he in the query
                                        ' after the run.
                                        gd.cmbQuan_he.SelectedValue = 9691
                                        gd.cmbGioi_tinh_gia_dinh.SelectedValue = 0
                                        gd.txtNam_sinh_gia_dinh.Text = "1950"
                                        Fire(gd, "cmdSave_Click")
                                        ' The income tab's save gives the generic "thêm mới"
                                        ' message, unlike the other four tabs, which is why the
                                        ' second expected message differs in wording.
                                        Dim tn As New ThuNhapKhac_Ctr : f.Controls.Add(tn) : tn.Load_ThuNhapKhac(id)
                                        Fire(tn, "cmdAdd_Click")
                                        tn.txtLuongGiaDinh.Text = "12000000"
                                        tn.txtNhaDuocCap.Text = "Nhà tập thể"
                                        Fire(tn, "cmdSave_Click")
                                        Dim s As New frmSachDaXuatBan : f.Controls.Add(s) : s.Load_ThongTin_SachXuatBan(id)
                                        Fire(s, "cmdAdd_Click_1")
                                        s.txtSach_da_cong_bo.Text = "Giáo trình Giải tích"
                                        s.txtNha_xuat_ban.Text = "NXB Giáo dục"
                                        s.txtNam_xuat_ban.Text = "2020"
                                        Fire(s, "cmdSave_Click")
                                        ' The other-data and file-keeping tabs are saved without
                                        ' an add step, so their Load_ calls alone prepare the
                                        ' record that Lưu writes.
                                        Dim k As New ThongTinHoSoKhac : f.Controls.Add(k) : k.Load_ThongTinChinh(id)
                                        k.txtCapUyHienTai.Text = "Đảng ủy trường"
                                        Fire(k, "cmdSave_Click")
                                        Dim q As New ThongTinQuanLyHoSo : f.Controls.Add(q) : q.Load_ThongTinQuanLyHoSo(id)
                                        q.txtTen_kho.Text = "Kho hồ sơ A"
                                        q.txtThong_tin_luu_tru.Text = "Tủ 3, ngăn 2"
                                        Fire(q, "cmdSave_Click")
                                        f.Close()
                                    End Sub)
        ' One message per save, in the order the five tabs were saved; any extra prompt or refusal
        ' would shift the array and fail the comparison.
        Assert.Equal({"Bạn đã cập nhật thành công thông tin về quan hệ gia đình !", "Bạn đã thêm mới thành công!",
                      "Bạn đã cập nhật thành công thông tin sách xuất bản !", "Bạn đã cập nhật thành công thông tin nhân sự !",
                      "Bạn đã cập nhật thành công thông tin lưu trữ !"}, msgs.ToArray())
        Assert.Equal("Nguyễn Văn Bố", Db.Scalar("SELECT Ho_ten_gia_dinh FROM hrQuanHeGiaDinh WHERE ID_can_bo = @ID AND ID_quan_he = 9691", Db.P("@ID", id)).ToString)
        Assert.Equal("12000000", Db.Scalar("SELECT luong_gia_dinh FROM hrThuNhapKhac WHERE ID_can_bo = @ID", Db.P("@ID", id)).ToString)
        ' Nam_xuat_ban is compared as an integer, so the text "2020" typed in the year box must
        ' have been stored as the number 2020.
        Assert.Equal(2020, CInt(Db.Scalar("SELECT Nam_xuat_ban FROM hrSachXuatBan WHERE ID_can_bo = @ID", Db.P("@ID", id))))
        Assert.Equal("Đảng ủy trường", Db.Scalar("SELECT cap_uy_hien_tai FROM hrThongTinKhac WHERE ID_can_bo = @ID", Db.P("@ID", id)).ToString)
        Assert.Equal("Kho hồ sơ A", Db.Scalar("SELECT Ten_kho FROM hrThongTinLuuTru WHERE ID_can_bo = @ID", Db.P("@ID", id)).ToString)
    End Sub

    ''' <summary>The books tab: Sửa changes the book its list shows picked, as loaded or as clicked (one without a year too);
    ''' another person without books, or every book deleted, leaves nothing to change.</summary>
    <Fact>
    Public Sub BookShownIsTheOneChanged()
        ' Two people in the test unit: the first with two books, the second with none, so the same
        ' tab can be reloaded on a person without books.
        Dim id As Integer = HrTestData.CanBo("SX6D1", "Người viết sách", New Date(1975, 1, 1), 0)
        Dim khac As Integer = HrTestData.CanBo("SX6D2", "Người chưa viết sách", New Date(1976, 1, 1), 0)
        ' The second book has a NULL year, which is the case the summary's "one without a year"
        ' refers to.
        Db.Exec("INSERT INTO hrSachXuatBan (ID_can_bo, Ten_sach, Nha_xuat_ban, Nam_xuat_ban) VALUES (@ID, 'Sách 6d một', 'NXB Giáo dục', 2019), (@ID, 'Sách 6d hai', 'NXB Khoa học', NULL)", Db.P("@ID", id))
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim f As New Form
                                        f.Show()
                                        Dim s As New frmSachDaXuatBan : f.Controls.Add(s) : s.Load_ThongTin_SachXuatBan(id)
                                        ' Records the title box right after loading, so the first
                                        ' expected message shows which book the list picks on
                                        ' load: "Sách 6d một".
                                        d.Messages.Add(s.txtSach_da_cong_bo.Text)
                                        s.cmdEdit.PerformClick()
                                        s.txtGhi_chu_sach_xuat_ban.Text = "Tái bản"
                                        s.cmdSave.PerformClick()
                                        ' Clicking the first title then the second moves the pick
                                        ' twice, so the second edit proves the click, not the
                                        ' load, chose the book changed.
                                        UserInput.ClickCell(s.grdViewSachDaXuatBan, "Ten_sach", "Sách 6d một")
                                        UserInput.ClickCell(s.grdViewSachDaXuatBan, "Ten_sach", "Sách 6d hai")
                                        s.cmdEdit.PerformClick()
                                        s.txtGhi_chu_sach_xuat_ban.Text = "Bản mới"
                                        s.cmdSave.PerformClick()
                                        ' Reloading the same control on the person without books;
                                        ' the next Sửa must give "Bạn chưa có thông tin nào để
                                        ' sửa" instead of editing a book of the earlier person.
                                        s.Load_ThongTin_SachXuatBan(khac)
                                        s.cmdEdit.PerformClick()
                                        ' The book added here belongs to the second person, and
                                        ' chkAll with Xóa removes it again, which the count of
                                        ' zero at the end checks.
                                        s.cmdAdd.PerformClick()
                                        s.txtSach_da_cong_bo.Text = "Sách 6d ba"
                                        s.txtNha_xuat_ban.Text = "NXB Trẻ"
                                        s.cmdSave.PerformClick()
                                        d.Answer = MsgBoxResult.Yes
                                        s.chkAll.Checked = True
                                        ' In the expected list the question "Bạn có muốn xóa sách
                                        ' này không ?" is followed by the success message, so the
                                        ' deletion goes ahead with the Yes answer set just above.
                                        s.cmdDelete.PerformClick()
                                        ' With every book deleted, Sửa must again report nothing
                                        ' to change, the last "none" of the expected list.
                                        s.cmdEdit.PerformClick()
                                        f.Close()
                                    End Sub)
        Dim saved As String = "Bạn đã cập nhật thành công thông tin sách xuất bản !", none As String = "Bạn chưa có thông tin nào để sửa"
        ' Eight messages traced in order: the loaded title, two edits saved, Sửa on a person
        ' without books, the new book saved, the delete question, the deletion, and Sửa with
        ' nothing left.
        Assert.Equal({"Sách 6d một", saved, saved, none, saved, "Bạn có muốn xóa sách này không ?", "Bạn đã xóa thành công !", none}, msgs.ToArray())
        ' string_agg ordered by ID_sach_xuat_ban lists the books in insertion order, so "một" with
        ' "Tái bản" then "hai" with "Bản mới" shows each note landed on its own book.
        Assert.Equal("Sách 6d một: Tái bản|Sách 6d hai: Bản mới", Db.Scalar("SELECT string_agg(Ten_sach || ': ' || Ghi_chu_sach_xuat_ban, '|' ORDER BY ID_sach_xuat_ban) FROM hrSachXuatBan WHERE ID_can_bo = @ID", Db.P("@ID", id)).ToString)
        Assert.Equal(0L, CLng(Db.Scalar("SELECT COUNT(*) FROM hrSachXuatBan WHERE ID_can_bo = @ID", Db.P("@ID", khac))))
    End Sub

    ''' <summary>The appointments window of the staff menu: the person picked in its list, a removal from his post in its second tab;
    ''' a removal whose appointment was deleted in the first tab shows no post, and Sửa, Lưu rewrites no other removal.</summary>
    <Fact>
    Public Sub RemovalFromPostInTheAppointmentsWindow()
        Dim id As Integer = DossierTests.Prepare()
        Db.Exec("INSERT INTO hrChucVu (ID_chuc_vu, Ten_chuc_vu) VALUES (9692, 'Trưởng bộ môn 6d') ON CONFLICT DO NOTHING")
        ' The first appointment, in force, is the one the new removal must point to; RETURNING
        ' gives its generated ID for the post combo and the checks.
        Dim idBoNhiem As Integer = CInt(Db.Scalar("INSERT INTO hrBoNhiemChucVu (ID_can_bo, ID_chuc_vu, Tu_ngay_bo_nhiem, Trang_thai_hieu_luc) VALUES (@ID, 9692, '2020-01-01', 1) RETURNING ID_bo_nhiem_chuc_vu", Db.P("@ID", id)))
        ' Two later appointments, each with a removal; the last appointment is deleted in the window's first tab.
        Db.Exec("INSERT INTO hrChucVu (ID_chuc_vu, Ten_chuc_vu) VALUES (9693, 'Phó trưởng bộ môn 6d') ON CONFLICT DO NOTHING")
        ' Appointment 2022 on post 9693 and appointment 2023 on post 9692 get the removals MN/6d-2
        ' and MN/6d-3 below; only the 2023 one is deleted in the window.
        Dim idKhac As Integer = CInt(Db.Scalar("INSERT INTO hrBoNhiemChucVu (ID_can_bo, ID_chuc_vu, Tu_ngay_bo_nhiem, So_quyet_dinh_bo_nhiem) VALUES (@ID, 9693, '2022-01-01', 'BN/6d-2') RETURNING ID_bo_nhiem_chuc_vu", Db.P("@ID", id)))
        Dim idXoa As Integer = CInt(Db.Scalar("INSERT INTO hrBoNhiemChucVu (ID_can_bo, ID_chuc_vu, Tu_ngay_bo_nhiem, So_quyet_dinh_bo_nhiem) VALUES (@ID, 9692, '2023-01-01', 'BN/6d-3') RETURNING ID_bo_nhiem_chuc_vu", Db.P("@ID", id)))
        ' Hinh_thuc_mien_nhiem is stored as text here ('0', '1') though the check below reads it
        ' back with CInt.
        Db.Exec("INSERT INTO hrMienNhiemChucVu (ID_can_bo, ID_bo_nhiem_chuc_vu, Hinh_thuc_mien_nhiem, So_quyet_dinh_mien_nhiem, Ly_do_mien_nhiem) VALUES (@ID, @K, '0', 'MN/6d-2', 'Từ chức'), (@ID, @X, '1', 'MN/6d-3', 'Sáp nhập')", _
                Db.P("@ID", id), Db.P("@K", idKhac), Db.P("@X", idXoa))
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim frm As New frmQuanlyBonhiemChucvu
                                        frm.Show()
                                        ' The code typed in the name box narrows the staff list so
                                        ' that row 0 is that person.
                                        frm.DonViCanBo1.txtHo_ten.Text = "HS6A01"
                                        Dim grd As DataGridView = frm.DonViCanBo1.grdViewDanhSachNhanSu
                                        ' CurrentCell must be a visible cell, so the first visible
                                        ' cell of row 0 is taken; setting it alone is not relied
                                        ' on, and the change handler is fired explicitly next.
                                        grd.CurrentCell = grd.Rows(0).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                                        Fire(frm.DonViCanBo1, "grdViewDanhSachNhanSu_CurrentCellChanged")
                                        ' The first control of the selected tab is cast to the
                                        ' appointments control; the cast throws if the first tab
                                        ' holds anything else.
                                        Dim cv As QuaTrinhChucVu = CType(frm.TabQuaTrinh.SelectedTab.Controls(0), QuaTrinhChucVu)
                                        ' Ticks the Chon cell on the row whose decision number is
                                        ' BN/6d-3, so Xóa deletes the 2023 appointment and gives
                                        ' "Bạn xóa thành công!".
                                        UserInput.ClickCell(cv.grdViewQuaTrinhChucVu, "Chon", UserInput.RowOf(cv.grdViewQuaTrinhChucVu, "So_quyet_dinh_bo_nhiem", "BN/6d-3"))
                                        cv.cmdDelete.PerformClick()
                                        frm.TabQuaTrinh.SelectedIndex = 1
                                        Dim mn As QuaTrinhMienNhiemChucVu = CType(frm.TabQuaTrinh.SelectedTab.Controls(0), QuaTrinhMienNhiemChucVu)
                                        Fire(mn, "cmdAdd_Click")
                                        ' The post combo's value is an appointment ID, not a post
                                        ' ID, so idBoNhiem ties the new removal to the 2020
                                        ' appointment.
                                        mn.cmbChuc_vu.SelectedValue = idBoNhiem
                                        mn.cmbHinh_thuc_mien_nhiem.SelectedIndex = 1
                                        mn.txtSo_quyet_dinh_mien_nhiem.Text = "MN/6d"
                                        mn.txtLy_do_mien_nhiem.Text = "Chuyển công tác"
                                        Fire(mn, "cmdSave_Click")
                                        Dim grd2 As DataGridView = mn.grdViewQuaTrinhMienNhiemChucVu
                                        ' Clicking MN/6d-2 must show the post of its 2022
                                        ' appointment, "Phó trưởng bộ môn 6d"; clicking MN/6d-3
                                        ' must show an empty box because its appointment is gone.
                                        UserInput.ClickCell(grd2, "So_quyet_dinh_mien_nhiem", "MN/6d-2")
                                        d.Messages.Add("Chức vụ: " & mn.cmbChuc_vu.Text)
                                        UserInput.ClickCell(grd2, "So_quyet_dinh_mien_nhiem", "MN/6d-3")
                                        d.Messages.Add("Chức vụ: " & mn.cmbChuc_vu.Text)
                                        ' Sửa then Lưu on the MN/6d-3 row, whose post box is
                                        ' empty, must end in the refusal message and leave both
                                        ' older removals as they were.
                                        mn.cmdEdit.PerformClick()
                                        mn.cmdSave.PerformClick()
                                        frm.Close()
                                    End Sub)
        ' An empty post box: the given Lưu refuses the removal.
        Assert.Equal({"Bạn xóa thành công!", "Bạn đã thêm thành công!", "Chức vụ: Phó trưởng bộ môn 6d", "Chức vụ: ",
                      "Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh"}, msgs.ToArray())
        ' Reads back the removal saved for the 2020 appointment: it must belong to the person,
        ' carry form 1 from the combo's second item, and the number typed.
        Dim dr As DataRow = Db.Table("SELECT ID_can_bo, Hinh_thuc_mien_nhiem, So_quyet_dinh_mien_nhiem FROM hrMienNhiemChucVu WHERE ID_bo_nhiem_chuc_vu = @B", Db.P("@B", idBoNhiem)).Rows(0)
        Assert.Equal(id, CInt(dr("ID_can_bo")))
        Assert.Equal(1, CInt(dr("Hinh_thuc_mien_nhiem")))
        Assert.Equal("MN/6d", dr("So_quyet_dinh_mien_nhiem").ToString)
        ' Both older removals are still there with their own numbers, so the refused save
        ' overwrote neither.
        Assert.Equal("MN/6d-2|MN/6d-3", Db.Scalar("SELECT string_agg(So_quyet_dinh_mien_nhiem, '|' ORDER BY So_quyet_dinh_mien_nhiem) FROM hrMienNhiemChucVu WHERE ID_bo_nhiem_chuc_vu IN (@K, @X)", _
                     Db.P("@K", idKhac), Db.P("@X", idXoa)).ToString)
        ' The 2023 appointment row is really deleted, not just hidden in the list.
        Assert.Equal(0L, CLng(Db.Scalar("SELECT COUNT(*) FROM hrBoNhiemChucVu WHERE ID_bo_nhiem_chuc_vu = @X", Db.P("@X", idXoa))))
    End Sub

    ''' <summary>
    ''' The interruption window, opened on the unit of DossierTests, lists the period inserted for
    ''' its person and shows the visible columns in a set order.
    ''' </summary>
    <Fact>
    Public Sub InterruptionPeriodsOfTheUnitAreListed()
        Dim id As Integer = DossierTests.Prepare()
        ' Khong_xet_len_luong 1 fills the last column checked at the end; the content text is
        ' unique so Contains finds this row among other tests' rows.
        Db.Exec("INSERT INTO hrThoiGianGianDoan (ID_can_bo, Tu_ngay, Den_ngay, Noi_dung_gian_doan, Khong_xet_len_luong) VALUES (@ID, '2024-02-01', '2024-06-30', 'Nghỉ không lương 6d', 1)", Db.P("@ID", id))
        Dim shownRows As New List(Of String)
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim frm As New frmQuanLyThoiGianGianDoan
                                        frm.Show()
                                        Dim trv As TreeView = CType(frm.DonViPhongBan.Controls.Find("trvDonViPhongBan", True)(0), TreeView)
                                        ' First throws if no top-level node has that text, failing
                                        ' the test at once rather than checking an empty grid.
                                        trv.SelectedNode = trv.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Đơn vị hồ sơ 6a")
                                        shownRows.AddRange(Shown(frm.grdViewGianDoan, "Noi_dung_gian_doan"))
                                        ' All visible column names joined with commas become one
                                        ' more entry of shownRows, so the Contains check compares
                                        ' names and their order exactly.
                                        shownRows.Add(String.Join(",", frm.grdViewGianDoan.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.Name)))
                                        frm.Close()
                                    End Sub)
        ' Joining the messages must give an empty string: the window must open and list without
        ' any message box.
        Assert.Equal("", String.Join("|", msgs))
        Assert.Contains("Nghỉ không lương 6d", shownRows)
        Assert.Contains("Ma_can_bo,Ho_ten,Tu_ngay,Den_ngay,Noi_dung_gian_doan,Khong_xet_len_luong", shownRows)
    End Sub

    ''' <summary>Advanced search: a name searched in the unit picked, shown in the columns of the fields the user shows.</summary>
    <Fact>
    Public Sub AdvancedSearchShowsTheChosenFields()
        DossierTests.Prepare()
        Dim names As New List(Of String), codes As New List(Of String)
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim frm As New frmTimKiemNangCao
                                        frm.Show()
                                        Dim trv As TreeView = CType(frm.DonViPhongBan.Controls.Find("trvDonViPhongBan", True)(0), TreeView)
                                        trv.SelectedNode = trv.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Đơn vị hồ sơ 6a")
                                        ' The code typed in the name box must match only one
                                        ' person, so each of the two shown columns holds one
                                        ' value.
                                        frm.txtHo_ten.Text = "HS6A02"
                                        frm.cmdSearch.PerformClick()
                                        names.AddRange(Shown(frm.grdViewDanhSachCanBo, "Ho_ten"))
                                        codes.AddRange(Shown(frm.grdViewDanhSachCanBo, "Ma_can_bo"))
                                        frm.Close()
                                    End Sub)
        Assert.Equal("", String.Join("|", msgs))
        ' The name and code come from two calls on the same grid; one row each shows the search
        ' kept to that single person.
        Assert.Equal({"Nguyễn Văn HS6A02"}, names.ToArray())
        Assert.Equal({"HS6A02"}, codes.ToArray())
    End Sub

    ''' <summary>The staff figures: each department's staff counted in all and the women among them.</summary>
    <Fact>
    Public Sub StaffFiguresCountEachDepartment()
        DossierTests.Prepare()
        ' Three parallel lists of the statistics grid's shown text, one per column; an index found
        ' in dept picks the same row in the other two.
        Dim dept As New List(Of String), total As New List(Of String), women As New List(Of String)
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim frm As New frmThongKeSoLieu
                                        frm.Show()
                                        dept.AddRange(Shown(frm.grdViewThongKe, "Ten_phong_ban"))
                                        total.AddRange(Shown(frm.grdViewThongKe, "Tong_so"))
                                        women.AddRange(Shown(frm.grdViewThongKe, "So_luong_nu"))
                                        frm.Close()
                                    End Sub)
        Assert.Equal("", String.Join("|", msgs))
        ' IndexOf gives -1 when the department is absent; the assertion's message then lists every
        ' department shown.
        Dim i As Integer = dept.IndexOf("Phòng hồ sơ 6a")
        Assert.True(i >= 0, String.Join("|", dept))
        ' Both staff of the department are women (DossierTests.Prepare).
        Assert.Equal("2", total(i))
        ' Counts are compared as shown text, "2", since Shown returns formatted values.
        Assert.Equal("2", women(i))
    End Sub
    ''' <summary>Logins for a department's staff, from the users list's staff button: a name from the person's name, a password, both kept.</summary>
    <Fact>
    Public Sub StaffLoginsAreMadeForADepartment()
        ' Generating names and passwords for the DossierTests department, then one Lưu, must give
        ' a single success message.
        DossierTests.Prepare()
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim frm As New frmCanBoListUser
                                        frm.Show()
                                        frm.cmbPhong_ban.SelectedValue = DossierTests.ID_phong_ban
                                        frm.cmdCreateTenDangNhap.PerformClick()
                                        frm.cmdCreateMatKhau.PerformClick()
                                        frm.cmdLuu.PerformClick()
                                        frm.Close()
                                    End Sub)
        Assert.Equal({"Cập nhật thành công!"}, msgs.ToArray())
        ' Ordered by Ma_can_bo, so row 0 is HS6A01 and row 1 HS6A02.
        Dim t As DataTable = Db.Table("SELECT UserName, PassWord FROM hrHoSoChinh WHERE ID_phong_ban = @PB ORDER BY Ma_can_bo", Db.P("@PB", DossierTests.ID_phong_ban))
        ' The given name (last word) and the initials of the others: Nguyễn Văn HS6A01 -> HS6A01NV.
        Assert.Equal("HS6A01NV", t.Rows(0)("UserName").ToString)
        Assert.Equal("HS6A02NV", t.Rows(1)("UserName").ToString)
        ' Only the password length is fixed, 10 characters; its content is not checked.
        Assert.Equal(10, t.Rows(0)("PassWord").ToString.Length)
    End Sub
    ''' <summary>A one-word name gives itself as the login, and a login another department already holds gets a suffix.</summary>
    <Fact>
    Public Sub StaffLoginsAreNeverBlankNorTakenInAnotherDepartment()
        DossierTests.Prepare()
        ' A second unit with two departments of its own, so a login held in one department can
        ' clash with a name made in the other.
        Db.Exec("INSERT INTO hrDonVi (ID_don_vi, Ma_don_vi, Ten_don_vi) VALUES (9766, 'ZZ6H', 'Đơn vị tài khoản 6h') ON CONFLICT DO NOTHING")
        Db.Exec("INSERT INTO hrPhongBan (ID_phong_ban, Ma_phong_ban, Ten_phong_ban, ID_don_vi, ID_phong_ban_cha) VALUES (9778, 'ZZ6H3', 'Phòng tài khoản 6h', 9766, 0), " & _
                "(9779, 'ZZ6H4', 'Phòng tài khoản khác 6h', 9766, 0) ON CONFLICT DO NOTHING")
        ' Removes the three people first, so logins made in an earlier run cannot take names and
        ' change the suffixes expected.
        Db.Exec("DELETE FROM hrHoSoChinh WHERE Ma_can_bo IN ('TK6H1', 'TK6H2', 'TK6H3')")
        ' TK6H1 has a one-word name; TK6H2 in department 9778 would get Khoa6hLV, which TK6H3 in
        ' department 9779 already holds.
        Db.Exec("INSERT INTO hrHoSoChinh (Ma_can_bo, Ho_ten, Ngay_sinh, ID_gioi_tinh, ID_phong_ban, ID_trang_thai_lam_viec, UserName) VALUES " & _
                "('TK6H1', 'Thuyên', '1980-05-20', 1, 9778, 1, NULL), ('TK6H2', 'Lê Văn Khoa6h', '1980-05-20', 1, 9778, 1, NULL), " & _
                "('TK6H3', 'Lê Văn Khoa6h', '1980-05-20', 1, 9779, 1, 'Khoa6hLV')")
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim frm As New frmCanBoListUser
                                        frm.Show()
                                        frm.cmbPhong_ban.SelectedValue = 9778
                                        frm.cmdCreateTenDangNhap.PerformClick()
                                        frm.cmdCreateMatKhau.PerformClick()
                                        frm.cmdLuu.PerformClick()
                                        frm.Close()
                                    End Sub)
        Assert.Equal({"Cập nhật thành công!"}, msgs.ToArray())
        Dim t As DataTable = Db.Table("SELECT UserName FROM hrHoSoChinh WHERE Ma_can_bo IN ('TK6H1', 'TK6H2') ORDER BY Ma_can_bo")
        ' "Thuyên" has no other words, so the login is the name itself without its diacritic:
        ' "Thuyen", never blank.
        Assert.Equal("Thuyen", t.Rows(0)("UserName").ToString)
        ' Khoa6hLV, given name plus initials L and V, is taken in the other department, so the
        ' suffix 1 makes Khoa6hLV1.
        Assert.Equal("Khoa6hLV1", t.Rows(1)("UserName").ToString)
    End Sub
    ''' <summary>The retirement window's list of the retired shows each person's code and name beside the decision.</summary>
    <Fact>
    Public Sub RetiredListShowsThePeopleAndTheirDecision()
        Dim id As Integer = HrTestData.CanBo("NH6D1", "Vũ Văn Nghỉ", New Date(1960, 2, 2), 0)
        ' A decision row with its number NH6D/QĐ; the retirement row points to it by ID, and the
        ' list must show that number beside the person.
        Dim q As Integer = CInt(Db.Scalar("INSERT INTO hrQuyetDinh (ID_can_bo, Loai_quyet_dinh, So_quyet_dinh) VALUES (@ID, 0, 'NH6D/QĐ') RETURNING ID_quyet_dinh", Db.P("@ID", id)))
        Db.Exec("INSERT INTO hrNghiHuu (ID_can_bo, ID_quyet_dinh_nghi_huu, Nam_nghi_huu, Thang_nghi_huu, Dot_nghi_huu, Ngay_nghi_huu, ID_phong_ban_nghi_huu) " & _
                "VALUES (@ID, @Q, 2024, 5, 1, '2024-06-01', @PB)", Db.P("@ID", id), Db.P("@Q", q), Db.P("@PB", HrTestData.ID_phong_ban))
        Dim shownRow As String = ""
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim frm As New frmQuanlyNghiHuu
                                        frm.Show()
                                        ' Selects the test unit's node in the retirement window's
                                        ' own tree, the tab of the retired, and the year 2024 of
                                        ' the retirement row.
                                        HrTestData.ChonDonVi(frm.DonViToChuc)
                                        frm.TabControl1.SelectedTab = frm.TabDaVeHuu
                                        HrTestData.Chon(frm.cmbNam_nghi_huu, 2024)
                                        frm.cmdSearch.PerformClick()
                                        ' Index of the person's code in the list; the same index
                                        ' reads the name and decision columns, since Shown keeps
                                        ' grid row order. If the code is absent, shownRow stays ""
                                        ' and the final Equal fails showing it.
                                        Dim i As Integer = Shown(frm.grdDanhSachNghiHuu, "Ma_can_bo").IndexOf("NH6D1")
                                        If i >= 0 Then shownRow = Shown(frm.grdDanhSachNghiHuu, "Ho_ten")(i) & "|" & Shown(frm.grdDanhSachNghiHuu, "So_quyet_dinh")(i)
                                        frm.Close()
                                    End Sub)
        Assert.Equal("", String.Join("|", msgs))
        Assert.Equal("Vũ Văn Nghỉ|NH6D/QĐ", shownRow)
    End Sub
    ''' <summary>Current salaries imported from a workbook (kind 5 of the import window): the scale found by its name, the grade, share, coefficient and date kept.</summary>
    <Fact>
    Public Sub CurrentSalariesAreImportedFromExcel()
        Dim id As Integer = HrTestData.CanBo("IL6D1", "Đặng Văn Nhập", New Date(1982, 8, 8), 0)
        ' Scale 9661 is found in the sheet by its name "Giảng viên 6d", so the import must turn
        ' the name into this ID.
        Db.Exec("INSERT INTO hrNgachLuong (ID_ngach_luong, Ma_ngach_luong, Ten_ngach_luong, So_nam_nang_bac, So_bac_luong) VALUES (9661, 'V.07.6D', 'Giảng viên 6d', 3, 9) ON CONFLICT DO NOTHING")
        ' The person's existing salary row, grade 1 and coefficient 2.34, is the one the import
        ' must update to grade 4 and 3.33.
        Db.Exec("INSERT INTO hrLuong (ID_can_bo, ID_ngach_luong, Bac_luong, He_so_luong) VALUES (@ID, 9661, 1, 2.34)", Db.P("@ID", id))
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "luong6d.xlsx")
        Using wb As New ClosedXML.Excel.XLWorkbook()
            Dim ws = wb.Worksheets.Add("Luong")
            ' Row one holds field names, row two captions, row three data; the number and date
            ' cells are written with their .NET types, not as text.
            Dim rows As Object()() = {New Object() {"Ma_can_bo", "ID_ngach_luong", "Bac_luong", "Phan_tram_huong_luong", "He_so_luong", "Ngay_huong_luong"},
                                      New Object() {"Mã cán bộ", "Ngạch", "Bậc", "% hưởng", "Hệ số", "Ngày hưởng"},
                                      New Object() {"IL6D1", "Giảng viên 6d", 4, 100, 3.33, New Date(2024, 7, 1)}}
            For r As Integer = 0 To rows.Length - 1
                For c As Integer = 0 To rows(r).Length - 1
                    ws.Cell(r + 1, c + 1).Value = rows(r)(c)
                Next
            Next
            wb.SaveAs(file)
        End Using
        Dim msgs = DossierTests.Run(Sub(d)
                                        ' Any form not named DialogForm gets False and is left
                                        ' alone; the file dialog gets the path typed and its
                                        ' accept button pressed, and True.
                                        d.OnForm = Function(f)
                                                       If f.GetType().Name <> "DialogForm" Then Return False
                                                       Dim boxes As New List(Of ComboBox)
                                                       ' Walks every nested control, because the path box
                                                       ' may sit inside panels; only plain ComboBox
                                                       ' instances in DropDown style are kept, and the
                                                       ' first found gets the path.
                                                       Dim walk As Action(Of Control) = Sub(c)
                                                                                            For Each x As Control In c.Controls
                                                                                                If x.GetType() Is GetType(ComboBox) AndAlso CType(x, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then boxes.Add(CType(x, ComboBox))
                                                                                                walk(x)
                                                                                            Next
                                                                                        End Sub
                                                       walk(f)
                                                       boxes.First().Text = file
                                                       CType(f.AcceptButton, Button).PerformClick()
                                                       Return True
                                                   End Function
                                        Dim frm As New frmNhapKhauDuLieu
                                        frm.Show()
                                        frm.cmdOpen.PerformClick()
                                        ' Index 5 of the kind combo is the current-salary kind;
                                        ' the tests depend on the combo's item order.
                                        frm.cmbLoaiDuLieu.SelectedIndex = 5
                                        frm.cmdUpdate.PerformClick()
                                        frm.Close()
                                    End Sub)
        Assert.Contains("Bạn đã cập nhật dữ liệu thành công", msgs.Last())
        Dim dr As DataRow = Db.Table("SELECT ID_ngach_luong, Bac_luong, Phan_tram_huong_luong, He_so_luong, Ngay_huong_luong FROM hrLuong WHERE ID_can_bo = @ID", Db.P("@ID", id)).Rows(0)
        ' 9661 shows the scale name was matched to its ID; grade, share and date follow from the
        ' third sheet row.
        Assert.Equal(9661, CInt(dr("ID_ngach_luong")))
        Assert.Equal(4, CInt(dr("Bac_luong")))
        Assert.Equal(100D, CDec(dr("Phan_tram_huong_luong")))
        ' Numbers and dates keep their type from the workbook, so the users' culture reads them right.
        Assert.Equal(3.33D, CDec(dr("He_so_luong")))
        Assert.Equal(New Date(2024, 7, 1), CDate(dr("Ngay_huong_luong")))
    End Sub

    ''' <summary>Quản lý lương tháng: the payroll computed and saved, then In › Danh sách lương đã tính lists each person's line.</summary>
    <Fact>
    Public Sub ComputedPayrollPrintsItsLines()
        HrTestData.Prepare()
        Db.Exec("INSERT INTO hrNgachLuong (ID_ngach_luong, Ma_ngach_luong, Ten_ngach_luong, So_nam_nang_bac, So_bac_luong) VALUES (9681, 'V.07.6E', 'Giảng viên 6e', 3, 8) ON CONFLICT DO NOTHING")
        ' The person in the test unit with scale 9681, grade 3 and amount 7020000, whose line the
        ' printout must hold.
        Dim id As Integer = HrTestData.CanBo("LDX1", "Người lương đã tính", New Date(1984, 4, 4), 1)
        Db.Exec("INSERT INTO hrLuong (ID_can_bo, ID_ngach_luong, Bac_luong, He_so_luong, Phan_tram_huong_luong, So_tien_luong, Ngay_huong_luong, Ngay_xet_luong_lan_sau) VALUES (@ID, 9681, 3, 3.0, 100, 7020000, '2024-01-01', '2027-01-01')", Db.P("@ID", id))
        Dim shown As New List(Of String)
        ' HrTestData.Run restores the thread's culture after the work; the function returns the
        ' messages collected while the window ran.
        Dim msgs = HrTestData.Run(Function()
                                      Using d As New DialogCloser()
                                          ' Any report window is read into shown and closed at
                                          ' once, so printing ends without a report left open.
                                          d.OnForm = Function(f As Form)
                                                         If TypeOf f IsNot frmReportView Then Return False
                                                         shown.AddRange(CvPrintTests.Lines(CType(f, frmReportView).C1Report1))
                                                         f.Close()
                                                         Return True
                                                     End Function
                                          ' Opens the monthly salary window on the test unit and
                                          ' month 6 and searches, as a user does.
                                          Dim frm As frmQuanLyLuongThang = HrTestData.LuongThang(6)
                                          ' Lưu saves the computed list; searching again before
                                          ' printing makes the print read the saved list.
                                          frm.cmdSave.PerformClick()
                                          frm.cmdSearch.PerformClick()
                                          frm.cmdPrintLuongDaXet.PerformClick()
                                          frm.Close()
                                          Return d.Messages
                                      End Using
                                  End Function)
        ' The message carries the current year, built from Today, so the test expects month 6 of
        ' the year it runs in.
        Assert.Equal({"Thêm mới thành công danh sách tính lương tháng 6 năm " & Today.Year & "!"}, msgs.ToArray())
        ' A line beginning with code, name, scale code and grade, separated by " | ", proves the
        ' person's saved line was printed.
        Assert.Contains(shown, Function(l) l.StartsWith("LDX1 | Người lương đã tính | V.07.6E | 3"))
    End Sub

    ''' <summary>Bảo hiểm: a period saved without its kind is refused; once the kind is chosen, Lưu saves it.</summary>
    <Fact>
    Public Sub InsurancePeriodIsSavedOnceTheMissingFieldIsFilled()
        Dim id As Integer = DossierTests.Prepare()
        ' Removes earlier periods so the date read back after saving can only come from the period
        ' saved here.
        Db.Exec("DELETE FROM hrBaoHiemQuanTrinh WHERE ID_can_bo = @ID", Db.P("@ID", id))
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim ctl As New BaoHiem
                                        Dim f As New Form
                                        f.Controls.Add(ctl)
                                        f.Show()
                                        ctl.Load_BaoHiemQuaTrinh(id)
                                        ctl.cmdAdd.PerformClick()
                                        ctl.dtpTu_thang_nam_bh.Value = New Date(2020, 1, 1)
                                        ' Checked must be set, or the date picker counts as empty;
                                        ' the kind combo still has no value here.
                                        ctl.dtpTu_thang_nam_bh.Checked = True
                                        ' First Lưu without a kind must be refused; after the kind
                                        ' is chosen, the second Lưu adds the period.
                                        ctl.cmdSave.PerformClick()
                                        ctl.cmbLoai_phat_sinh_bao_hiem.SelectedValue = 1
                                        ctl.cmdSave.PerformClick()
                                        f.Close()
                                    End Sub)
        Assert.Equal({"Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", "Bạn đã thêm mới thành công!"}, msgs.ToArray())
        Assert.Equal(New Date(2020, 1, 1), CDate(Db.Scalar("SELECT Tu_ngay_bao_hiem FROM hrBaoHiemQuanTrinh WHERE ID_can_bo = @ID", Db.P("@ID", id))))
    End Sub

    ''' <summary>Opened from the main window's tree: Nghỉ hưu's three lists and the dossier's Bồi dưỡng tab show Vietnamese headers, not the database's names; the tab's buttons show their captions on screen.</summary>
    <Fact>
    Public Sub RetirementListsAndTrainingTabShowCaptions()
        DossierTests.Prepare()
        Dim heads As New List(Of String), inked As New List(Of Integer), msgs As New List(Of String)
        Ui.Run(Sub()
                   ' The main window is opened for real, and its size is set so the training tab's
                   ' buttons lie on screen where their pixels can be copied.
                   Dim main As frmMain = StartTests.OpenMain(msgs)
                   main.Size = New Size(1580, 980)
                   ' Picks the tree node whose Tag equals the menu ID, calls the tree's private
                   ' double-click handler through reflection, and returns the MDI child that
                   ' becomes active.
                   Dim open As Func(Of String, Form) = Function(id As String)
                                                           Dim tv As TreeView = main.tvHoSoNhanSu
                                                           tv.SelectedNode = tv.Nodes.Cast(Of TreeNode).First(Function(n) n.Tag.ToString = id)
                                                           main.GetType().GetMethod("trvChuc_nang_DoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main, New Object() {tv, EventArgs.Empty})
                                                           Return main.ActiveMdiChild
                                                       End Function
                   Try
                       Dim nh As frmQuanlyNghiHuu = CType(open("4213"), frmQuanlyNghiHuu)
                       ' Collects visible header texts of the three retirement lists; hidden
                       ' columns may keep raw field names without failing the check.
                       For Each g As DataGridView In {nh.grdViewDanhSachDuKienXet, nh.grdDanhSachDaXet, nh.grdDanhSachNghiHuu}
                           heads.AddRange(g.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.HeaderText))
                       Next
                       nh.Close()
                       Dim frm As frmHoSoNhanSu = CType(open("4204"), frmHoSoNhanSu)
                       Dim tab As TabPage = frm.QuaTrinhBoiDuongNghiepVu.Parent
                       ' The tab page is clicked through its outer tab first, then its own tab, so
                       ' the training control is shown and laid out.
                       UserInput.ClickTab(frm.TabNhanSu, CType(tab.Parent.Parent, TabPage))
                       UserInput.ClickTab(CType(tab.Parent, TabControl), tab)
                       Dim bd As QuaTrinhBoiDuongNghiepVu = frm.QuaTrinhBoiDuongNghiepVu
                       heads.AddRange(bd.grdViewBoiDuong.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.HeaderText))
                       ' The caption's dark pixels, as the screen shows the button.
                       main.Refresh()
                       For Each b As Button In {bd.cmdAdd, bd.cmdSave}
                           ' Copies the button's screen area into a bitmap of its size, so only
                           ' pixels as drawn on screen are counted.
                           Using bmp As New Bitmap(b.Width, b.Height), g As Graphics = Graphics.FromImage(bmp)
                               g.CopyFromScreen(b.PointToScreen(Point.Empty), Point.Empty, b.Size)
                               ' Counts pixels with brightness under 0.4 inside a 4-pixel margin:
                               ' for a 75 by 23 button, x runs 4 to 70 and y 4 to 18; a caption
                               ' drawn in dark ink gives a count above zero.
                               inked.Add(Enumerable.Range(4, b.Width - 8).Sum(Function(x) Enumerable.Range(4, b.Height - 8).Count(Function(y) bmp.GetPixel(x, y).GetBrightness() < 0.4)))
                           End Using
                       Next
                   Finally
                       ' Closing main in Finally keeps a failed step from leaving the main window
                       ' open for later tests.
                       main.Close()
                   End Try
               End Sub)
        Assert.Equal("", String.Join("|", msgs))
        Assert.Contains("Họ tên", heads)
        Assert.Contains("Đơn vị bồi dưỡng", heads)
        ' No visible header may contain an underscore, so none shows a database field name such as
        ' Ho_ten.
        Assert.DoesNotContain(heads, Function(h) h.Contains("_"))
        Assert.All(inked, Sub(n) Assert.True(n > 0))
    End Sub
End Class

''' <summary>Records of a staff member kept from his dossier's tabs: main data, contract, insurance, training.</summary>
Public Class RecordTests
    ''' <summary>Calls a handler of a form or control by name, as its button or list would.</summary>
    Friend Shared Sub Fire(ByVal target As Object, ByVal handler As String, Optional ByVal e As EventArgs = Nothing)
        ' GetMethod with Public, NonPublic and Instance finds private handlers too, and the
        ' handler is invoked with a Nothing sender and e or EventArgs.Empty. An unknown name makes
        ' GetMethod return Nothing, and the chained Invoke then throws NullReferenceException. An
        ' exception raised inside the handler arrives wrapped in TargetInvocationException.
        target.GetType().GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance) _
            .Invoke(target, New Object() {Nothing, If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>
    ''' This test saves contact data, then tries a staff code another member already holds.
    ''' </summary>
    <Fact>
    Public Sub MainDataIsSavedFromTheDossier()
        DossierTests.Prepare()
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim frm As New frmHoSoNhanSu(Nothing, DossierTests.IdOf("HS6A02"))
                                        frm.Show()
                                        frm.HoSoChinh.txtDien_thoai_di_dong.Text = "0912345678"
                                        frm.HoSoChinh.txtEmail.Text = "hs6a02@example.org"
                                        ' The birth-date picker is ticked before each save here,
                                        ' so its date counts as filled in.
                                        frm.HoSoChinh.dtpNgay_sinh.Checked = True
                                        ' Fire calls the handler directly, bypassing the Enabled
                                        ' and Visible checks that PerformClick would apply to the
                                        ' button.
                                        Fire(frm.HoSoChinh, "cmdSave_Click")
                                        frm.Close()
                                    End Sub)
        Assert.Contains("Bạn đã cập nhật thành công thông tin nhân sự !", msgs)
        ' Ho_ten is read back too, so the test also shows the save left the name set by Prepare
        ' untouched.
        Dim dr As DataRow = Db.Table("SELECT Dien_thoai_di_dong, Email, Ho_ten FROM hrHoSoChinh WHERE Ma_can_bo = 'HS6A02'").Rows(0)
        Assert.Equal("0912345678", dr("Dien_thoai_di_dong").ToString)
        Assert.Equal("hs6a02@example.org", dr("Email").ToString)
        Assert.Equal("Nguyễn Văn HS6A02", dr("Ho_ten").ToString)
        ' A code another staff member holds is refused.
        msgs = DossierTests.Run(Sub(d)
                                    Dim frm As New frmHoSoNhanSu(Nothing, DossierTests.IdOf("HS6A02"))
                                    frm.Show()
                                    ' HS6A01 belongs to the other staff member Prepare created.
                                    ' The save is expected to refuse it with the message checked
                                    ' below.
                                    frm.HoSoChinh.txtMa_can_bo.Text = "HS6A01"
                                    frm.HoSoChinh.dtpNgay_sinh.Checked = True
                                    Fire(frm.HoSoChinh, "cmdSave_Click")
                                    frm.Close()
                                End Sub)
        Assert.Contains("Mã cán bộ HS6A01 đã tồn tại, bạn hãy nhập mã khác !", msgs)
    End Sub

    <Fact>
    Public Sub ContractIsAddedOnceAndTheOldOneEnds()
        ' Here Prepare's return value is the staff member the contracts are added to.
        Dim id As Integer = DossierTests.Prepare()
        ' Each call builds a new HopDong control on its own form and returns that run's messages.
        ' Nothing on screen carries from one addition to the next, so only stored rows link the
        ' three calls.
        Dim add = Function(soQD As String, batDau As Date)
                      Return DossierTests.Run(Sub(d)
                                                  Dim ctl As New HopDong
                                                  Dim f As New Form
                                                  f.Controls.Add(ctl)
                                                  f.Show()
                                                  ctl.Load_ThongTin_HopDong(id)
                                                  ' Add mode has to be entered before the fields are
                                                  ' filled, or the save would not add.
                                                  Fire(ctl, "cmdAdd_Click_1")
                                                  ' Contract type 2 is picked by value.
                                                  ctl.cmbLoai_hop_dong.SelectedValue = 2
                                                  ctl.txtSo_quyet_dinh_hop_dong.Text = soQD
                                                  ' The decision date and the start date both take
                                                  ' batDau and are ticked, so the rows sort by that
                                                  ' start date later.
                                                  ctl.dtpNgay_quyet_dinh_hop_dong.Value = batDau
                                                  ctl.dtpNgay_quyet_dinh_hop_dong.Checked = True
                                                  ctl.dtpNgay_bat_dau_hop_dong.Value = batDau
                                                  ctl.dtpNgay_bat_dau_hop_dong.Checked = True
                                                  ' A 12-month term is set, read back on the newest
                                                  ' row.
                                                  ctl.txtThoi_han_hop_dong.Text = "12"
                                                  ctl.chkHieu_luc_hop_dong.Checked = True
                                                  Fire(ctl, "cmdSave_Click")
                                                  f.Close()
                                              End Sub)
                  End Function
        ' The 2020 and then the 2021 contract must each be reported added.
        Assert.Contains("Bạn đã thêm mới thành công thông tin hợp đồng!", add("HD-6A-1", New Date(2020, 1, 1)))
        Assert.Contains("Bạn đã thêm mới thành công thông tin hợp đồng!", add("HD-6A-2", New Date(2021, 1, 1)))
        ' The same decision again is refused.
        Assert.DoesNotContain("Bạn đã thêm mới thành công thông tin hợp đồng!", add("HD-6A-2", New Date(2022, 1, 1)))
        ' Ordering by start date puts the 2020 contract at row 0 and the 2021 one at row 1.
        Dim dt As DataTable = Db.Table("SELECT So_quyet_dinh_hop_dong, Hieu_luc_hop_dong, Thoi_han_hop_dong FROM hrBienCheHopDong WHERE ID_can_bo = @ID ORDER BY Ngay_bat_dau_hop_dong", Db.P("@ID", id))
        ' Two rows means the repeated decision number with a 2022 start added nothing.
        Assert.Equal(2, dt.Rows.Count)
        ' Only the newest contract stays in force.
        Assert.False(CBool(dt.Rows(0)("Hieu_luc_hop_dong")))
        Assert.True(CBool(dt.Rows(1)("Hieu_luc_hop_dong")))
        Assert.Equal("12", dt.Rows(1)("Thoi_han_hop_dong").ToString)
    End Sub

    ''' <summary>A contract type picked, then cleared with the Delete key: Lưu asks for the type and stores nothing.</summary>
    <Fact>
    Public Sub ContractTypeClearedWithDeleteIsAskedFor()
        ' A freshly created staff member has no contract rows, so any stored row would come from
        ' this save.
        Dim id As Integer = HrTestData.CanBo("HD6N01", "Đỗ Văn Khoá", New Date(1984, 4, 4), 1)
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim ctl As New HopDong
                                        Dim f As New Form
                                        f.Controls.Add(ctl)
                                        f.Show()
                                        ctl.Load_ThongTin_HopDong(id)
                                        Fire(ctl, "cmdAdd_Click_1")
                                        ctl.cmbLoai_hop_dong.SelectedValue = 2
                                        ' The combo box is focused and the Delete KeyDown handler
                                        ' fired directly. Clearing the picked type relies on that
                                        ' handler alone.
                                        ctl.cmbLoai_hop_dong.Focus()
                                        Fire(ctl, "cmbLoai_hop_dong_KeyDown", New KeyEventArgs(Keys.Delete))
                                        ctl.txtSo_quyet_dinh_hop_dong.Text = "HD-6N-1"
                                        ' Both date pickers are ticked with their default values,
                                        ' so only the cleared type is missing.
                                        ctl.dtpNgay_quyet_dinh_hop_dong.Checked = True
                                        ctl.dtpNgay_bat_dau_hop_dong.Checked = True
                                        Fire(ctl, "cmdSave_Click")
                                        f.Close()
                                    End Sub)
        ' Only the red-box validation message may appear; no success message.
        Assert.Equal({"Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh"}, msgs.ToArray())
        ' CLng makes the count comparable with 0L whatever integer type the driver returns.
        Assert.Equal(0L, CLng(Db.Scalar("SELECT COUNT(*) FROM hrBienCheHopDong WHERE ID_can_bo = @ID", Db.P("@ID", id))))
    End Sub

    ''' <summary>A contract edited with its decision number kept records the user's name as its last editor.</summary>
    <Fact>
    Public Sub ContractEditedKeepingItsNumberNamesItsEditor()
        ' The existing contract is written straight to the table, with no editor recorded by the
        ' program.
        Dim id As Integer = HrTestData.CanBo("HD6N02", "Đỗ Thị Sửa", New Date(1985, 5, 5), 2)
        Db.Exec("INSERT INTO hrBienCheHopDong (ID_can_bo, ID_loai_hop_dong, Ngay_bat_dau_hop_dong, Ngay_quyet_dinh_hop_dong, So_quyet_dinh_hop_dong) VALUES (@ID, 2, '2019-01-01', '2019-01-01', 'HD-6N-2')", Db.P("@ID", id))
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim ctl As New HopDong
                                        Dim f As New Form
                                        f.Controls.Add(ctl)
                                        f.Show()
                                        ctl.Load_ThongTin_HopDong(id)
                                        ' With a single contract loaded, Sửa works on it without
                                        ' any row being clicked.
                                        Fire(ctl, "cmdEdit_Click")
                                        ctl.txtGhi_chu_hop_dong.Text = "Gia hạn"
                                        Fire(ctl, "cmdSave_Click")
                                        f.Close()
                                    End Sub)
        Assert.Equal({"Bạn đã cập nhật thành công thông tin về hợp đồng !"}, msgs.ToArray())
        ' The save stamps ModifyUserName with the user name of this test session, "admin".
        Assert.Equal("admin", Db.Scalar("SELECT ModifyUserName FROM hrBienCheHopDong WHERE ID_can_bo = @ID", Db.P("@ID", id)).ToString)
    End Sub

    <Fact>
    Public Sub InsurancePeriodIsAddedFromTheMonthChosen()
        ' Here Prepare's return value is the staff member the period is added to.
        Dim id As Integer = DossierTests.Prepare()
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim ctl As New BaoHiem
                                        Dim f As New Form
                                        f.Controls.Add(ctl)
                                        f.Show()
                                        ctl.Load_BaoHiemQuaTrinh(id)
                                        Fire(ctl, "cmdAdd_Click")
                                        ctl.cmbLoai_phat_sinh_bao_hiem.SelectedValue = 1
                                        ' The dates are mid-month: 17 March to 5 December 2019.
                                        ' The save widens them to whole months, 1 March to 31
                                        ' December, which is 10 months counted inclusively.
                                        ctl.dtpTu_thang_nam_bh.Value = New Date(2019, 3, 17)
                                        ctl.dtpTu_thang_nam_bh.Checked = True
                                        ctl.dtpDen_thang_nam_bh.Value = New Date(2019, 12, 5)
                                        ctl.dtpDen_thang_nam_bh.Checked = True
                                        ' "2,34" uses a comma as decimal separator and is stored
                                        ' as 2.34, as the final assertion expects.
                                        ctl.txtHe_so_luong_dong_bhxh.Text = "2,34"
                                        ctl.txtTy_le_dong_BHXH.Text = "8"
                                        Fire(ctl, "cmdSave_Click")
                                        ' The list shows the period's kind and the total counts its ten months.
                                        d.Messages.Add(ctl.grdViewBaoHiemQuaTrinh.Rows(0).Cells("Ten_bao_hiem_loai_phat_sinh").FormattedValue.ToString & "|" & ctl.lblTong_so_nam.Text & "|" & ctl.lblTong_so_thang.Text)
                                        f.Close()
                                    End Sub)
        Assert.Contains("Bạn đã thêm mới thành công!", msgs)
        ' The expected values are the kind's name Tăng mới, 0 whole years, and 10 months. Ten
        ' months is under twelve, so the year total stays 0.
        Assert.Equal("Tăng mới|0|10", msgs.Last)
        Dim dr As DataRow = Db.Table("SELECT Tu_ngay_bao_hiem, Den_ngay_bao_hiem, He_so_luong_dong_bhxh, So_thang_dong_bao_hiem FROM hrBaoHiemQuanTrinh WHERE ID_can_bo = @ID", Db.P("@ID", id)).Rows(0)
        ' March through December inclusive: 12 − 3 + 1 = 10.
        Assert.Equal(10, CInt(dr("So_thang_dong_bao_hiem")))
        Assert.Equal(New Date(2019, 3, 1), CDate(dr("Tu_ngay_bao_hiem")))
        Assert.Equal(New Date(2019, 12, 31), CDate(dr("Den_ngay_bao_hiem")))
        Assert.Equal(2.34D, CDec(dr("He_so_luong_dong_bhxh")))
    End Sub

    ''' <summary>Lưu with the start month left unticked asks for it and stores nothing.</summary>
    <Fact>
    Public Sub InsurancePeriodWithoutItsStartMonthIsAskedFor()
        ' A fresh staff member with no periods, so the zero count below shows nothing was stored.
        Dim id As Integer = HrTestData.CanBo("BH6N01", "Hà Văn Bảo", New Date(1981, 1, 1), 1)
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim ctl As New BaoHiem
                                        Dim f As New Form
                                        f.Controls.Add(ctl)
                                        f.Show()
                                        ctl.Load_BaoHiemQuaTrinh(id)
                                        Fire(ctl, "cmdAdd_Click")
                                        ctl.cmbLoai_phat_sinh_bao_hiem.SelectedValue = 1
                                        ' Only the kind is chosen; both month pickers stay
                                        ' unticked when Lưu is fired.
                                        Fire(ctl, "cmdSave_Click")
                                        f.Close()
                                    End Sub)
        Assert.Equal({"Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh"}, msgs.ToArray())
        Assert.Equal(0L, CLng(Db.Scalar("SELECT COUNT(*) FROM hrBaoHiemQuanTrinh WHERE ID_can_bo = @ID", Db.P("@ID", id))))
    End Sub

    ''' <summary>
    ''' A period clicked, then one added, another person loaded, or the period deleted: Sửa is refused (it edited
    ''' the period clicked, and Lưu overwrote it with the new one, gave it to the other person or reported a
    ''' deleted one saved).
    ''' </summary>
    <Fact>
    Public Sub InsurancePeriodClickedIsDroppedWithItsPersonOrItsDeletion()
        ' Two staff members are created. The second is used only to load a different person into
        ' the same control.
        Dim id As Integer = HrTestData.CanBo("BH6N02", "Hà Thị Hiểm", New Date(1982, 2, 2), 2)
        Dim other As Integer = HrTestData.CanBo("BH6N03", "Hà Văn Khác", New Date(1983, 3, 3), 1)
        ' The first staff member gets one existing period, whose Dien_giai text lets the grid row
        ' be found and clicked.
        Db.Exec("INSERT INTO hrBaoHiemQuanTrinh (ID_can_bo, ID_loai_phat_sinh, Tu_ngay_bao_hiem, Den_ngay_bao_hiem, Dien_giai_bao_hiem) VALUES (@ID, 1, '2018-01-01', '2018-12-31', 'Kỳ 6N02')", Db.P("@ID", id))
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim ctl As New BaoHiem
                                        Dim f As New Form With {.Size = New Size(1200, 800)}
                                        f.Controls.Add(ctl)
                                        f.Show()
                                        ctl.Load_BaoHiemQuaTrinh(id)
                                        ' Clicking the existing period makes it the row Sửa would
                                        ' work on.
                                        UserInput.ClickCell(ctl.grdViewBaoHiemQuaTrinh, "Dien_giai_bao_hiem", "Kỳ 6N02")
                                        ' The period is added and saved while that click is still
                                        ' in place.
                                        Fire(ctl, "cmdAdd_Click")
                                        ctl.cmbLoai_phat_sinh_bao_hiem.SelectedValue = 1
                                        ctl.dtpTu_thang_nam_bh.Value = New Date(2019, 1, 1)
                                        ctl.dtpTu_thang_nam_bh.Checked = True
                                        Fire(ctl, "cmdSave_Click")
                                        ' Sửa right after the addition must be refused rather than
                                        ' working on the earlier click.
                                        Fire(ctl, "cmdEdit_Click")
                                        ' Loading another person must also drop the click, so Sửa
                                        ' is refused again.
                                        ctl.Load_BaoHiemQuaTrinh(other)
                                        Fire(ctl, "cmdEdit_Click")
                                        ' The first person is reloaded and the period clicked
                                        ' again. Then every row is ticked and deleted, and Sửa
                                        ' must be refused a third time.
                                        ctl.Load_BaoHiemQuaTrinh(id)
                                        UserInput.ClickCell(ctl.grdViewBaoHiemQuaTrinh, "Dien_giai_bao_hiem", "Kỳ 6N02")
                                        ctl.chkAll.Checked = True
                                        Fire(ctl, "cmdDelete_Click")
                                        Fire(ctl, "cmdEdit_Click")
                                        f.Close()
                                    End Sub)
        ' The five messages must come in this exact order. The delete produces only its success
        ' text.
        Assert.Equal({"Bạn đã thêm mới thành công!", "Bạn chưa có thông tin nào để sửa", "Bạn chưa có thông tin nào để sửa", "Bạn đã xóa thành công!", "Bạn chưa có thông tin nào để sửa"}, msgs.ToArray())
    End Sub

    ''' <summary>Recruitment data kept from the recruitment-and-contracts window (menu 4205), for the staff member picked.</summary>
    <Fact>
    Public Sub RecruitmentIsKeptFromTheRecruitmentWindow()
        ' Prepare's return value is the staff member the recruitment row is stored for.
        Dim id As Integer = DossierTests.Prepare()
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim frm As New frmQuanlyTuyendungHopdong
                                        frm.Show()
                                        ' The staff list is filled for Prepare's department; that
                                        ' ID is passed as text.
                                        frm.DonViCanBo1.Load_DanhSach_NhanSu_PhongBan_list(DossierTests.ID_phong_ban.ToString)
                                        ' The staff member is found by name and picked in the list.
                                        frm.DonViCanBo1.txtHo_ten.Text = "Văn HS6A01"
                                        ' CurrentCellChanged is fired by hand so the filtered
                                        ' row's staff member is loaded into the window's tabs.
                                        RecordTests.Fire(frm.DonViCanBo1, "grdViewDanhSachNhanSu_CurrentCellChanged")
                                        ' The recruitment control is the first ThongTinTuyenDung
                                        ' on the first page of TabQuaTrinh. First throws if it is
                                        ' not there.
                                        Dim ctl As ThongTinTuyenDung = frm.TabQuaTrinh.TabPages(0).Controls.OfType(Of ThongTinTuyenDung)().First()
                                        ctl.cmbHinh_thuc_tuyen_dung.SelectedIndex = 0
                                        ctl.cmbID_phong_ban_tuyen_dung.SelectedValue = DossierTests.ID_phong_ban
                                        ctl.txtDon_vi_tuyen_dung.Text = "Trường thử 6a"
                                        ctl.dtpNgay_tuyen_dung.Value = New Date(2015, 9, 1)
                                        ctl.dtpNgay_tuyen_dung.Checked = True
                                        RecordTests.Fire(ctl, "cmdSave_Click")
                                        frm.Close()
                                    End Sub)
        Assert.Contains("Bạn đã cập nhật thành công thông tin tuyển dụng nhân sự !", msgs)
        Dim dr As DataRow = Db.Table("SELECT Don_vi_tuyen_dung, ID_phong_ban_tuyen_dung, Ngay_tuyen_dung FROM hrTuyenDung WHERE ID_can_bo = @ID", Db.P("@ID", id)).Rows(0)
        Assert.Equal("Trường thử 6a", dr("Don_vi_tuyen_dung").ToString)
        Assert.Equal(DossierTests.ID_phong_ban, CInt(dr("ID_phong_ban_tuyen_dung")))
        ' .Date drops any time part the stored value carries before comparing with 1 September
        ' 2015.
        Assert.Equal(New Date(2015, 9, 1), CDate(dr("Ngay_tuyen_dung")).Date)
    End Sub

    ''' <summary>A further training course added in the dossier's training tab, then changed.</summary>
    <Fact>
    Public Sub TrainingCourseIsAddedThenChanged()
        ' Prepare's return value is the staff member the course belongs to.
        Dim id As Integer = DossierTests.Prepare()
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim ctl As New QuaTrinhBoiDuongNghiepVu
                                        Dim f As New Form
                                        f.Controls.Add(ctl)
                                        f.Show()
                                        ctl.Load_QuaTrinhBoiDuongNghiepVu(id)
                                        ' Here the real buttons are clicked with PerformClick, so
                                        ' their Enabled and Visible state matters, unlike with
                                        ' Fire.
                                        ctl.cmdAdd.PerformClick()
                                        ctl.txtTen_don_vi_boi_duong.Text = "Học viện 6a"
                                        ctl.cmbLoai_boi_duong.SelectedIndex = 0
                                        ' The months are typed as MM/yyyy text, not picked from
                                        ' date controls.
                                        ctl.txtTu_thang_nam_boi_duong.Text = "03/2018"
                                        ctl.txtDen_thang_nam_boi_duong.Text = "06/2018"
                                        ctl.cmdSave.PerformClick()
                                        ' The course picked in the list is changed in place.
                                        RecordTests.Fire(ctl, "grdViewBoiDuong_CellClick", New DataGridViewCellEventArgs(0, 0))
                                        ctl.txtGhi_chu_boi_duong.Text = "Loại giỏi"
                                        ctl.cmdSave.PerformClick()
                                        f.Close()
                                    End Sub)
        ' Adding and changing both report the same "cập nhật" text, so the messages alone don't
        ' tell them apart; the row count does.
        Assert.Equal({"Bạn đã cập nhật thành công !", "Bạn đã cập nhật thành công !"}, msgs.ToArray())
        Dim dt As DataTable = Db.Table("SELECT Ten_don_vi_boi_duong, Tu_thang_nam_boi_duong, Ghi_chu_boi_duong FROM hrDaoTaoBoiDuong WHERE ID_can_bo = @ID", Db.P("@ID", id))
        ' One row means the second save changed the course rather than adding another.
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("Học viện 6a", dt.Rows(0)("Ten_don_vi_boi_duong").ToString)
        Assert.Equal("Loại giỏi", dt.Rows(0)("Ghi_chu_boi_duong").ToString)
    End Sub

    ''' <summary>A period of the career and an appointment to a post, added in their dossier tabs.</summary>
    <Fact>
    Public Sub CareerPeriodAndAppointmentAreAdded()
        Dim id As Integer = DossierTests.Prepare()
        ' A department after the list's first (Phòng hồ sơ 6a).
        Db.Exec("INSERT INTO hrPhongBan (ID_phong_ban, Ma_phong_ban, Ten_phong_ban, ID_don_vi, ID_phong_ban_cha) VALUES (9712, 'ZZ6A2', 'Phòng tổ chức 6a', @DV, 0) ON CONFLICT DO NOTHING", _
                Db.P("@DV", DossierTests.ID_don_vi))
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim f As New Form
                                        ' The career and post controls share one form. Each is
                                        ' loaded for the same staff member before its first add.
                                        Dim ct As New QuaTrinhCongTac
                                        Dim cv As New QuaTrinhChucVu
                                        f.Controls.Add(ct)
                                        f.Controls.Add(cv)
                                        f.Show()
                                        ct.Load_CongTacTrongNuoc(id)
                                        ' A career period needs only a ticked start date, a unit
                                        ' and a post here.
                                        Fire(ct, "cmdAdd_Click")
                                        ct.dtpTu_ngay_cong_tac.Value = New Date(2010, 1, 1)
                                        ct.dtpTu_ngay_cong_tac.Checked = True
                                        ct.txtDon_vi_cong_tac.Text = "Sở Giáo dục 6a"
                                        ct.txtChuc_vu_cong_tac.Text = "Chuyên viên"
                                        Fire(ct, "cmdSave_Click")
                                        ' The first post (BN-6A/2020) is active and has no
                                        ' department.
                                        cv.Load_QuaTrinhChucVu(id)
                                        Fire(cv, "cmdAdd_Click")
                                        cv.cmbChuc_vu.SelectedIndex = 0
                                        cv.cmbHinh_thuc_bo_nhiem.SelectedIndex = 0
                                        cv.dtpTu_ngay_bo_nhiem.Value = New Date(2020, 7, 1)
                                        cv.dtpTu_ngay_bo_nhiem.Checked = True
                                        cv.txtSo_quyet_dinh_bo_nhiem.Text = "BN-6A/2020"
                                        cv.chkTrang_thai_hieu_luc.Checked = True
                                        Fire(cv, "cmdSave_Click")
                                        ' A concurrent post in that department; its row clicked, then the first post's (no department):
                                        ' the department box is empty, and Sửa, Lưu keeps no department.
                                        Fire(cv, "cmdAdd_Click")
                                        cv.cmbChuc_vu.SelectedIndex = 0
                                        cv.cmbHinh_thuc_bo_nhiem.SelectedIndex = 0
                                        cv.cmbPhongBanChucVu.SelectedValue = 9712
                                        cv.dtpTu_ngay_bo_nhiem.Value = New Date(2021, 1, 1)
                                        cv.dtpTu_ngay_bo_nhiem.Checked = True
                                        cv.txtSo_quyet_dinh_bo_nhiem.Text = "BN-6A/2021"
                                        cv.chkKiem_nhiem.Checked = True
                                        Fire(cv, "cmdSave_Click")
                                        ' The department box text is recorded after clicking each
                                        ' post's row. The 2021 row shows the department; the 2020
                                        ' row must then show an empty box, not the leftover one.
                                        UserInput.ClickCell(cv.grdViewQuaTrinhChucVu, "So_quyet_dinh_bo_nhiem", "BN-6A/2021")
                                        d.Messages.Add("Phòng ban: " & cv.cmbPhongBanChucVu.Text)
                                        UserInput.ClickCell(cv.grdViewQuaTrinhChucVu, "So_quyet_dinh_bo_nhiem", "BN-6A/2020")
                                        d.Messages.Add("Phòng ban: " & cv.cmbPhongBanChucVu.Text)
                                        ' Sửa and Lưu on the 2020 post, still the last row
                                        ' clicked, must save it without a department.
                                        cv.cmdEdit.PerformClick()
                                        cv.cmdSave.PerformClick()
                                        f.Close()
                                    End Sub)
        ' The messages are three additions, the two department texts, then the edit's success.
        Assert.Equal({"Bạn đã thêm mới thành công!", "Bạn đã thêm mới thành công!", "Bạn đã thêm mới thành công!", "Phòng ban: Phòng tổ chức 6a",
                      "Phòng ban: ", "Bạn đã chỉnh sửa thành công!"}, msgs.ToArray())
        ' 0 shows the empty box was saved as no department rather than the list's first or the
        ' previous row's.
        Assert.Equal(0, CInt(Db.Scalar("SELECT ID_phong_ban_chuc_vu FROM hrBoNhiemChucVu WHERE ID_can_bo = @ID AND So_quyet_dinh_bo_nhiem = 'BN-6A/2020'", Db.P("@ID", id))))
        Assert.Equal("Sở Giáo dục 6a", Db.Scalar("SELECT Don_vi_cong_tac FROM hrCongTacTrongNuoc WHERE ID_can_bo = @ID", Db.P("@ID", id)).ToString)
        ' Ordered by start date, row 0 is the 2020 appointment.
        Dim bn As DataRow = Db.Table("SELECT So_quyet_dinh_bo_nhiem, Trang_thai_hieu_luc, Tu_ngay_bo_nhiem FROM hrBoNhiemChucVu WHERE ID_can_bo = @ID ORDER BY Tu_ngay_bo_nhiem", Db.P("@ID", id)).Rows(0)
        Assert.Equal("BN-6A/2020", bn("So_quyet_dinh_bo_nhiem").ToString)
        Assert.True(CBool(bn("Trang_thai_hieu_luc")))
        Assert.Equal(New Date(2020, 7, 1), CDate(bn("Tu_ngay_bo_nhiem")).Date)
    End Sub

    ''' <summary>An old main post made active by Sửa, Lưu, its decision number unchanged, while another main post is active, is
    ''' refused; the active main post, beside an active concurrent one, is edited.</summary>
    <Fact>
    Public Sub SecondActiveMainPostIsRefused()
        Dim id As Integer = HrTestData.CanBo("CV6N01", "Mai Văn Chính", New Date(1975, 4, 4), 0)
        ' Three posts are inserted. BN-6N/1 is an inactive main post, BN-6N/2 the active main
        ' post, and BN-6N/3 an active concurrent post (Kiem_nhiem 1).
        Db.Exec("INSERT INTO hrBoNhiemChucVu (ID_can_bo, ID_chuc_vu, ID_hinh_thuc_bo_nhiem, Tu_ngay_bo_nhiem, So_quyet_dinh_bo_nhiem, Trang_thai_hieu_luc, Kiem_nhiem) VALUES " & _
                "(@ID, 1, 2, '2015-01-01', 'BN-6N/1', 0, 0), (@ID, 1, 2, '2020-01-01', 'BN-6N/2', 1, 0), (@ID, 1, 2, '2021-01-01', 'BN-6N/3', 1, 1)", Db.P("@ID", id))
        Dim msgs = DossierTests.Run(Sub(d)
                                        ' Dossier opens the staff member's dossier on the
                                        ' administrative-post tab that the lambda names.
                                        Dim frm = StaffRecordTests.Dossier(id, Function(f) f.Tab2ChuVuHanhChinh)
                                        With frm.QuaTrinhChucVu
                                            UserInput.ClickCell(.grdViewQuaTrinhChucVu, "So_quyet_dinh_bo_nhiem", "BN-6N/1")
                                            .cmdEdit.PerformClick()
                                            ' Making BN-6N/1 active while BN-6N/2 is an active
                                            ' main post is what gets refused.
                                            .chkTrang_thai_hieu_luc.Checked = True
                                            .cmdSave.PerformClick()
                                            ' Huỷ leaves edit mode, so the next row can be clicked
                                            ' and edited.
                                            .cmdCancel.PerformClick()
                                            ' Editing BN-6N/2 succeeds even though the concurrent
                                            ' BN-6N/3 is also active; only main posts conflict.
                                            UserInput.ClickCell(.grdViewQuaTrinhChucVu, "So_quyet_dinh_bo_nhiem", "BN-6N/2")
                                            .cmdEdit.PerformClick()
                                            .txtGhi_chu_chuc_vu.Text = "Sửa 6n"
                                            .cmdSave.PerformClick()
                                        End With
                                        frm.Close()
                                    End Sub)
        Assert.Equal("Đã tồn tại chức vụ chính đang còn hiệu lực bạn không thể sửa thông tin!|Bạn đã chỉnh sửa thành công!", String.Join("|", msgs))
        ' Only BN-6N/2 remains an active main post; the refused save changed nothing.
        Assert.Equal("BN-6N/2", Db.Scalar("SELECT string_agg(So_quyet_dinh_bo_nhiem, '|') FROM hrBoNhiemChucVu WHERE ID_can_bo = @ID AND Trang_thai_hieu_luc = 1 AND Kiem_nhiem = 0", Db.P("@ID", id)).ToString)
        Assert.Equal("Sửa 6n", Db.Scalar("SELECT Ghi_chu_chuc_vu FROM hrBoNhiemChucVu WHERE ID_can_bo = @ID AND So_quyet_dinh_bo_nhiem = 'BN-6N/2'", Db.P("@ID", id)).ToString)
    End Sub

    ''' <summary>The political data and a yearly evaluation kept from their dossier tabs.</summary>
    <Fact>
    Public Sub PoliticalDataAndEvaluationAreKept()
        ' Prepare's return value is the staff member whose political data and evaluation are kept.
        Dim id As Integer = DossierTests.Prepare()
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim f As New Form
                                        Dim ct As New ThongTinChinhTri
                                        Dim dg As New DanhGiaCanBoControl
                                        f.Controls.Add(ct)
                                        f.Controls.Add(dg)
                                        f.Show()
                                        ct.Load_ThongTinChinhTri(id)
                                        ' The Party-member tick is stored as the integer 1, read
                                        ' back with CInt.
                                        ct.chkDang_vien.Checked = True
                                        ct.txtDanh_hieu_phong_tang.Text = "Nhà giáo ưu tú"
                                        Fire(ct, "cmdSave_Click")
                                        dg.Load_QuaTrinhDanhGia(id)
                                        Fire(dg, "cmdAdd_Click")
                                        ' The evaluation year is picked by value, 2024, the year
                                        ' the query later filters on.
                                        dg.cmbNamDanhGia.SelectedValue = 2024
                                        dg.txtTong_diem_danh_gia.Text = "92"
                                        dg.cmbKet_qua_danh_gia.SelectedIndex = 0
                                        Fire(dg, "cmdSave_Click")
                                        f.Close()
                                    End Sub)
        ' The political save reports the same text as the main-data save; the evaluation reports
        ' "Lưu thành công!".
        Assert.Equal({"Bạn đã cập nhật thành công thông tin nhân sự !", "Lưu thành công!"}, msgs.ToArray())
        Dim ct2 As DataRow = Db.Table("SELECT Dang_vien, Danh_hieu_phong_tang, Trinh_do_ngoai_ngu FROM hrHoSoChinhTri WHERE ID_can_bo = @ID", Db.P("@ID", id)).Rows(0)
        Assert.Equal(1, CInt(ct2("Dang_vien")))
        Assert.Equal("Nhà giáo ưu tú", ct2("Danh_hieu_phong_tang").ToString)
        Assert.Equal(92D, CDec(Db.Scalar("SELECT Tong_diem_danh_gia FROM hrDanhGiaCanBo WHERE ID_can_bo = @ID AND Nam_danh_gia = 2024", Db.P("@ID", id))))
    End Sub

    ''' <summary>
    ''' The other record tabs of the dossier each add one record: professional training, work
    ''' abroad, research project, published work, deputy's term, Party post and supervised student
    ''' (the own history: StaffRecordTests).
    ''' </summary>
    <Fact>
    Public Sub EveryOtherRecordTabAddsARecord()
        ' Prepare's return value is the staff member every tab adds a record for.
        Dim id As Integer = DossierTests.Prepare()
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim f As New Form
                                        f.Show()
                                        ' One form hosts every control. Each is added, then loaded
                                        ' for the staff member before its first add.
                                        Dim dt As New QuaTrinhDaoTao : f.Controls.Add(dt) : dt.Load_QuaTrinhDapTaoChuyenMon(id)
                                        Fire(dt, "cmdAdd_Click")
                                        dt.cmbTrinh_do_dao_tao.SelectedIndex = 0
                                        dt.txtChuyen_nganh_dao_tao.Text = "Toán học"
                                        dt.txtTu_thang_nam_dao_tao.Text = "09/2000"
                                        ' Lưu before the end month is refused and keeps the entry; the month filled in, Lưu adds it (the delegate below likewise).
                                        Fire(dt, "cmdSave_Click")
                                        dt.txtDen_thang_nam_dao_tao.Text = "06/2004"
                                        Fire(dt, "cmdSave_Click")
                                        ' A course in Việt Nam, not the country list's first item (Lào); its row clicked, then the first
                                        ' course's (no country): the country box is empty, and Sửa, Lưu keeps no country.
                                        Fire(dt, "cmdAdd_Click")
                                        dt.cmbTrinh_do_dao_tao.SelectedIndex = 0
                                        ' Country 1 is picked by value, so it differs from the
                                        ' list's first item.
                                        dt.cmbQuoc_gia_dao_tao.SelectedValue = 1
                                        dt.txtChuyen_nganh_dao_tao.Text = "Vật lý"
                                        dt.txtTu_thang_nam_dao_tao.Text = "09/2004"
                                        dt.txtDen_thang_nam_dao_tao.Text = "06/2006"
                                        Fire(dt, "cmdSave_Click")
                                        ' The country box text is recorded after each click: first
                                        ' the Vật lý course, then the Toán học course.
                                        UserInput.ClickCell(dt.grdViewQuaTrinhDaoTaoChuyenMon, "Chuyen_nganh_dao_tao", "Vật lý")
                                        d.Messages.Add("Quốc gia: " & dt.cmbQuoc_gia_dao_tao.Text)
                                        UserInput.ClickCell(dt.grdViewQuaTrinhDaoTaoChuyenMon, "Chuyen_nganh_dao_tao", "Toán học")
                                        d.Messages.Add("Quốc gia: " & dt.cmbQuoc_gia_dao_tao.Text)
                                        ' Sửa and Lưu act on Toán học, the last row clicked, whose
                                        ' country box is empty.
                                        dt.cmdEdit.PerformClick()
                                        dt.cmdSave.PerformClick()
                                        ' Work abroad takes the list's first country and a 1–20
                                        ' March 2019 stay.
                                        Dim nn As New QuaTrinhCongTacNuocNgoai : f.Controls.Add(nn) : nn.Load_CongTacNuocNgoai(id)
                                        Fire(nn, "cmdAdd_Click")
                                        nn.cmbQuoc_gia_cong_tac_NN.SelectedIndex = 0
                                        nn.dtpTu_ngay_cong_tac_NN.Value = New Date(2019, 3, 1) : nn.dtpTu_ngay_cong_tac_NN.Checked = True
                                        nn.dtpDen_ngay_cong_tac_NN.Value = New Date(2019, 3, 20) : nn.dtpDen_ngay_cong_tac_NN.Checked = True
                                        Fire(nn, "cmdSave_Click")
                                        ' The research project needs only a title and a level to
                                        ' be added.
                                        Dim dtk As New DeTaiKhoaHoc : f.Controls.Add(dtk) : dtk.Load_ThongTin_DeTaiNghienCuuKhoaHoc(id)
                                        Fire(dtk, "cmdAdd_Click_1")
                                        dtk.txtTen_de_tai.Text = "Đề tài 6a"
                                        dtk.txtCap_thuc_hien.Text = "Cấp bộ"
                                        Fire(dtk, "cmdSave_Click")
                                        Dim ctk As New frmCongTrinhKhoaHoc : f.Controls.Add(ctk) : ctk.Load_ThongTin_CongTrinh_KhoaHoc(id)
                                        Fire(ctk, "cmdAdd_Click_1")
                                        ctk.txtTen_cong_trinh_khoa_hoc.Text = "Bài báo 6a"
                                        Fire(ctk, "cmdSave_Click")
                                        ' VB names ignore case, so in the rest of this lambda db
                                        ' hides the Db helper. Nothing after this line calls Db
                                        ' inside it.
                                        Dim db As New QuaTrinhDBQHHDND : f.Controls.Add(db) : db.Load_QuaTrinhDaiBieuQHHDND(id)
                                        Fire(db, "cmdAdd_Click")
                                        ' The first Lưu, with no term filled in, gives the second
                                        ' red-box message; after Nhiem_ky is filled, the second
                                        ' Lưu adds the row.
                                        db.radLoai_hinh_dai_bieu_HDND.Checked = True
                                        db.dtpTu_ngay_dai_bieu_QH.Value = New Date(2021, 6, 1) : db.dtpTu_ngay_dai_bieu_QH.Checked = True
                                        db.dtpDen_ngay_dai_bieu_QH.Value = New Date(2026, 6, 1) : db.dtpDen_ngay_dai_bieu_QH.Checked = True
                                        Fire(db, "cmdSave_Click")
                                        db.txtNhiem_ky.Text = "2021-2026"
                                        Fire(db, "cmdSave_Click")
                                        ' A Party post (rdDang) with the list's first position,
                                        ' from 2015 to 2020.
                                        Dim dd As New QuaTrinhDangDoan : f.Controls.Add(dd) : dd.Load_QuaTrinhDangDoan(id)
                                        Fire(dd, "cmdAdd_Click")
                                        dd.rdDang.Checked = True
                                        dd.cmbChuc_vu_dang_doan.SelectedIndex = 0
                                        dd.dtpTu_ngay_dang_doan.Value = New Date(2015, 1, 1) : dd.dtpTu_ngay_dang_doan.Checked = True
                                        dd.dtpDen_ngay_dang_doan.Value = New Date(2020, 1, 1) : dd.dtpDen_ngay_dang_doan.Checked = True
                                        Fire(dd, "cmdSave_Click")
                                        ' The postgraduate student is added with free-text fields
                                        ' only.
                                        Dim sdh As New DaoTaoTrenDaiHoc : f.Controls.Add(sdh) : sdh.Load_CongTacSauDaiHoc(id)
                                        Fire(sdh, "cmdAdd_Click")
                                        sdh.txtTen_hoc_vien.Text = "Lê Văn Học" : sdh.txtBac_dao_tao_hoc_vien.Text = "Thạc sĩ"
                                        sdh.txtTen_de_tai_hoc_vien.Text = "Luận văn 6a" : sdh.txtChuyen_nganh_hoc_vien.Text = "Toán"
                                        sdh.txtChuc_danh_huong_dan.Text = "Hướng dẫn chính"
                                        Fire(sdh, "cmdSave_Click")
                                        f.Close()
                                    End Sub)
        ' In order, the expected messages are: training refused then added twice, the two country
        ' texts, the training edit, work abroad, project, published work, deputy refused then
        ' added, Party post, and student.
        Assert.Equal({"Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", "Bạn đã thêm mới thành công!", "Bạn đã thêm mới thành công!", "Quốc gia: Việt Nam", "Quốc gia: ", "Bạn đã chỉnh sửa thành công!",
                      "Bạn đã thêm mới thành công!", "Bạn đã cập nhật thông tin đề tài khoa học!",
                      "Bạn đã cập nhật thành công thông tin công trình khoa học !", "Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", "Bạn đã thêm mới thành công!", "Bạn đã thêm mới thành công!",
                      "Bạn đã thêm mới thành công!"}, msgs.ToArray())
        ' The Toán học row still has country 0 after the Sửa, Lưu on an empty box.
        Assert.Equal(0, CInt(Db.Scalar("SELECT ID_quoc_gia_dao_tao FROM hrDaoTaoChuyenMon WHERE ID_can_bo = @ID AND Chuyen_nganh_dao_tao = 'Toán học'", Db.P("@ID", id))))
        ' Each table must hold at least one row for this staff member. The table name is passed as
        ' the message, so a failure names it.
        For Each t As String In {"hrDaoTaoChuyenMon", "hrCongTacNuocNgoai", "hrDeTaiNghienCuuKhoaHoc", "hrCongTrinhKhoaHoc", "hrDaiBieuQHHDND", "hrChucVuDangDoan", "hrCongTacSauDaiHoc"}
            Assert.True(CLng(Db.Scalar("SELECT COUNT(*) FROM " & t & " WHERE ID_can_bo = @ID", Db.P("@ID", id))) >= 1, t)
        Next
    End Sub

    ''' <summary>The postgraduate tab: a row added after another was clicked leaves none picked for Sửa; the rows clicked, all ticked and deleted, neither.</summary>
    <Fact>
    Public Sub PostgraduateRowAddedOrDeletedLeavesNothingToEdit()
        ' A fresh staff member, so only the inserted student and the one added below exist.
        Dim id As Integer = HrTestData.CanBo("SDH6E1", "Trần Văn Hướng", New Date(1970, 7, 7), 0)
        Db.Exec("INSERT INTO hrCongTacSauDaiHoc (ID_can_bo, Ten_hoc_vien, Bac_dao_tao_hoc_vien, Ten_de_tai_hoc_vien, Chuyen_nganh_hoc_vien, Chuc_danh_huong_dan) VALUES (@ID, 'Học viên cũ', 'Thạc sĩ', 'Đề tài cũ', 'Toán', 'Hướng dẫn chính')", Db.P("@ID", id))
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim f As New Form
                                        f.Show()
                                        Dim sdh As New DaoTaoTrenDaiHoc : f.Controls.Add(sdh) : sdh.Load_CongTacSauDaiHoc(id)
                                        ' The old student's row is clicked before Thêm, so the add
                                        ' must drop that pick.
                                        UserInput.ClickCell(sdh.grdViewDaoTaoTrenDaiHoc, "Ten_hoc_vien", "Học viên cũ")
                                        sdh.cmdAdd.PerformClick()
                                        sdh.txtTen_hoc_vien.Text = "Học viên mới" : sdh.txtBac_dao_tao_hoc_vien.Text = "Tiến sĩ"
                                        sdh.txtTen_de_tai_hoc_vien.Text = "Đề tài mới" : sdh.txtChuyen_nganh_hoc_vien.Text = "Lý"
                                        sdh.txtChuc_danh_huong_dan.Text = "Hướng dẫn phụ"
                                        sdh.cmdSave.PerformClick()
                                        ' Sửa after the add is refused instead of editing the old
                                        ' student.
                                        sdh.cmdEdit.PerformClick()
                                        ' The old row is clicked again, then every row is ticked
                                        ' and deleted, so Sửa must again find nothing.
                                        UserInput.ClickCell(sdh.grdViewDaoTaoTrenDaiHoc, "Ten_hoc_vien", "Học viên cũ")
                                        sdh.chkAll.Checked = True
                                        sdh.cmdDelete.PerformClick()
                                        sdh.cmdEdit.PerformClick()
                                        ' Lưu is clicked only if Sửa left the save button shown,
                                        ' so a refused Sửa adds no extra message.
                                        If sdh.cmdSave.Visible Then sdh.cmdSave.PerformClick()
                                        f.Close()
                                    End Sub)
        Dim none As String = "Bạn chưa có thông tin nào để sửa"
        ' Just four messages: the add, a refusal, the delete, and a second refusal.
        Assert.Equal({"Bạn đã thêm mới thành công!", none, "Bạn đã xóa thành công!", none}, msgs.ToArray())
    End Sub

    ''' <summary>A stay abroad added after another one was clicked, then Sửa, its country picked, Lưu: the other one keeps its data.</summary>
    <Fact>
    Public Sub StayAbroadAddedThenEditedLeavesTheOtherOne()
        Dim id As Integer = HrTestData.CanBo("NN6N01", "Lý Văn Xuất", New Date(1983, 3, 3), 0)
        ' The old stay is stored with country 1 and the reason "Hội thảo cũ", which locates its
        ' row.
        Db.Exec("INSERT INTO hrCongTacNuocNgoai (ID_can_bo, ID_quoc_gia_cong_tac_NN, Tu_ngay_cong_tac_NN, Den_ngay_cong_tac_NN, Ly_do_cong_tac_NN) VALUES (@ID, 1, '2018-05-01', '2018-05-10', 'Hội thảo cũ')", Db.P("@ID", id))
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim frm = StaffRecordTests.Dossier(id, Function(f) f.Tab2CongTacNuocNgoai)
                                        With frm.QuaTrinhCongTacNuocNgoai
                                            ' The old stay is clicked, then a new one is added and
                                            ' saved.
                                            UserInput.ClickCell(.grdViewQuaTrinhCongTacNuocNgoai, "Ly_do_cong_tac_NN", "Hội thảo cũ")
                                            .cmdAdd.PerformClick()
                                            .cmbQuoc_gia_cong_tac_NN.SelectedValue = 1
                                            .dtpTu_ngay_cong_tac_NN.Value = New Date(2019, 3, 1) : .dtpTu_ngay_cong_tac_NN.Checked = True
                                            .dtpDen_ngay_cong_tac_NN.Value = New Date(2019, 3, 20) : .dtpDen_ngay_cong_tac_NN.Checked = True
                                            .txtLy_do_cong_tac_NN.Text = "Hội thảo mới"
                                            .cmdSave.PerformClick()
                                            ' Sửa right after the add is refused, so picking a
                                            ' country and the guarded Lưu change nothing.
                                            .cmdEdit.PerformClick()
                                            .cmbQuoc_gia_cong_tac_NN.SelectedValue = 1
                                            If .cmdSave.Visible Then .cmdSave.PerformClick()
                                        End With
                                        frm.Close()
                                    End Sub)
        Assert.Equal("Bạn đã thêm mới thành công!|Bạn chưa có thông tin nào để sửa", String.Join("|", msgs))
        ' Ordered by start date, the old stay comes first and must still carry its own reason, not
        ' the new one.
        Assert.Equal("Hội thảo cũ|Hội thảo mới", Db.Scalar("SELECT string_agg(Ly_do_cong_tac_NN, '|' ORDER BY Tu_ngay_cong_tac_NN) FROM hrCongTacNuocNgoai WHERE ID_can_bo = @ID", Db.P("@ID", id)).ToString)
    End Sub

    ''' <summary>Once every published work in the list is deleted, Sửa is refused: there is nothing left to change.</summary>
    <Fact>
    Public Sub PublishedWorksAllDeletedLeaveNothingToEdit()
        DossierTests.Prepare()
        Dim id As Integer = DossierTests.IdOf("HS6A02")
        ' One published work is stored, so ticking all and deleting empties the list.
        Db.Exec("INSERT INTO hrCongTrinhKhoaHoc (ID_can_bo, Ten_cong_trinh_khoa_hoc) VALUES (@ID, 'Bài báo 6x')", Db.P("@ID", id))
        Dim msgs = DossierTests.Run(Sub(d)
                                        ' Yes answers the delete confirmation.
                                        d.Answer = MsgBoxResult.Yes
                                        Dim f As New Form
                                        f.Show()
                                        Dim ctk As New frmCongTrinhKhoaHoc : f.Controls.Add(ctk) : ctk.Load_ThongTin_CongTrinh_KhoaHoc(id)
                                        ctk.chkAll.Checked = True
                                        Fire(ctk, "cmdDelete_Click")
                                        Fire(ctk, "cmdEdit_Click")
                                        f.Close()
                                    End Sub)
        ' The confirmation, the deletion, then Sửa refused because the list is empty.
        Assert.Equal({"Bạn có muốn xóa công trình khoa học này không ?", "Bạn đã xóa thành công !", "Bạn chưa có thông tin nào để sửa"}, msgs.ToArray())
        Assert.Equal(0L, CLng(Db.Scalar("SELECT COUNT(*) FROM hrCongTrinhKhoaHoc WHERE ID_can_bo = @ID", Db.P("@ID", id))))
    End Sub

    ''' <summary>
    ''' Rows the import stores with 0 for an item it could not read (work abroad's country, Party post, training course's
    ''' type), each clicked after a row whose item is not its list's first: the box is empty, so Sửa, Lưu (Ghi on Bồi dưỡng)
    ''' is refused, and no row is given the list's first item.
    ''' </summary>
    <Fact>
    Public Sub ImportedRowsWithoutACatalogueItemShowNoneAndAreNotGivenOne()
        DossierTests.Prepare()
        Dim id As Integer = DossierTests.IdOf("HS6A02")
        ' Việt Nam (the list's first is Lào), Đảng viên (Bí thư), Tin học (Ngoại ngữ); then 0.
        Db.Exec("INSERT INTO hrCongTacNuocNgoai (ID_can_bo, ID_quoc_gia_cong_tac_NN, Tu_ngay_cong_tac_NN, Den_ngay_cong_tac_NN, Ly_do_cong_tac_NN) " & _
                "VALUES (@ID, @A, '2015-01-01', '2015-02-01', 'có'), (@ID, @Z, '2016-01-01', '2016-02-01', 'không')", Db.P("@ID", id), Db.P("@A", 1), Db.P("@Z", 0))
        Db.Exec("INSERT INTO hrChucVuDangDoan (ID_can_bo, ID_chuc_vu_dang, Tu_ngay_dang_doan, Co_quan_don_vi_dang_doan, Loai_dam_nhiem_dang_doan) " & _
                "VALUES (@ID, @A, '2010-01-01', 'có', 1), (@ID, @Z, '2012-01-01', 'không', 1)", Db.P("@ID", id), Db.P("@A", 2), Db.P("@Z", 0))
        Db.Exec("INSERT INTO hrDaoTaoBoiDuong (ID_can_bo, ID_loai_boi_duong, Ten_don_vi_boi_duong, Tu_thang_nam_boi_duong) " & _
                "VALUES (@ID, @A, 'có', '01/2010'), (@ID, @Z, 'không', '01/2012')", Db.P("@ID", id), Db.P("@A", 2), Db.P("@Z", 0))
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim f As New Form
                                        f.Show()
                                        ' The row with an item clicked, then the one without: what each box shows.
                                        Dim click = Sub(g As DataGridView, col As String, cmb As ComboBox)
                                                        For Each t As String In {"có", "không"}
                                                            UserInput.ClickCell(g, col, t)
                                                            d.Messages.Add(t & ": " & cmb.Text)
                                                        Next
                                                    End Sub
                                        Dim nn As New QuaTrinhCongTacNuocNgoai : f.Controls.Add(nn) : nn.Load_CongTacNuocNgoai(id)
                                        click(nn.grdViewQuaTrinhCongTacNuocNgoai, "Ly_do_cong_tac_NN", nn.cmbQuoc_gia_cong_tac_NN)
                                        ' Sửa then Lưu act on the "không" row, the last one
                                        ' clicked, whose box is empty, so the save is refused.
                                        nn.cmdEdit.PerformClick()
                                        nn.cmdSave.PerformClick()
                                        Dim dd As New QuaTrinhDangDoan : f.Controls.Add(dd) : dd.Load_QuaTrinhDangDoan(id)
                                        click(dd.grdViewQuaTrinhDangDoan, "Co_quan_don_vi_dang_doan", dd.cmbChuc_vu_dang_doan)
                                        dd.cmdEdit.PerformClick()
                                        dd.cmdSave.PerformClick()
                                        Dim bd As New QuaTrinhBoiDuongNghiepVu : f.Controls.Add(bd) : bd.Load_QuaTrinhBoiDuongNghiepVu(id)
                                        click(bd.grdViewBoiDuong, "Ten_don_vi_boi_duong", bd.cmbLoai_boi_duong)
                                        ' The training tab saves with Ghi straight after the
                                        ' click, with no Sửa first.
                                        bd.cmdSave.PerformClick()
                                        f.Close()
                                    End Sub)
        Dim refused As String = "Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh"
        ' For each tab the expected order is the item's name, an empty box, then the refusal.
        Assert.Equal({"có: Việt Nam", "không: ", refused, "có: Đảng viên", "không: ", refused, "có: Tin học", "không: ", refused}, msgs.ToArray())
        ' Each tab keeps its two rows, the second still without an item.
        For Each t As String() In {({"hrCongTacNuocNgoai", "ID_quoc_gia_cong_tac_NN", "1"}), ({"hrChucVuDangDoan", "ID_chuc_vu_dang", "2"}), ({"hrDaoTaoBoiDuong", "ID_loai_boi_duong", "2"})}
            ' ORDER BY 1 DESC sorts on the item column, so the non-zero value comes before 0. That
            ' works because the "có" values (1, 2, 2) all exceed 0.
            Assert.Equal({t(2), "0"}, Db.Table("SELECT " & t(1) & " FROM " & t(0) & " WHERE ID_can_bo = @ID ORDER BY 1 DESC", Db.P("@ID", id)).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray())
        Next
    End Sub
End Class

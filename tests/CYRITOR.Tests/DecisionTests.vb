Imports CYRITOR

''' <summary>Decisions, rewards and discipline for one person; discipline for many (the other many-people jobs: StaffRecordTests).</summary>
Public Class DecisionTests
    ''' <summary>Runs a user control of a person's records on a shown form.</summary>
    Private Shared Function OnForm(Of T As {Control, New})(ByVal load As Action(Of T), ByVal act As Action(Of T)) As List(Of String)
        ' HrTestData.Run returns whatever this function returns. Messages is read inside the Using
        ' block, before the DialogCloser is disposed. The bare Form is shown before load and act,
        ' so the control is sited on a visible window when its data loads and its buttons are
        ' clicked. It is closed before the list goes back for the assertions.
        Return HrTestData.Run(Function()
                          Using d As New DialogCloser()
                              Dim frm As New Form
                              Dim ctl As New T
                              frm.Controls.Add(ctl)
                              frm.Show()
                              load(ctl)
                              act(ctl)
                              frm.Close()
                              Return d.Messages
                          End Using
                      End Function)
    End Function

    <Fact>
    Public Sub TransferDecisionForOnePerson()
        HrTestData.Prepare()
        ' ON CONFLICT DO NOTHING lets the receiving department be inserted again when the row is
        ' already there, so a rerun does not fail on its key.
        Db.Exec("INSERT INTO hrPhongBan (ID_phong_ban, Ma_phong_ban, Ten_phong_ban, ID_don_vi, ID_phong_ban_cha) VALUES (9612, 'ZZ6B2', 'Phòng nhận 6b', @DV, 0) ON CONFLICT DO NOTHING", _
                Db.P("@DV", HrTestData.ID_don_vi))
        ' The id returned here is the one the control loads and every query below filters on.
        Dim id As Integer = HrTestData.CanBo("QDA1", "Người chuyển", New Date(1975, 2, 2), 0)
        Dim msgs = OnForm(Of Quyet_Dinh)(Sub(c) c.Load_data(id, 0),
                                         Sub(c)
                                             ' A return to work (6) with the new status Đang làm việc, not the list's first item, clicked in the grid:
                                             ' Thêm then leaves the new-status box empty.
                                             c.cmdAdd.PerformClick()
                                             ' Item 6 of the decision-type list is the return to
                                             ' work. The rows other tests insert with
                                             ' Loai_quyet_dinh 6 are of the same kind.
                                             c.cmbLoai_quyet_dinh.SelectedIndex = 6
                                             ' Status 1 is the one the person is expected to keep
                                             ' at the end.
                                             c.cmbTrang_thai_lam_viec_moi.SelectedValue = 1
                                             c.txtSo_quyet_dinh.Text = "QDA/QĐ-TL"
                                             ' The date picker must be ticked as well as set.
                                             ' DecisionRefusedForItsDateIsAddedOnceDated shows
                                             ' that Lưu without the tick is refused.
                                             c.dtpNgay_quyet_dinh.Checked = True
                                             c.dtpNgay_quyet_dinh.Value = New Date(2025, 9, 1)
                                             c.cmdSave.PerformClick()
                                             ' Row 0 is the return just saved, the person's only
                                             ' decision so far. The click loads its values into
                                             ' the boxes.
                                             UserInput.ClickCell(c.grdViewQuyetDinh, "So_quyet_dinh", 0)
                                             ' This proves the grid click filled the new-status
                                             ' box. Without it, the next assertion would pass even
                                             ' if Thêm cleared nothing.
                                             Assert.True(c.cmbTrang_thai_lam_viec_moi.SelectedIndex > 0)
                                             c.cmdAdd.PerformClick()
                                             ' Thêm must clear the status carried over from the
                                             ' clicked return. Otherwise the transfer would be
                                             ' saved with the return's new status.
                                             Assert.Equal("", c.cmbTrang_thai_lam_viec_moi.Text)
                                             ' Item 4 is the transfer. The check at the end looks
                                             ' for Loai_quyet_dinh = 4, so the list index and the
                                             ' stored type agree here.
                                             c.cmbLoai_quyet_dinh.SelectedIndex = 4
                                             ' The old department is the person's current one and
                                             ' the new one is 9612, inserted above. After the
                                             ' save, hrHoSoChinh should hold 9612.
                                             c.cmbPhong_ban_cu.SelectedValue = HrTestData.ID_phong_ban
                                             c.cmbPhong_ban_moi.SelectedValue = 9612
                                             c.txtSo_quyet_dinh.Text = "QDA/QĐ-TC"
                                             c.dtpNgay_quyet_dinh.Checked = True
                                             c.dtpNgay_quyet_dinh.Value = New Date(2025, 10, 1)
                                             c.txtNoi_dung_quyet_dinh.Text = "Chuyển công tác"
                                             c.cmdSave.PerformClick()
                                             ' The transfer clicked after the return shows no new status; Sửa, Lưu keeps the person's status.
                                             UserInput.ClickCell(c.grdViewQuyetDinh, "So_quyet_dinh", "QDA/QĐ-TL")
                                             UserInput.ClickCell(c.grdViewQuyetDinh, "So_quyet_dinh", "QDA/QĐ-TC")
                                             ' Sửa then Lưu with this empty box must leave the
                                             ' person's status alone. The last assertion checks
                                             ' that it is still 1.
                                             Assert.Equal("", c.cmbTrang_thai_lam_viec_moi.Text)
                                             c.cmdEdit.PerformClick()
                                             c.cmdSave.PerformClick()
                                             ' The return clicked after the transfer shows no new department; Sửa, Lưu keeps the person's department.
                                             UserInput.ClickCell(c.grdViewQuyetDinh, "So_quyet_dinh", "QDA/QĐ-TC")
                                             UserInput.ClickCell(c.grdViewQuyetDinh, "So_quyet_dinh", "QDA/QĐ-TL")
                                             ' A stale 9612 here, saved by Lưu, would be harmless
                                             ' only by chance. The box must be empty so the return
                                             ' writes no department.
                                             Assert.Equal("", c.cmbPhong_ban_moi.Text)
                                             c.cmdEdit.PerformClick()
                                             c.cmdSave.PerformClick()
                                         End Sub)
        ' Only the add message is required. The messages of the two edits are not checked in
        ' number or order.
        Assert.Contains("Bạn đã thêm mới thành công!", msgs)
        Dim q = Db.Table("SELECT Loai_quyet_dinh, ID_phong_ban_cu, ID_phong_ban_moi, Ngay_quyet_dinh FROM hrQuyetDinh WHERE ID_can_bo = @ID AND Loai_quyet_dinh = 4", Db.P("@ID", id))
        ' Exactly one type-4 row: the edit of the transfer updated it in place instead of adding a
        ' copy.
        Assert.Equal(1, q.Rows.Count)
        Assert.Equal(4, CInt(q.Rows(0)("Loai_quyet_dinh")))
        Assert.Equal(9612, CInt(q.Rows(0)("ID_phong_ban_moi")))
        ' Saving the transfer moved the person to department 9612 in the main record. The later
        ' edit of the return did not move them back.
        Assert.Equal(9612, CInt(Db.Scalar("SELECT ID_phong_ban FROM hrHoSoChinh WHERE ID_can_bo = @ID", Db.P("@ID", id))))
        ' The transfer, its new status left empty, and the two edits leave the person's status as it was.
        Assert.Equal(1, CInt(Db.Scalar("SELECT ID_trang_thai_lam_viec FROM hrHoSoChinh WHERE ID_can_bo = @ID", Db.P("@ID", id))))
    End Sub

    <Fact>
    Public Sub DecisionRefusedForItsDateIsAddedOnceDated()
        Dim id As Integer = HrTestData.CanBo("QDB1", "Người quên ngày", New Date(1976, 3, 3), 0)
        ' A dated return of the same kind already exists, so the new one is added beside a stored
        ' row.
        Db.Exec("INSERT INTO hrQuyetDinh (ID_can_bo, Loai_quyet_dinh, So_quyet_dinh, Ngay_quyet_dinh, ID_trang_thai_lam_viec_cu, ID_trang_thai_lam_viec_moi) " & _
                "VALUES (@ID, 6, 'QDB-CU', '2024-01-01', 1, 1)", Db.P("@ID", id))
        Dim msgs = OnForm(Of Quyet_Dinh)(Sub(c) c.Load_data(id, 0),
                                         Sub(c)
                                             ' Lưu without the decision date is refused and keeps the entry; the date ticked, Lưu adds it.
                                             c.cmdAdd.PerformClick()
                                             c.cmbLoai_quyet_dinh.SelectedIndex = 6
                                             c.cmbTrang_thai_lam_viec_moi.SelectedValue = 1
                                             c.txtSo_quyet_dinh.Text = "QDB-MOI"
                                             c.cmdSave.PerformClick()
                                             ' After the refusal, the typed number is still in its
                                             ' box. The entry is kept for correction, not reset.
                                             Assert.Equal("QDB-MOI", c.txtSo_quyet_dinh.Text)
                                             c.dtpNgay_quyet_dinh.Checked = True
                                             c.dtpNgay_quyet_dinh.Value = New Date(2025, 9, 1)
                                             c.cmdSave.PerformClick()
                                         End Sub)
        ' An exact list: one refusal, then one add, in that order. The refused Lưu showed nothing
        ' else.
        Assert.Equal({"Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", "Bạn đã thêm mới thành công!"}, msgs)
        ' A count of 1 shows that the refused Lưu stored no undated row and the second Lưu stored
        ' the decision once.
        Assert.Equal(1, CInt(Db.Scalar("SELECT COUNT(*) FROM hrQuyetDinh WHERE ID_can_bo = @ID AND So_quyet_dinh = 'QDB-MOI'", Db.P("@ID", id))))
    End Sub

    <Fact>
    Public Sub RewardForOnePerson()
        HrTestData.Prepare()
        Dim id As Integer = HrTestData.CanBo("KTA1", "Người được khen", New Date(1982, 3, 3), 1)
        Dim msgs = OnForm(Of QuaTrinhKhenThuong)(Sub(c) c.Load_QuaTrinhKhenThuong(id),
                                                 Sub(c)
                                                     c.cmdAdd.PerformClick()
                                                     c.cmbCap_khen_thuong.SelectedValue = 1
                                                     c.cmbHinh_thuc_khen_thuong.SelectedValue = 1
                                                     c.dtpNgay_QD_khen_thuong.Checked = True
                                                     c.dtpNgay_QD_khen_thuong.Value = New Date(2025, 5, 19)
                                                     c.txtLy_do_khen_thuong.Text = "Hoàn thành xuất sắc nhiệm vụ"
                                                     ' Lưu without the decision number is refused; the number filled in, Lưu stores the row.
                                                     c.cmdSave.PerformClick()
                                                     c.txtSo_QD_khen_thuong.Text = "KTA/QĐ-KT"
                                                     c.cmdSave.PerformClick()
                                                     ' The grid's view holds one row, the stored reward.
                                                     ' The refused attempt left no extra row.
                                                     Assert.Equal(1, CType(c.grdViewQuaTrinhKhenThuong.DataSource, DataView).Count)
                                                 End Sub)
        Assert.Equal({"Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", "Bạn đã thêm mới thành công!"}, msgs)
        ' The reason is read back by the decision number, so the row found is the one saved after
        ' the number was filled in.
        Assert.Equal("Hoàn thành xuất sắc nhiệm vụ", Db.Scalar("SELECT Ly_do_khen_thuong FROM hrKhenThuong WHERE ID_can_bo = @ID AND So_QD_khen_thuong = 'KTA/QĐ-KT'", Db.P("@ID", id)).ToString)
    End Sub

    <Fact>
    Public Sub DisciplineForOnePerson()
        HrTestData.Prepare()
        Dim id As Integer = HrTestData.CanBo("KLA1", "Người bị kỷ luật", New Date(1983, 4, 4), 0)
        ' A stored decision without a month count.
        Db.Exec("INSERT INTO hrKyLuat (ID_can_bo, So_QD_ky_luat, Ngay_QD_ky_luat, ID_cap_ky_luat, ID_hinh_thuc_ky_luat) VALUES (@ID, 'KLA/CU', '2020-01-01', 1, 1)", Db.P("@ID", id))
        Dim msgs = OnForm(Of QuaTrinhKyLuat)(Sub(c) c.Load_QuaTrinhKyLuat(id),
                                             Sub(c)
                                                 c.cmdAdd.PerformClick()
                                                 c.txtSo_QD_ky_luat.Text = "KLA/QĐ-KL"
                                                 c.cmbCap_ky_luat.SelectedValue = 1
                                                 c.cmbHinh_thuc_ky_luat.SelectedValue = 1
                                                 c.dtpNgay_QD_ky_luat.Checked = True
                                                 c.dtpNgay_QD_ky_luat.Value = New Date(2025, 6, 2)
                                                 c.txtLy_do_ky_luat.Text = "Vi phạm nội quy"
                                                 ' The month count is typed as text. The check below
                                                 ' reads it back from the table as the integer 6.
                                                 c.txtSo_thang_khong_nang_luong.Text = "6"
                                                 c.cmdSave.PerformClick()
                                                 ' The new decision clicked, then the one without a month count: Sửa, Lưu changes that one.
                                                 UserInput.ClickCell(c.grdViewQuaTrinhKyLuat, "So_QD_ky_luat", "KLA/QĐ-KL")
                                                 UserInput.ClickCell(c.grdViewQuaTrinhKyLuat, "So_QD_ky_luat", "KLA/CU")
                                                 ' Sửa then Lưu must change the row clicked last
                                                 ' (KLA/CU), not the one clicked before it.
                                                 c.cmdEdit.PerformClick()
                                                 c.txtLy_do_ky_luat.Text = "Đi muộn"
                                                 c.cmdSave.PerformClick()
                                             End Sub)
        Assert.Equal({"Bạn đã thêm mới thành công!", "Bạn đã chỉnh sửa thành công!"}, msgs)
        ' The new decision still has 6 months, so editing the other row did not overwrite it.
        Assert.Equal(6, CInt(Db.Scalar("SELECT So_thang_khong_nang_luong FROM hrKyLuat WHERE ID_can_bo = @ID AND So_QD_ky_luat = 'KLA/QĐ-KL'", Db.P("@ID", id))))
        ' string_agg orders by decision date: KLA/CU (2020-01-01) comes before KLA/QĐ-KL
        ' (2025-06-02). Each row keeps its own reason, and the edit reached only the old one.
        Assert.Equal("KLA/CU: Đi muộn|KLA/QĐ-KL: Vi phạm nội quy", Db.Scalar("SELECT string_agg(So_QD_ky_luat || ': ' || Ly_do_ky_luat, '|' ORDER BY Ngay_QD_ky_luat) FROM hrKyLuat WHERE ID_can_bo = @ID", Db.P("@ID", id)).ToString)
    End Sub

    ''' <summary>A person's only discipline decision, or only decision, clicked, ticked and deleted: Sửa has nothing left to change.</summary>
    <Fact>
    Public Sub DeletedDecisionLeavesNothingToEdit()
        Dim id As Integer = HrTestData.CanBo("KLE1", "Người xoá quyết định", New Date(1984, 4, 4), 0)
        ' Each window gets one row, so after the delete its grid has nothing left to click.
        Db.Exec("INSERT INTO hrKyLuat (ID_can_bo, So_QD_ky_luat, Ngay_QD_ky_luat, ID_cap_ky_luat, ID_hinh_thuc_ky_luat) VALUES (@ID, 'KLE/1', '2020-01-01', 1, 1)", Db.P("@ID", id))
        ' This decision's old status is 1 and its new one is 2. If deleting or the failed edit
        ' applied the new status, the person would end up with 2.
        Db.Exec("INSERT INTO hrQuyetDinh (ID_can_bo, Loai_quyet_dinh, So_quyet_dinh, Ngay_quyet_dinh, ID_trang_thai_lam_viec_cu, ID_trang_thai_lam_viec_moi) VALUES (@ID, 6, 'QDE/1', '2024-01-01', 1, 2)", Db.P("@ID", id))
        Dim msgs = OnForm(Of QuaTrinhKyLuat)(Sub(c) c.Load_QuaTrinhKyLuat(id),
                                             Sub(c)
                                                 UserInput.ClickCell(c.grdViewQuaTrinhKyLuat, "So_QD_ky_luat", "KLE/1")
                                                 ' Clicking the Chon cell of row 0 ticks the row that
                                                 ' cmdDelete removes.
                                                 UserInput.ClickCell(c.grdViewQuaTrinhKyLuat, "Chon", 0)
                                                 c.cmdDelete.PerformClick()
                                                 c.cmdEdit.PerformClick()
                                                 ' Lưu is clicked only if Sửa opened editing. When
                                                 ' Sửa is refused, the button stays hidden and
                                                 ' nothing more is saved.
                                                 If c.cmdSave.Visible Then c.cmdSave.PerformClick()
                                             End Sub)
        msgs.AddRange(OnForm(Of Quyet_Dinh)(Sub(c) c.Load_data(id, 0),
                                            Sub(c)
                                                UserInput.ClickCell(c.grdViewQuyetDinh, "So_quyet_dinh", "QDE/1")
                                                UserInput.ClickCell(c.grdViewQuyetDinh, "Chon", 0)
                                                c.cmdDelete.PerformClick()
                                                c.cmdEdit.PerformClick()
                                                If c.cmdSave.Visible Then c.cmdSave.PerformClick()
                                            End Sub))
        ' For each window in turn: the delete message, then the refusal of Sửa. Exactly four
        ' messages, in this order.
        Assert.Equal({"Bạn đã xóa thành công!", "Bạn chưa có thông tin nào để sửa", "Bạn đã xóa thành công!", "Bạn chưa có thông tin nào để sửa"}, msgs)
        ' The person keeps his status: the deleted decision's new one is not written.
        Assert.Equal(1, CInt(Db.Scalar("SELECT ID_trang_thai_lam_viec FROM hrHoSoChinh WHERE ID_can_bo = @ID", Db.P("@ID", id))))
    End Sub

    ''' <summary>A decision or contract without dates, clicked after one with them, shows unticked pickers; Sửa, Lưu stores no date.</summary>
    <Fact>
    Public Sub RowsWithoutDatesShowNoneAndAnEditStoresNone()
        Dim id As Integer = HrTestData.CanBo("NDA1", "Người không ngày", New Date(1980, 5, 5), 0)
        ' NDA-QD1 has both period dates and NDA-QD2 has neither. Clicking QD1 first puts dates in
        ' the pickers that QD2 must clear.
        Db.Exec("INSERT INTO hrQuyetDinh (ID_can_bo, Loai_quyet_dinh, So_quyet_dinh, Ngay_quyet_dinh, Tu_ngay, Den_ngay, ID_trang_thai_lam_viec_cu, ID_trang_thai_lam_viec_moi) " & _
                "VALUES (@ID, 6, 'NDA-QD1', '2024-01-01', '2024-02-01', '2024-12-31', 1, 1), (@ID, 6, 'NDA-QD2', '2025-01-01', NULL, NULL, 1, 1)", Db.P("@ID", id))
        ' NDA-HD2 has a start date but no end date, so only the end picker is checked after
        ' clicking it.
        Db.Exec("INSERT INTO hrBienCheHopDong (ID_can_bo, ID_loai_hop_dong, So_quyet_dinh_hop_dong, Ngay_quyet_dinh_hop_dong, Ngay_bat_dau_hop_dong, Ngay_ket_thuc_hop_dong, Hieu_luc_hop_dong) " & _
                "VALUES (@ID, 2, 'NDA-HD1', '2019-12-15', '2020-01-01', '2020-12-31', 0), (@ID, 2, 'NDA-HD2', '2020-12-20', '2021-01-01', NULL, 1)", Db.P("@ID", id))
        Dim ticked As New List(Of Boolean)
        Dim msgs = OnForm(Of Quyet_Dinh)(Sub(c) c.Load_data(id, 0),
                                         Sub(c)
                                             UserInput.ClickCell(c.grdViewQuyetDinh, "So_quyet_dinh", "NDA-QD1")
                                             UserInput.ClickCell(c.grdViewQuyetDinh, "So_quyet_dinh", "NDA-QD2")
                                             ' The Checked state of both pickers after clicking
                                             ' QD2 is recorded, so any picker left ticked by QD1
                                             ' shows up as True.
                                             ticked.AddRange({c.dtpTu_ngay.Checked, c.dtpDen_ngay.Checked})
                                             c.cmdEdit.PerformClick()
                                             c.txtGhi_chu.Text = "Sửa QĐ"
                                             c.cmdSave.PerformClick()
                                         End Sub)
        msgs.AddRange(OnForm(Of HopDong)(Sub(c) c.Load_ThongTin_HopDong(id),
                                         Sub(c)
                                             UserInput.ClickCell(c.grdViewHopDong, "So_quyet_dinh_hop_dong", "NDA-HD1")
                                             UserInput.ClickCell(c.grdViewHopDong, "So_quyet_dinh_hop_dong", "NDA-HD2")
                                             ticked.Add(c.dtpNgay_ket_thuc_hop_dong.Checked)
                                             c.cmdEdit.PerformClick()
                                             c.txtGhi_chu_hop_dong.Text = "Sửa HĐ"
                                             c.cmdSave.PerformClick()
                                         End Sub))
        ' All three pickers showed unticked for the rows without those dates.
        Assert.Equal({False, False, False}, ticked)
        Assert.Equal({"Bạn đã chỉnh sửa thành công!", "Bạn đã cập nhật thành công thông tin về hợp đồng !"}, msgs)
        ' String.Join turns each DBNull of ItemArray into an empty string. "||Sửa QĐ" therefore
        ' means Tu_ngay and Den_ngay are both still NULL, and only the note changed.
        Assert.Equal("||Sửa QĐ", String.Join("|", Db.Table("SELECT Tu_ngay, Den_ngay, Ghi_chu FROM hrQuyetDinh WHERE So_quyet_dinh = 'NDA-QD2'").Rows(0).ItemArray))
        ' In the same way, "|Sửa HĐ" means the contract's end date is still NULL after the edit.
        Assert.Equal("|Sửa HĐ", String.Join("|", Db.Table("SELECT Ngay_ket_thuc_hop_dong, Ghi_chu_hop_dong FROM hrBienCheHopDong WHERE So_quyet_dinh_hop_dong = 'NDA-HD2'").Rows(0).ItemArray))
    End Sub

    ''' <summary>The many-people tabs shown for a decision without a date after one with it show the date unticked, so Lưu asks for it and stores none.</summary>
    <Fact>
    Public Sub DecisionsForManyWithoutDateShowNone()
        Dim id As Integer = HrTestData.CanBo("KLC1", "Người không ngày 2", New Date(1982, 2, 2), 0)
        ' KLC/A is dated and KLC/B is not. The same goes for the two rewards below.
        Db.Exec("INSERT INTO hrKyLuat (ID_can_bo, So_QD_ky_luat, Ngay_QD_ky_luat, ID_cap_ky_luat, ID_hinh_thuc_ky_luat, So_thang_khong_nang_luong) VALUES (@ID, 'KLC/A', '2025-03-01', 1, 1, 0), (@ID, 'KLC/B', NULL, 1, 1, 0)", Db.P("@ID", id))
        Db.Exec("INSERT INTO hrKhenThuong (ID_can_bo, So_QD_khen_thuong, Ngay_QD_khen_thuong, ID_cap_khen_thuong, ID_hinh_thuc_khen_thuong) VALUES (@ID, 'KTC/A', '2025-03-01', 1, 1), (@ID, 'KTC/B', NULL, 1, 1)", Db.P("@ID", id))
        ' The control loads the dated decision, then the undated one. Lưu must see an unticked
        ' date, not the one left from KLC/A.
        Dim msgs = OnForm(Of QuaTrinhKyLuatNhieuNguoi)(Sub(c) c.Load_QuaTrinhKyLuat("KLC/A"), Sub(c)
                                                                                              c.Load_QuaTrinhKyLuat("KLC/B")
                                                                                              c.cmdSave.PerformClick()
                                                                                          End Sub)
        msgs.AddRange(OnForm(Of QuaTrinhKhenThuongNhieuNguoi)(Sub(c) c.Load_QuaTrinhKhenThuong("KTC/A"), Sub(c)
                                                                                                     c.Load_QuaTrinhKhenThuong("KTC/B")
                                                                                                     c.cmdSave.PerformClick()
                                                                                                 End Sub))
        ' One refusal per window, matched by the start of the message.
        Assert.Equal(2, msgs.Where(Function(m) m.StartsWith("Hãy nhập lại các thông tin")).Count)
        ' The cross join counts 1 × 1 = 1 only if both undated rows are still undated. If either
        ' save had stored the date left over, the count would be 0.
        Assert.Equal(1L, CLng(Db.Scalar("SELECT COUNT(*) FROM hrKyLuat k, hrKhenThuong t WHERE k.So_QD_ky_luat = 'KLC/B' AND t.So_QD_khen_thuong = 'KTC/B' AND k.Ngay_QD_ky_luat IS NULL AND t.Ngay_QD_khen_thuong IS NULL")))
    End Sub

    ''' <summary>Answers the staff picker by ticking, with the mouse, the people whose code starts with Prefix.</summary>
    Private Shared Function ChonNhanSu(ByVal d As DialogCloser, ByVal Prefix As String) As Func(Of Form, Boolean)
        Return Function(f)
                   ' Any other form gets False and is left to the DialogCloser's own handling.
                   Dim frm As frmSearchNhanSu = TryCast(f, frmSearchNhanSu)
                   If frm Is Nothing Then Return False
                   Dim dv As DataView = CType(frm.grdViewNhanSu.DataSource, DataView)
                   ' For example, Prefix "KLB" ticks KLB1 and KLB2, the two people
                   ' DisciplineForManyPeople creates, and no one else.
                   For i As Integer = 0 To dv.Count - 1
                       If dv(i)("Ma_can_bo").ToString.StartsWith(Prefix) Then UserInput.ClickCell(frm.grdViewNhanSu, "Chon", i)
                   Next
                   ' Chọn is clicked after the ticks, so the picker hands back every person
                   ' ticked. Returning True tells the DialogCloser this form was answered.
                   frm.cmdChon.PerformClick()
                   Return True
               End Function
    End Function

    <Fact>
    Public Sub DisciplineForManyPeople()
        HrTestData.Prepare()
        ' The month of birth is i, so the two people differ in code, name and birth date.
        For i As Integer = 1 To 2
            HrTestData.CanBo("KLB" & i, "Tập thể kỷ luật " & i, New Date(1981, i, 1), 1)
        Next
        ' A new decision from the discipline window's (4212) tab for many people, no person picked.
        Dim msgs = HrTestData.Run(Function()
                                      Using d As New DialogCloser()
                                          ' The answer is set before the tab's button opens the
                                          ' picker, so the picker is handled when it appears.
                                          d.OnForm = ChonNhanSu(d, "KLB")
                                          Dim frm As New frmQuanlyKyluat
                                          frm.Show()
                                          UserInput.ClickTab(frm.TabQuaTrinh, frm.TabQuaTrinh.TabPages(1))
                                          ' The many-people tab holds this control as its first
                                          ' child. The cast fails if the tab shows anything else
                                          ' there.
                                          Dim c As QuaTrinhKyLuatNhieuNguoi = CType(frm.TabQuaTrinh.TabPages(1).Controls(0), QuaTrinhKyLuatNhieuNguoi)
                                          ' This opens the staff picker, which ChonNhanSu answers
                                          ' with the two KLB people.
                                          c.cmdAddNhanSu.PerformClick()
                                          c.txtSo_QD_ky_luat.Text = "KLB/QĐ-KL"
                                          c.cmbCap_ky_luat.SelectedValue = 1
                                          c.cmbHinh_thuc_ky_luat.SelectedValue = 1
                                          c.dtpNgay_QD_ky_luat.Checked = True
                                          c.dtpNgay_QD_ky_luat.Value = New Date(2025, 9, 3)
                                          c.txtLy_do_ky_luat.Text = "Vi phạm giờ giấc"
                                          c.cmdSave.PerformClick()
                                          ' Lưu again replaces the decision's records.
                                          c.cmdSave.PerformClick()
                                          frm.Close()
                                          Return d.Messages
                                      End Using
                                  End Function)
        ' The message counts the two people picked.
        Assert.Contains("Đã thêm 2 nhân sự thành công !", msgs)
        ' Two rows, not four: the second Lưu replaced the records and did not add the two people
        ' again.
        Assert.Equal(2L, CLng(Db.Scalar("SELECT COUNT(*) FROM hrKyLuat WHERE So_QD_ky_luat = 'KLB/QĐ-KL'")))
    End Sub
End Class

Imports System.IO
Imports System.Reflection
Imports ClosedXML.Excel
Imports CYRITOR

''' <summary>
''' Salary and allowances, the seniority allowance decision and its rule, workdays from Excel,
''' the pay-raise decision.
''' </summary>
Public Class PayTests
    ''' <summary>A title that earns the seniority allowance; gives its ID.</summary>
    Private Shared Function ChucDanh() As Integer
        ' Inserts the title with its seniority flag set to 1. ON CONFLICT DO NOTHING lets every
        ' caller run it again without a duplicate-key failure, so the title exists before any
        ' profile or combo box refers to it.
        Db.Exec("INSERT INTO hrChucDanh (ID_chuc_danh, Ten_chuc_danh, Huong_phu_cap_tham_nien) VALUES (9621, 'Giảng viên 6b', 1) ON CONFLICT DO NOTHING")
        ' The fixed ID is returned whether or not the insert took effect, so callers and the
        ' literal 9621 used in SQL elsewhere agree on the same title.
        Return 9621
    End Function

    ''' <summary>A person holding the title since Ngay_bo_nhiem, paid 10,000,000 a month.</summary>
    Private Shared Function GiangVien(ByVal Ma As String, ByVal Ngay_bo_nhiem As Date) As Integer
        ' Creates the person through the shared test data and keeps the ID it returns. The code Ma
        ' is also appended to the name, which later grid and message checks match on.
        Dim id As Integer = HrTestData.CanBo(Ma, "Giảng viên " & Ma, New Date(1980, 1, 1), 0)
        ' Links the person to the seniority title with the given appointment date. The seniority
        ' checks count the years held from this date, so callers pass 2015-09-01 for well over
        ' five years or Today.AddYears(-3) for three.
        Db.Exec("INSERT INTO hrHoSoChinhTri (ID_can_bo, ID_chuc_danh, Ngay_bo_nhiem_chuc_danh) VALUES (@ID, @CD, @Ngay)", Db.P("@ID", id), Db.P("@CD", ChucDanh()), Db.P("@Ngay", Ngay_bo_nhiem))
        ' The salary row below refers to scale 9631, so the scale and its grades must exist first.
        NgachLuong()
        ' Salary 10,000,000 at coefficient 3.0 and 100 %. The seniority percentage is taken from
        ' this amount: 5 % of it gives 500,000.
        Db.Exec("INSERT INTO hrLuong (ID_can_bo, ID_ngach_luong, Bac_luong, So_tien_luong, He_so_luong, Phan_tram_huong_luong, Ngay_huong_luong, Ngay_xet_luong_lan_sau) " & _
                "VALUES (@ID, 9631, 3, 10000000, 3.0, 100, '2020-01-01', '2023-01-01')", Db.P("@ID", id))
        Return id
    End Function

    ''' <summary>Fills and saves the seniority allowance decision; gives the messages shown.</summary>
    Private Shared Function QuyetDinhThamNien(ByVal ID_can_bo As Integer, ByVal So As String) As List(Of String)
        ' The UI steps run inside HrTestData.Run, which hands back whatever the lambda returns.
        ' Here that is the list of messages gathered by the DialogCloser.
        Return HrTestData.Run(Function()
                          Using d As New DialogCloser()
                              Dim frm As New frmQuyetDinhHuongPhuCapThamNienNghe
                              frm.mID_can_bo = ID_can_bo
                              frm.Show()
                              ' The title is chosen after Show, so the form's load has already
                              ' filled the combo box's list.
                              frm.cmbChucDanhHienTai.SelectedValue = ChucDanh()
                              ' The coefficient is typed before the amount. Typing it makes the
                              ' window recompute the amount, as the percentage test shows, so the
                              ' amount typed next is the one that gets saved.
                              frm.txtHe_so_phu_cap_tham_nien.Text = "5"
                              frm.txtSo_tien_phu_cap_tham_nien.Text = "500000"
                              ' Checked is set before Value so the picker counts as filled in. The
                              ' window's checks treat an unchecked date as missing.
                              frm.dtpNgay_huong_phu_cap.Checked = True
                              frm.dtpNgay_huong_phu_cap.Value = New Date(2026, 1, 1)
                              ' The decision number comes from the caller. An empty string makes
                              ' the save refuse, and the refusal tests rely on that.
                              frm.txtSo_quyet_dinh_huong_phu_cap_tham_nien_nghe.Text = So
                              frm.dtpNgay_quyet_dinh_huong_phu_cap_nghe.Checked = True
                              frm.dtpNgay_quyet_dinh_huong_phu_cap_nghe.Value = New Date(2025, 12, 15)
                              frm.txtNguoi_ky_quyet_dinh.Text = "Hiệu trưởng"
                              ' Save is triggered in code. The messages it shows end up in
                              ' d.Messages, and the tests compare its last entry.
                              frm.cmdSave.PerformClick()
                              frm.Close()
                              ' The list is returned before End Using disposes the closer. Its
                              ' last entry is the final message of the save.
                              Return d.Messages
                          End Using
                      End Function)
    End Function

    ''' <summary>Saves the seniority allowance on the tab of the person's record; gives the messages shown.</summary>
    Private Shared Function LuuThamNien(ByVal ID_can_bo As Integer) As List(Of String)
        ' Same pattern as the decision window, but for the user control on a person's record. The
        ' control has to be hosted on a Form and shown before its controls are used.
        Return HrTestData.Run(Function()
                          Using d As New DialogCloser()
                              Dim f As New Form
                              Dim ctl As New PhuCapThamNienNghe
                              f.Controls.Add(ctl)
                              f.Show()
                              ' Loading the person first fills the tab with his current title and
                              ' allowance, which the save's years-held check works from.
                              ctl.Load_ThongTinPhuCapThamNienHienTai(ID_can_bo)
                              ' Only the coefficient 5 and a checked start date are set. The
                              ' amount is left to the control's own recalculation from the
                              ' coefficient.
                              ctl.txtHe_so_phu_cap_tham_nien.Text = "5"
                              ctl.dtpNgay_huong_phu_cap_tham_nien.Checked = True
                              ' Callers read only the last message. When the save is refused, that
                              ' message ends with the number of years the title has been held.
                              ctl.cmbSaveLuongPhuCapHienTai.PerformClick()
                              f.Close()
                              Return d.Messages
                          End Using
                      End Function)
    End Function

    ''' <summary>
    ''' Writes one row of htThamSoHeThong, chosen by its ID. Being an UPDATE, it changes nothing if
    ''' no row has that ID, so the parameter row must already be in the test database.
    ''' </summary>
    Private Shared Sub ThamSo(ByVal ID As String, ByVal Gia_tri As String)
        Db.Exec("UPDATE htThamSoHeThong SET Gia_tri = @G WHERE ID_tham_so = @ID", Db.P("@G", Gia_tri), Db.P("@ID", ID))
    End Sub

    ''' <summary>
    ''' The decision window saves a seniority allowance for a person who has held the title since
    ''' 2015, past the five years the parameter asks for. Both the allowance and a decision record
    ''' are stored.
    ''' </summary>
    <Fact>
    Public Sub SeniorityAllowanceDecision()
        HrTestData.Prepare()
        ' The parameter is set explicitly because another test changes it, and the value lives in
        ' the shared database.
        ThamSo("Sau_x_nam_huong_tham_nien", "5")
        Dim id As Integer = GiangVien("PCA1", New Date(2015, 9, 1))
        Dim msgs = QuyetDinhThamNien(id, "PCA/QĐ-TN")
        Assert.Equal("Bạn đã nhập quyết định hưởng phụ cấp thâm niên nghề thành công !", msgs.Last)
        Dim pc = Db.Table("SELECT He_so_phu_cap_tham_nien, So_tien_phu_cap_tham_nien, ID_chuc_danh FROM hrPhuCapThamNien WHERE ID_can_bo = @ID", Db.P("@ID", id))
        ' Exactly one allowance row shows the save wrote a single row for the person.
        Assert.Equal(1, pc.Rows.Count)
        Assert.Equal(5D, CDec(pc.Rows(0)("He_so_phu_cap_tham_nien")))
        Assert.Equal(500000D, CDec(pc.Rows(0)("So_tien_phu_cap_tham_nien")))
        ' The decision type is stored as a numeric code. This pins the code the seniority window
        ' writes for its decision number.
        Assert.Equal(7, CInt(Db.Scalar("SELECT Loai_quyet_dinh FROM hrQuyetDinh WHERE ID_can_bo = @ID AND So_quyet_dinh = 'PCA/QĐ-TN'", Db.P("@ID", id))))
    End Sub

    ''' <summary>A save refused for want of the decision number leaves the stored allowance as it was.</summary>
    <Fact>
    Public Sub SeniorityDecisionRefusedChangesNothing()
        HrTestData.Prepare()
        ThamSo("Sau_x_nam_huong_tham_nien", "5")
        Dim id As Integer = GiangVien("PCA2", New Date(2015, 9, 1))
        ' A stored allowance with coefficient 3 and 300,000 from 2024. This is the value that must
        ' survive the refused save.
        Db.Exec("INSERT INTO hrPhuCapThamNien (ID_can_bo, ID_chuc_danh, He_so_phu_cap_tham_nien, So_tien_phu_cap_tham_nien, Ngay_huong_phu_cap_tham_nien) VALUES (@ID, 9621, 3, 300000, '2024-01-01')", Db.P("@ID", id))
        ' With an empty decision number, the window shows its red-box message instead of saving.
        Assert.Contains("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", QuyetDinhThamNien(id, ""))
        ' The coefficient is still 3, not the 5 typed in the window, so no part of the allowance
        ' was written before the check failed.
        Assert.Equal(3D, CDec(Db.Scalar("SELECT He_so_phu_cap_tham_nien FROM hrPhuCapThamNien WHERE ID_can_bo = @ID", Db.P("@ID", id))))
    End Sub

    ''' <summary>The coefficient is a percentage of the salary with the position allowance, in the decision window and in the tab.</summary>
    <Fact>
    Public Sub SeniorityAmountIsAPercentageOfSalaryAndPositionAllowance()
        HrTestData.Prepare()
        Dim id As Integer = GiangVien("PCA3", New Date(2015, 9, 1))
        ' The second person has no position allowance, so the third figure shows the amount
        ' falling back to salary alone.
        Dim id2 As Integer = GiangVien("PCA4", New Date(2015, 9, 1))
        ' Allowance type 9671 with code 'CV'. The window and the tab both add this allowance to
        ' the salary before taking the percentage.
        Db.Exec("INSERT INTO hrLoaiPhuCap (ID_loai_phu_cap, Ma_phu_cap, Ten_phu_cap) VALUES (9671, 'CV', 'Phụ cấp chức vụ 6c') ON CONFLICT DO NOTHING")
        ' 1,000,000 a month from 2024, for the first person only.
        Db.Exec("INSERT INTO hrPhuCap (ID_can_bo, ID_loai_phu_cap, He_so_phu_cap, Phan_tram_huong_phu_cap, So_tien_phu_cap, Ngay_huong_phu_cap) VALUES (@ID, 9671, 0.4, 100, 1000000, '2024-01-01')", Db.P("@ID", id))
        Dim shown = HrTestData.Run(Function()
                                       Using d As New DialogCloser()
                                           Dim frm As New frmQuyetDinhHuongPhuCapThamNienNghe
                                           frm.mID_can_bo = id
                                           frm.Show()
                                           frm.txtHe_so_phu_cap_tham_nien.Text = "5"
                                           ' Read straight after typing the coefficient, because
                                           ' the window fills the amount itself.
                                           Dim s As String = frm.txtSo_tien_phu_cap_tham_nien.Text
                                           frm.Close()
                                           Dim f As New Form
                                           Dim ctl As New PhuCapThamNienNghe
                                           f.Controls.Add(ctl)
                                           f.Show()
                                           ' The tab is loaded for the same first person so its
                                           ' figure can be compared with the window's.
                                           ctl.Load_ThongTinPhuCapThamNienHienTai(id)
                                           ctl.txtHe_so_phu_cap_tham_nien.Text = "5"
                                           s &= "|" & ctl.txtSo_tien_phu_cap_tham_nien.Text
                                           ' Then a person with no position allowance, in the same tab.
                                           ctl.Load_ThongTinPhuCapThamNienHienTai(id2)
                                           ' The coefficient is typed again after loading the
                                           ' second person, which forces a fresh computation. If
                                           ' the first person's allowance were still counted, this
                                           ' would show 550.000 instead of 500.000.
                                           ctl.txtHe_so_phu_cap_tham_nien.Text = "5"
                                           s &= "|" & ctl.txtSo_tien_phu_cap_tham_nien.Text
                                           f.Close()
                                           ' The three amounts are joined with '|' in this order:
                                           ' the window, the tab for the first person, the tab for
                                           ' the second. The text uses '.' to group thousands, as
                                           ' the controls display it.
                                           Return s
                                       End Using
                                   End Function)
        ' (10,000,000 + 1,000,000) × 5 / 100, then 10,000,000 × 5 / 100.
        Assert.Equal("550.000|550.000|500.000", shown)
    End Sub

    ''' <summary>Cập nhật in the tab's history of a person with no history rows leaves the row chosen for the person before as it was, and claims no update.</summary>
    <Fact>
    Public Sub SeniorityHistoryUpdateKeepsTheLastPersonsRow()
        HrTestData.Prepare()
        Dim id As Integer = GiangVien("PCA5", New Date(2015, 9, 1))
        ' The second person has no history rows, so loading him leaves the history grid empty.
        Dim id2 As Integer = GiangVien("PCA6", New Date(2015, 9, 1))
        ' One history row for the first person: coefficient 5 and 500,000 over 2024.
        Db.Exec("INSERT INTO hrPhuCapThamNienQuaTrinh (ID_can_bo, ID_chuc_danh, He_so_phu_cap_tham_nien_qua_trinh, So_tien_phu_cap_tham_nien_qua_trinh, " & _
                "Tu_ngay_phu_cap_tham_nien_qua_trinh, Den_ngay_phu_cap_tham_nien_qua_trinh) VALUES (@ID, 9621, 5, 500000, '2024-01-01', '2025-01-01')", Db.P("@ID", id))
        Dim msgs = HrTestData.Run(Function()
                           Using d As New DialogCloser()
                               Dim f As New Form
                               Dim ctl As New PhuCapThamNienNghe
                               f.Controls.Add(ctl)
                               f.Show()
                               ctl.Load_ThongTinPhuCapThamNienHienTai(id)
                               ' Clicking the first row's title cell picks that row, as a user
                               ' would, before switching to another person.
                               UserInput.ClickCell(ctl.grdViewPhuCapQuaTrinh, "Ten_chuc_danh", 0)
                               ' The update below must not reach the row picked for the first
                               ' person once the second person is loaded.
                               ctl.Load_ThongTinPhuCapThamNienHienTai(id2)
                               ctl.cmbChucDanhQuaTrinh.SelectedValue = ChucDanh()
                               ctl.dtpTu_ngay_phu_cap_qua_trinh.Checked = True
                               ctl.dtpDen_ngay_phu_cap_qua_trinh.Checked = True
                               ' The values 6 and 600,000 differ from the stored 5 and 500,000, so
                               ' any write to the old row would show in the check below.
                               ctl.txtHe_so_phu_cap_qua_trinh.Text = "6"
                               ctl.txtSo_tien_phu_cap_tham_nien_qua_trinh.Text = "600000"
                               ' Button1 is the history update button the user presses.
                               ctl.Button1.PerformClick()
                               f.Close()
                               Return d.Messages
                           End Using
                       End Function)
        ' Still 5, so the first person's row was not touched.
        Assert.Equal(5D, CDec(Db.Scalar("SELECT He_so_phu_cap_tham_nien_qua_trinh FROM hrPhuCapThamNienQuaTrinh WHERE ID_can_bo = @ID", Db.P("@ID", id))))
        ' No success message either, since the second person had no row to update.
        Assert.DoesNotContain("Bạn đã cập nhật thành công phụ cấp thâm niên quá trình!", msgs)
    End Sub

    ''' <summary>
    ''' The seniority decision and the tab's save are refused until the title has been held for the
    ''' number of whole years in Sau_x_nam_huong_tham_nien.
    ''' </summary>
    <Fact>
    Public Sub SeniorityNeedsTheYearsSetInTheParameters()
        HrTestData.Prepare()
        ' Appointed three years ago: too short for five years, enough for three.
        Dim id As Integer = GiangVien("PCB1", Today.AddYears(-3))
        ' The parameter is changed inside Try, so Finally puts it back to 5 even when an assertion
        ' fails. This leaves the shared database as the other tests expect.
        Try
            ThamSo("Sau_x_nam_huong_tham_nien", "5")
            Dim msgs = QuyetDinhThamNien(id, "PCB/QĐ-1")
            Assert.Contains("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", msgs)
            ' The refused save stored no decision at all for the person.
            Assert.Equal(0L, CLng(Db.Scalar("SELECT COUNT(*) FROM hrQuyetDinh WHERE ID_can_bo = @ID", Db.P("@ID", id))))
            ' A profile with no appointment date holds the title for no years, in the window and in the tab.
            Dim id3 As Integer = GiangVien("PCB3", Today)
            ' The profile keeps its row but loses the date. The checks then count zero years.
            Db.Exec("UPDATE hrHoSoChinhTri SET Ngay_bo_nhiem_chuc_danh = NULL WHERE ID_can_bo = @ID", Db.P("@ID", id3))
            Assert.Contains("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", QuyetDinhThamNien(id3, "PCB/QĐ-3"))
            ' The tab reports the years it counted at the end of its last message.
            Assert.EndsWith("bạn mới giữ chức danh hiện tại được 0 năm !", LuuThamNien(id3).Last)
            ' Five calendar years but one day short of five full years held is too short.
            Dim id2 As Integer = GiangVien("PCB2", Today.AddYears(-5).AddDays(1))
            ' Appointed five years ago less one day, the fifth anniversary is still a day away. So
            ' 4 whole years are counted, and 4 is below the 5 required.
            Assert.Contains("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", QuyetDinhThamNien(id2, "PCB/QĐ-4"))
            Assert.EndsWith("bạn mới giữ chức danh hiện tại được 4 năm !", LuuThamNien(id2).Last)
            ' Three years are enough once the parameter asks for three.
            ThamSo("Sau_x_nam_huong_tham_nien", "3")
            ' After the parameter drops to 3, the first person's three years are enough and the
            ' decision saves.
            Assert.Equal("Bạn đã nhập quyết định hưởng phụ cấp thâm niên nghề thành công !", QuyetDinhThamNien(id, "PCB/QĐ-2").Last)
            ' One decision row, from this save, since the first attempt stored none.
            Assert.Equal(1L, CLng(Db.Scalar("SELECT COUNT(*) FROM hrQuyetDinh WHERE ID_can_bo = @ID", Db.P("@ID", id))))
        Finally
            ' Restores the value the other seniority tests set explicitly.
            ThamSo("Sau_x_nam_huong_tham_nien", "5")
        End Try
    End Sub

    ''' <summary>
    ''' Adding a current allowance on the salary control also writes a history period. The period
    ''' starts on the allowance's start date and is left open.
    ''' </summary>
    <Fact>
    Public Sub AllowanceAddedWithItsPeriod()
        HrTestData.Prepare()
        Dim id As Integer = GiangVien("PCC1", New Date(2015, 1, 1))
        ' Takes the lowest existing allowance type ID. The table must hold at least one type,
        ' since CInt of the NULL an empty MIN returns throws.
        Dim ID_loai As Integer = CInt(Db.Scalar("SELECT MIN(ID_loai_phu_cap) FROM hrLoaiPhuCap"))
        Dim msgs = HrTestData.Run(Function()
                              Using d As New DialogCloser()
                                  Dim frm As New Form
                                  Dim ctl As New LuongVaPhuCap
                                  frm.Controls.Add(ctl)
                                  frm.Show()
                                  ' The person is loaded first, so the added allowance goes to
                                  ' him.
                                  ctl.Load_ThongLuongPhuCapHienTai(id)
                                  ctl.cmbLoai_phu_cap.SelectedValue = ID_loai
                                  ' The coefficient is typed with a comma as the decimal
                                  ' separator, the form the control displays elsewhere ('0,5'). It
                                  ' is stored as 0.4, as checked below.
                                  ctl.txtHe_so_phu_cap.Text = "0,4"
                                  ctl.txtPhan_tram_huong_phu_cap.Text = "100"
                                  ctl.txtTien_phu_cap.Text = "600000"
                                  ctl.dtpNgay_huong_phu_cap.Checked = True
                                  ctl.dtpNgay_huong_phu_cap.Value = New Date(2025, 7, 1)
                                  ' Add stores the allowance and refreshes the grid of current
                                  ' allowances.
                                  ctl.btnThemPhuCap.PerformClick()
                                  ' The grid's DataSource is a DataView. Its Count is the number
                                  ' of rows bound: one, for the new allowance.
                                  Dim shown As Integer = CType(ctl.grdViewPhuCap.DataSource, DataView).Count
                                  frm.Close()
                                  ' The count is appended to the messages so it can be checked
                                  ' after the window closes. Being added last, it is msgs.Last.
                                  d.Messages.Add("rows=" & shown)
                                  Return d.Messages
                              End Using
                          End Function)
        Assert.Contains("Bạn đã thêm thông tin phụ cấp quá trình thành công !", msgs)
        Assert.Equal("rows=1", msgs.Last)
        Dim pc = Db.Table("SELECT He_so_phu_cap, So_tien_phu_cap, Ngay_huong_phu_cap FROM hrPhuCap WHERE ID_can_bo = @ID AND ID_loai_phu_cap = @L", Db.P("@ID", id), Db.P("@L", ID_loai))
        Assert.Equal(0.4D, CDec(pc.Rows(0)("He_so_phu_cap")))
        Assert.Equal(600000D, CDec(pc.Rows(0)("So_tien_phu_cap")))
        Dim qt = Db.Table("SELECT Tu_ngay_phu_cap_qua_trinh, Den_ngay_phu_cap_qua_trinh, Thanh_tien_phu_cap_qua_trinh FROM hrPhuCapQuaTrinh WHERE ID_can_bo = @ID", Db.P("@ID", id))
        ' Exactly one history row was created by the add.
        Assert.Equal(1, qt.Rows.Count)
        Assert.Equal(New Date(2025, 7, 1), CDate(qt.Rows(0)("Tu_ngay_phu_cap_qua_trinh")).Date)
        ' The end date is NULL, so the period stays open.
        Assert.True(IsDBNull(qt.Rows(0)("Den_ngay_phu_cap_qua_trinh")))
    End Sub

    ''' <summary>An allowance type picked fills its catalogue coefficient; over a period the amount comes from the base pay in force.</summary>
    <Fact>
    Public Sub AllowanceTypeGivesItsCoefficientAndAmount()
        Dim id As Integer = HrTestData.CanBo("PCD1", "Người phụ cấp PCD1", New Date(1981, 1, 1), 0)
        ' Type 9651 carries a catalogue coefficient of 0.5, which picking the type should copy
        ' into the coefficient boxes.
        Db.Exec("INSERT INTO hrLoaiPhuCap (ID_loai_phu_cap, Ma_phu_cap, Ten_phu_cap, He_so_phu_cap) VALUES (9651, 'TN6B', 'Phụ cấp trách nhiệm 6b', 0.5) ON CONFLICT DO NOTHING")
        Dim msgs = HrTestData.Run(Function()
                                      Using d As New DialogCloser()
                                          Dim frm As New Form
                                          Dim ctl As New LuongVaPhuCap
                                          frm.Controls.Add(ctl)
                                          frm.Show()
                                          ctl.Load_ThongLuongPhuCapHienTai(id)
                                          ' Picking the type for the current allowance fills
                                          ' txtHe_so_phu_cap.
                                          ctl.cmbLoai_phu_cap.SelectedValue = 9651
                                          ' The period is set before the history type is picked,
                                          ' so the amount is computed for 2025.
                                          ctl.dtpTu_ngay_phu_cap_qua_trinh.Value = New Date(2025, 1, 1)
                                          ctl.dtpDen_ngay_phu_cap_qua_trinh.Value = New Date(2025, 12, 31)
                                          ' Picking the type on the history side fills its
                                          ' coefficient and amount from the period.
                                          ctl.cmbLoai_phu_cap_qua_trinh.SelectedValue = 9651
                                          ' Three values joined by '|': current coefficient,
                                          ' history coefficient, history amount.
                                          d.Messages.Add(ctl.txtHe_so_phu_cap.Text & "|" & ctl.txtHe_so_phu_cap_qua_trinh.Text & "|" & ctl.txtThanh_tien_phu_cap_qua_trinh.Text)
                                          frm.Close()
                                          Return d.Messages
                                      End Using
                                  End Function)
        ' 0.5 of the base pay 2,340,000 in force over 2025, at 100 %.
        Assert.Equal({"0,5|0,5|1.170.000"}, msgs.ToArray())
    End Sub

    ''' <summary>A person whose salary has no over-frame percentage or difference, picked after one with them, keeps none on Lưu.</summary>
    <Fact>
    Public Sub SalaryOfTheNextPersonKeepsHisOwnZeros()
        NgachLuong()
        Dim a As Integer = HrTestData.CanBo("LCB1", "Người vượt khung", New Date(1970, 1, 1), 0)
        Dim b As Integer = HrTestData.CanBo("LCB2", "Người không vượt khung", New Date(1990, 1, 1), 0)
        ' Each entry is {person, over-frame percentage, difference coefficient}. The first person
        ' has 5 and 0.2, the second 0 and 0.
        For Each r In {New Object() {a, 5, 0.2}, New Object() {b, 0, 0}}
            ' Both people get the same salary, so only these two fields differ between them.
            Db.Exec("INSERT INTO hrLuong (ID_can_bo, ID_ngach_luong, Bac_luong, He_so_luong, Phan_tram_huong_luong, So_tien_luong, Ngay_huong_luong, Ngay_xet_luong_lan_sau, Phan_tram_vuot_khung, He_so_chenh_lech_luong) " & _
                    "VALUES (@ID, 9631, 3, 3.0, 100, 7020000, '2022-07-01', '2025-07-01', @VK, @CL)", Db.P("@ID", r(0)), Db.P("@VK", r(1)), Db.P("@CL", r(2)))
        Next
        HrTestData.Run(Function()
                           Using d As New DialogCloser()
                               Dim frm As New Form
                               Dim ctl As New LuongVaPhuCap
                               frm.Controls.Add(ctl)
                               frm.Show()
                               ' Loading the first person fills the over-frame and difference
                               ' boxes with 5 and 0.2.
                               ctl.Load_ThongLuongPhuCapHienTai(a)
                               ' The save that follows must store 0 and 0 for the second person,
                               ' not the first person's 5 and 0.2.
                               ctl.Load_ThongLuongPhuCapHienTai(b)
                               ctl.cmbSaveLuongPhuCapHienTai.PerformClick()
                               frm.Close()
                               Return d.Messages
                           End Using
                       End Function)
        ' Both fields are formatted with "0.##", so 0 and 0.00 both compare as "0".
        Assert.Equal("0|0", String.Join("|", Db.Table("SELECT Phan_tram_vuot_khung, He_so_chenh_lech_luong FROM hrLuong WHERE ID_can_bo = @ID", Db.P("@ID", b)).Rows(0).ItemArray.Select(Function(v) CDec(v).ToString("0.##"))))
    End Sub

    ''' <summary>A history row saved with the type, coefficient and percentage of another row changes that row, not the row picked.</summary>
    <Fact>
    Public Sub HistorySavedOverAnotherRowKeepsThePickedOne()
        NgachLuong()
        Dim id As Integer = HrTestData.CanBo("PCE1", "Người phụ cấp PCE1", New Date(1982, 1, 1), 0)
        ' Two allowance types: responsibility 9661 at 0.5 and area 9662 at 0.3.
        Db.Exec("INSERT INTO hrLoaiPhuCap (ID_loai_phu_cap, Ma_phu_cap, Ten_phu_cap, He_so_phu_cap) VALUES (9661, 'TN6E', 'Trách nhiệm 6e', 0.5), (9662, 'KV6E', 'Khu vực 6e', 0.3) ON CONFLICT DO NOTHING")
        ' One history row per type: 9661 from 2020 and 9662 from 2021. The amounts are each
        ' coefficient times 2,340,000: 1,170,000 and 702,000.
        Db.Exec("INSERT INTO hrPhuCapQuaTrinh (ID_can_bo, ID_loai_phu_cap, He_so_phu_cap_qua_trinh, Phan_tram_huong_phu_cap_qua_trinh, Thanh_tien_phu_cap_qua_trinh, Tu_ngay_phu_cap_qua_trinh) " & _
                "VALUES (@ID, 9661, 0.5, 100, 1170000, '2020-01-01'), (@ID, 9662, 0.3, 100, 702000, '2021-01-01')", Db.P("@ID", id))
        ' Two salary periods: grade 3 over 2019–2021 and grade 4 over 2022–2024.
        Db.Exec("INSERT INTO hrLuongQuaTrinh (ID_can_bo, ID_ngach_luong_qua_trinh, Bac_luong_qua_trinh, He_so_luong_qua_trinh, Phan_tram_huong_luong_qua_trinh, Tu_ngay_luong_qua_trinh, Den_ngay_luong_qua_trinh) " & _
                "VALUES (@ID, 9631, 3, 3.0, 100, '2019-01-01', '2021-12-31'), (@ID, 9631, 4, 3.33, 100, '2022-01-01', '2024-12-31')", Db.P("@ID", id))
        HrTestData.Run(Function()
                           Using d As New DialogCloser()
                               Dim frm As New Form
                               Dim ctl As New LuongVaPhuCap
                               frm.Controls.Add(ctl)
                               frm.Show()
                               ctl.Load_ThongLuongPhuCapHienTai(id)
                               ' The area allowance is picked, then the responsibility allowance entered again from 2024.
                               UserInput.ClickCell(ctl.grdViewPhuCapQuaTrinh, "Ten_loai_phu_cap_qua_trinh", "Khu vực 6e")
                               ' With the 9662 row picked, the type is switched to 9661 and the
                               ' start date to 2024 before Add.
                               ctl.cmbLoai_phu_cap_qua_trinh.SelectedValue = 9661
                               ctl.dtpTu_ngay_phu_cap_qua_trinh.Value = New Date(2024, 1, 1)
                               ' Expected outcome: the 9661 row gets the 2024 start, and the
                               ' picked 9662 row keeps its 2021 start.
                               ctl.btnThemPhuCapQuaTrinh.PerformClick()
                               ' Grade 4 is picked, then grade 3 entered again for 2016 to 2018.
                               UserInput.ClickCell(ctl.grdViewLuongQuaTrinh, "Bac_luong_qua_trinh", "4")
                               ' Grade 3 over 2016–2018 is entered while the grade-4 row is
                               ' picked.
                               ctl.cmbBac_luong_qua_trinh.SelectedValue = 3
                               ctl.dtpTu_ngay_luong_qua_trinh.Value = New Date(2016, 1, 1)
                               ctl.dtpDen_ngay_luong_qua_trinh.Value = New Date(2018, 12, 31)
                               ' The grade-3 row should take the new end date 2018-12-31, while
                               ' grade 4 keeps 2024-12-31.
                               ctl.btnThemLuongQuaTrinh.PerformClick()
                               frm.Close()
                               Return d.Messages
                           End Using
                       End Function)
        Dim pc = Db.Table("SELECT ID_loai_phu_cap, Tu_ngay_phu_cap_qua_trinh FROM hrPhuCapQuaTrinh WHERE ID_can_bo = @ID ORDER BY ID_loai_phu_cap", Db.P("@ID", id))
        ' Rows are listed by type ID, each as 'ID yyyy-MM-dd'. Having exactly two rows also shows
        ' no third row was added.
        Assert.Equal({"9661 2024-01-01", "9662 2021-01-01"}, pc.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & " " & CDate(r(1)).ToString("yyyy-MM-dd")).ToArray())
        Dim l = Db.Table("SELECT Bac_luong_qua_trinh, Den_ngay_luong_qua_trinh FROM hrLuongQuaTrinh WHERE ID_can_bo = @ID ORDER BY Bac_luong_qua_trinh", Db.P("@ID", id))
        ' The same check for salary history, listed by grade.
        Assert.Equal({"3 2018-12-31", "4 2024-12-31"}, l.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & " " & CDate(r(1)).ToString("yyyy-MM-dd")).ToArray())
    End Sub

    ''' <summary>
    ''' Workdays are read from an Excel sheet, matched to people by their code, and stored per
    ''' month. A month already entered for a person is updated rather than added again.
    ''' </summary>
    <Fact>
    Public Sub WorkdaysFromExcel()
        HrTestData.Prepare()
        Dim id1 As Integer = HrTestData.CanBo("NCA1", "Người chấm công 1", New Date(1985, 1, 1), 0)
        Dim id2 As Integer = HrTestData.CanBo("NCA2", "Người chấm công 2", New Date(1986, 1, 1), 1)
        ' The second person already has month 3 of this year with 1 actual day, which the import
        ' must overwrite.
        Db.Exec("INSERT INTO hrNgayCongThang (ID_can_bo, Thang, Nam, So_ngay_cong_thang, So_ngay_cong_thuc_te) VALUES (@ID, 3, @Nam, 22, 1)", Db.P("@ID", id2), Db.P("@Nam", Today.Year))
        ' A fixed name in the temp folder. SaveAs overwrites the file on each run.
        Dim file As String = Path.Combine(Path.GetTempPath(), "ngay_cong_6b.xlsx")
        Using wb As New XLWorkbook()
            Dim ws = wb.AddWorksheet("Cong")
            ' Row 1 holds the headers the form offers in its column pickers. The code column is
            ' 'Ma' and the workday column is 'Ngay cong'.
            ws.Cell(1, 1).Value = "Ma" : ws.Cell(1, 2).Value = "Ho ten" : ws.Cell(1, 3).Value = "Ngay cong"
            ' 21 days for the first person here, 20 for the second on the next line.
            ws.Cell(2, 1).Value = "NCA1" : ws.Cell(2, 2).Value = "Người chấm công 1" : ws.Cell(2, 3).Value = 21
            ws.Cell(3, 1).Value = "NCA2" : ws.Cell(3, 2).Value = "Người chấm công 2" : ws.Cell(3, 3).Value = 20
            wb.SaveAs(file)
        End Using
        Dim msgs = HrTestData.Run(Function()
                              Using d As New DialogCloser()
                                  Dim frm As New frmNgayCongThangExcel
                                  frm.Show()
                                  ' What Open does after the file dialog: the file, then its sheets.
                                  GetType(frmNgayCongThangExcel).GetField("xlsFileName", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(frm, file)
                                  ' The sheet name is added by hand, as Open would list it.
                                  frm.cmbChonFile.Items.Add("Cong")
                                  frm.cmbChonFile.SelectedIndex = 0
                                  ' SelectedItem must equal an item the form put in the column
                                  ' lists from the sheet's headers.
                                  frm.cmbCot_ma.SelectedItem = "Ma"
                                  frm.cmbCot_diem.SelectedItem = "Ngay cong"
                                  ' Month and year decide where the import is written. Month 3
                                  ' matches the second person's earlier entry.
                                  frm.cmbThang.SelectedItem = "3"
                                  HrTestData.Chon(frm.cmbNam, Today.Year)
                                  ' 22 is the month's standard number of days, stored with each
                                  ' row.
                                  frm.txtSo_ngay_cong_thang.Text = "22"
                                  frm.cmdSave.PerformClick()
                                  frm.Close()
                                  Return d.Messages
                              End Using
                          End Function)
        Assert.Equal("Nhập dữ liệu ngày công theo tháng thành công!", msgs.Last)
        Dim dt = Db.Table("SELECT ID_can_bo, So_ngay_cong_thang, So_ngay_cong_thuc_te FROM hrNgayCongThang WHERE ID_can_bo IN (@A, @B) AND Thang = 3 AND Nam = @Nam ORDER BY ID_can_bo", _
                          Db.P("@A", id1), Db.P("@B", id2), Db.P("@Nam", Today.Year))
        ' Two rows: one inserted for the first person and one updated for the second.
        Assert.Equal(2, dt.Rows.Count)
        ' The assertions take row 0 to be the first person under ORDER BY ID_can_bo.
        Assert.Equal(21D, CDec(dt.Rows(0)("So_ngay_cong_thuc_te")))
        ' The person who had an entry for the month has it changed, not a second one.
        Assert.Equal(20D, CDec(dt.Rows(1)("So_ngay_cong_thuc_te")))
        ' The standard days are the 22 typed in the form.
        Assert.Equal(22, CInt(dt.Rows(1)("So_ngay_cong_thang")))
    End Sub
    ''' <summary>A pay scale raised every three years over eight grades, grades 3 and 4 with their coefficients.</summary>
    Private Shared Sub NgachLuong()
        ' Scale 9631 raises every 3 years over 8 grades. ON CONFLICT DO NOTHING lets each test and
        ' helper call it again.
        Db.Exec("INSERT INTO hrNgachLuong (ID_ngach_luong, Ma_ngach_luong, Ten_ngach_luong, So_nam_nang_bac, So_bac_luong) VALUES (9631, 'V.07.6B', 'Giảng viên 6b', 3, 8) ON CONFLICT DO NOTHING")
        ' Only grades 3 and 4 are defined here. The top-grade test adds grades 7 and 8 itself.
        Db.Exec("INSERT INTO hrBacLuong (ID_ngach_luong, Bac_luong, He_so_luong) VALUES (9631, 3, 3.0), (9631, 4, 3.33) ON CONFLICT DO NOTHING")
    End Sub

    ''' <summary>A person of the scale on grade 3 since 1 July 2022, due for a raise on 1 July 2025.</summary>
    Private Shared Function NguoiLenLuong(ByVal Ma As String) As Integer
        NgachLuong()
        ' The name 'Người lên lương ' & Ma is what the grid and print checks look for.
        Dim id As Integer = HrTestData.CanBo(Ma, "Người lên lương " & Ma, New Date(1985, 5, 5), 0)
        ' Grade 3 at 3.0 and 7,020,000 (3.0 × 2,340,000) from 2022-07-01. The next review is
        ' 2025-07-01, the scale's three years on.
        Db.Exec("INSERT INTO hrLuong (ID_can_bo, ID_ngach_luong, Bac_luong, He_so_luong, Phan_tram_huong_luong, So_tien_luong, Ngay_huong_luong, Ngay_xet_luong_lan_sau) " & _
                "VALUES (@ID, 9631, 3, 3.0, 100, 7020000, '2022-07-01', '2025-07-01')", Db.P("@ID", id))
        Return id
    End Function

    ''' <summary>What the grid shows in its column bound to Field, on the rows of people whose code starts with Prefix.</summary>
    Private Shared Function Shown(ByVal grd As DataGridView, ByVal Field As String, ByVal Prefix As String) As String
        ' Only visible columns count, matched by bound field name without regard to case.
        Dim col As DataGridViewColumn = grd.Columns.Cast(Of DataGridViewColumn).FirstOrDefault(Function(c) c.Visible AndAlso String.Equals(c.DataPropertyName, Field, StringComparison.OrdinalIgnoreCase))
        ' The code column is used to pick out the person's rows by prefix.
        Dim ma As DataGridViewColumn = grd.Columns.Cast(Of DataGridViewColumn).FirstOrDefault(Function(c) c.Visible AndAlso String.Equals(c.DataPropertyName, "Ma_can_bo", StringComparison.OrdinalIgnoreCase))
        ' A missing column returns text instead of throwing, so the failing assertion shows which
        ' column was missing.
        If col Is Nothing OrElse ma Is Nothing Then Return "no column " & Field
        ' FormattedValue is the text the user sees, so dates and numbers compare in the grid's
        ' display format. Several matching rows are joined with ';', and none gives an empty
        ' string.
        Return String.Join(";", grd.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Cells(ma.Index).FormattedValue.ToString.StartsWith(Prefix)).Select(Function(r) r.Cells(col.Index).FormattedValue.ToString))
    End Function

    ''' <summary>The unit chosen and the people whose raise falls due in 2025 searched for, as a user does on the raise window.</summary>
    Private Shared Sub TimTrongNam2025(ByVal frm As frmQuanlyXetLenLuong)
        ' The unit is chosen first, through the shared test helper.
        HrTestData.ChonDonVi(frm.DonViToChuc)
        ' Checking the start picker turns on the date range, which here covers the whole of 2025.
        frm.dtpNgay_canh_bao.Checked = True
        frm.dtpNgay_canh_bao.Value = New Date(2025, 1, 1)
        frm.dtpDen_ngay_canh_bao.Value = New Date(2025, 12, 31)
        ' The search fills grdQuanlyLuongHienTai with the people whose raise falls due in that
        ' range, such as one due on 2025-07-01.
        frm.cmdSearch.PerformClick()
    End Sub

    ''' <summary>Person Ma ticked on the search's list and added to the raises to come of June 2025, round 1.</summary>
    Private Shared Sub ThemVaoSapLen(ByVal frm As frmQuanlyXetLenLuong, ByVal Ma As String)
        ' Ticks the row whose code is Ma in the search results.
        HrTestData.Tick(frm.grdQuanlyLuongHienTai, Ma)
        ' The year, month and round chosen before Add are stored with the entry as Nam_xet 2025,
        ' Thang_xet 6 and Dot_xet 1.
        HrTestData.Chon(frm.cmbNamXet, 2025)
        HrTestData.Chon(frm.cmbThangXet, 6)
        HrTestData.Chon(frm.cmbDotXet, 1)
        frm.btnAdd.PerformClick()
    End Sub

    ''' <summary>
    ''' A person due for a raise in July 2025 is found by the search and shown with his new dates.
    ''' He is then added to the raises to come and stored with the next grade.
    ''' </summary>
    <Fact>
    Public Sub PayRaiseReviewList()
        HrTestData.Prepare()
        Dim id As Integer = NguoiLenLuong("LLA1")
        Dim msgs = HrTestData.Run(Function()
                              Using d As New DialogCloser()
                                  Dim frm As New frmQuanlyXetLenLuong
                                  frm.Show()
                                  frm.TabControl1.SelectedTab = frm.TabXetLenLuong
                                  TimTrongNam2025(frm)
                                  ' HrTestData.Rows gives the grid's rows for people whose code
                                  ' starts with LLA.
                                  Dim rows = HrTestData.Rows(frm.grdQuanlyLuongHienTai, "LLA")
                                  ' On failure, the messages shown so far become the assertion's
                                  ' text.
                                  Assert.True(rows.Count = 1, String.Join(";", d.Messages))
                                  ' The grid shows the person in its columns: code, name, new pay start.
                                  Assert.Equal("Người lên lương LLA1", Shown(frm.grdQuanlyLuongHienTai, "Ho_ten", "LLA"))
                                  ' Only the first 10 characters, dd/MM/yyyy, are compared, so any
                                  ' time part in the display is ignored.
                                  Assert.Equal("01/07/2025", Shown(frm.grdQuanlyLuongHienTai, "Ngay_huong_luong_moi", "LLA").Substring(0, 10))
                                  ' The next review comes So_nam_nang_bac (3) years after the new pay starts.
                                  Assert.Equal(New Date(2025, 7, 1), CDate(rows(0)("Ngay_huong_luong_moi")))
                                  Assert.Equal(New Date(2028, 7, 1), CDate(rows(0)("Ngay_xet_luong_moi")))
                                  ThemVaoSapLen(frm, "LLA1")
                                  Dim sapLen = HrTestData.Rows(frm.grdQuanlyLuongSapLen, "LLA")
                                  ' The count is stored in the messages to be checked after the
                                  ' window closes.
                                  d.Messages.Add("saplen=" & sapLen.Count)
                                  ' The next grade is 3 + 1 = 4.
                                  d.Messages.Add("bac moi=" & Shown(frm.grdQuanlyLuongSapLen, "Bac_luong_moi", "LLA"))
                                  frm.Close()
                                  Return d.Messages
                              End Using
                          End Function)
        Assert.Contains("Bạn đã thêm thành công danh sách sắp lên lương !", msgs)
        Assert.True(msgs.Contains("saplen=1"), String.Join(vbLf, msgs))
        Assert.Equal("bac moi=4", msgs.Last)
        ' The stored entry holds the old and new grade, the new coefficient and both new dates.
        Dim x = Db.Table("SELECT Bac_luong_cu, Bac_luong_moi, He_so_luong_moi, Ngay_huong_luong_moi, Ngay_xet_len_luong_moi FROM hrXetLenLuong WHERE ID_can_bo = @ID", Db.P("@ID", id))
        Assert.Equal(1, x.Rows.Count)
        Assert.Equal(4, CInt(x.Rows(0)("Bac_luong_moi")))
        ' 3.33 is grade 4's coefficient from hrBacLuong.
        Assert.Equal(3.33D, CDec(x.Rows(0)("He_so_luong_moi")))
        Assert.Equal(New Date(2028, 7, 1), CDate(x.Rows(0)("Ngay_xet_len_luong_moi")))
    End Sub

    ''' <summary>A person on grade 7 of the scale's 8 is raised to grade 8, the top one.</summary>
    <Fact>
    Public Sub PayRaiseToTheTopGrade()
        HrTestData.Prepare()
        Dim id As Integer = NguoiLenLuong("LLG1")
        ' Grades 7 (4.65) and 8 (4.98) are added to the scale, so grade 7 has a next grade.
        Db.Exec("INSERT INTO hrBacLuong (ID_ngach_luong, Bac_luong, He_so_luong) VALUES (9631, 7, 4.65), (9631, 8, 4.98) ON CONFLICT DO NOTHING")
        ' Moves the person to grade 7, one below the scale's 8.
        Db.Exec("UPDATE hrLuong SET Bac_luong = 7, He_so_luong = 4.65 WHERE ID_can_bo = @ID", Db.P("@ID", id))
        Dim msgs = HrTestData.Run(Function()
                              Using d As New DialogCloser()
                                  Dim frm As New frmQuanlyXetLenLuong
                                  frm.Show()
                                  TimTrongNam2025(frm)
                                  ThemVaoSapLen(frm, "LLG1")
                                  frm.Close()
                                  Return d.Messages
                              End Using
                          End Function)
        ' The add shows only its success message.
        Assert.Equal({"Bạn đã thêm thành công danh sách sắp lên lương !"}, msgs.ToArray())
        Dim x = Db.Table("SELECT Bac_luong_moi, He_so_luong_moi FROM hrXetLenLuong WHERE ID_can_bo = @ID", Db.P("@ID", id))
        ' 7 + 1 = 8, with grade 8's coefficient 4.98.
        Assert.Equal(8, CInt(x.Rows(0)("Bac_luong_moi")))
        Assert.Equal(4.98D, CDec(x.Rows(0)("He_so_luong_moi")))
    End Sub

    ''' <summary>
    ''' Two interruptions of two months each in the pay period put the raise due on 15/03/2025 back to
    ''' 15/07/2025, so the new pay starts on 01/08/2025; an interruption with no end date is left out.
    ''' </summary>
    <Fact>
    Public Sub PayRaiseReviewListCountsEachInterruption()
        HrTestData.Prepare()
        Dim id As Integer = NguoiLenLuong("LLH1")
        ' Pay runs from 2022-03-15, with the raise due 2025-03-15.
        Db.Exec("UPDATE hrLuong SET Ngay_huong_luong = '2022-03-15', Ngay_xet_luong_lan_sau = '2025-03-15' WHERE ID_can_bo = @ID", Db.P("@ID", id))
        ' Two finished interruptions of two months each, January to March of 2023 and of 2024,
        ' plus one from 2024-06-01 with no end. All three have Khong_xet_len_luong = 1.
        Db.Exec("INSERT INTO hrThoiGianGianDoan (ID_can_bo, Tu_ngay, Den_ngay, Noi_dung_gian_doan, Khong_xet_len_luong) VALUES " & _
                "(@ID, '2023-01-01', '2023-03-01', 'Nghỉ 1', 1), (@ID, '2024-01-01', '2024-03-01', 'Nghỉ 2', 1), (@ID, '2024-06-01', NULL, 'Nghỉ 3', 1)", Db.P("@ID", id))
        Dim rows = HrTestData.Run(Function()
                                      Using d As New DialogCloser()
                                          Dim frm As New frmQuanlyXetLenLuong
                                          frm.Show()
                                          TimTrongNam2025(frm)
                                          Dim r = HrTestData.Rows(frm.grdQuanlyLuongHienTai, "LLH")
                                          frm.Close()
                                          ' The search itself shows no message.
                                          Assert.Empty(d.Messages)
                                          Return r
                                      End Using
                                  End Function)
        Assert.Equal(1, rows.Count)
        ' 2025-03-15 plus 2 + 2 months gives 2025-07-15, and the new pay starts on the first of
        ' the following month, 2025-08-01. The open-ended third interruption adds nothing.
        Assert.Equal(New Date(2025, 8, 1), CDate(rows(0)("Ngay_huong_luong_moi")))
    End Sub

    ''' <summary>
    ''' A decision saved for a person on the raises to come moves his salary to the new grade and
    ''' records the decision once. He is then listed on the reviewed tab, where his next review date
    ''' can be changed.
    ''' </summary>
    <Fact>
    Public Sub PayRaiseDecision()
        HrTestData.Prepare()
        Dim id As Integer = NguoiLenLuong("LLB1")
        ' The list entry is inserted directly: grade 3 to 4, coefficient 3.33, and 7,792,200 (3.33
        ' × 2,340,000). The new pay starts 2025-07-01, with the next review 2028-07-01.
        Db.Exec("INSERT INTO hrXetLenLuong (ID_can_bo, ID_ngach_luong, Nam_xet, Thang_xet, Dot_xet, Bac_luong_cu, He_so_luong_cu, Phan_tram_huong_luong_cu, So_tien_luong_cu, " & _
                "Ngay_huong_luong_cu, Bac_luong_moi, He_so_luong_moi, Phan_tram_huong_luong_moi, So_tien_luong_moi, Ngay_huong_luong_moi, Ngay_xet_len_luong_moi, Phan_tram_vuot_khung_moi) " & _
                "VALUES (@ID, 9631, 2025, 6, 1, 3, 3.0, 100, 7020000, '2022-07-01', 4, 3.33, 100, 7792200, '2025-07-01', '2028-07-01', 0)", Db.P("@ID", id))
        Dim msgs = HrTestData.Run(Function()
                              Using d As New DialogCloser()
                                  ' The decision dialog, opened from the window for the person ticked in the list of raises to come.
                                  d.OnForm = Function(f As Form)
                                                 Dim qd As frmQuyetDinhXetLenLuong = TryCast(f, frmQuyetDinhXetLenLuong)
                                                 If qd Is Nothing Then Return False
                                                 ' Decision number, date, signer and reason are all
                                                 ' filled in before Save.
                                                 qd.txtSo_quyet_dinh_len_luong.Text = "LLB/QĐ-LL"
                                                 qd.dtpNgay_quyet_dinh_len_luong.Checked = True
                                                 qd.dtpNgay_quyet_dinh_len_luong.Value = New Date(2025, 6, 20)
                                                 qd.txtNguoi_ky_quyet_dinh_len_luong.Text = "Hiệu trưởng"
                                                 qd.txtLy_do_len_luong.Text = "Đủ thời gian nâng bậc"
                                                 ' Lưu twice: the second finds the decision stored by the first.
                                                 qd.BeginInvoke(New MethodInvoker(Sub()
                                                                                      qd.cmdSave.PerformClick()
                                                                                      ' The second Save must not add a second decision or
                                                                                      ' reviewed row; the counts below check this.
                                                                                      qd.cmdSave.PerformClick()
                                                                                      qd.Close()
                                                                                  End Sub))
                                                 ' True tells the closer this dialog was handled.
                                                 Return True
                                             End Function
                                  Dim frm As New frmQuanlyXetLenLuong
                                  frm.Show()
                                  HrTestData.ChonDonVi(frm.DonViToChuc)
                                  frm.cmdSearch.PerformClick()
                                  ' Choosing the year fills the raises to come, where the 2025
                                  ' entry appears.
                                  HrTestData.Chon(frm.cmbNamXet, 2025)
                                  HrTestData.Tick(frm.grdQuanlyLuongSapLen, "LLB1")
                                  ' Opens the decision dialog that OnForm fills in and saves.
                                  frm.cmdAddQDXetLenLuong.PerformClick()
                                  frm.Close()
                                  Return d.Messages
                              End Using
                          End Function)
        ' The last message comes from the second Save.
        Assert.Equal("Bạn đã nhập quyết định xét lên lương thành công !", msgs.Last)
        Dim l = Db.Table("SELECT Bac_luong, He_so_luong, Ngay_huong_luong, Ngay_xet_luong_lan_sau FROM hrLuong WHERE ID_can_bo = @ID", Db.P("@ID", id))
        Assert.Equal(4, CInt(l.Rows(0)("Bac_luong")))
        Assert.Equal(3.33D, CDec(l.Rows(0)("He_so_luong")))
        ' .Date drops any time part the database returns.
        Assert.Equal(New Date(2025, 7, 1), CDate(l.Rows(0)("Ngay_huong_luong")).Date)
        ' No beyond-frame percentage: the next review is So_nam_nang_bac (3) years on.
        Assert.Equal(New Date(2028, 7, 1), CDate(l.Rows(0)("Ngay_xet_luong_lan_sau")).Date)
        ' The decision type code stored for a raise, pinned the same way as the seniority test
        ' pins its own.
        Assert.Equal(5, CInt(Db.Scalar("SELECT Loai_quyet_dinh FROM hrQuyetDinh WHERE ID_can_bo = @ID AND So_quyet_dinh = 'LLB/QĐ-LL'", Db.P("@ID", id))))
        ' One reviewed row despite two Saves.
        Assert.Equal(1L, CLng(Db.Scalar("SELECT COUNT(*) FROM hrLuongDaXet WHERE ID_can_bo = @ID", Db.P("@ID", id))))
        ' The reviewed row is linked to the decision with this number.
        Assert.Equal(1L, CLng(Db.Scalar("SELECT COUNT(*) FROM hrLuongDaXet t JOIN hrQuyetDinh q ON q.ID_quyet_dinh = t.ID_quyet_dinh WHERE t.ID_can_bo = @ID AND q.So_quyet_dinh = 'LLB/QĐ-LL'", Db.P("@ID", id))))
        ' The review window's reviewed tab lists him with his decision.
        Dim daXet = HrTestData.Run(Function()
                                       Using d As New DialogCloser()
                                           Dim frm As New frmQuanlyXetLenLuong
                                           frm.Show()
                                           frm.TabControl1.SelectedTab = frm.TabDaXetLenLuong
                                           HrTestData.ChonDonVi(frm.DonViToChuc)
                                           frm.cmdSearch.PerformClick()
                                           ' Choosing the year lists the people reviewed in 2025.
                                           HrTestData.Chon(frm.cmbNam, 2025)
                                           Dim r = Shown(frm.grdLuongDaXet, "So_quyet_dinh_len_luong", "LLB") & "|" & Shown(frm.grdLuongDaXet, "Bac_luong_moi", "LLB")
                                           ' The user types his next review date a year on, ticks him, and stores it with the tool bar's button.
                                           Dim i As Integer = CType(frm.grdLuongDaXet.DataSource, DataView).Cast(Of DataRowView).ToList().FindIndex(Function(x) x("Ma_can_bo").ToString = "LLB1")
                                           ' Gives the centre of the given column's cell on that
                                           ' row, in grid coordinates, for a simulated click.
                                           Dim at = Function(c As DataGridViewColumn)
                                                        Dim rc As Rectangle = frm.grdLuongDaXet.GetCellDisplayRectangle(c.Index, i, False)
                                                        Return New Point(rc.X + rc.Width \ 2, rc.Y + rc.Height \ 2)
                                                    End Function
                                           UserInput.Click(frm.grdLuongDaXet, at(frm.Ngay_xet_len_luong_moi1))
                                           ' The click opened the cell's editor, which receives
                                           ' the typed date.
                                           UserInput.Type(frm, "01/07/2029")
                                           ' Clicking another column ends the edit, committing the
                                           ' typed date to the row before the update.
                                           UserInput.Click(frm.grdLuongDaXet, at(frm.DataGridViewTextBoxColumn6))
                                           ' The tool bar button stores the next review date for
                                           ' the ticked rows.
                                           frm.cmdUpdate_ngay_xet.PerformClick()
                                           frm.Close()
                                           Return r & "|" & String.Join(";", d.Messages)
                                       End Using
                                   End Function)
        ' The decision number and new grade as the grid shows them, followed by the update's
        ' message.
        Assert.Equal("LLB/QĐ-LL|4|Bạn đã nhập ngày xét lên lương thành công !", daXet)
        ' The typed 01/07/2029 is read day first and stored as 2029-07-01.
        Assert.Equal(New Date(2029, 7, 1), CDate(Db.Scalar("SELECT Ngay_xet_len_luong_moi FROM hrLuongDaXet WHERE ID_can_bo = @ID", Db.P("@ID", id))).Date)
    End Sub
    ''' <summary>A person ticked on the list of raises to come is taken off it, and from the database, and stays off it when the month is chosen next.</summary>
    <Fact>
    Public Sub PayRaiseListEntryRemoved()
        HrTestData.Prepare()
        Dim id As Integer = NguoiLenLuong("LLC1")
        ' Only the fields the list needs: grade 3 to 4 and the new dates, in June 2025, round 1.
        Db.Exec("INSERT INTO hrXetLenLuong (ID_can_bo, ID_ngach_luong, Nam_xet, Thang_xet, Dot_xet, Bac_luong_cu, Bac_luong_moi, Ngay_huong_luong_moi, Ngay_xet_len_luong_moi) " & _
                "VALUES (@ID, 9631, 2025, 6, 1, 3, 4, '2025-07-01', '2028-07-01')", Db.P("@ID", id))
        Dim msgs = HrTestData.Run(Function()
                              Using d As New DialogCloser()
                                  Dim frm As New frmQuanlyXetLenLuong
                                  frm.Show()
                                  HrTestData.ChonDonVi(frm.DonViToChuc)
                                  frm.cmdSearch.PerformClick()
                                  HrTestData.Chon(frm.cmbNamXet, 2025)
                                  ' The name as shown before the delete.
                                  d.Messages.Add(Shown(frm.grdQuanlyLuongSapLen, "Ho_ten", "LLC"))
                                  HrTestData.Tick(frm.grdQuanlyLuongSapLen, "LLC1")
                                  ' Delete removes the ticked entry from the grid and from
                                  ' hrXetLenLuong.
                                  frm.btnDelete.PerformClick()
                                  d.Messages.Add(Shown(frm.grdQuanlyLuongSapLen, "Ho_ten", "LLC"))
                                  ' Choosing month 6 again reloads the list, so a row left in the
                                  ' table would reappear here.
                                  HrTestData.Chon(frm.cmbThangXet, 6)
                                  d.Messages.Add(Shown(frm.grdQuanlyLuongSapLen, "Ho_ten", "LLC"))
                                  frm.Close()
                                  Return d.Messages
                              End Using
                          End Function)
        ' Four entries: the name before the delete, the delete message, then empty text after the
        ' delete and again after the reload.
        Assert.Equal({"Người lên lương LLC1", "Bạn đã xóa thành công danh sách sắp lên lương !", "", ""}, msgs.ToArray())
        ' No row left for him in the table.
        Assert.Equal(0L, CLng(Db.Scalar("SELECT COUNT(*) FROM hrXetLenLuong WHERE ID_can_bo = @ID", Db.P("@ID", id))))
    End Sub

    ''' <summary>
    ''' The April payroll is computed from the salary coefficient, the month's workdays and the
    ''' position allowance, then saved.
    ''' </summary>
    <Fact>
    Public Sub MonthlyPayroll()
        HrTestData.Prepare()
        Dim id As Integer = HrTestData.CanBo("BLA1", "Người nhận lương", New Date(1984, 4, 4), 1)
        Db.Exec("INSERT INTO hrLuong (ID_can_bo, ID_ngach_luong, Bac_luong, He_so_luong, Phan_tram_huong_luong, So_tien_luong, Ngay_huong_luong, Ngay_xet_luong_lan_sau) " & _
                "VALUES (@ID, 9631, 3, 3.0, 100, 7020000, '2024-01-01', '2027-01-01')", Db.P("@ID", id))
        ' Chuc_vu = 1 on the type makes this allowance count in the position allowance columns.
        Db.Exec("INSERT INTO hrLoaiPhuCap (ID_loai_phu_cap, Ma_phu_cap, Ten_phu_cap, Chuc_vu) VALUES (9641, 'CV6B', 'Phụ cấp chức vụ 6b', 1) ON CONFLICT DO NOTHING")
        ' 0.4 × 2,340,000 = 936,000.
        Db.Exec("INSERT INTO hrPhuCap (ID_can_bo, ID_loai_phu_cap, He_so_phu_cap, Phan_tram_huong_phu_cap, So_tien_phu_cap, Ngay_huong_phu_cap) VALUES (@ID, 9641, 0.4, 100, 936000, '2024-01-01')", Db.P("@ID", id))
        ' 11 actual workdays out of 22 in April of this year.
        Db.Exec("INSERT INTO hrNgayCongThang (ID_can_bo, Thang, Nam, So_ngay_cong_thang, So_ngay_cong_thuc_te) VALUES (@ID, 4, @Nam, 22, 11)", Db.P("@ID", id), Db.P("@Nam", Today.Year))
        Dim msgs = HrTestData.Run(Function()
                              Using d As New DialogCloser()
                                  Dim frm As New frmQuanLyLuongThang
                                  frm.Show()
                                  HrTestData.ChonDonVi(frm.DonViPhongBan)
                                  ' Month and year are chosen before searching, so the list is
                                  ' computed for April.
                                  HrTestData.Chon(frm.cmbThang, 4)
                                  HrTestData.Chon(frm.cmbNam, Today.Year)
                                  frm.cmdSearch.PerformClick()
                                  Dim r = HrTestData.Rows(frm.grdDanhSachChuaXet, "BLA")
                                  Assert.True(r.Count = 1, String.Join(";", d.Messages))
                                  ' Base pay 2,340,000: coefficient 3.0 for half the month's workdays; the post allowance 0.4 in full.
                                  Assert.Equal(3510000, CInt(r(0)("Tong_luong_thang")))
                                  ' Compared to 3 decimal places because the coefficient comes
                                  ' back as a floating-point value.
                                  Assert.Equal(0.4, CDbl(r(0)("Phu_cap_chuc_vu_thang")), 3)
                                  Assert.Equal(936000, CInt(r(0)("Thanh_tien_phu_cap_chuc_vu_thang")))
                                  ' Social insurance: 8 % of (3.0 + 0.4) x base pay.
                                  Assert.Equal(636480, CInt(r(0)("Bhxh_thang")))
                                  ' Save writes the computed list to hrLuongThang.
                                  frm.cmdSave.PerformClick()
                                  frm.Close()
                                  Return d.Messages
                              End Using
                          End Function)
        ' The message carries the month and the current year.
        Assert.Equal("Thêm mới thành công danh sách tính lương tháng 4 năm " & Today.Year & "!", msgs.Last)
        Dim lt = Db.Table("SELECT Tong_luong_thang, Bhxh_thang, Luong_co_so_thang FROM hrLuongThang WHERE ID_can_bo = @ID AND Thang_tinh_luong = 4 AND Nam_tinh_luong = @Nam", _
                          Db.P("@ID", id), Db.P("@Nam", Today.Year))
        Assert.Equal(1, lt.Rows.Count)
        Assert.Equal(3510000D, CDec(lt.Rows(0)("Tong_luong_thang")))
        ' The base pay stored with the row: 2,340,000.
        Assert.Equal(2340000D, CDec(lt.Rows(0)("Luong_co_so_thang")))
    End Sub
    ''' <summary>The payroll's lists show the fields chosen for them (group 103); a field ticked joins both lists.</summary>
    <Fact>
    Public Sub PayrollListsShowTheChosenFields()
        NgachLuong()
        Dim id As Integer = HrTestData.CanBo("BLB1", "Người xem lương", New Date(1984, 4, 4), 1)
        Db.Exec("INSERT INTO hrLuong (ID_can_bo, ID_ngach_luong, Bac_luong, He_so_luong, Phan_tram_huong_luong, So_tien_luong, Ngay_huong_luong, Ngay_xet_luong_lan_sau) VALUES (@ID, 9631, 3, 3.0, 100, 7020000, '2024-01-01', '2027-01-01')", Db.P("@ID", id))
        Dim msgs = HrTestData.Run(Function()
                                      Using d As New DialogCloser()
                                          ' The payroll window is opened through the shared helper
                                          ' with 5, the month the print test's title shows.
                                          Dim frm As frmQuanLyLuongThang = HrTestData.LuongThang(5)
                                          ' The visible column headers, joined with '|'.
                                          Dim heads = Function(g As DataGridView) String.Join("|", g.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.HeaderText))
                                          d.Messages.Add(heads(frm.grdDanhSachChuaXet))
                                          ' The scale code and the monthly coefficient as shown:
                                          ' 'V.07.6B' and '3,0'.
                                          d.Messages.Add(Shown(frm.grdDanhSachChuaXet, "Ma_ngach_luong_thang", "BLB") & "|" & Shown(frm.grdDanhSachChuaXet, "He_so_luong_thang", "BLB"))
                                          ' The user looks at his row, then ticks social insurance among the fields.
                                          Dim rc As Rectangle = frm.grdDanhSachChuaXet.GetCellDisplayRectangle(1, 0, False)
                                          UserInput.Click(frm.grdDanhSachChuaXet, New Point(rc.X + rc.Width \ 2, rc.Y + rc.Height \ 2))
                                          ' The window's field chooser lists the fields as child
                                          ' nodes under group nodes.
                                          Dim trv As TreeView = frm.TruongHienThi.trvFields
                                          ' Searches the second-level nodes for the one whose Tag
                                          ' holds '$#Bhxh_thang$#'. First throws if none matches.
                                          Dim node As TreeNode = trv.Nodes.Cast(Of TreeNode).SelectMany(Function(g) g.Nodes.Cast(Of TreeNode)).First(Function(n) CStr(n.Tag).Contains("$#Bhxh_thang$#"))
                                          ' Its tick box lies left of the node's text, past the tree's lines.
                                          UserInput.Click(trv, New Point(node.Bounds.X - 28, node.Bounds.Y + node.Bounds.Height \ 2))
                                          ' Each flag is True when that list now ends with the
                                          ' BHXH column.
                                          d.Messages.Add(heads(frm.grdDanhSachChuaXet).EndsWith("|BHXH") & "|" & heads(frm.grdDanhSachLuongDaXet).EndsWith("|BHXH"))
                                          frm.Close()
                                          Return d.Messages
                                      End Using
                                  End Function)
        ' The first entry is the list's header set before the field is ticked.
        Assert.Equal({"Mã cán bộ|Họ và tên|Mã ngạch|Bậc|Hệ số lương tháng|Ngày công|Tổng hệ số|Lương tháng|Khấu trừ|Thực lĩnh", "V.07.6B|3,0", "True|True"}, msgs.ToArray())
    End Sub
    ''' <summary>The payroll exported by its Excel button: the total coefficient 3,4 as the number 3.4, the scale code 15.111 as its text.</summary>
    <Fact>
    Public Sub PayrollExportedAsShown()
        ' A scale coded '15.111', text that a spreadsheet could otherwise read as a number.
        Db.Exec("INSERT INTO hrNgachLuong (ID_ngach_luong, Ma_ngach_luong, Ten_ngach_luong, So_nam_nang_bac, So_bac_luong) VALUES (9632, '15.111', 'Giảng viên', 3, 9)")
        Dim id As Integer = HrTestData.CanBo("BLX1", "Người xuất lương", New Date(1984, 4, 4), 1)
        ' Coefficient 3.4 on grade 4, with 7,956,000 = 3.4 × 2,340,000.
        Db.Exec("INSERT INTO hrLuong (ID_can_bo, ID_ngach_luong, Bac_luong, He_so_luong, Phan_tram_huong_luong, So_tien_luong, Ngay_huong_luong, Ngay_xet_luong_lan_sau) VALUES (@ID, 9632, 4, 3.4, 100, 7956000, '2024-01-01', '2027-01-01')", Db.P("@ID", id))
        Dim file As String = HrTestData.Run(Function()
                                                Using d As New DialogCloser()
                                                    Dim frm As frmQuanLyLuongThang = HrTestData.LuongThang(5)
                                                    ' The export runs without showing any message.
                                                    frm.cmdExcel.PerformClick()
                                                    frm.Close()
                                                    Assert.Empty(d.Messages)
                                                    ' The exporter keeps the path of the last file it
                                                    ' wrote, which is read here to open that file.
                                                    Return GarviLin.UniLibrary.ExportToExcel.LastFile
                                                End Using
                                            End Function)
        Using wb As New XLWorkbook(file)
            Dim ws As IXLWorksheet = wb.Worksheet(1)
            ' The person's row is found by the code in column 1.
            Dim row As IXLRow = ws.RowsUsed().First(Function(r) r.Cell(1).GetString() = "BLX1")
            ' Looks up a column by its header text in row 1 and returns that column's cell on the
            ' person's row.
            Dim cell = Function(header As String) row.Cell(ws.Row(1).CellsUsed().First(Function(h) h.GetString() = header).Address.ColumnNumber)
            ' Stored as a number, not as the text '3,4'.
            Assert.Equal(XLDataType.Number, cell("Tổng hệ số").DataType)
            Assert.Equal(3.4, cell("Tổng hệ số").GetDouble(), 6)
            ' Kept as text, so '15.111' is not turned into a number.
            Assert.Equal(XLDataType.Text, cell("Mã ngạch").DataType)
            Assert.Equal("15.111", cell("Mã ngạch").GetString())
        End Using
    End Sub
    ''' <summary>The payroll computed and the raises to come printed from their windows: the preview lists each person's line.</summary>
    <Fact>
    Public Sub PayListsPrint()
        Dim id As Integer = NguoiLenLuong("INL1")
        ' The same list entry as in the decision test, so the raises to come have one line to
        ' print.
        Db.Exec("INSERT INTO hrXetLenLuong (ID_can_bo, ID_ngach_luong, Nam_xet, Thang_xet, Dot_xet, Bac_luong_cu, He_so_luong_cu, Phan_tram_huong_luong_cu, So_tien_luong_cu, " & _
                "Ngay_huong_luong_cu, Bac_luong_moi, He_so_luong_moi, Phan_tram_huong_luong_moi, So_tien_luong_moi, Ngay_huong_luong_moi, Ngay_xet_len_luong_moi, Phan_tram_vuot_khung_moi) " & _
                "VALUES (@ID, 9631, 2025, 6, 1, 3, 3.0, 100, 7020000, '2022-07-01', 4, 3.33, 100, 7792200, '2025-07-01', '2028-07-01', 0)", Db.P("@ID", id))
        Dim shown As New List(Of String)
        Dim msgs = HrTestData.Run(Function()
                                      Using d As New DialogCloser()
                                          ' Every report preview is read and closed here. Any
                                          ' other form makes the handler return False.
                                          d.OnForm = Function(f As Form)
                                                         If TypeOf f IsNot frmReportView Then Return False
                                                         ' Collects the report's text lines through the print
                                                         ' tests' shared reader.
                                                         shown.AddRange(CvPrintTests.Lines(CType(f, frmReportView).C1Report1))
                                                         f.Close()
                                                         Return True
                                                     End Function
                                          Dim frm As frmQuanLyLuongThang = HrTestData.LuongThang(5)
                                          ' Prints the window's payroll list. The preview arrives
                                          ' through OnForm.
                                          frm.cmdPrintDanhSachLuongMoi.PerformClick()
                                          frm.Close()
                                          Dim xet As New frmQuanlyXetLenLuong
                                          xet.Show()
                                          HrTestData.ChonDonVi(xet.DonViToChuc)
                                          xet.cmdSearch.PerformClick()
                                          HrTestData.Chon(xet.cmbNamXet, 2025)
                                          ' Prints the list of people preparing for a raise in
                                          ' 2025.
                                          xet.cmdPrint_DSCB_ChuanbiLenLuong.PerformClick()
                                          xet.Close()
                                          Return d.Messages
                                      End Using
                                  End Function)
        ' Neither print showed a message.
        Assert.Empty(msgs)
        Assert.Contains("DANH SÁCH LƯƠNG THÁNG 5 - NĂM " & Today.Year, shown)
        ' The payroll line begins with code, name, scale code, grade and coefficient 3.
        Assert.Contains(shown, Function(l) l.StartsWith("INL1 | Người lên lương INL1 | V.07.6B | 3 | 3"))
        Assert.Contains("DANH SÁCH CÁN BỘ CHUẨN BỊ XÉT LÊN LƯƠNG", shown)
        ' The raise line adds the new grade 4, its coefficient 3,33 and the new start date.
        Assert.Contains(shown, Function(l) l.StartsWith("INL1 | Người lên lương INL1 | V.07.6B | 3 | 4 | 3,33 | 01/07/2025"))
    End Sub

    ''' <summary>
    ''' A salary entered on the control takes its next review date from the scale's So_nam_nang_bac.
    ''' It also gets a history period that closes the day before that review.
    ''' </summary>
    <Fact>
    Public Sub SalarySavedWithNextReviewFromTheScale()
        HrTestData.Prepare()
        NgachLuong()
        Dim id As Integer = HrTestData.CanBo("LCA1", "Người xếp lương", New Date(1990, 9, 9), 1)
        Dim msgs = HrTestData.Run(Function()
                                      Using d As New DialogCloser()
                                          Dim frm As New Form
                                          Dim ctl As New LuongVaPhuCap
                                          frm.Controls.Add(ctl)
                                          frm.Show()
                                          ctl.Load_ThongLuongPhuCapHienTai(id)
                                          ' Choosing scale 9631 and then grade 4 fills in grade
                                          ' 4's coefficient, 3.33, from hrBacLuong.
                                          ctl.cmbNgach_luong.SelectedValue = 9631
                                          ctl.cmbBac_luong.SelectedValue = 4
                                          ctl.txtPhan_tram_huong_luong.Text = "100"
                                          ' The start date is checked so the next review date can
                                          ' be computed from it.
                                          ctl.dtpNgay_huong_luong.Checked = True
                                          ctl.dtpNgay_huong_luong.Value = New Date(2025, 7, 1)
                                          ' The scale raises every 3 years: the next review follows from the start date.
                                          Assert.Equal(New Date(2028, 7, 1), ctl.dtpNgay_xet_luong_lan_sau.Value.Date)
                                          ' Saves the current salary and writes its history
                                          ' period.
                                          ctl.cmbSaveLuongPhuCapHienTai.PerformClick()
                                          frm.Close()
                                          Return d.Messages
                                      End Using
                                  End Function)
        Assert.Equal("Bạn đã cập nhật thành công thông tin lương và phụ cấp hiện tại!", msgs.Last)
        Dim l = Db.Table("SELECT Bac_luong, He_so_luong, Ngay_xet_luong_lan_sau FROM hrLuong WHERE ID_can_bo = @ID", Db.P("@ID", id))
        Assert.Equal(4, CInt(l.Rows(0)("Bac_luong")))
        ' 3.33 came from the chosen grade, not from typing.
        Assert.Equal(3.33D, CDec(l.Rows(0)("He_so_luong")))
        Assert.Equal(New Date(2028, 7, 1), CDate(l.Rows(0)("Ngay_xet_luong_lan_sau")).Date)
        ' The history period ends the day before the next review: 2028-07-01 minus one day is
        ' 2028-06-30.
        Assert.Equal(New Date(2028, 6, 30), CDate(Db.Scalar("SELECT Den_ngay_luong_qua_trinh FROM hrLuongQuaTrinh WHERE ID_can_bo = @ID", Db.P("@ID", id))).Date)
    End Sub
End Class

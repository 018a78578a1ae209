Imports System.Globalization
Imports System.Threading

''' <summary>The staff dossier (frmHoSoNhanSu) and its tabs, on staff of a department of their own.</summary>
Public Class DossierTests
    ''' <summary>
    ''' Fixed IDs for the test's own unit and department, high enough to stay apart from other
    ''' seeded data; Prepare inserts them with these exact keys and the navigation tests filter the
    ''' department's list by ID_phong_ban.
    ''' </summary>
    Friend Const ID_don_vi As Integer = 9701
    Friend Const ID_phong_ban As Integer = 9711
    ''' <summary>
    ''' Set on the first Prepare call so the seeding below runs at most once per process; later
    ''' calls only log in again and look up the ID.
    ''' </summary>
    Private Shared mReady As Boolean

    ''' <summary>The unit, the department and two staff members (once); the admin logged in. Returns the first one's ID.</summary>
    Friend Shared Function Prepare() As Integer
        ' The flag is raised before the inserts, and each insert skips rows that already exist (ON
        ' CONFLICT DO NOTHING or WHERE NOT EXISTS), so rows left in the database by an earlier run
        ' do not make a rerun fail.
        If Not mReady Then
            mReady = True
            Db.Exec("INSERT INTO hrDonVi (ID_don_vi, Ma_don_vi, Ten_don_vi) VALUES (@ID, 'ZZ6A', 'Đơn vị hồ sơ 6a') ON CONFLICT DO NOTHING", Db.P("@ID", ID_don_vi))
            Db.Exec("INSERT INTO hrPhongBan (ID_phong_ban, Ma_phong_ban, Ten_phong_ban, ID_don_vi, ID_phong_ban_cha) VALUES (@ID, 'ZZ6A1', 'Phòng hồ sơ 6a', @DV, 0) ON CONFLICT DO NOTHING", _
                    Db.P("@ID", ID_phong_ban), Db.P("@DV", ID_don_vi))
            ' Both staff members are placed in the department above with the same birth date and
            ' status; only their code differs, and their names are built from it, e.g. "HS6A02"
            ' becomes "Nguyễn Văn HS6A02", which the tests compare against the name box.
            For Each ma As String In {"HS6A01", "HS6A02"}
                ' The staff code is matched with NOT EXISTS rather than ON CONFLICT, and the
                ' parameters are cast in the SELECT list so that they carry an explicit type.
                Db.Exec("INSERT INTO hrHoSoChinh (Ma_can_bo, Ho_ten, Ngay_sinh, ID_gioi_tinh, ID_phong_ban, ID_trang_thai_lam_viec) " & _
                        "SELECT CAST(@Ma AS varchar), CAST(@Ten AS varchar), '1980-05-20', 1, @PB, 1 WHERE NOT EXISTS (SELECT 1 FROM hrHoSoChinh WHERE Ma_can_bo = @Ma)", _
                        Db.P("@Ma", ma), Db.P("@Ten", "Nguyễn Văn " & ma), Db.P("@PB", ID_phong_ban))
                ' The political data the dossier's political tab keeps (its yes/no fields default to no).
                Db.Exec("INSERT INTO hrHoSoChinhTri (ID_can_bo, Trinh_do_ngoai_ngu) SELECT ID_can_bo, 'Tiếng Anh B' FROM hrHoSoChinh WHERE Ma_can_bo = @Ma ON CONFLICT DO NOTHING", Db.P("@Ma", ma))
            Next
        End If
        ' Logging in runs on every call, outside the once-only guard, and on the UI thread,
        ' because each test opens forms there and may follow another test that left a different
        ' session.
        Ui.Run(Sub() mdlCommon.AutoLogin("admin"))
        ' Tests that need the second member call IdOf("HS6A02") after Prepare.
        Return IdOf("HS6A01")
    End Function

    Friend Shared Function IdOf(ByVal Ma_can_bo As String) As Integer
        ' The lookup depends on staff codes being unique in the seeded data; Prepare's NOT EXISTS
        ' guard keeps at most one row per code it inserts.
        Return CInt(Db.Scalar("SELECT ID_can_bo FROM hrHoSoChinh WHERE Ma_can_bo = @Ma", Db.P("@Ma", Ma_can_bo)))
    End Function

    ''' <summary>Runs fn on the UI thread (under the users' day-first culture, which tests/run gives the process), answering the dialogs it opens.</summary>
    Friend Shared Function Run(ByVal fn As Action(Of DialogCloser)) As List(Of String)
        ' The caller's code and the dialog closer both live on the UI thread; the messages are
        ' read before the closer is disposed and then returned to the test thread.
        Return Ui.Run(Function()
                          ' The culture is saved before fn and put back in Finally even when fn
                          ' throws, so a culture change made by a form during one test does not
                          ' carry over to later tests on the same UI thread.
                          Dim old As CultureInfo = Thread.CurrentThread.CurrentCulture
                          Try
                              Using d As New DialogCloser()
                                  fn(d)
                                  Return d.Messages
                              End Using
                          Finally
                              Thread.CurrentThread.CurrentCulture = old
                          End Try
                      End Function)
    End Function

    ''' <summary>
    ''' Opening with no list (Nothing) shows just the one person; an empty message list means no
    ''' dialog or error box came up while loading.
    ''' </summary>
    <Fact>
    Public Sub DossierOpensOnTheStaffMemberWithHisMainData()
        Dim id As Integer = Prepare()
        Dim ten As String = ""
        Dim msgs = Run(Sub(d)
                           Dim frm As New frmHoSoNhanSu(Nothing, id)
                           frm.Show()
                           ten = frm.HoSoChinh.txtHo_ten.Text
                           frm.Close()
                       End Sub)
        Assert.Equal("", String.Join("|", msgs))
        Assert.Equal("Nguyễn Văn HS6A01", ten)
    End Sub

    ''' <summary>
    ''' Walks two levels of tabs: each page of the main TabNhanSu, then every TabControl placed
    ''' directly on that page and each of its pages.
    ''' </summary>
    <Fact>
    Public Sub EveryTabOfTheDossierLoads()
        Dim id As Integer = Prepare()
        ' shown records every inner page reached; blank records grid columns bound to a field the
        ' grid's data does not have, as "page.field".
        Dim shown As New List(Of String), blank As New List(Of String)
        Dim msgs = Run(Sub(d)
                           Dim frm As New frmHoSoNhanSu(Nothing, id)
                           frm.Show()
                           For Each p1 As TabPage In frm.TabNhanSu.TabPages
                               ' Each tab is clicked before its controls are read, so whatever the
                               ' form does on selecting a tab has run before the grids are
                               ' checked.
                               UserInput.ClickTab(frm.TabNhanSu, p1)
                               For Each tc As TabControl In p1.Controls.OfType(Of TabControl)()
                                   For Each p2 As TabPage In tc.TabPages
                                       UserInput.ClickTab(tc, p2)
                                       shown.Add(p2.Name)
                                       ' Each column of the tab's list shows a field its list gives.
                                       For Each g As DataGridView In Controls(p2).OfType(Of DataGridView)()
                                           ' A grid may be bound to a DataTable or to a DataView
                                           ' over one; grids bound to anything else give no table
                                           ' and are skipped.
                                           Dim dt As DataTable = If(TryCast(g.DataSource, DataTable), TryCast(g.DataSource, DataView)?.Table)
                                           If dt Is Nothing Then Continue For
                                           ' Only visible, bound columns count; a column with an
                                           ' empty DataPropertyName is unbound and is ignored.
                                           blank.AddRange(g.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible AndAlso c.DataPropertyName <> "" AndAlso Not dt.Columns.Contains(c.DataPropertyName)).Select(Function(c) p2.Name & "." & c.DataPropertyName))
                                       Next
                                   Next
                               Next
                           Next
                           frm.Close()
                       End Sub)
        Assert.Equal("", String.Join("|", msgs))
        Assert.Contains("Tab2BoiDuongNghiepVu", shown)
        ' 25 is the total number of inner pages over all main tabs, so adding or removing an inner
        ' tab changes this count.
        Assert.Equal(25, shown.Count)
        Assert.True(blank.Count = 0, String.Join("|", blank))
    End Sub

    ''' <summary>
    ''' Depth-first list of all descendants of c, each control followed by its own children, not
    ''' including c itself; needed because grids sit inside panels or user controls on a page rather
    ''' than directly on it.
    ''' </summary>
    Private Shared Function Controls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(Controls(x)))
    End Function

    <Fact>
    Public Sub NavigationMovesThroughTheList()
        Dim id As Integer = Prepare()
        Dim names As New List(Of String)
        Dim msgs = Run(Sub(d)
                           ' The department's list is filtered to the two seeded codes and sorted
                           ' by code, so HS6A01 is row 1 and HS6A02 row 2 of 2.
                           Dim dv As DataView = New HoSoChinh_BLL().Load_HoSoChinh_List(ID_phong_ban.ToString).DefaultView
                           dv.RowFilter = "Ma_can_bo IN ('HS6A01', 'HS6A02')"
                           dv.Sort = "Ma_can_bo"
                           Dim frm As New frmHoSoNhanSu(dv, id)
                           frm.Show()
                           ' PositionItem is the 1-based row shown and counter the row count,
                           ' hence "1/2" for the first member.
                           names.Add(frm.HoSoChinh.txtHo_ten.Text & " " & frm.PositionItem.Text & "/" & frm.counter.Text)
                           frm.cmdNext.PerformClick()
                           names.Add(frm.HoSoChinh.txtHo_ten.Text & " " & frm.PositionItem.Text)
                           ' A second Next on the last row stays on row 2, as the third expected
                           ' entry shows; First then returns to row 1.
                           frm.cmdNext.PerformClick()
                           names.Add(frm.HoSoChinh.txtHo_ten.Text & " " & frm.PositionItem.Text)
                           frm.cmdFirst.PerformClick()
                           names.Add(frm.HoSoChinh.txtHo_ten.Text & " " & frm.PositionItem.Text)
                           frm.Close()
                       End Sub)
        Assert.Equal("", String.Join("|", msgs))
        Assert.Equal({"Nguyễn Văn HS6A01 1/2", "Nguyễn Văn HS6A02 2", "Nguyễn Văn HS6A02 2", "Nguyễn Văn HS6A01 1"}, names.ToArray())
    End Sub

    ''' <summary>A Party post of one person clicked, then the next person, who has none, shown by Tiếp: Sửa finds no row, and a post picked and Lưu move no post to him.</summary>
    <Fact>
    Public Sub NextPersonIsGivenNoPostOfThePrevious()
        ' Two fresh people are created for this test only; only the first is given a Party post,
        ' tagged by its unit name "Chi bộ 6n" so it can be found in the grid and in the database.
        Dim idA As Integer = HrTestData.CanBo("DD6N01", "Trịnh Văn Trước", New Date(1981, 1, 1), 0)
        HrTestData.CanBo("DD6N02", "Trịnh Văn Sau", New Date(1982, 2, 2), 0)
        Db.Exec("INSERT INTO hrChucVuDangDoan (ID_can_bo, ID_chuc_vu_dang, Tu_ngay_dang_doan, Den_ngay_dang_doan, Loai_dam_nhiem_dang_doan, Co_quan_don_vi_dang_doan) " & _
                "VALUES (@ID, 1, '2010-01-01', '2015-01-01', 1, 'Chi bộ 6n')", Db.P("@ID", idA))
        Dim msgs = Run(Sub(d)
                           ' The dossier is opened on the Party post tab with a list holding both
                           ' codes, so Next moves from the first person to the second.
                           Dim frm As frmHoSoNhanSu = StaffRecordTests.DossierOnList(Function(f) f.Tab2ChucVuDangDoan, "DD6N01", "DD6N02")
                           UserInput.ClickCell(frm.QuaTrinhDangDoan.grdViewQuaTrinhDangDoan, "Co_quan_don_vi_dang_doan", "Chi bộ 6n")
                           frm.cmdNext.PerformClick()
                           ' With the second person shown, Edit must find no row of its own; the
                           ' only message expected is the "nothing to edit" notice.
                           frm.QuaTrinhDangDoan.cmdEdit.PerformClick()
                           frm.QuaTrinhDangDoan.cmbChuc_vu_dang_doan.SelectedValue = 1
                           ' Save is pressed only if Edit made it visible; either way the post
                           ' must still belong to idA afterwards, i.e. no row of the first person
                           ' is saved under the second.
                           If frm.QuaTrinhDangDoan.cmdSave.Visible Then frm.QuaTrinhDangDoan.cmdSave.PerformClick()
                           frm.Close()
                       End Sub)
        Assert.Equal("Bạn chưa có thông tin nào để sửa", String.Join("|", msgs))
        Assert.Equal(idA, CInt(Db.Scalar("SELECT ID_can_bo FROM hrChucVuDangDoan WHERE Co_quan_don_vi_dang_doan = 'Chi bộ 6n'")))
    End Sub

    ''' <summary>A person who is not in the list passed shows position 0 in it, and Trước goes to the list's first row.</summary>
    <Fact>
    Public Sub PersonOutsideTheListShowsNoPosition()
        Dim id As Integer = Prepare()
        Dim names As New List(Of String)
        Dim msgs = Run(Sub(d)
                           Dim dv As DataView = New HoSoChinh_BLL().Load_HoSoChinh_List(ID_phong_ban.ToString).DefaultView
                           ' The list holds only HS6A02 while the form is opened on HS6A01, so the
                           ' person shown is not in it: position 0 of 1.
                           dv.RowFilter = "Ma_can_bo = 'HS6A02'"
                           Dim frm As New frmHoSoNhanSu(dv, id)
                           frm.Show()
                           names.Add(frm.HoSoChinh.txtHo_ten.Text & " " & frm.PositionItem.Text & "/" & frm.counter.Text)
                           ' Trước from position 0 moves to the list's first row, HS6A02, at
                           ' position 1.
                           frm.cmdPreview.PerformClick()
                           names.Add(frm.HoSoChinh.txtHo_ten.Text & " " & frm.PositionItem.Text)
                           frm.Close()
                       End Sub)
        Assert.Equal("", String.Join("|", msgs))
        Assert.Equal({"Nguyễn Văn HS6A01 0/1", "Nguyễn Văn HS6A02 1"}, names.ToArray())
    End Sub

    ''' <summary>
    ''' The CV in both templates: the dossier, its lists and the photo are gathered for the report
    ''' without an error, and its preview opens (CvPrintTests reads what it shows).
    ''' </summary>
    <Fact>
    Public Sub CvDataIsGatheredInBothTemplates()
        Prepare()
        Dim id As Integer = IdOf("HS6A02")
        ' Something in each list the CV shows.
        If CLng(Db.Scalar("SELECT COUNT(*) FROM hrKhenThuong WHERE ID_can_bo = @ID", Db.P("@ID", id))) = 0 Then
            ' The pay scale is inserted first because the pay history row below finds its ID by
            ' the code CV6A; each statement is given @ID even when it does not use it.
            For Each sql As String In {"INSERT INTO hrNgachLuong (Ma_ngach_luong, Ten_ngach_luong, So_bac_luong, So_nam_nang_bac) SELECT 'CV6A', 'Ngạch thử 6a', 9, 3 WHERE NOT EXISTS (SELECT 1 FROM hrNgachLuong WHERE Ma_ngach_luong = 'CV6A')",
                                       "INSERT INTO hrDaoTaoChuyenMon (ID_can_bo, ID_trinh_do_dao_tao, Chuyen_nganh_dao_tao, Tu_thang_nam_dao_tao, Den_thang_nam_dao_tao) VALUES (@ID, 1, 'Vật lý', '09/1998', '06/2002')",
                                       "INSERT INTO hrDaoTaoBoiDuong (ID_can_bo, ID_loai_boi_duong, ID_loai_van_bang_boi_duong, Ten_don_vi_boi_duong, Tu_thang_nam_boi_duong) VALUES (@ID, 1, 1, 'Trung tâm ngoại ngữ', '01/2010')",
                                       "INSERT INTO hrKhenThuong (ID_can_bo, ID_cap_khen_thuong, ID_hinh_thuc_khen_thuong, So_QD_khen_thuong, Ngay_QD_khen_thuong) VALUES (@ID, 1, 1, 'KT-CV', '2019-05-01')",
                                       "INSERT INTO hrKyLuat (ID_can_bo, ID_cap_ky_luat, ID_hinh_thuc_ky_luat, So_QD_ky_luat, Ngay_QD_ky_luat) VALUES (@ID, 1, 1, 'KL-CV', '2018-05-01')",
                                       "INSERT INTO hrLuongQuaTrinh (ID_can_bo, ID_ngach_luong_qua_trinh, Bac_luong_qua_trinh, He_so_luong_qua_trinh, Tu_ngay_luong_qua_trinh) VALUES (@ID, (SELECT ID_ngach_luong FROM hrNgachLuong WHERE Ma_ngach_luong = 'CV6A'), 2, 3, '2016-01-01')",
                                       "INSERT INTO hrCongTacTrongNuoc (ID_can_bo, Tu_ngay_cong_tac, Don_vi_cong_tac) VALUES (@ID, '2005-01-01', 'Trường cũ')"}
                Db.Exec(sql, Db.P("@ID", id))
            Next
        End If
        For Each mau As String In {"0", "1"}
            ' The system parameter picks the CV template; the loop prints once with each of the
            ' values 0 and 1.
            Db.Exec("UPDATE htThamSoHeThong SET Gia_tri = @V WHERE ID_tham_so = 'In_mau_ho_so_2c_Bo_noi_vu'", Db.P("@V", mau))
            Dim msgs = Run(Sub(d)
                               Dim frm As New frmHoSoNhanSu(Nothing, id)
                               frm.Show()
                               frm.cmdPrint.PerformClick()
                               frm.Close()
                           End Sub)
            ' The report preview is the only window the closer meets, and it is recorded by its
            ' form name; any error box would add a second entry.
            Assert.Equal("frmReportView", String.Join("|", msgs))
        Next
        ' The parameter is set back to 0 so that later tests print with that template.
        Db.Exec("UPDATE htThamSoHeThong SET Gia_tri = '0' WHERE ID_tham_so = 'In_mau_ho_so_2c_Bo_noi_vu'")
    End Sub

    ''' <summary>A row ticked with the mouse in the history and contract tabs is deleted (Xoá, Yes); the other stays.</summary>
    <Fact>
    Public Sub TickedRowsAreDeletedFromTheTabs()
        Prepare()
        Dim id As Integer = IdOf("HS6A02")
        ' Two rows in each of the history and contract tabs, so deleting one ticked row can be
        ' told apart from deleting all.
        For Each t As String In {"Lịch sử A", "Lịch sử B"}
            Db.Exec("INSERT INTO hrLichSuBanThan (ID_can_bo, Lich_su_ban_than1) VALUES (@ID, @T)", Db.P("@ID", id), Db.P("@T", t))
        Next
        For Each d As String In {"2010-01-01", "2015-01-01"}
            Db.Exec("INSERT INTO hrBienCheHopDong (ID_can_bo, ID_loai_hop_dong, Ngay_bat_dau_hop_dong, Ngay_ket_thuc_hop_dong, Ngay_quyet_dinh_hop_dong, Thoi_han_hop_dong, So_quyet_dinh_hop_dong, Co_quan_quyet_dinh_hop_dong, Ghi_chu_hop_dong, CreateUserName, ModifyUserName) " & _
                    "VALUES (@ID, 1, CAST(@D AS timestamp), CAST(@D AS timestamp) + interval '1 year', CAST(@D AS timestamp), 12, 'HĐ', 'Trường', '', 'admin', 'admin')", Db.P("@ID", id), Db.P("@D", d))
        Next
        ' Ui.Run is used directly instead of Run so the closer can be built to answer Yes to the
        ' delete confirmation.
        Dim msgs = Ui.Run(Function()
                              Using d As New DialogCloser(MsgBoxResult.Yes)
                                  Dim frm As New frmHoSoNhanSu(Nothing, id)
                                  frm.Show()
                                  For Each p1 As TabPage In frm.TabNhanSu.TabPages
                                      UserInput.ClickTab(frm.TabNhanSu, p1)
                                      For Each tc As TabControl In p1.Controls.OfType(Of TabControl)()
                                          For Each p2 As TabPage In tc.TabPages
                                              UserInput.ClickTab(tc, p2)
                                              If p2.Name = "Tab2LichSuBanThan" Then
                                                  ' The second history row (index 1) is ticked in the
                                                  ' Chon column; the check below expects "Lịch sử A"
                                                  ' to remain, so that row holds "Lịch sử B".
                                                  UserInput.ClickCell(frm.LichSuBanThan.grdViewLichSuBanThan, "Chon", 1)
                                                  frm.LichSuBanThan.cmdDelete.PerformClick()
                                              ElseIf p2.Name = "Tab2HopDong" Then
                                                  ' The first contract row (index 0) is ticked; only
                                                  ' the number of contracts left is checked
                                                  ' afterwards.
                                                  UserInput.ClickCell(frm.HopDongBienChe1.grdViewHopDong, "Chon", 0)
                                                  frm.HopDongBienChe1.cmdDelete.PerformClick()
                                              End If
                                          Next
                                      Next
                                  Next
                                  frm.Close()
                                  Return d.Messages
                              End Using
                          End Function)
        ' One success notice per tab; a message containing "Index" would come from a row index
        ' error shown while deleting.
        Assert.Equal(2, msgs.Where(Function(m) m = "Bạn đã xóa thành công !").Count)
        Assert.DoesNotContain(msgs, Function(m) m.Contains("Index"))
        Assert.Equal("Lịch sử A", Db.Scalar("SELECT string_agg(Lich_su_ban_than1, ',') FROM hrLichSuBanThan WHERE ID_can_bo = @ID", Db.P("@ID", id)).ToString)
        Assert.Equal(1L, CLng(Db.Scalar("SELECT COUNT(*) FROM hrBienCheHopDong WHERE ID_can_bo = @ID", Db.P("@ID", id))))
    End Sub

    ''' <summary>A post's appointment form shows in the post tab's list and, when the row is clicked, in its box.</summary>
    <Fact>
    Public Sub PostTabShowsItsAppointmentForm()
        Prepare()
        Dim id As Integer = IdOf("HS6A01")
        ' The post is given appointment form 2 and the test department; the expected names for
        ' them are those asserted at the end of the test.
        Db.Exec("INSERT INTO hrBoNhiemChucVu (ID_can_bo, ID_chuc_vu, ID_hinh_thuc_bo_nhiem, ID_phong_ban_chuc_vu, Tu_ngay_bo_nhiem, So_quyet_dinh_bo_nhiem) VALUES (@ID, 1, 2, @PB, '2020-01-01', 'BN-6A')", Db.P("@ID", id), Db.P("@PB", ID_phong_ban))
        Dim shown As New List(Of String)
        Dim msgs = Run(Sub(d)
                           Dim frm As New frmHoSoNhanSu(Nothing, id)
                           frm.Show()
                           For Each p1 As TabPage In frm.TabNhanSu.TabPages
                               UserInput.ClickTab(frm.TabNhanSu, p1)
                               For Each tc As TabControl In p1.Controls.OfType(Of TabControl)()
                                   ' Only the post page is visited, but it is reached through its
                                   ' main tab first, the same way a user would reach it.
                                   For Each p2 As TabPage In tc.TabPages.Cast(Of TabPage).Where(Function(p) p.Name = "Tab2ChuVuHanhChinh")
                                       UserInput.ClickTab(tc, p2)
                                       Dim grd As DataGridView = frm.QuaTrinhChucVu.grdViewQuaTrinhChucVu
                                       UserInput.ClickCell(grd, "Ten_hinh_thuc_bo_nhiem", 0)
                                       ' The grid's form name and department name and the combo's
                                       ' text after the click are collected in that order for the
                                       ' single assertion below.
                                       shown.Add(grd.Rows(0).Cells("Ten_hinh_thuc_bo_nhiem").FormattedValue.ToString)
                                       shown.Add(grd.Rows(0).Cells("Ten_phong_ban_chuc_vu").FormattedValue.ToString)
                                       shown.Add(frm.QuaTrinhChucVu.cmbHinh_thuc_bo_nhiem.Text)
                                   Next
                               Next
                           Next
                           frm.Close()
                       End Sub)
        Assert.Equal("", String.Join("|", msgs))
        Assert.Equal({"Bổ nhiệm lại", "Phòng hồ sơ 6a", "Bổ nhiệm lại"}, shown.ToArray())
    End Sub
End Class

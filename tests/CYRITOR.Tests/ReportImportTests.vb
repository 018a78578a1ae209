Imports System.IO
Imports System.Reflection
Imports ClosedXML.Excel

''' <summary>
''' CYRITOR's reports and statistics, field chooser, dashboard, imports from Excel (staff data and
''' workdays) and about box, each opened as the main window opens it.
''' </summary>
Public Class ReportImportTests
    ''' <summary>
    ''' Reflection flags for private instance members. The main window's tree double-click handler
    ''' and the field chooser's AfterCheck handler are not public, so they are reached with these
    ''' flags.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>Opens a function as a double-click on its node in the main window's trees does.</summary>
    Friend Shared Function OpenFunction(ByVal main As frmMain, ByVal ID As Integer) As Form
        ' Only the top-level nodes of the four trees are searched, in this order, and the first
        ' match wins. A node matches when its Tag, as a string, equals the ID as a string, so a
        ' Tag of 4604 or "4604" both match ID 4604.
        For Each tv As TreeView In {main.tvHoSoNhanSu, main.tvLuongPhuCap, main.tvTimKiemBaoCao, main.tvHeThong}
            For Each n As TreeNode In tv.Nodes
                If CStr(n.Tag) <> CStr(ID) Then Continue For
                tv.SelectedNode = n
                ' The node is made the tree's selection first, as a click would leave it. The
                ' private handler is then invoked with the tree as sender and empty event
                ' arguments.
                main.GetType().GetMethod("trvChuc_nang_DoubleClick", Flags).Invoke(main, New Object() {tv, EventArgs.Empty})
                ' The handler is expected to have opened the function as an MDI child, and the
                ' newest child is taken as that form.
                Return main.MdiChildren.Last()
            Next
        Next
        ' Reached only when no top-level node in any of the four trees carries the ID.
        Throw New Exception("no node for " & ID)
    End Function

    ''' <summary>Answers an open-file dialog (Mono's own dialog form) with the given file.</summary>
    Private Shared Function PickFile(ByVal f As Form, ByVal file As String) As Boolean
        ' Any other form gets False, which tells the OnForm caller that the form was not answered
        ' here.
        If f.GetType().Name <> "DialogForm" Then Return False
        Dim all As New List(Of Control)
        ' Gathers every control under the form, depth first. The lambda calls itself through the
        ' variable walk, which is already assigned when walk(f) runs.
        Dim walk As Action(Of Control) = Sub(c)
                                             For Each x As Control In c.Controls
                                                 all.Add(x)
                                                 walk(x)
                                             Next
                                         End Sub
        walk(f)
        ' The file-name box is the first control whose exact type is ComboBox and whose style is
        ' DropDown. The Is test excludes subclasses, and DropDown is the editable style. First
        ' throws if no such box exists.
        all.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
        ' The typed name is confirmed through the form's accept button, as pressing Enter would.
        CType(f.AcceptButton, Button).PerformClick()
        Return True
    End Function

    ''' <summary>
    ''' Writes the rows into a sheet named DuLieu in a workbook in the temp folder, then returns its
    ''' full path. A file of the same name is reused across runs.
    ''' </summary>
    Private Shared Function Workbook(ByVal name As String, ByVal rows As Object()()) As String
        Dim file As String = Path.Combine(Path.GetTempPath(), name)
        Using wb As New XLWorkbook()
            Dim ws As IXLWorksheet = wb.Worksheets.Add("DuLieu")
            For r As Integer = 0 To rows.Length - 1
                For c As Integer = 0 To rows(r).Length - 1
                    ' ClosedXML cells are 1-based, so rows(0)(0) lands in A1 and rows(2)(1) in B3.
                    ' Each row uses its own length, so rows may differ in length.
                    ws.Cell(r + 1, c + 1).Value = rows(r)(c)
                Next
            Next
            wb.SaveAs(file)
        End Using
        Return file
    End Function

    ''' <summary>
    ''' Inserts one staff member as two rows keyed by the same ID: the main profile and the
    ''' political profile. Tests pass Dept 0 for people outside any department.
    ''' </summary>
    Private Shared Sub Staff(ByVal ID As Integer, ByVal Ma As String, ByVal Ten As String, ByVal Dept As Integer, ByVal Nu As Integer, ByVal NgaySinh As Date, _
                             Optional ByVal DanToc As Integer = 1, Optional ByVal TrangThai As Integer = 1, Optional ByVal DangVien As Integer = 0)
        Db.Exec("INSERT INTO hrHoSoChinh (ID_can_bo, Ma_can_bo, Ho_ten, ID_phong_ban, ID_gioi_tinh, Ngay_sinh, ID_dan_toc, ID_trang_thai_lam_viec) " & _
                "VALUES (@ID, @Ma, @Ten, @Dept, @Nu, @NgaySinh, @DanToc, @TrangThai)", Db.P("@ID", ID), Db.P("@Ma", Ma), Db.P("@Ten", Ten), Db.P("@Dept", Dept), _
                Db.P("@Nu", Nu), Db.P("@NgaySinh", NgaySinh), Db.P("@DanToc", DanToc), Db.P("@TrangThai", TrangThai))
        ' This second row is the one later updated by ID, as the staff-count test does for
        ' Hang_vien_chuc.
        Db.Exec("INSERT INTO hrHoSoChinhTri (ID_can_bo, Dang_vien) VALUES (@ID, @DangVien)", Db.P("@ID", ID), Db.P("@DangVien", DangVien))
    End Sub

    Private Shared Sub Dept(ByVal ID As Integer, ByVal Ten As String)
        ' The department code is "P" followed by the ID, so 601 gives "P601".
        Db.Exec("INSERT INTO hrPhongBan (ID_phong_ban, Ma_phong_ban, Ten_phong_ban) VALUES (@ID, @Ma, @Ten)", Db.P("@ID", ID), Db.P("@Ma", "P" & ID), Db.P("@Ten", Ten))
    End Sub

    <Fact>
    Public Sub StaffCountReportCountsEachDepartment()
        ' Three people in department 601: a party member aged 35 (Nu 1), a man aged 45 with DanToc
        ' 2, and a woman aged 62 with TrangThai 2. The asserts expect Tong_so 2, so the third
        ' person is not counted, and each remaining count is 1.
        Dept(601, "Phòng Báo cáo C")
        Staff(6011, "C6R1", "Lê Thị Một", 601, 1, Today.AddYears(-35), DangVien:=1)
        Staff(6012, "C6R2", "Hà Văn Hai", 601, 0, Today.AddYears(-45), DanToc:=2)
        Staff(6013, "C6R3", "Vũ Thị Ba", 601, 1, Today.AddYears(-62), TrangThai:=2)
        ' Only the first person gets this rank, which the report is expected to count under
        ' Hang_vien_chuc_III.
        Db.Exec("UPDATE hrHoSoChinhTri SET Hang_vien_chuc = 'Hạng III và tương đương' WHERE ID_can_bo = 6011")
        Dim msgs As New List(Of String)
        ' These are filled inside the dialog callback and asserted after Ui.Run returns.
        Dim row As DataRowView = Nothing
        Dim title As String = ""
        Ui.Run(Sub()
                   Dim main As frmMain = StartTests.OpenMain(msgs)
                   Try
                       ' The node tagged 4604 opens the reports window, as the cast requires.
                       Dim frm As frmBaoCaoThongKe = CType(OpenFunction(main, 4604), frmBaoCaoThongKe)
                       Using d As New DialogCloser()
                           ' The preview's data and title are read before it is closed. Returning
                           ' True marks the form as answered.
                           d.OnForm = Function(f As Form)
                                          If TypeOf f IsNot frmReportView Then Return False
                                          Dim rv As frmReportView = CType(f, frmReportView)
                                          Dim dv As DataView = CType(rv.C1Report1.DataSource.Recordset, DataView)
                                          ' The view also holds departments added by other tests,
                                          ' so the row is picked by ID_phong_ban.
                                          row = dv.Cast(Of DataRowView).First(Function(r) CInt(r("ID_phong_ban")) = 601)
                                          title = rv.C1Report1.Fields("Tieu_de").Text
                                          f.Close()
                                          Return True
                                      End Function
                           ' rdM1 chooses this report. The print button then shows frmReportView,
                           ' which the callback above handles.
                           frm.rdM1.Checked = True
                           frm.cmdPrint.PerformClick()
                           ' Messages are gathered before the closer is disposed, so the empty
                           ' check covers the whole print.
                           msgs.AddRange(d.Messages)
                       End Using
                   Finally
                       ' Closes the main window even when a step throws, so later tests start
                       ' without it.
                       main.Close()
                   End Try
               End Sub)
        Assert.Empty(msgs)
        Assert.Equal("BÁO CÁO SỐ LƯỢNG, CHẤT LƯỢNG VIÊN CHỨC", title)
        Assert.Equal(2, CInt(row("Tong_so")))
        Assert.Equal("1", row("So_luong_nu").ToString)
        Assert.Equal("1", row("So_luong_dang_vien").ToString)
        Assert.Equal("1", row("So_luong_dan_toc_thieu_so").ToString)
        Assert.Equal("1", row("So_luong_tuoi_31_40").ToString)
        Assert.Equal("1", row("So_luong_tuoi_41_50").ToString)
        Assert.Equal("1", row("Hang_vien_chuc_III").ToString)
    End Sub

    <Fact>
    Public Sub SalaryListReportHasAColumnPerAllowance()
        Dept(602, "Phòng Lương C")
        Staff(6021, "C6L1", "Đỗ Văn Lương", 602, 0, Today.AddYears(-40))
        ' Sets up one salary grade, a salary at coefficient 3.33, and an allowance of type 2 at
        ' 0.3. No type-1 allowance is added, so Phu_cap_1 must stay DBNull rather than 0.
        Db.Exec("INSERT INTO hrNgachLuong (ID_ngach_luong, Ma_ngach_luong, Ten_ngach_luong, So_bac_luong, So_nam_nang_bac) VALUES (602, 'V.07.01.03', 'Giảng viên', 9, 3)")
        Db.Exec("INSERT INTO hrLuong (ID_can_bo, ID_ngach_luong, Bac_luong, He_so_luong, Ngay_huong_luong, Ngay_xet_luong_lan_sau) VALUES (6021, 602, 3, 3.33, @Tu, @Den)", _
                Db.P("@Tu", Today.AddYears(-1)), Db.P("@Den", Today.AddYears(2)))
        Db.Exec("INSERT INTO hrPhuCapQuaTrinh (ID_can_bo, ID_loai_phu_cap, He_so_phu_cap_qua_trinh) VALUES (6021, 2, 0.3)")
        Dim msgs As New List(Of String)
        Dim row As DataRowView = Nothing
        Dim detail As String = ""
        Ui.Run(Sub()
                   Dim main As frmMain = StartTests.OpenMain(msgs)
                   Try
                       Dim frm As frmBaoCaoThongKe = CType(OpenFunction(main, 4604), frmBaoCaoThongKe)
                       Using d As New DialogCloser()
                           d.OnForm = Function(f As Form)
                                          If TypeOf f IsNot frmReportView Then Return False
                                          ' Unlike the staff-count test, the data is read from the
                                          ' reports window's own C1Report1, not from the preview
                                          ' form.
                                          Dim dv As DataView = CType(frm.C1Report1.DataSource.Recordset, DataView)
                                          row = dv.Cast(Of DataRowView).First(Function(r) CInt(r("ID_can_bo")) = 6021)
                                          ' The report field "1M2" is expected to hold the column
                                          ' name Phu_cap_2, the per-allowance column asserted
                                          ' below.
                                          detail = frm.C1Report1.Fields("1M2").Text
                                          f.Close()
                                          Return True
                                      End Function
                           frm.rdDanhSachVaTienLuong.Checked = True
                           frm.cmdPrint.PerformClick()
                           msgs.AddRange(d.Messages)
                       End Using
                   Finally
                       main.Close()
                   End Try
               End Sub)
        Assert.Empty(msgs)
        Assert.Equal("Phu_cap_2", detail)
        Assert.Equal(0.3, CDbl(row("Phu_cap_2")))
        Assert.Equal(DBNull.Value, row("Phu_cap_1"))
        Assert.Equal(3.33, CDbl(row("He_so_luong")))
        Assert.Equal("V.07.01.03", row("Ma_ngach_luong").ToString)
    End Sub

    <Fact>
    Public Sub ReportWithoutStoredLayoutIsNotShown()
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 ' No main window is opened here, so a user is logged
                                                 ' in directly.
                                                 mdlCommon.AutoLogin("admin")
                                                 Using d As New DialogCloser()
                                                     Dim rv As New frmReportView
                                                     ' No layout named rptKhongCoMau exists, so the only
                                                     ' outcome expected is the single message asserted
                                                     ' below, with no preview shown.
                                                     rv.ShowDialog("rptKhongCoMau", New DataTable().DefaultView)
                                                     rv.Dispose()
                                                     Return d.Messages
                                                 End Using
                                             End Function)
        Assert.Equal({"Chưa có báo cáo rptKhongCoMau"}, msgs.ToArray())
    End Sub

    <Fact>
    Public Sub FieldChooserSavesTheUsersFields()
        Dim shown As Integer = 0
        Ui.Run(Sub()
                   mdlCommon.AutoLogin("admin")
                   Dim host As New Form
                   ' The field chooser control is placed on a visible host form before use.
                   Dim t As New TruongHienThi
                   host.Controls.Add(t)
                   host.Show()
                   Try
                       ' Loads field group 102 with the list "101,102,103", which the save below
                       ' adds to.
                       t.Load_Truong_HienThi(102, "101,102,103")
                       Using d As New DialogCloser()
                           d.OnForm = Function(f As Form)
                                          If TypeOf f IsNot frmHienThiTruong Then Return False
                                          Dim h As frmHienThiTruong = CType(f, frmHienThiTruong)
                                          ' Switches to the user's fields before counting, and 5
                                          ' items are expected there.
                                          h.radTruong_nguoi_dung.Checked = True
                                          shown = h.lsvDanh_sach.Items.Count
                                          ' Fields sit one level under group nodes. The
                                          ' He_so_luong node is found by the "$#He_so_luong$#"
                                          ' marker in its Tag.
                                          Dim node As TreeNode = h.trvFields.Nodes.Cast(Of TreeNode).SelectMany(Function(g) g.Nodes.Cast(Of TreeNode)) _
                                              .First(Function(n) CStr(n.Tag).Contains("$#He_so_luong$#"))
                                          node.Checked = True
                                          ' Setting Checked in code raises AfterCheck with the
                                          ' action Unknown. The handler is therefore called again
                                          ' with ByMouse, as a user's click would report it.
                                          h.GetType().GetMethod("trvFields_AfterCheck", Flags).Invoke(h, New Object() {h.trvFields, New TreeViewEventArgs(node, TreeViewAction.ByMouse)})
                                          h.cmdSave.PerformClick()
                                          Return True
                                      End Function
                           ' Opens the chooser modally. The callback above answers it and saves.
                           t.cmdTruongSTT.PerformClick()
                       End Using
                   Finally
                       ' The shared flag is set back to True so later tests start from that value,
                       ' whatever the chooser left in it.
                       mdlCommon.gTruong_he_thong = True
                       host.Close()
                   End Try
               End Sub)
        Assert.Equal(5, shown)
        Dim dt As DataTable = Db.Table("SELECT FieldID, STT FROM htHienThiTruongNguoiDung WHERE FieldGroup = 102 AND UserID = @U ORDER BY STT", _
                                       Db.P("@U", mdlCommon.gobjUser.UserID))
        ' Five fields were shown and one was added, so 6 rows are expected. The new field comes
        ' last with STT 6.
        Assert.Equal(6, dt.Rows.Count)
        Assert.Equal("He_so_luong", dt.Rows(5)("FieldID").ToString)
        Assert.Equal(6, CInt(dt.Rows(5)("STT")))
    End Sub

    <Fact>
    Public Sub DashboardListsBirthdaysAndDepartments()
        Dept(603, "Phòng Bảng điều khiển C")
        ' Birthdays fall 10 and 100 days from today. The dashboard is expected to list only the
        ' nearer one.
        Staff(6031, "C6D1", "Ngô Thị Sinh Nhật", 603, 1, Today.AddDays(10).AddYears(-30))
        Staff(6032, "C6D2", "Phan Văn Xa", 603, 0, Today.AddDays(100).AddYears(-30))
        Dim names As New List(Of String), headers As New List(Of String)
        Dim count As String = ""
        Ui.Run(Sub()
                   mdlCommon.AutoLogin("admin")
                   Dim frm As New frmBangDieuKhien
                   frm.Show()
                   Try
                       ' Lets queued window messages run before the grids are read.
                       Application.DoEvents()
                       For Each r As DataGridViewRow In frm.BangDieuKhienMain.BangDieuKhien2_SapSinhNhat.grdViewDanhSach.Rows
                           names.Add(r.Cells("Ho_ten").Value.ToString)
                       Next
                       For Each r As DataGridViewRow In frm.BangDieuKhienMain.BangDieuKhien1_1.grdViewDanhSach.Rows
                           ' The count is taken from this test's department row only. Both people
                           ' belong to it, so "2" is expected.
                           If r.Cells("Ten_phong_ban").Value.ToString = "Phòng Bảng điều khiển C" Then count = r.Cells("Tong_so").Value.ToString
                       Next
                       With frm.BangDieuKhienMain
                           For Each g As DataGridView In {.BangDieuKhien1_1.grdViewDanhSach, .BangDieuKhien1_2.grdViewDanhSach, .BangDieuKhien1_3.grdViewDanhSach}
                               ' Each grid is recorded as its visible column headers joined by
                               ' commas, in column order.
                               headers.Add(String.Join(",", g.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.HeaderText)))
                           Next
                       End With
                   Finally
                       frm.Close()
                   End Try
               End Sub)
        Assert.Contains("Ngô Thị Sinh Nhật", names)
        Assert.DoesNotContain("Phan Văn Xa", names)
        Assert.Equal("2", count)
        Assert.Equal({"Phòng ban,Số cán bộ", "Phòng ban,Tổng số,Nữ,Đảng viên", "Độ tuổi,Số lượng"}, headers.ToArray())
    End Sub

    ''' <summary>The dashboard's coming raises: a person whose next raise falls within 30 days, not one after them nor one without a date.</summary>
    <Fact>
    Public Sub DashboardListsComingRaises()
        Dept(609, "Phòng Lên lương C")
        Staff(6091, "C6L1", "Đỗ Văn Sắp Lên", 609, 0, New Date(1980, 1, 1))
        Staff(6092, "C6L2", "Đỗ Văn Còn Xa", 609, 0, New Date(1980, 1, 1))
        Staff(6093, "C6L3", "Đỗ Văn Chưa Xét", 609, 0, New Date(1980, 1, 1))
        ' The next-raise dates are 10 days away, 100 days away, and NULL. Only the first is
        ' expected in the list.
        Db.Exec("INSERT INTO hrLuong (ID_can_bo, Ngay_xet_luong_lan_sau) VALUES (6091, @S), (6092, @X), (6093, NULL)", Db.P("@S", Today.AddDays(10)), Db.P("@X", Today.AddDays(100)))
        Dim names As New List(Of String)
        Dim msgs As New List(Of String)
        Ui.Run(Sub()
                   mdlCommon.AutoLogin("admin")
                   Using d As New DialogCloser()
                       Dim frm As New frmBangDieuKhien
                       frm.Show()
                       Application.DoEvents()
                       For Each r As DataGridViewRow In frm.BangDieuKhienMain.BangDieuKhien2_SapLenLuong.grdViewDanhSachCanBo.Rows
                           ' Each entry is the first cell plus the new raise date as shown. The
                           ' assertion expects the date in dd/MM/yyyy form.
                           names.Add(r.Cells(0).FormattedValue.ToString & " " & r.Cells("Ngay_huong_luong_moi").FormattedValue.ToString)
                       Next
                       ' The form is closed inside the Using, so messages raised while closing are
                       ' also caught.
                       frm.Close()
                       msgs.AddRange(d.Messages)
                   End Using
               End Sub)
        ' The messages are joined with "|" so a failure shows all of them at once.
        Assert.Equal("", String.Join("|", msgs))
        Assert.Contains(names, Function(n) n.StartsWith("Đỗ Văn Sắp Lên " & Today.AddDays(10).ToString("dd/MM/yyyy")))
        Assert.DoesNotContain(names, Function(n) n.StartsWith("Đỗ Văn Còn Xa") OrElse n.StartsWith("Đỗ Văn Chưa Xét"))
    End Sub

    <Fact>
    Public Sub ImportUpdatesStaffFromExcel()
        Dept(604, "Phòng Nhập khẩu C")
        ' The person starts with department 0 and no email. The import is expected to set
        ' department 604 by its name and ID_dan_toc 2 from the name "Tày".
        Staff(6041, "C6I1", "Trần Văn Cũ", 0, 0, New Date(1980, 5, 6))
        ' The first sheet row holds column names and the second holds captions. The third updates
        ' an existing code, and the fourth has no code.
        Dim file As String = Workbook("c6_hoso.xlsx", {
            New Object() {"Ma_can_bo", "Ho_ten", "ID_phong_ban", "ID_dan_toc", "Email"},
            New Object() {"Mã cán bộ", "Họ và tên", "Phòng ban", "Dân tộc", "Email"},
            New Object() {"C6I1", "Trần Văn Nhập", "Phòng Nhập khẩu C", "Tày", "nhap@example.org"},
            New Object() {"", "Không Mã", "Phòng Nhập khẩu C", "", ""}})
        Dim msgs As New List(Of String)
        Dim left As New List(Of String)
        Dim sheets As Integer = 0
        Ui.Run(Sub()
                   Dim main As frmMain = StartTests.OpenMain(msgs)
                   Try
                       Dim frm As frmNhapKhauDuLieu = CType(OpenFunction(main, 4202), frmNhapKhauDuLieu)
                       Using d As New DialogCloser()
                           d.OnForm = Function(f) PickFile(f, file)
                           frm.cmdOpen.PerformClick()
                           ' The grid is expected to hold 3 rows, one for each sheet row after the
                           ' first.
                           sheets = frm.grdView.Rows.Count
                           ' Index 0 selects the staff-data kind. Without a kind, the update only
                           ' asks for it, as the next test shows.
                           frm.cmbLoaiDuLieu.SelectedIndex = 0
                           frm.cmdUpdate.PerformClick()
                           msgs.AddRange(d.Messages)
                       End Using
                       ' After the update, only the rows left in the grid are read, each with its
                       ' Ly_do reason.
                       For Each r As DataGridViewRow In frm.grdView.Rows
                           left.Add(r.Cells("Ho_ten").Value.ToString & ": " & r.Cells("Ly_do").Value.ToString)
                       Next
                   Finally
                       main.Close()
                   End Try
               End Sub)
        Assert.Equal(3, sheets)
        Assert.Contains("Bạn đã cập nhật dữ liệu thành công", msgs.Last())
        Assert.Equal({"Không Mã: Không có mã cán bộ, hoặc không có họ tên"}, left.ToArray())
        Dim dt As DataTable = Db.Table("SELECT Ho_ten, ID_phong_ban, ID_dan_toc, Email FROM hrHoSoChinh WHERE Ma_can_bo = 'C6I1'")
        Assert.Equal("Trần Văn Nhập", dt.Rows(0)("Ho_ten").ToString)
        Assert.Equal(604, CInt(dt.Rows(0)("ID_phong_ban")))
        Assert.Equal(2, CInt(dt.Rows(0)("ID_dan_toc")))
        Assert.Equal("nhap@example.org", dt.Rows(0)("Email").ToString)
    End Sub

    <Fact>
    Public Sub ImportAsksForTheKindOfData()
        Dim msgs As New List(Of String)
        Ui.Run(Sub()
                   Dim main As frmMain = StartTests.OpenMain(msgs)
                   Try
                       Dim frm As frmNhapKhauDuLieu = CType(OpenFunction(main, 4202), frmNhapKhauDuLieu)
                       Using d As New DialogCloser()
                           ' Update is pressed with no file and no kind chosen. The single message
                           ' expected is the request to fill the marked boxes.
                           frm.cmdUpdate.PerformClick()
                           msgs.AddRange(d.Messages)
                       End Using
                   Finally
                       main.Close()
                   End Try
               End Sub)
        Assert.Equal({"Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh"}, msgs.ToArray())
    End Sub

    ''' <summary>The messages of the workdays window of the main menu, after file File is read (codes in Ma_can_bo, days in So_ngay) and saved for month Thang of this year, of 22 workdays.</summary>
    Private Shared Function NhapNgayCong(ByVal File As String, ByVal Thang As String) As List(Of String)
        Dim msgs As New List(Of String)
        Ui.Run(Sub()
                   Dim main As frmMain = StartTests.OpenMain(msgs)
                   Try
                       ' The node tagged 4304 opens the monthly-workdays import window.
                       Dim frm As frmNgayCongThangExcel = CType(OpenFunction(main, 4304), frmNgayCongThangExcel)
                       Using d As New DialogCloser()
                           d.OnForm = Function(f) PickFile(f, File)
                           frm.cmdOpen.PerformClick()
                           ' The code and day columns are chosen by the header names in the
                           ' workbook's first row. The month is chosen by its text.
                           frm.cmbCot_ma.SelectedItem = "Ma_can_bo"
                           frm.cmbCot_diem.SelectedItem = "So_ngay"
                           frm.cmbThang.SelectedItem = Thang
                           frm.cmbNam.Text = CStr(Today.Year)
                           frm.txtSo_ngay_cong_thang.Text = "22"
                           frm.cmdSave.PerformClick()
                           msgs.AddRange(d.Messages)
                       End Using
                   Finally
                       main.Close()
                   End Try
               End Sub)
        ' Every message is returned, and callers check the last one for the outcome.
        Return msgs
    End Function

    <Fact>
    Public Sub WorkdaysAreReadFromExcel()
        Staff(6051, "C6W1", "Cao Văn Công", 0, 0, New Date(1985, 1, 2))
        Staff(6052, "C6W2", "Lý Thị Công", 0, 1, New Date(1986, 3, 4))
        ' An earlier row for 6052 in month 3 holds 1 day. After the import, exactly one row per
        ' person is expected, so this row is updated to 20 rather than duplicated.
        Db.Exec("INSERT INTO hrNgayCongThang (ID_can_bo, Thang, Nam, So_ngay_cong_thang, So_ngay_cong_thuc_te) VALUES (6052, 3, @Nam, 22, 1)", Db.P("@Nam", Today.Year))
        Dim file As String = Workbook("c6_ngaycong.xlsx", {
            New Object() {"Ma_can_bo", "Ho_ten", "So_ngay"},
            New Object() {"C6W1", "Cao Văn Công", 21.5},
            New Object() {"C6W2", "Lý Thị Công", 20}})
        Dim msgs As List(Of String) = NhapNgayCong(file, "3")
        Assert.Equal("Nhập dữ liệu ngày công theo tháng thành công!", msgs.Last())
        Dim dt As DataTable = Db.Table("SELECT ID_can_bo, So_ngay_cong_thuc_te, So_ngay_cong_thang FROM hrNgayCongThang WHERE ID_can_bo IN (6051, 6052) AND Thang = 3 AND Nam = @Nam ORDER BY ID_can_bo", _
                                       Db.P("@Nam", Today.Year))
        Assert.Equal(2, dt.Rows.Count)
        ' 21.5 is kept with its fraction.
        Assert.Equal(21.5, CDbl(dt.Rows(0)("So_ngay_cong_thuc_te")))
        Assert.Equal(20.0, CDbl(dt.Rows(1)("So_ngay_cong_thuc_te")))
        Assert.Equal(22, CInt(dt.Rows(1)("So_ngay_cong_thang")))
    End Sub

    <Fact>
    Public Sub WorkdaysOfAnUnknownCodeAreNotSaved()
        Staff(6053, "C6W3", "Mai Văn Công", 0, 0, New Date(1987, 5, 6))
        ' The unknown code C6WX comes before the known one.
        Dim file As String = Workbook("c6_ngaycong_x.xlsx", {New Object() {"Ma_can_bo", "So_ngay"}, New Object() {"C6WX", 19}, New Object() {"C6W3", 20}})
        Dim msgs As List(Of String) = NhapNgayCong(file, "4")
        ' The last message names the unknown code.
        Assert.Equal("Không tìm thấy cán bộ có mã C6WX trong hồ sơ!", msgs.Last())
        ' COALESCE counts NULL and 0 alike, so this checks that no workday row was saved without a
        ' person.
        Assert.Equal(0L, CLng(Db.Scalar("SELECT COUNT(*) FROM hrNgayCongThang WHERE COALESCE(ID_can_bo, 0) = 0")))
    End Sub

    <Fact>
    Public Sub AboutBoxNamesNoLicensee()
        Dim msgs As New List(Of String)
        Dim licensed As String = Nothing
        Dim version As String = ""
        Ui.Run(Sub()
                   Dim main As frmMain = StartTests.OpenMain(msgs)
                   Try
                       Using d As New DialogCloser()
                           d.OnForm = Function(f As Form)
                                          If TypeOf f IsNot frmCYRITORInfo Then Return False
                                          licensed = CType(f, frmCYRITORInfo).txtLicensed.Text
                                          version = CType(f, frmCYRITORInfo).Label2.Text
                                          f.Close()
                                          Return True
                                      End Function
                           ' The menu item opens the about box modally, and the callback reads it
                           ' and closes it.
                           main.mnuInfo.PerformClick()
                           msgs.AddRange(d.Messages)
                       End Using
                   Finally
                       main.Close()
                   End Try
               End Sub)
        Assert.Empty(msgs)
        Assert.Equal("Phiên bản: 5.0", version)
        ' The licence server's stand-in refuses every call, so no licensee is named.
        Assert.Equal("", licensed)
    End Sub
End Class

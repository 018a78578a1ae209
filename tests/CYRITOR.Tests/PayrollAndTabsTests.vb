''' <summary>Monthly payroll scrolled to its end, the history tab's Xoá, the figures' headers and the Party/union tab's tick.</summary>
Public Class PayrollAndTabsTests

    ''' <summary>Quản lý lương tháng: the scroll bar, clicked right of its thumb until it stops, shows the last column (Thực lĩnh); scrolled so, a field ticked in Trường hiển thị rebuilds the list, which paints, and its last columns stay reachable.</summary>
    <Fact>
    Public Sub PayrollFieldChangedWhileScrolledToTheEnd()
        ' The pay scale 9691 is inserted with ON CONFLICT DO NOTHING, so running the test again
        ' against a database that already holds that key is a no-op rather than a failure. It
        ' gives the new staff member's salary row a scale to join to.
        HrTestData.Prepare()
        Db.Exec("INSERT INTO hrNgachLuong (ID_ngach_luong, Ma_ngach_luong, Ten_ngach_luong, So_nam_nang_bac, So_bac_luong) VALUES (9691, 'V.07.6F', 'Giảng viên 6f', 3, 8) ON CONFLICT DO NOTHING")
        Dim id As Integer = HrTestData.CanBo("LTC1", "Người đổi trường", New Date(1984, 4, 4), 1)
        ' This salary row ties the staff member to scale 9691. It gives the search something to
        ' list: grade 3, coefficient 3.0, 100 percent, 7,020,000 from 2024-01-01.
        Db.Exec("INSERT INTO hrLuong (ID_can_bo, ID_ngach_luong, Bac_luong, He_so_luong, Phan_tram_huong_luong, So_tien_luong, Ngay_huong_luong, Ngay_xet_luong_lan_sau) VALUES (@ID, 9691, 3, 3.0, 100, 7020000, '2024-01-01', '2027-01-01')", Db.P("@ID", id))
        ' This collects two "header|True/False" pairs, one before and one after the field is
        ' ticked. The whole string is compared at the end, so either check failing shows up in one
        ' assertion.
        Dim seen As String = ""
        ' The lambda hands back the messages the DialogCloser recorded while the form ran. The
        ' test then requires that list to be empty, so any message box raised during the scrolling
        ' or the rebuild fails it.
        Dim msgs = HrTestData.Run(Function()
                                      Using d As New DialogCloser()
                                          ' A fixed form size gives the grid the same visible
                                          ' width on every run. That fixes how far the horizontal
                                          ' scroll bar has to travel before the last column comes
                                          ' into view.
                                          Dim frm As New frmQuanLyLuongThang With {.Size = New Size(1400, 700)}
                                          frm.Show()
                                          HrTestData.ChonDonVi(frm.DonViPhongBan)
                                          frm.cmdSearch.PerformClick()
                                          Dim grd As DataGridView = frm.grdDanhSachChuaXet
                                          grd.Refresh()
                                          ' The horizontal scroll bar is found among the grid's
                                          ' child controls. First throws if the grid has none,
                                          ' which also fails the test.
                                          Dim hs As HScrollBar = grd.Controls.OfType(Of HScrollBar)().First()
                                          ' Each click right of the thumb pages the grid right,
                                          ' and clicks past the end change nothing. Ten only has
                                          ' to be enough to reach the last column at this width.
                                          For i As Integer = 1 To 10
                                              UserInput.Click(hs, New Point(hs.Width - 20, hs.Height \ 2))
                                          Next
                                          grd.Refresh()
                                          ' With cutOverflow False this is the column's full
                                          ' rectangle. A width of 0 means the column is scrolled
                                          ' out of view.
                                          Dim r0 As Rectangle = grd.GetColumnDisplayRectangle(grd.Columns.Count - 1, False)
                                          ' This is True only when the bar is shown and the whole
                                          ' last column lies inside the client area. For example,
                                          ' Right 1380 against ClientSize.Width 1384 counts; Right
                                          ' 1400 would not.
                                          seen = grd.Columns(grd.Columns.Count - 1).HeaderText & "|" & (hs.Visible AndAlso r0.Width > 0 AndAlso r0.Right <= grd.ClientSize.Width).ToString & " "
                                          Dim trv As TreeView = frm.TruongHienThi.trvFields
                                          ' Field nodes sit one level below the group nodes. The
                                          ' field whose Tag contains the BHXH marker is taken, and
                                          ' First throws if no such field exists.
                                          Dim node As TreeNode = trv.Nodes.Cast(Of TreeNode).SelectMany(Function(g) g.Nodes.Cast(Of TreeNode)).First(Function(n) CStr(n.Tag).Contains("$#Bhxh_thang$#"))
                                          ' The click lands 28 pixels left of the node's text
                                          ' bounds and at its vertical middle, where the tree
                                          ' draws the node's check box. Only that box, not the
                                          ' text, toggles the field.
                                          UserInput.Click(trv, New Point(node.Bounds.X - 28, node.Bounds.Y + node.Bounds.Height \ 2))
                                          grd.Refresh()
                                          ' Ticking the field rebuilds the list, so the bar is
                                          ' paged to the end again before the last column is
                                          ' measured a second time.
                                          For i As Integer = 1 To 10
                                              UserInput.Click(hs, New Point(hs.Width - 20, hs.Height \ 2))
                                          Next
                                          grd.Refresh()
                                          Dim r As Rectangle = grd.GetColumnDisplayRectangle(grd.Columns.Count - 1, False)
                                          seen &= grd.Columns(grd.Columns.Count - 1).HeaderText & "|" & (r.Width > 0 AndAlso r.Right <= grd.ClientSize.Width).ToString
                                          frm.Close()
                                          Return d.Messages
                                      End Using
                                  End Function)
        Assert.Empty(msgs)
        ' Before the tick the last column is Thực lĩnh; after it, the newly shown BHXH column is
        ' last. Both must be fully visible.
        Assert.Equal("Thực lĩnh|True BHXH|True", seen)
    End Sub

    ''' <summary>Lịch sử bản thân: two rows ticked with the mouse and Xoá (Yes) delete them, with no index error and no empty row left.</summary>
    <Fact>
    Public Sub TickedHistoryRowsDeleteWithoutIndexError()
        ' Prepare sets up the dossier staff members that IdOf then finds by code.
        DossierTests.Prepare()
        Dim id As Integer = DossierTests.IdOf("HS6A02")
        ' Three history rows are inserted. The first two are ticked and deleted below, so only the
        ' third should survive.
        For Each t As String In {"Lịch sử A", "Lịch sử B", "Lịch sử C"}
            Db.Exec("INSERT INTO hrLichSuBanThan (ID_can_bo, Lich_su_ban_than1) VALUES (@ID, @T)", Db.P("@ID", id), Db.P("@T", t))
        Next
        ' -1 marks "never read", so a lambda that stopped early cannot pass as a count.
        Dim rows As Integer = -1
        Dim msgs = DossierTests.Run(Sub(d)
                                        ' Yes answers the delete confirmation the Xoá button asks
                                        ' for.
                                        d.Answer = MsgBoxResult.Yes
                                        Dim frm As New frmHoSoNhanSu(Nothing, id)
                                        frm.Show()
                                        Dim tab As TabPage = frm.Tab2LichSuBanThan
                                        ' The history page sits in an inner TabControl that is
                                        ' itself on a page of TabNhanSu. The outer page is clicked
                                        ' first so the inner tab strip is on screen when it is
                                        ' clicked.
                                        UserInput.ClickTab(frm.TabNhanSu, CType(tab.Parent.Parent, TabPage))
                                        UserInput.ClickTab(CType(tab.Parent, TabControl), tab)
                                        Dim grd As DataGridView = frm.LichSuBanThan.grdViewLichSuBanThan
                                        ' Rows 0 and 1 are ticked through real clicks on their
                                        ' Chon cells, the way a user would mark them.
                                        UserInput.ClickCell(grd, "Chon", 0)
                                        UserInput.ClickCell(grd, "Chon", 1)
                                        frm.LichSuBanThan.cmdDelete.PerformClick()
                                        ' The row count is read before the form closes, while the
                                        ' grid still holds what the delete left.
                                        rows = grd.Rows.Count
                                        frm.Close()
                                    End Sub)
        ' Exactly the confirmation and the success message are expected, in that order. Any other
        ' message, such as an error, breaks the equality.
        Assert.Equal({"Bạn có muốn xóa lịch sử bản thân này không ?", "Bạn đã xóa thành công !"}, msgs.ToArray())
        Assert.Equal(1, rows)
        ' string_agg joins whatever rows remain for this staff member. Only "Lịch sử C" may be
        ' left in the database.
        Assert.Equal("Lịch sử C", Db.Scalar("SELECT string_agg(Lich_su_ban_than1, ',') FROM hrLichSuBanThan WHERE ID_can_bo = @ID", Db.P("@ID", id)).ToString)
    End Sub

    ''' <summary>Thống kê số liệu: every header of its list is a Vietnamese caption, not a database name.</summary>
    <Fact>
    Public Sub FiguresShowVietnameseHeaders()
        HrTestData.Prepare()
        Dim heads As New List(Of String)
        Dim msgs = HrTestData.Run(Function()
                                      Using d As New DialogCloser()
                                          Dim frm As New frmThongKeSoLieu
                                          frm.Show()
                                          ' Only visible columns are collected, so hidden key
                                          ' columns with database names don't count.
                                          heads.AddRange(frm.grdViewThongKe.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.HeaderText))
                                          frm.Close()
                                          Return d.Messages
                                      End Using
                                  End Function)
        Assert.Empty(msgs)
        ' Eleven visible columns are expected, one of them Phòng ban.
        Assert.Equal(11, heads.Count)
        Assert.Contains("Phòng ban", heads)
        ' Database column names here are joined with underscores, so any header containing "_"
        ' shows a raw field name.
        Assert.DoesNotContain(heads, Function(h) h.Contains("_"))
    End Sub

    ''' <summary>Chức vụ Đảng - đoàn thể tab: a Party post (stored 1) shows its Đảng box ticked, a union post unticked;
    ''' Đại biểu QH - HĐND tab: a National Assembly term (stored 1) shows its Đại biểu quốc hội box ticked, a People's Council term unticked.</summary>
    <Fact>
    Public Sub PartyPostAndNationalDeputyShowTicked()
        DossierTests.Prepare()
        Dim id As Integer = DossierTests.IdOf("HS6A01")
        ' There are two Party/union rows. Loai_dam_nhiem_dang_doan 1 is a Party post (2010), 0 a
        ' union post (2012), so the list order places the ticked one first.
        Db.Exec("INSERT INTO hrChucVuDangDoan (ID_can_bo, Tu_ngay_dang_doan, Loai_dam_nhiem_dang_doan, Co_quan_don_vi_dang_doan) VALUES (@ID, '2010-01-01', 1, 'Chi bộ'), (@ID, '2012-01-01', 0, 'Công đoàn')", Db.P("@ID", id))
        ' There are two deputy rows. Loai_hinh_dai_bieu 1 is a National Assembly term (2011), 0 a
        ' People's Council term (2016).
        Db.Exec("INSERT INTO hrDaiBieuQHHDND (ID_can_bo, Tu_ngay_dai_bieu_QH, Loai_hinh_dai_bieu, Nhiem_ky) VALUES (@ID, '2011-01-01', 1, 'Khóa XIII'), (@ID, '2016-01-01', 0, 'Khóa X')", Db.P("@ID", id))
        Dim drawn As String = ""
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim frm As New frmHoSoNhanSu(Nothing, id)
                                        frm.Show()
                                        Dim tab As TabPage = frm.Tab2ChucVuDangDoan
                                        UserInput.ClickTab(frm.TabNhanSu, CType(tab.Parent.Parent, TabPage))
                                        UserInput.ClickTab(CType(tab.Parent, TabControl), tab)
                                        Dim grd As DataGridView = frm.QuaTrinhDangDoan.grdViewQuaTrinhDangDoan
                                        ' For rows 0 and 1, an "x" is appended when Ui.Ticked
                                        ' finds a tick drawn in the type column's displayed cell,
                                        ' and "-" otherwise.
                                        For i As Integer = 0 To 1
                                            drawn &= If(Ui.Ticked(grd, grd.GetCellDisplayRectangle(grd.Columns("Loai_dam_nhiem_dang_doan").Index, i, False)), "x", "-")
                                        Next
                                        ' The deputy tab is in the same inner TabControl, so only
                                        ' its own tab needs clicking.
                                        Dim dbTab As TabPage = frm.Tab2DaiBieuQH
                                        UserInput.ClickTab(CType(dbTab.Parent, TabControl), dbTab)
                                        Dim dbGrd As DataGridView = frm.QuaTrinhDBQHHDND.grdViewQuaTrinhDBQHHDND
                                        ' The "|" separates the Party/union result from the deputy
                                        ' result in the final string.
                                        drawn &= "|"
                                        For i As Integer = 0 To 1
                                            drawn &= If(Ui.Ticked(dbGrd, dbGrd.GetCellDisplayRectangle(dbGrd.Columns("Loai_hinh_dai_bieu").Index, i, False)), "x", "-")
                                        Next
                                        frm.Close()
                                    End Sub)
        ' The messages are joined rather than checked with Empty, so a failure prints the
        ' unexpected text.
        Assert.Equal("", String.Join("|", msgs))
        ' "x-" for each tab means the stored 1 is drawn ticked and the stored 0 unticked.
        Assert.Equal("x-|x-", drawn)
    End Sub
End Class

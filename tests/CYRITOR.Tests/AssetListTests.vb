''' <summary>Kê khai tài sản (frmDanhSachKeKhaiTaiSan), opened from the main window.</summary>
Public Class AssetListTests
    ''' <summary>A user's click at point p of c: it reaches whatever control of the window lies on top there.</summary>
    Private Shared Sub ClickAt(ByVal c As Control, ByVal p As Point)
        Dim pt As Point = c.PointToScreen(p)
        Dim hit As Control = c.FindForm()
        Do
            Dim under As Control = hit.GetChildAtPoint(hit.PointToClient(pt), GetChildAtPointSkip.Invisible)
            If under Is Nothing Then Exit Do
            hit = under
        Loop
        UserInput.Click(hit, hit.PointToClient(pt))
    End Sub

    <Fact>
    Public Sub UnitPickedFromItsAutoHiddenTreeListsItsPeople()
        ' A unit without staff sorts first by its code, so the window opens on it.
        Db.Exec("INSERT INTO hrDonVi (ID_don_vi, Ma_don_vi, Ten_don_vi) VALUES (9501, 'AA6K', 'Đơn vị không người')")
        Db.Exec("INSERT INTO hrPhongBan (ID_phong_ban, Ma_phong_ban, Ten_phong_ban, ID_don_vi, ID_phong_ban_cha) VALUES (9511, 'AA6K1', 'Phòng không người', 9501, 0)")
        HrTestData.CanBo("KK6T01", "Phạm Thị Kê", New Date(1985, 3, 4), 1)
        Dim msgs As New List(Of String)
        Dim before As String = "", after As String = "", hidden As Boolean
        Ui.Run(Sub()
                   Dim main As frmMain = StartTests.OpenMain(msgs)
                   Using d As New DialogCloser()
                       Dim frm As frmDanhSachKeKhaiTaiSan = CType(ReportImportTests.OpenFunction(main, 4217), frmDanhSachKeKhaiTaiSan)
                       Application.DoEvents()
                       before = frm.ThongKeNamNu.txtSo_sv.Text
                       ' The strip on the left edge that names the unit tree, then the unit in the tree it opens.
                       Dim strip As Control = frm.Controls.Cast(Of Control).First(Function(c) c.Visible AndAlso c.Text = frm.uiPanelDonViPhongBan.Text)
                       ClickAt(strip, New Point(strip.Width \ 2, strip.Height \ 2))
                       Dim trv As TreeView = CType(frm.DonViPhongBan.Controls.Find("trvDonViPhongBan", True)(0), TreeView)
                       Dim r As Rectangle = trv.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = HrTestData.Ten_don_vi).Bounds
                       ClickAt(trv, New Point(r.X + r.Width \ 2, r.Y + r.Height \ 2))
                       after = frm.ThongKeNamNu.txtSo_sv.Text
                       ' Back to the list: the tree hides again.
                       ClickAt(frm.grdViewDanhSachCanBo, New Point(frm.grdViewDanhSachCanBo.Width - 40, frm.grdViewDanhSachCanBo.Height - 40))
                       hidden = Not frm.uiPanelDonViPhongBan.Visible
                       msgs.AddRange(d.Messages)
                   End Using
                   main.Close()
               End Sub)
        Assert.Equal("", String.Join("|", msgs))
        Assert.Equal("0", before)
        Assert.Equal("1", after)
        Assert.True(hidden)
    End Sub
End Class

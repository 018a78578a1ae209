Imports UniMark

''' <summary>The start: the login, the menus and trees built from the user's rights, a function opened from them.</summary>
Public Class StartTests
    <Fact>
    Public Sub MainWindowLogsInAndBuildsMenusFromRights()
        ' The main window is already logged in as admin, and the rights below are read for role 1.
        Dim m As frmMain = UniMarkApp.Main
        Assert.Equal("admin", Ui.Run(Function() mdlCommon.gobjUser.UserName))
        ' Each entry pairs a rights group id with the tree and the menu built from that group.
        For Each g As Object() In New Object()() {New Object() {1, m.tvChuongTrinhDaoTao, m.mnuChuongTrinhDaoTao}, New Object() {3, m.tvDiem, m.mnuDiem}, New Object() {7, m.tvDanhMuc, m.mnuDanhMuc}}
            ' Rights are counted for role 1 and ID_ph 3 in the given group. The count must be
            ' nonzero so that the equality checks prove something.
            Dim n As Integer = UniMarkApp.Dem("SELECT COUNT(*) FROM htQuyen q JOIN htVaiTroQuyen v ON v.ID_quyen = q.ID_quyen WHERE v.ID_vai_tro = 1 AND q.ID_ph = 3 AND q.ID_nhom_quyen = @N", Db.P("@N", g(0)))
            Assert.True(n > 0)
            Dim tv As TreeView = g(1)
            Dim mnu As ToolStripMenuItem = g(2)
            ' Each right gives exactly one tree node and one menu item.
            Assert.Equal(n, Ui.Run(Function() tv.Nodes.Count))
            Assert.Equal(n, Ui.Run(Function() mnu.DropDownItems.Count))
        Next
    End Sub

    <Fact>
    Public Sub MenuItemOpensItsWindowOnce()
        Dim f As frmBoMonList = UniMarkApp.Mo(Of frmBoMonList)("3794")
        Assert.NotNull(f)
        ' Opening the same function a second time must not add a second window.
        Dim g As frmBoMonList = UniMarkApp.Mo(Of frmBoMonList)("3794")
        Assert.Equal(1, Ui.Run(Function() UniMarkApp.Main.MdiChildren.OfType(Of frmBoMonList)().Count()))
        ' The form's Tag holds the function id it was opened with.
        Assert.Equal(3794, CInt(Ui.Run(Function() f.Tag)))
        UniMarkApp.Dong(f)
    End Sub
End Class

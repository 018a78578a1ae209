''' <summary>CYRITOR's start: login, the menus and trees built from the admin's rights, opening a function.</summary>
Public Class StartTests
    ''' <summary>Opens the main window; the login dialog it shows (no user from the launcher) is filled as admin.</summary>
    Friend Shared Function OpenMain(ByVal msgs As List(Of String)) As frmMain
        ' frm is declared outside the Using so the main window outlives the DialogCloser.
        Dim frm As frmMain = Nothing
        Using d As New DialogCloser()
            ' Only the login dialog is answered; every other form gets False.
            d.OnForm = Function(f As Form)
                           If TypeOf f IsNot frmLogin Then Return False
                           Dim l As frmLogin = CType(f, frmLogin)
                           l.txtUserName.Text = "admin"
                           l.txtPassWord.Text = "Admin@2026"
                           ' BeginInvoke queues the click to run after this callback returns. The
                           ' login then happens through the dialog's own message processing, not
                           ' inside the handler.
                           l.BeginInvoke(New MethodInvoker(Sub() l.cmdDangNhap.PerformClick()))
                           Return True
                       End Function
            frm = New frmMain
            frm.Show()
            ' The messages are copied before the Using block disposes the DialogCloser.
            msgs.AddRange(d.Messages)
        End Using
        Return frm
    End Function

    <Fact>
    Public Sub LoginBuildsMenusAndTreesFromRights()
        Ui.Run(Sub()
                   Dim frm As frmMain = OpenMain(New List(Of String))
                   Try
                       Assert.Equal("admin", mdlCommon.gobjUser.UserName)
                       ' These counts follow the admin's rights in the test database, so changing
                       ' those rights changes every number below.
                       Assert.Equal(18, frm.tvHoSoNhanSu.Nodes.Count)
                       ' The node's Tag holds the function ID as a string.
                       Assert.Equal("4204", frm.tvHoSoNhanSu.Nodes(3).Tag.ToString)
                       Assert.Equal(5, frm.mnuLuongPhuCap.DropDownItems.Count)
                       ' The search and report panel shows the tree that group 6 fills.
                       Assert.Equal(4, frm.tvTimKiemBaoCao.Nodes.Count)
                       Assert.Equal(9, frm.tvHeThong.Nodes.Count)
                       Assert.Equal(29, frm.trvDanhMuc.Nodes.Count)
                   Finally
                       frm.Close()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub TreeDoubleClickOpensTheFunctionOnce()
        Ui.Run(Sub()
                   Dim frm As frmMain = OpenMain(New List(Of String))
                   Try
                       Dim tv As TreeView = frm.tvTimKiemBaoCao
                       tv.SelectedNode = tv.Nodes(3)
                       ' The private double-click handler is invoked twice on the same node. The
                       ' Single assert then proves that the second call reuses the open window
                       ' instead of adding one.
                       frm.GetType().GetMethod("trvChuc_nang_DoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, New Object() {tv, EventArgs.Empty})
                       frm.GetType().GetMethod("trvChuc_nang_DoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, New Object() {tv, EventArgs.Empty})
                       Assert.Single(frm.MdiChildren.OfType(Of frmBaoCaoThongKe)())
                       Assert.Equal(4604, mdlCommon.gFunctionID)
                   Finally
                       frm.Close()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub ConnectsThroughTheDataServer()
        Dim msgs As New List(Of String)
        Dim ok As Boolean = Ui.Run(Function()
                                       Using d As New DialogCloser()
                                           ' The connection runs inside a DialogCloser, so any
                                           ' error box is collected as a message rather than left
                                           ' waiting on screen.
                                           Dim r As Boolean = New Connect_data().ConnectDatabase()
                                           msgs.AddRange(d.Messages)
                                           Return r
                                       End Using
                                   End Function)
        Assert.Equal("", String.Join("|", msgs))
        Assert.True(ok)
    End Sub

    <Fact>
    Public Sub AutoLoginTakesTheLaunchersUser()
        Assert.True(Ui.Run(Function() mdlCommon.AutoLogin("admin")))
        ' An unknown login name must make AutoLogin return False.
        Assert.False(Ui.Run(Function() mdlCommon.AutoLogin("nobody")))
    End Sub

    ''' <summary>Every function of the menus opens its window without an error.</summary>
    <Fact>
    Public Sub EveryMenuFunctionOpens()
        Dim failed As New List(Of String)
        Ui.Run(Sub()
                   Dim frm As frmMain = OpenMain(New List(Of String))
                   Try
                       ' Show_form is private and takes the function ID as a string, so it is
                       ' reached by reflection.
                       Dim show As Reflection.MethodInfo = frm.GetType().GetMethod("Show_form", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                       ' The IDs are ordered so that failures are reported in ID order.
                       For Each r As DataRow In Db.Table("SELECT ID_quyen FROM htQuyen WHERE ID_ph = 4 ORDER BY ID_quyen").Rows
                           Using d As New DialogCloser()
                               Dim before As Integer = frm.MdiChildren.Length
                               show.Invoke(frm, New Object() {r(0).ToString})
                               Application.DoEvents()
                               ' A function counts as opened only if no message appeared and
                               ' exactly one new MDI child exists.
                               If d.Messages.Count > 0 OrElse frm.MdiChildren.Length <> before + 1 Then failed.Add(r(0).ToString & ": " & String.Join("|", d.Messages))
                           End Using
                           ' MdiChildren returns a new array on each call, so closing children
                           ' while looping over it is allowed. Each function then starts from an
                           ' empty MDI area.
                           For Each c As Form In frm.MdiChildren
                               c.Close()
                           Next
                       Next
                   Finally
                       frm.Close()
                   End Try
               End Sub)
        ' The failures are joined into the assert's message, so all failing IDs are shown at once.
        Assert.True(failed.Count = 0, String.Join(vbLf, failed))
    End Sub
End Class

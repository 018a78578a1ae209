Imports System.IO
Imports System.Reflection
Imports EvreNiaMain

''' <summary>The launcher's jobs: login, language, server settings, tiles, F2.</summary>
Public Class LauncherTests
    ''' <summary>
    ''' The setup file beside the running executable, with the directory part lowercased. The tests
    ''' that change it rewrite it in Finally with TestEnv.WriteIni(IniPath), so later tests start
    ''' from the same file.
    ''' </summary>
    Private Shared ReadOnly IniPath As String = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath).ToLower(), "EvreniaSetup.ini")

    ''' <summary>
    ''' Types the name and password into a new frmLogin and clicks the login button. It returns the
    ''' texts the DialogCloser collected during the click, and passes back the form's Tag, which the
    ''' tests read as "1" on success. The Tag goes through the local t because a lambda cannot use a
    ''' ByRef parameter.
    ''' </summary>
    Private Shared Function Login(ByVal user As String, ByVal pwd As String, ByRef tag As Object) As List(Of String)
        Dim t As Object = Nothing
        Dim msgs = Ui.Run(Function()
                          Using d As New DialogCloser()
                              Dim frm As New frmLogin
                              frm.Show()
                              frm.txtUserName.Text = user
                              frm.txtPassWord.Text = pwd
                              frm.cmdDangNhap.PerformClick()
                              ' Tag is read before Dispose, which frees the form.
                              t = frm.Tag
                              frm.Dispose()
                              Return d.Messages
                          End Using
                      End Function)
        ' The caller's tag is set only once the run has returned.
        tag = t
        Return msgs
    End Function

    <Fact>
    Public Sub SeededAdminLogsIn()
        Dim tag As Object = Nothing
        ' This is the account the tests rely on. Success means that no message was shown, that Tag
        ' is "1" and that the global user now holds the name.
        Dim msgs = Login("admin", "Admin@2026", tag)
        Assert.Empty(msgs)
        Assert.Equal("1", CStr(tag))
        Assert.Equal("admin", mdlCommon.gobjUser.UserName)
    End Sub

    <Fact>
    Public Sub LoginRefusesEmptyUnknownAndWrongPassword()
        Dim tag As Object = Nothing
        ' Each case is checked by its first message, in this order: an empty name, then a password
        ' of spaces only, then an unknown name, then a wrong password. The second case shows that
        ' a password of blanks counts as empty.
        Assert.Contains("tên đăng nhập", Login("", "x", tag)(0))
        Assert.Contains("mật khẩu", Login("admin", "  ", tag)(0))
        Assert.Contains("Không tồn tại tên đăng nhập", Login("nobody", "x", tag)(0))
        Assert.Contains("Mật khẩu không đúng", Login("admin", "wrong", tag)(0))
        ' tag holds the result of the last call only (the wrong password), and it must not be a
        ' success.
        Assert.NotEqual("1", CStr(tag))
    End Sub

    <Fact>
    Public Sub LicencePathIsRefused()
        Try
            ' The file written with 0 makes even the seeded login fail with a message naming
            ' EvreNia Server. Finally writes the default file back so that other tests can log in.
            TestEnv.WriteIni(IniPath, 0)
            Dim tag As Object = Nothing
            Assert.Contains("EvreNia Server", Login("admin", "Admin@2026", tag)(0))
            Assert.NotEqual("1", CStr(tag))
        Finally
            TestEnv.WriteIni(IniPath)
        End Try
    End Sub

    <Fact>
    Public Sub LanguageChoiceShownWhenLangIsOne()
        Try
            ' Appending an empty string creates the file if it is missing and leaves any content
            ' unchanged, so IniFile has a file to write into.
            File.AppendAllText(IniPath, "")
            Dim ini As New IniFile(IniPath)
            ini.WriteValue("EVRENIA_LANG", "Lang", "1")
            ini.WriteValue("EVRENIA_LANG", "LangDefault", "1")
            Dim visible As Boolean = Ui.Run(Function()
                                                Dim frm As New frmLogin
                                                frm.Show()
                                                Dim v As Boolean = frm.cmbLang.Visible
                                                frm.Dispose()
                                                Return v
                                            End Function)
            ' With Lang=1 the form shows the language box and sets the globals the test expects:
            ' translation turned on and "ja-JP".
            Assert.True(visible)
            Assert.True(mdlCommon.gLang_tran)
            Assert.Equal("ja-JP", mdlCommon.gLanguage)
        Finally
            TestEnv.WriteIni(IniPath)
            ' The global flag is reset so that later tests do not run translated.
            Ui.Run(Sub() mdlCommon.gLang_tran = False)
        End Try
    End Sub

    <Fact>
    Public Sub ServerSettingsSaveAndCheck()
        Try
            ' Three checks in one run give messages in a fixed order. First, the default server is
            ' checked after the database name is changed (msgs(0)). Second, a new form checks the
            ' EvreNia server (msgs(1)). Third, a loopback address on port 1 is expected to refuse
            ' the connection (msgs(2)).
            Dim msgs = Ui.Run(Function()
                                  Using d As New DialogCloser()
                                      Dim frm As New frmServerChange
                                      frm.Show()
                                      Assert.Equal(TestEnv.DataUrl, frm.txtServerName.Text)
                                      frm.txtDatabaseName.Text = "evrenia2"
                                      frm.cmdCheck.PerformClick()
                                      Dim frm2 As New frmServerChange
                                      frm2.Show()
                                      frm2.cmdCheckEvreNiaServer.PerformClick()
                                      frm2.txtServerName.Text = "http://127.0.0.1:1"
                                      frm2.cmdCheck.PerformClick()
                                      frm2.Dispose()
                                      Return d.Messages
                                  End Using
                              End Function)
            Assert.Contains("Kết nối thành công đến máy chủ API", msgs(0))
            Assert.Contains("Kết nối đến Evrenia Sever thành công", msgs(1))
            Assert.Contains("Không kết nối thành công đến máy chủ API", msgs(2))
            ' A successful check also writes the typed database name into the setup file.
            Assert.Equal("evrenia2", New IniFile(IniPath).ReadValue("EVRENIA_SERVER", "DatabaseName"))
        Finally
            TestEnv.WriteIni(IniPath)
        End Try
    End Sub

    ''' <summary>With DBType left empty the other settings still show, and Lưu keeps them; with no file Lưu stays open.</summary>
    <Fact>
    Public Sub ServerSettingsSaveWithoutSetupFileStaysOpen()
        Try
            Dim ini As New IniFile(IniPath)
            ' With DBType empty and Port set, Lưu must keep the other keys; the test checks Port
            ' afterwards.
            ini.WriteValue("EVRENIA_SERVER", "DBType", "")
            ini.WriteValue("EVRENIA_SERVER", "Port", "8080")
            Ui.Run(Sub()
                       Using d As New DialogCloser()
                           Dim frm As New frmServerChange
                           frm.Show()
                           frm.cmdSave.PerformClick()
                       End Using
                   End Sub)
            Assert.Equal("8080", ini.ReadValue("EVRENIA_SERVER", "Port"))
            ' With the file gone, Lưu must show exactly that one message and leave the form
            ' visible.
            File.Delete(IniPath)
            Dim shown As Boolean = False
            Dim msgs = Ui.Run(Function()
                                  Using d As New DialogCloser()
                                      Dim frm As New frmServerChange
                                      frm.Show()
                                      frm.cmdSave.PerformClick()
                                      shown = frm.Visible
                                      frm.Dispose()
                                      Return d.Messages
                                  End Using
                              End Function)
            Assert.Equal({"Không có file thiết lập cấu hình EvreniaSetup.ini"}, msgs)
            Assert.True(shown)
        Finally
            TestEnv.WriteIni(IniPath)
        End Try
    End Sub

    ''' <summary>Opens the main window, logging in through the dialog its Load shows.</summary>
    Private Shared Function OpenMain(ByVal d As DialogCloser) As frmMainEvreNiaFENRARO
        ' The hook answers only the login dialog that the main window's Load shows. It fills in
        ' the seeded account and clicks the login button, so Show returns with the user logged in.
        ' It returns False for any other form.
        d.OnForm = Function(f)
                       Dim login = TryCast(f, frmLogin)
                       If login Is Nothing Then Return False
                       login.txtUserName.Text = "admin"
                       login.txtPassWord.Text = "Admin@2026"
                       login.cmdDangNhap.PerformClick()
                       Return True
                   End Function
        Dim frm As New frmMainEvreNiaFENRARO
        frm.Show()
        Return frm
    End Function

    <Fact>
    Public Sub TileOfMissingProgramGivesMessageAndF2OpensPhanHe()
        ' -1 shows that the frmPhanHe hook never ran.
        Dim rows As Integer = -1
        Dim msgs = Ui.Run(Function()
                              Using d As New DialogCloser()
                                  Dim frm = OpenMain(d)
                                  Assert.False(frm.IsDisposed)
                                  ' The main window lists 12 tiles, and the fifth (index 4) is
                                  ' UniFees.
                                  Assert.Equal(12, frm.ListView1.Items.Count)
                                  Assert.Equal("UniFees", frm.ListView1.Items(4).Text)
                                  ' This hook replaces the login hook. It counts the rows of the
                                  ' frmPhanHe grid and closes the form, so that the F2 call below
                                  ' returns.
                                  d.OnForm = Function(f)
                                                 If TypeOf f IsNot frmPhanHe Then Return False
                                                 rows = CType(f, frmPhanHe).grdViewPhanHe.Rows.Count
                                                 f.Close()
                                                 Return True
                                             End Function
                                  frm.ListView1.Items(4).Selected = True
                                  ' The handlers are private, so they are invoked by reflection
                                  ' with the same sender and arguments a real double-click or key
                                  ' press would give. Tile 4's program is missing, so the
                                  ' double-click must produce exactly one message.
                                  GetType(frmMainEvreNiaFENRARO).GetMethod("trvChuc_nang_DoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, {frm.ListView1, EventArgs.Empty})
                                  GetType(frmMainEvreNiaFENRARO).GetMethod("frmMainEvreNiaDALSAZO_KeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, {frm, New KeyEventArgs(Keys.F2)})
                                  frm.Dispose()
                                  Return d.Messages
                              End Using
                          End Function)
        Assert.Single(msgs)
        Assert.True(rows >= 4)
    End Sub

    ''' <summary>
    ''' The UniSystem tile starts the program from its folder (laid out as the start script does); it finds
    ''' a newer version and starts the updater beside it. Cập nhật fetches the files into that folder, writes
    ''' the version where the program reads it and starts the program again, which goes to its login.
    ''' </summary>
    <Fact>
    Public Sub TileProgramIsUpdatedAndRestartedOnTheNewVersion()
        ' Two folders are created: unisystem holds a copy of the test binaries as the program, and
        ' capnhat holds the files served as the update.
        Dim here As String = Directory.GetCurrentDirectory(), prog As String = Path.Combine(here, "unisystem"), srv As String = Path.Combine(here, "capnhat")
        Directory.CreateDirectory(prog) : Directory.CreateDirectory(srv)
        ' The .ini files are left out so that the program's setup file can be the link and file
        ' made below.
        For Each f As String In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory).Where(Function(x) Not x.EndsWith(".ini"))
            File.Copy(f, Path.Combine(prog, Path.GetFileName(f)), True)
        Next
        ' UniSystem is made a symbolic link to unisystem, so that either spelling of the folder
        ' name reaches the program.
        Process.Start("ln", "-sfn unisystem """ & Path.Combine(here, "UniSystem") & """").WaitForExit()
        ' Both spellings of the setup file name point to the one file that the test writes and
        ' then reads back.
        Process.Start("ln", "-sf EvreniaSetup.ini """ & Path.Combine(prog, "EvreNiaSetup.ini") & """").WaitForExit()
        ' The update description is written under both spellings. It gives version 2 and a single
        ' file, uu_moi.txt, whose content the test checks after the update.
        For Each n As String In {"EvreniaServerUpdate.txt", "EvreNiaServerUpdate.txt"}
            File.WriteAllText(Path.Combine(srv, n), "[EVRENIA_UPDATE]" & vbLf & "VersionID=2" & vbLf & "file0=uu_moi.txt" & vbLf)
        Next
        File.WriteAllText(Path.Combine(srv, "uu_moi.txt"), "phien ban 2")
        ' A port the system gives as free (a random one could be a connection's own port, and the server then ended at once).
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        ' The listener is stopped before python binds the port, so the port is free but known.
        probe.Start() : Dim port As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port : probe.Stop()
        ' Python's http.server serves the capnhat folder on the loopback address only.
        Dim server As Process = Process.Start(New ProcessStartInfo("python3", "-m http.server " & port & " --bind 127.0.0.1 --directory """ & srv & """") With {.UseShellExecute = False, .RedirectStandardError = True})
        Dim ini As String = Path.Combine(prog, "EvreniaSetup.ini")
        TestEnv.WriteIni(ini)
        Dim setup As New IniFile(ini)
        ' The program finds the update at this server and restarts UniSystem.exe afterwards.
        setup.WriteValue("EVRENIA_UPDATE", "URL", "http://127.0.0.1:" & port)
        setup.WriteValue("EVRENIA_UPDATE", "RunFile", "UniSystem.exe")
        ' xdotool gives one window id per line. The name is anchored with ^ and $ so that only
        ' exact titles match, and no match gives an empty array.
        Dim windows = Function(name As String) X("search", "--name", "^" & name & "$").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Try
            ' This gives the HTTP server time to start listening before the tile starts the
            ' program.
            Threading.Thread.Sleep(1000)
            Ui.Run(Sub()
                       Using d As New DialogCloser()
                           Dim frm = OpenMain(d)
                           ' Tile 11 is the UniSystem tile; double-clicking it starts the program,
                           ' which finds version 2 and starts the updater.
                           frm.ListView1.Items(11).Selected = True
                           GetType(frmMainEvreNiaFENRARO).GetMethod("trvChuc_nang_DoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, {frm.ListView1, EventArgs.Empty})
                           frm.Dispose()
                       End Using
                   End Sub)
            ' xdotool matches names byte by byte: accented letters stand as ".+".
            For Each caption As String In {"&C.+p nh.+t", "OK"}
                Dim w() As String = {}
                ' The loop polls up to 300 times at 200 ms, that is about 60 seconds, for each
                ' window. It then waits a second before clicking 5,5 inside the window, near its
                ' top left corner.
                For i As Integer = 1 To 300
                    w = windows(caption)
                    If w.Length > 0 Then Exit For
                    Threading.Thread.Sleep(200)
                Next
                Assert.True(w.Length > 0, caption)
                Threading.Thread.Sleep(1000)
                X("mousemove", "--window", w(0), "5", "5", "click", "1")
            Next
            Dim login() As String = {}
            ' The restarted program should end at its login window; the same 60-second poll is
            ' used.
            For i As Integer = 1 To 300
                login = windows(".+ng nh.+p UniSystem")
                If login.Length > 0 Then Exit For
                Threading.Thread.Sleep(200)
            Next
            ' This pause lets the updater window close before the counts are taken.
            Threading.Thread.Sleep(3000)
            ' The checks are: the file was fetched into the program folder, VersionID was
            ' rewritten to 2, exactly one login window is open and no updater window is left.
            Assert.Equal({"phien ban 2", "2", "1", "0"}, {File.ReadAllText(Path.Combine(prog, "uu_moi.txt")), setup.ReadValue("EVRENIA_UPDATE", "VersionID"),
                                                         login.Length.ToString, windows("Cap nhat phien ban chuong trinh tu dong").Length.ToString})
            ' The restarted program is closed from its login (Thoát).
            X("mousemove", "--window", windows("Tho.+t")(0), "5", "5", "click", "1")
        Finally
            ' Only the HTTP server is killed here; the restarted program is closed through its own
            ' button above.
            server.Kill()
        End Try
    End Sub

    ''' <summary>
    ''' Runs xdotool with each argument wrapped in quotes, so that patterns with spaces stay one
    ''' argument, and returns its trimmed output. The output is read to the end before WaitForExit,
    ''' so a full pipe cannot keep the process from exiting.
    ''' </summary>
    Private Shared Function X(ParamArray args() As String) As String
        Dim p As Process = Process.Start(New ProcessStartInfo("xdotool", String.Join(" ", args.Select(Function(a) """" & a & """"))) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim out As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return out.Trim()
    End Function
End Class

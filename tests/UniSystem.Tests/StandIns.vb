Imports System.IO
Imports System.Reflection

''' <summary>
''' What the UniSystem tests share: the admin logged in (UniSystem's own AutoLogin), the Moodle
''' and SMTP stand-ins started once from their build output (built first when missing) on the ports
''' after DATA_PORT, and the system parameters pointed at them; clicks and grid selection.
''' </summary>
Public NotInheritable Class StandIns
    Private Shared mStarted As Boolean
    Public Shared ReadOnly MailFolder As String = Path.Combine(If(Environment.GetEnvironmentVariable("LOGDIR"), Path.GetTempPath()), "mail")
    Public Shared MoodleUrl As String

    ''' <summary>Logs the admin in through AutoLogin and starts the stand-ins (once).</summary>
    Public Shared Sub Admin()
        Start()
        Ui.Run(Sub()
                   If mdlCommon.gobjUser.UserName <> "admin" Then Assert.True(mdlCommon.AutoLogin("admin"))
                   mdlCommon.gFunctionID = 0
               End Sub)
    End Sub

    Private Shared Sub Start()
        If mStarted Then Return
        mStarted = True
        For Each name As String In {"EvreniaSetup.ini", "EvreNiaSetup.ini"}
            TestEnv.WriteIni(Path.Combine(Path.GetDirectoryName(Application.ExecutablePath).ToLower(), name))
        Next
        Dim basePort As Integer = CInt(If(Environment.GetEnvironmentVariable("DATA_PORT"), "25480"))
        Directory.CreateDirectory(MailFolder)
        Launch("MoodleServer", (basePort + 10).ToString & " unisystem-token")
        Launch("SmtpSink", (basePort + 11).ToString & " """ & MailFolder & """")
        MoodleUrl = "http://127.0.0.1:" & (basePort + 10)
        Db.Exec("UPDATE htThamSoHeThong SET Gia_tri = @v WHERE ID_tham_so = 'Moodle_urlHost'", Db.P("@v", MoodleUrl))
        Db.Exec("UPDATE htThamSoHeThong SET Gia_tri = @v WHERE ID_tham_so = 'SMTP_Port'", Db.P("@v", (basePort + 11).ToString))
        For i As Integer = 1 To 100
            Try
                Using c As New Net.Sockets.TcpClient("127.0.0.1", basePort + 11)
                End Using
                Using w As New Net.WebClient
                    w.DownloadString(MoodleUrl & "/state")
                End Using
                Exit For
            Catch ex As Exception
                Threading.Thread.Sleep(200)
            End Try
        Next
    End Sub

    Private Shared Sub Launch(ByVal name As String, ByVal args As String)
        Dim root As String = GetType(StandIns).Assembly.GetCustomAttributes(Of AssemblyMetadataAttribute)().First(Function(a) a.Key = "RepoRoot").Value
        Dim proj As String = Path.Combine(root, "stubs", name)
        ' Built (or brought up to date) into this run's build slot, as the projects under test.
        Process.Start(New ProcessStartInfo("dotnet", "build """ & proj & """ -nologo -v q") With {.UseShellExecute = False}).WaitForExit()
        Dim slot As String = Environment.GetEnvironmentVariable("BUILD_SLOT")
        Dim dll As String = Directory.GetFiles(Path.Combine(proj, "bin" & If(String.IsNullOrEmpty(slot), "", "." & slot)), name & ".dll", SearchOption.AllDirectories).First()
        Dim p As Process = Process.Start(New ProcessStartInfo("dotnet", """" & dll & """ " & args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() If Not p.HasExited Then p.Kill()
    End Sub

    ''' <summary>Clicks a button (its OnClick) or a tool strip button (its strip's mouse path), once the pointer
    ''' at its middle reaches it (no other control of its window lies over it).</summary>
    Public Shared Sub Click(ByVal item As Object)
        Dim ctl As Control = If(TypeOf item Is ToolStripItem, CType(item, ToolStripItem).Owner, TryCast(item, Control))
        Dim b As Rectangle = If(TypeOf item Is ToolStripItem, CType(item, ToolStripItem).Bounds, ctl.ClientRectangle)
        Dim hit As Control = ctl.FindForm()
        Dim pt As Point = ctl.PointToScreen(New Point(b.X + b.Width \ 2, b.Y + b.Height \ 2))
        Do While hit IsNot ctl
            Dim under As Control = hit.GetChildAtPoint(hit.PointToClient(pt), GetChildAtPointSkip.Invisible)
            Assert.True(under IsNot Nothing, hit.Name & " lies over " & ctl.Name)
            hit = under
        Loop
        If TypeOf item Is ToolStripItem Then
            ' The tool strip's own mouse path (it raises ItemClicked, then the item's Click).
            Dim e As New MouseEventArgs(MouseButtons.Left, 1, b.X + b.Width \ 2, b.Y + b.Height \ 2, 0)
            For Each m As String In {"OnMouseMove", "OnMouseDown", "OnMouseUp"}
                GetType(ToolStrip).GetMethod(m, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ctl, {e})
            Next
        Else
            item.GetType().GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {GetType(EventArgs)}, Nothing).Invoke(item, {EventArgs.Empty})
        End If
    End Sub

    ''' <summary>A user's click on the cell of column Field in the shown row whose KeyField holds Key (in any case)
    ''' (the grid's own mouse handlers: down, click, up).</summary>
    Public Shared Sub ClickCell(ByVal grd As DataGridView, ByVal KeyField As String, ByVal Key As Object, ByVal Field As String)
        Dim rc As Rectangle = CellRect(grd, KeyField, Key, Field)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, rc.X + rc.Width \ 2, rc.Y + rc.Height \ 2, 0)
        For Each m As String In {"OnMouseDown", "OnMouseClick", "OnMouseUp"}
            GetType(DataGridView).GetMethod(m, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grd, {e})
        Next
    End Sub

    Private Shared Function CellRect(ByVal grd As DataGridView, ByVal KeyField As String, ByVal Key As Object, ByVal Field As String) As Rectangle
        Dim col As DataGridViewColumn = grd.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible AndAlso String.Equals(c.DataPropertyName, Field, StringComparison.OrdinalIgnoreCase))
        Dim row As DataGridViewRow = grd.Rows.Cast(Of DataGridViewRow).First(Function(r) String.Equals(CType(r.DataBoundItem, DataRowView)(KeyField).ToString, Key.ToString, StringComparison.OrdinalIgnoreCase))
        Return grd.GetCellDisplayRectangle(col.Index, row.Index, False)
    End Function

    ''' <summary>Whether the grid, painted as it paints itself, shows a tick (a dark mark) in the middle of the cell's box.</summary>
    Public Shared Function Ticked(ByVal grd As DataGridView, ByVal KeyField As String, ByVal Key As Object, ByVal Field As String) As Boolean
        Return Ui.Ticked(grd, CellRect(grd, KeyField, Key, Field))
    End Function

    ''' <summary>Clicks the cell, then types Text into it (its editing box).</summary>
    Public Shared Sub TypeIn(ByVal grd As DataGridView, ByVal KeyField As String, ByVal Key As Object, ByVal Field As String, ByVal Text As String)
        ClickCell(grd, KeyField, Key, Field)
        grd.EditingControl.Text = Text
    End Sub

    ''' <summary>Makes the row of the grid whose column Field holds Value the current one.</summary>
    Public Shared Sub SelectRow(ByVal grd As DataGridView, ByVal Field As String, ByVal Value As Object)
        Dim dv As DataView = CType(grd.DataSource, DataView)
        For i As Integer = 0 To dv.Count - 1
            If dv(i)(Field).ToString = Value.ToString Then
                Dim col As DataGridViewColumn = grd.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible)
                grd.CurrentCell = grd.Rows(i).Cells(col.Index)
                Return
            End If
        Next
        Throw New Exception("no row with " & Field & " = " & Value.ToString)
    End Sub

    ''' <summary>The messages the last mail to Email holds (subject and body decoded).</summary>
    Public Shared Function LastMailTo(ByVal Email As String) As String
        For Each f As String In Directory.GetFiles(MailFolder, "*.eml").OrderByDescending(Function(x) File.GetLastWriteTime(x))
            Dim content As String = File.ReadAllText(f)
            If content.Contains(Email) Then
                Dim parts() As String = content.Split({vbCrLf & vbCrLf}, 2, StringSplitOptions.None)
                Dim body As String = parts(1).Trim
                Try
                    body = System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(body.Replace(vbCrLf, "")))
                Catch ex As FormatException
                End Try
                Return parts(0) & vbCrLf & body
            End If
        Next
        Return ""
    End Function
End Class

Imports System.IO
Imports Union_Update

''' <summary>
''' frmUpdate run from the test's own folder, as UUpdater.exe runs from the program folder: its
''' EvreNiaSetup.ini points at the update server of the fixture. Paths are built as the form builds
''' them (BaseDirectory + name; under xunit on Mono BaseDirectory has no final slash).
''' </summary>
Public Class frmUpdateTests
    Implements IClassFixture(Of UpdateServerFixture), IDisposable

    ''' <summary>
    ''' xunit shares one fixture, and so one running server, among all tests of this class.
    ''' </summary>
    Private ReadOnly mServer As UpdateServerFixture
    Private ReadOnly mDir As String = AppDomain.CurrentDomain.BaseDirectory
    Private ReadOnly mIni As String = AppDomain.CurrentDomain.BaseDirectory & "EvreNiaSetup.ini"

    ''' <summary>
    ''' xunit builds a new instance for each test. Every test therefore starts with VersionID 1, the
    ''' fixture's URL and a fresh RunFile script.
    ''' </summary>
    Public Sub New(ByVal server As UpdateServerFixture)
        mServer = server
        SetUp(server.Url)
        ' RunFile: a script that leaves a mark when it is started.
        File.WriteAllText(mDir & "uu_chay.sh", "#!/bin/sh" & vbLf & "echo chay > """ & mDir & "uu_chay.ok""" & vbLf)
        ' The script is made executable, and the constructor waits for chmod to finish so the
        ' script can be started by the update.
        Process.Start("chmod", "+x """ & mDir & "uu_chay.sh""").WaitForExit()
    End Sub

    ''' <summary>
    ''' The test for an unreachable server calls this again to point the same ini at another URL.
    ''' </summary>
    Private Sub SetUp(ByVal url As String)
        Dim ini As New IniFile(mIni)
        ini.WriteValue("EVRENIA_UPDATE", "URL", url)
        ini.WriteValue("EVRENIA_UPDATE", "VersionID", "1")
        ini.WriteValue("EVRENIA_UPDATE", "RunFile", "uu_chay.sh")
    End Sub

    ''' <summary>
    ''' The downloaded files, the script, its mark and the ini are deleted after each test. Later
    ''' tests therefore start without them.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As String In {"uu_ghichu.txt", "uu_dulieu.dat", "uu_chay.sh", "uu_chay.ok", "EvreNiaSetup.ini"}
            File.Delete(mDir & f)
        Next
    End Sub

    ''' <summary>Opens the form: its Load reads the server's list.</summary>
    Private Function Open() As frmUpdate
        Dim frm As New frmUpdate()
        frm.Show()
        Return frm
    End Function

    Private Shared Function Items(ByVal frm As Form) As String()
        ' The list box is found by name anywhere in the form's control tree, and its items are
        ' returned as text.
        Return CType(frm.Controls.Find("lstFile", True)(0), ListBox).Items.Cast(Of Object)().Select(Function(o) o.ToString()).ToArray()
    End Function

    Private Shared Sub Click(ByVal frm As Form, ByVal name As String)
        CType(frm.Controls.Find(name, True)(0), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub Load_ListsTheFilesTheServerNames()
        Ui.Run(Sub()
                   Using d As New DialogCloser()
                       Dim frm As frmUpdate = Open()
                       Assert.Equal({"UniMark/uu_ghichu.txt", "uu_dulieu.dat"}, Items(frm))
                       Assert.Empty(d.Messages)
                       Assert.False(File.Exists(mDir & "EvreNiaServerUpdate.txt"))
                       frm.Close()
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub CapNhat_DownloadsFiles_WritesVersion_RunsRunFile()
        Ui.Run(Sub()
                   Using d As New DialogCloser()
                       Dim frm As frmUpdate = Open()
                       Click(frm, "cmdStart")
                       Assert.Equal({"Update Version"}, d.Messages)
                       Assert.True(frm.IsDisposed)
                   End Using
               End Sub)
        Assert.Equal("phien ban 2", File.ReadAllText(mDir & "uu_ghichu.txt"))
        Assert.Equal(File.ReadAllBytes(Path.Combine(mServer.Folder, "uu_dulieu.dat")), File.ReadAllBytes(mDir & "uu_dulieu.dat"))
        Assert.Equal("2", New IniFile(mIni).ReadValue("EVRENIA_UPDATE", "VersionID"))
        For i As Integer = 1 To 50
            If File.Exists(mDir & "uu_chay.ok") Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.True(File.Exists(mDir & "uu_chay.ok"))
    End Sub

    <Fact>
    Public Sub Thoat_ClosesWithoutUpdating()
        Ui.Run(Sub()
                   Using d As New DialogCloser()
                       Dim frm As frmUpdate = Open()
                       Click(frm, "cmdExit")
                       Assert.True(frm.IsDisposed)
                   End Using
               End Sub)
        Assert.False(File.Exists(mDir & "uu_ghichu.txt"))
        Assert.Equal("1", New IniFile(mIni).ReadValue("EVRENIA_UPDATE", "VersionID"))
    End Sub

    <Fact>
    Public Sub UnreachableServer_ShowsTheError_ListsNothing_KeepsVersion()
        SetUp("http://127.0.0.1:" & UpdateServerFixture.FreePort())
        Ui.Run(Sub()
                   Using d As New DialogCloser()
                       Dim frm As frmUpdate = Open()
                       Assert.Single(d.Messages)
                       Assert.Empty(Items(frm))
                       Click(frm, "cmdStart")
                       frm.Close()
                   End Using
               End Sub)
        Assert.Equal("1", New IniFile(mIni).ReadValue("EVRENIA_UPDATE", "VersionID"))
        Assert.False(File.Exists(mDir & "uu_chay.ok"))
    End Sub

    <Fact>
    Public Sub ListedFileMissingOnServer_StopsBeforeTheVersionIsWritten()
        ' The second listed file is renamed on the server. Because the fixture is shared, the
        ' Finally block renames it back for the other tests.
        File.Move(Path.Combine(mServer.Folder, "uu_dulieu.dat"), Path.Combine(mServer.Folder, "uu_dulieu.bak"))
        Try
            Ui.Run(Sub()
                       Using d As New DialogCloser()
                           Dim frm As frmUpdate = Open()
                           Click(frm, "cmdStart")
                           Assert.Single(d.Messages)
                           ' The form stays open after the one error message, unlike a successful
                           ' update.
                           Assert.False(frm.IsDisposed)
                           frm.Close()
                       End Using
                   End Sub)
        Finally
            File.Move(Path.Combine(mServer.Folder, "uu_dulieu.bak"), Path.Combine(mServer.Folder, "uu_dulieu.dat"))
        End Try
        ' The first file is already downloaded before the missing one stops the update. VersionID
        ' stays 1 and the script is not run.
        Assert.True(File.Exists(mDir & "uu_ghichu.txt"))
        Assert.Equal("1", New IniFile(mIni).ReadValue("EVRENIA_UPDATE", "VersionID"))
        Assert.False(File.Exists(mDir & "uu_chay.ok"))
    End Sub
End Class

Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' The update server as the README starts it: python3's static HTTP server on a free port of
''' 127.0.0.1, serving a folder with EvreNiaServerUpdate.txt (VersionID 2, two files) and the files.
''' </summary>
Public NotInheritable Class UpdateServerFixture
    Implements IDisposable

    ''' <summary>
    ''' Url is set once in the constructor, when the free port is known. The tests point the
    ''' client's ini file at it.
    ''' </summary>
    Public ReadOnly Url As String
    ''' <summary>
    ''' The Guid in "N" format gives each fixture its own temporary folder, which Dispose deletes.
    ''' </summary>
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "uupdate-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly mServer As Process

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(Folder, "UniMark"))
        ' The list gives VersionID 2, above the 1 the tests write on the client side, and names
        ' two files. One of them sits in a subfolder, so a path with a slash is served.
        File.WriteAllText(Path.Combine(Folder, "EvreNiaServerUpdate.txt"),
            "[EVRENIA_UPDATE]" & vbLf & "VersionID=2" & vbLf & "file0=UniMark/uu_ghichu.txt" & vbLf & "file1=uu_dulieu.dat" & vbLf)
        File.WriteAllText(Path.Combine(Folder, "UniMark", "uu_ghichu.txt"), "phien ban 2")
        ' The 50,000 bytes cycle through 0 to 250. The downloaded copy is compared byte for byte
        ' with this file.
        File.WriteAllBytes(Path.Combine(Folder, "uu_dulieu.dat"), Enumerable.Range(0, 50000).Select(Function(i) CByte(i Mod 251)).ToArray())
        Dim port As Integer = FreePort()
        Url = "http://127.0.0.1:" & port
        mServer = Process.Start(New ProcessStartInfo("python3", "-m http.server " & port & " --bind 127.0.0.1 --directory """ & Folder & """") With {
            .UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True})
        ' Both redirected streams are read in the background, so the server's request logging
        ' cannot fill a pipe and stall it.
        mServer.BeginErrorReadLine()
        mServer.BeginOutputReadLine()
        ' Connections are tried up to 100 times, 100 ms apart, about ten seconds in all. The loop
        ' stops at the first one that succeeds, once the server is accepting connections.
        For i As Integer = 1 To 100
            Try
                Using c As New TcpClient("127.0.0.1", port)
                    Exit For
                End Using
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Listening on port 0 makes the operating system pick an unused port, which is read and then
    ''' released by Stop. The tests also use it to get a port where nothing listens.
    ''' </summary>
    Public Shared Function FreePort() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return port
    End Function

    ''' <summary>
    ''' The server is killed only if it is still running, and the served folder is then removed with
    ''' everything in it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not mServer.HasExited Then mServer.Kill()
        mServer.Dispose()
        Directory.Delete(Folder, True)
    End Sub
End Class

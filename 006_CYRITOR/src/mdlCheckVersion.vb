Imports HttpDownload
Imports ThienAn.Client
Imports ThienAn.Machine

Module mdlCheckVersion
    Public Function UCheckVersion() As String
        Dim iniServerVersion As String = AppDomain.CurrentDomain.BaseDirectory() & "EvreniaServerUpdate.txt"
        Dim sIniPath As String = AppDomain.CurrentDomain.BaseDirectory() & "EvreniaSetup.ini"
        Try
            Dim setup As New IniFile(sIniPath)

            Dim URL As String = setup.ReadValue("EVRENIA_UPDATE", "URL")
            Dim VersionID As String = setup.ReadValue("EVRENIA_UPDATE", "VersionID")
            Dim myHttp As New HttpDownload.HttpDownload(URL & "/EvreniaServerUpdate.txt", iniServerVersion)
            ' Download is called until the component reports completion, so the file is fully
            ' written before it is read below.
            Do
                myHttp.Download()
            Loop While Not myHttp.Download_complete = True

            Dim zSvr As New IniFile(iniServerVersion)
            Dim ServerVersion As String = zSvr.ReadValue("EVRENIA_UPDATE", "VersionID")
            ' The downloaded copy is removed once read, so each check fetches it afresh.
            IO.File.Delete(iniServerVersion)
            ' Prefixing "0" makes an empty value count as zero: "" becomes "0", and "12" becomes
            ' "012", which is 12. A non-numeric value throws, and its message is returned.
            If CInt("0" + ServerVersion) > CInt("0" + VersionID) Then
                Shell(AppDomain.CurrentDomain.BaseDirectory.ToString() & "UUpdater.exe", AppWinStyle.NormalFocus, False)
                ' The Integer 1 becomes the String "1" as the result.
                Return 1
            Else
                Return ServerVersion
            End If
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    Public Function UCheckCYRITORServer() As Boolean
        Try
            Dim sIniPath As String = AppDomain.CurrentDomain.BaseDirectory() & "EvreniaSetup.ini"
            Dim set1 As New IniFile(sIniPath)

            Dim sServerName As String = set1.ReadValue("EVRENIA_SERVER", "ServerName")

            Dim sServerIP As String = set1.ReadValue("EVRENIA_SERVER", "ServerIP")

            Dim sPort As Integer = CInt(set1.ReadValue("EVRENIA_SERVER", "Port"))

            Dim iDBType As Integer = CInt(set1.ReadValue("EVRENIA_SERVER", "DBType"))

            Dim sHostName As String = set1.ReadValue("EVRENIA_SERVER", "Hostname")

            UDB.SetDBType(iDBType)
            ' Type 0 uses the client object, preferring ServerIP and falling back to Hostname only
            ' when ServerIP is empty.
            If iDBType = 0 Then
                clsClient = New EvreNiaClient()
                If sServerIP <> "" Then
                    If clsClient.ConnectIP(sServerIP, sPort) Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    If clsClient.ConnectHostName(sHostName, sPort) Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            Else
                If sServerName.Contains("http://") Then
                    UDB.SetConnectionString(sServerName)
                    Return UDB.Connected()
                End If

                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
End Module

Option Strict Off
Option Explicit On

Imports GarviLin.Machine

Module mdlCheckVersion
#Region "Kiểm tra phiên bản Evrenia cập nhật"
    ''' <summary>
    ''' Compares the version ID in the local setup INI with one in a text file downloaded from the
    ''' INI's URL. If the remote ID is higher, it starts the updater and returns "1", the Integer 1
    ''' converted to String. Otherwise it returns the remote ID. If the URL is empty, no Return
    ''' runs, so the result is Nothing.
    ''' </summary>
    Public Function UCheckVersion() As String
        Dim ServerTextPath As String
        Dim LocalTextPath As String
        LocalTextPath = System.AppDomain.CurrentDomain.BaseDirectory + "EvreniaServerUpdate.txt"
        ServerTextPath = System.AppDomain.CurrentDomain.BaseDirectory + "EvreniaSetup.ini"
        Dim mstrVersionID As String = Nothing

        Try
            Dim ini As New IniFile(ServerTextPath)
            Dim mstrLink As String = ini.ReadValue("EVRENIA_UPDATE", "URL")
            mstrVersionID = ini.ReadValue("EVRENIA_UPDATE", "VersionID")
            If mstrLink <> "" Then
                Dim MyWebDownload As New HttpDownload.HttpDownload(mstrLink & "/" & "EvreniaServerUpdate.txt", LocalTextPath)
                ' Download is called repeatedly until the downloader reports completion.
                Do
                    MyWebDownload.Download()
                Loop Until MyWebDownload.Download_complete

                Dim ini1 As New IniFile(LocalTextPath)
                Dim strVersionID As String = ini1.ReadValue("EVRENIA_UPDATE", "VersionID")
                ' The downloaded copy is deleted as soon as its version ID has been read.
                IO.File.Delete(LocalTextPath)
                ' Prefixing "0" lets an empty ID parse as 0; for example, "12" becomes "012",
                ' which is 12. A non-numeric ID throws an exception and falls to the Catch.
                If CInt("0" & strVersionID) > CInt("0" & mstrVersionID) Then
                    Shell(AppDomain.CurrentDomain.BaseDirectory.ToString & "UUpdater.exe", AppWinStyle.NormalFocus)
                    Return 1
                Else
                    Return strVersionID
                End If
            End If
        Catch ex As Exception
            ' On any failure, the local version ID read so far is returned, or Nothing if the INI
            ' could not be read.
            Return mstrVersionID
        End Try
    End Function

    Public Function UCheckEvreNiaServer() As Boolean
        Try
            Dim strLocalINIPath As String
            strLocalINIPath = System.AppDomain.CurrentDomain.BaseDirectory + "\EvreniaSetup.ini"
            Dim ini As New IniFile(strLocalINIPath)

            Dim mstrServerName As String = ini.ReadValue("EVRENIA_SERVER", "ServerName")
            Dim mstrServerIP As String = ini.ReadValue("EVRENIA_SERVER", "ServerIP")
            ' Under Option Strict Off, the INI text is converted to Integer here; a non-numeric
            ' port or DBType throws an exception, and the function then returns False.
            Dim mintServerPort As Integer = ini.ReadValue("EVRENIA_SERVER", "Port")
            Dim mintDBType As Integer = ini.ReadValue("EVRENIA_SERVER", "DBType")
            Dim mstrHostName As String = ini.ReadValue("EVRENIA_SERVER", "Hostname")

            UDB.SetDBType(mintDBType)
            If mintDBType = 0 Then
                clsClient = New GarviLin.Client.EvreNiaClient
                ' A configured server IP takes precedence, and the host name is tried only when
                ' the IP is empty.
                If mstrServerIP <> "" Then
                    If clsClient.ConnectIP(mstrServerIP, mintServerPort) = True Then
                        Return True
                    Else
                        Return False
                    End If
                End If

                If clsClient.ConnectHostName(mstrHostName, mintServerPort) = True Then
                    Return True
                Else
                    Return False
                End If
            Else
                If mstrServerName.Contains("http://") Then
                    UDB.SetConnectionString(mstrServerName)
                    Return UDB.Connected
                Else
                    Return False
                End If
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function


#End Region

End Module

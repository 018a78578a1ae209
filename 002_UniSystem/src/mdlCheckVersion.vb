' Reads Windows INI settings through kernel32 to check for a newer program version and to connect
' to the configured server. UCheckVersion compares the local VersionID in EvreniaSetup.ini with
' one in a downloaded EvreniaServerUpdate.txt and starts UUpdater.exe when the remote one is
' higher. UCheckEvreNiaServer reads the EVRENIA_SERVER section, sets the database type on UDB, and
' then connects either through EvreNiaClient (DBType 0) or through an http connection string.
Imports GarviLin.Client
Imports System.Runtime.InteropServices
Imports System.Text
Public Class IniFile

    Public path As String

    <DllImport("kernel32")> _
    Private Shared Function WritePrivateProfileString(ByVal section As String, ByVal key As String, _
        ByVal val As String, ByVal filePath As String) As Long

    End Function

    <DllImport("kernel32")> _
    Private Shared Function GetPrivateProfileString(ByVal section As String, ByVal key As String, _
        ByVal def As String, ByVal retVal As StringBuilder, ByVal size As Integer, _
        ByVal filePath As String) As Integer
    End Function

    Public Sub New(ByVal Path As String)
        Me.path = Path
    End Sub

    Public Sub WriteValue(ByVal section As String, ByVal key As String, ByVal value As String)
        WritePrivateProfileString(section, key, value, path)
    End Sub

    Public Function ReadValue(ByVal section As String, ByVal key As String) As String
        Dim temp As StringBuilder = New StringBuilder(255)
        ' The Win32 call fills temp with the value, or with the "" default when the key or file is
        ' missing. A 255-character buffer holds at most 254 characters plus the terminator, so
        ' longer values come back cut short.
        Dim i As Integer = GetPrivateProfileString(section, key, "", temp, 255, path)
        Return temp.ToString()
    End Function
End Class
Module mdlCheckVersion
    Public Function UCheckVersion() As String
        Dim VersionID As String
        Dim AutoUpdateFile As String = AppDomain.CurrentDomain.BaseDirectory + "EvreniaServerUpdate.txt"

        Dim SetupPath As String = AppDomain.CurrentDomain.BaseDirectory + "EvreniaSetup.ini"
        Try
            Dim SetupFile As New IniFile(SetupPath)

            Dim UpdateURL As String = SetupFile.ReadValue("EVRENIA_UPDATE", "URL")
            VersionID = SetupFile.ReadValue("EVRENIA_UPDATE", "VersionID")
            ' With no URL, no Return statement runs, so the function ends and returns Nothing.
            If UpdateURL <> "" Then
                Dim clsDownload As New HttpDownload.HttpDownload(UpdateURL & "/EvreniaServerUpdate.txt", AutoUpdateFile)

                ' Download is repeated until the download object reports completion, and the loop
                ' has no limit on retries.
                Do
                    clsDownload.Download()
                Loop While clsDownload.Download_complete = False

                Dim UpdateSetup As New IniFile(AutoUpdateFile)

                Dim UpdatedVer As String = UpdateSetup.ReadValue("EVRENIA_UPDATE", "VersionID")
                ' The downloaded file is deleted as soon as its version is read, so a later check
                ' downloads it again.
                System.IO.File.Delete(AutoUpdateFile)
                ' Prefixing "0" turns an empty version into 0 and leaves digits unchanged: "12"
                ' against "9" gives 12 > 9, and the updater is started. Non-numeric text makes
                ' CInt throw, and the Catch returns the local VersionID.
                If CInt("0" & UpdatedVer) > CInt("0" & VersionID) Then
                    ' Shell does not wait for the updater to exit.
                    Shell(AppDomain.CurrentDomain.BaseDirectory.ToString + "UUpdater.exe", AppWinStyle.NormalFocus)
                    ' The Integer 1 is converted to the String "1", so callers get "1" for "update
                    ' launched" and otherwise the remote version text.
                    Return 1
                Else
                    Return UpdatedVer
                End If
            End If
        Catch ex As Exception
            ' VersionID is Nothing here if the failure happened before the setup file was read.
            Return VersionID
        End Try
    End Function
    Public Function UCheckEvreNiaServer() As Boolean
        Try
            Dim SetupPath As String = AppDomain.CurrentDomain.BaseDirectory + "EvreniaSetup.ini"
            Dim SetupFile As New IniFile(SetupPath)

            Dim ServerName As String = SetupFile.ReadValue("EVRENIA_SERVER", "ServerName")
            Dim ServerIP As String = SetupFile.ReadValue("EVRENIA_SERVER", "ServerIP")
            ' Port and DBType are converted implicitly from the INI strings. An empty or
            ' non-numeric value throws, and the Catch turns that into False.
            Dim Port As Integer = SetupFile.ReadValue("EVRENIA_SERVER", "Port")
            Dim DBType As Integer = SetupFile.ReadValue("EVRENIA_SERVER", "DBType")
            Dim HostName As String = SetupFile.ReadValue("EVRENIA_SERVER", "Hostname")

            ' The database type is given to UDB before either branch runs.
            GarviLin.Machine.UDB.SetDBType(DBType)
            If DBType = 0 Then
                clsClient = New EvreNiaClient
                ' A non-empty ServerIP takes precedence, and Hostname is used only when ServerIP
                ' is blank.
                If ServerIP <> "" Then
                    If clsClient.ConnectIP(ServerIP, Port) = True Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    If clsClient.ConnectHostName(HostName, Port) = True Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            Else
                If ServerName.Contains("http://") Then
                    GarviLin.Machine.UDB.SetConnectionString(ServerName)
                    Return GarviLin.Machine.UDB.Connected
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
End Module

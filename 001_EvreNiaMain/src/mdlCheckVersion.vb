Imports GarviLin.Client

Module mdlCheckVersion
    ''' <summary>
    ''' True when the server that EvreniaSetup.ini names answers: the licence server for DBType 0,
    ''' the data server at an http:// ServerName otherwise.
    ''' </summary>
    Public Function UCheckEvreNiaServer() As Boolean
        Try
            Dim SetupPath As String = System.IO.Path.GetDirectoryName(Application.ExecutablePath).ToLower + "\EvreniaSetup.ini"
            Dim SetupFile As New IniFile(SetupPath)

            Dim ServerName As String = SetupFile.ReadValue("EVRENIA_SERVER", "ServerName")
            Dim ServerIP As String = SetupFile.ReadValue("EVRENIA_SERVER", "ServerIP")
            ' Port and DBType are converted from the ini text implicitly, so an empty or
            ' non-numeric value raises here and the Catch returns False.
            Dim Port As Integer = SetupFile.ReadValue("EVRENIA_SERVER", "Port")
            Dim DBType As Integer = SetupFile.ReadValue("EVRENIA_SERVER", "DBType")
            Dim HostName As String = SetupFile.ReadValue("EVRENIA_SERVER", "Hostname")

            ' The database type is set before the branch, so it stays set even when the connection
            ' then fails.
            GarviLin.Machine.UDB.SetDBType(DBType)
            If DBType = 0 Then
                ' Replaces the shared clsClient from mdlCommon with a fresh client. ServerIP wins
                ' when present, and HostName is only the fallback.
                clsClient = New EvreNiaClient
                If ServerIP <> "" Then
                    Return clsClient.ConnectIP(ServerIP, Port)
                Else
                    Return clsClient.ConnectHostName(HostName, Port)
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

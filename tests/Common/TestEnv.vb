Imports System.IO

''' <summary>
''' Points the programs' code at the test run's data server: writes the EvreniaSetup.ini that
''' Connect_data reads beside the running executable (DBType 1, ServerName the data server's
''' address from EVRENIA_DATA_URL, the update URL from EVRENIA_UPDATE_URL).
''' </summary>
Public NotInheritable Class TestEnv
    Private Shared mDone As Boolean

    Public Shared ReadOnly Property DataUrl() As String
        Get
            Return If(Environment.GetEnvironmentVariable("EVRENIA_DATA_URL"), "http://127.0.0.1:5080")
        End Get
    End Property

    Public Shared Sub Prepare()
        If mDone Then Return
        mDone = True
        ' Under Mono the base directory has no closing separator, and the code adds the name to it as is.
        Dim base As String = AppDomain.CurrentDomain.BaseDirectory
        For Each name As String In {"EvreniaSetup.ini", "EvreNiaSetup.ini"}
            For Each file As String In {Path.Combine(Path.GetDirectoryName(Application.ExecutablePath).ToLower(), name), Path.Combine(base, name), base + name}
                If Not System.IO.File.Exists(file) Then WriteIni(file)
            Next
        Next
        GarviLin.Machine.UDB.SetDBType(1)
        GarviLin.Machine.UDB.SetConnectionString(DataUrl)
    End Sub

    Public Shared Sub WriteIni(ByVal file As String, Optional ByVal dbType As Integer = 1)
        Prepare()
        System.IO.File.WriteAllText(file, "[EVRENIA_SERVER]" & vbLf & "DBType=" & dbType & vbLf & "ServerName=" & DataUrl & vbLf &
            "ServerIP=" & vbLf & "Port=0" & vbLf & "HostName=" & vbLf & "DatabaseName=evrenia" & vbLf & "DatabaseFile=" & vbLf &
            "[EVRENIA_UPDATE]" & vbLf & "URL=" & Environment.GetEnvironmentVariable("EVRENIA_UPDATE_URL") & vbLf & "VersionID=1" & vbLf &
            "[EVRENIA_LANG]" & vbLf & "Lang=0" & vbLf & "LangDefault=0" & vbLf)
    End Sub
End Class

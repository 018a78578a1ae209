Imports System.IO
Imports GarviLin.Client
''' <summary>
''' Reads EvreniaSetup.ini beside the executable and points UDB at the database it names; True
''' only when that database answers.
''' </summary>
Public Class Connect_data
    Public Function ConnectDatabase() As Boolean
        Try
            ' The ini file is looked up beside the executable. Without it the user is told and
            ' False is returned before anything else is read.
            Dim strNameFile As String = Path.GetDirectoryName(Application.ExecutablePath).ToLower + "\" & "EvreniaSetup.ini"
            If Not File.Exists(strNameFile) Then
                Thongbao("Không tìm thấy file EvreniaSetup.ini trong thư mục chạy", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
                Return False
            End If
            Dim _inifile As New IniFile(strNameFile)
            ' CInt on an empty or non-numeric DBType throws, and the Catch shows the message and
            ' returns False.
            Dim intDBType As Integer = CInt(_inifile.ReadValue("EVRENIA_SERVER", "DBType").Trim)
            Dim sServerName As String = _inifile.ReadValue("EVRENIA_SERVER", "ServerName").Trim
            If intDBType = 0 Then
                ' The SQL Server login comes from the licence server only.
                clsClient = New EvreNiaClient
                Dim sServerIp As String = _inifile.ReadValue("EVRENIA_SERVER", "ServerIP").Trim
                Dim sPort As String = _inifile.ReadValue("EVRENIA_SERVER", "Port").Trim
                Dim flag As Boolean
                If sServerIp <> "" Then
                    ' Prefixing "0" makes an empty Port read as 0, while "8080" becomes "08080",
                    ' which is still 8080.
                    flag = clsClient.ConnectIP(sServerIp, CInt("0" & sPort))
                Else
                    flag = clsClient.ConnectHostName(_inifile.ReadValue("EVRENIA_SERVER", "HostName").Trim, CInt("0" & sPort))
                End If
                ' A refused licence connection ends here, before any connection string is built.
                If Not flag Then Return False
                ' For example, ServerName SRV and DatabaseName DB give "Data Source=SRV;Initial
                ' Catalog=DB;User Id=...;Password=...", with the login taken from the licence
                ' client just connected.
                Dim strCnn As String = "Data Source=" & sServerName & ";Initial Catalog=" & _inifile.ReadValue("EVRENIA_SERVER", "DatabaseName").Trim & _
                    ";User Id=" & clsClient.UserNameDataBase() & ";Password=" & clsClient.PassWordDataBase()
                Return New GarviLin.BLL.Business.Connect_data_BLL().ConnectDatabase(strCnn, intDBType)
            End If
            ' For any other DBType, ServerName is used unchanged as the whole connection string,
            ' and the result is whatever UDB.Connected reports.
            GarviLin.Machine.UDB.SetDBType(intDBType)
            GarviLin.Machine.UDB.SetConnectionString(sServerName)
            Return GarviLin.Machine.UDB.Connected()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End Try
    End Function
End Class

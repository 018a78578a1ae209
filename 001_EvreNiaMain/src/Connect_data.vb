' Builds a database connection from settings in EvreniaSetup.ini in the executable's folder.
' DBType picks the route: 0 contacts a client by IP or host name to get database credentials,
' builds a SQL Server connection string and passes it to the business layer. Any other value
' configures the machine data layer with ServerName as its connection string.
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
''' <summary>
''' Reads EvreniaSetup.ini beside the executable and opens the configured database; returns True
''' only when that connection succeeds.
''' </summary>
Public Class Connect_data
    Public Function ConnectDatabase() As Boolean
        Try
            Dim strNameFile As String = Path.GetDirectoryName(Application.ExecutablePath).ToLower + "\" & "EvreniaSetup.ini"
            If File.Exists(strNameFile) Then
                Dim _inifile As New IniFile(strNameFile)
                Dim sServerName, sServerIp, sPort, sHostName, sDatabaseName, sDatabaseFile As String
                Dim intDBType As Integer
                ' CInt throws on a blank or non-numeric DBType, which sends control to the Catch.
                intDBType = CInt(_inifile.ReadValue("EVRENIA_SERVER", "DBType").Trim)
                sServerName = _inifile.ReadValue("EVRENIA_SERVER", "ServerName").Trim
                sServerIp = _inifile.ReadValue("EVRENIA_SERVER", "ServerIP").Trim
                sPort = _inifile.ReadValue("EVRENIA_SERVER", "Port").Trim
                sHostName = _inifile.ReadValue("EVRENIA_SERVER", "HostName").Trim
                sDatabaseName = _inifile.ReadValue("EVRENIA_SERVER", "DatabaseName").Trim
                sDatabaseFile = _inifile.ReadValue("EVRENIA_SERVER", "DatabaseFile").Trim
                If intDBType = 0 Then ' SQL
                    clsClient = New ThienAn.Client.EvreNiaClient
                    Dim flag As Boolean
                    Dim strUserDatabase, strPassWordDatabase, strCnn As String
                    ' ServerIP takes precedence, and HostName is used only when ServerIP is empty;
                    ' Port must parse as an integer either way.
                    If sServerIp <> "" Then
                        flag = clsClient.ConnectIP(sServerIp, CInt(sPort))
                        If flag Then

                        End If
                    Else
                        flag = clsClient.ConnectHostName(sHostName, CInt(sPort))
                        If flag Then

                        End If
                    End If
                    strUserDatabase = clsClient.UserNameDataBase()
                    strPassWordDatabase = clsClient.PassWordDataBase()
                    ' ServerName, not ServerIP, becomes the Data Source; for example, ServerName
                    ' SRV1 and DatabaseName Evr give "Data Source=SRV1;Initial Catalog=Evr;User
                    ' Id=…;Password=…".
                    strCnn = "Data Source=" & sServerName & ";Initial Catalog=" & sDatabaseName & ";User Id=" & strUserDatabase & ";Password=" & strPassWordDatabase
                    Dim objConnectBLL As New ThienAn.BLL.Business.Connect_data_BLL
                    flag = objConnectBLL.ConnectDatabase(strCnn, intDBType)
                    If flag = False Then
                        Return False
                    End If
                Else ' Access
                    ' In this branch ServerName holds the whole connection string, and Connected
                    ' decides the return value.
                    ThienAn.Machine.UDB.SetDBType(intDBType)
                    ThienAn.Machine.UDB.SetConnectionString(sServerName)
                    Return ThienAn.Machine.UDB.Connected()
                End If
            Else
                mdlMsg.Thongbao("Không tìm thấy file EvreniaSetup.ini trong thư mục chạy", MsgBoxStyle.Critical, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                Return False
            End If
            Return True
        Catch ex As Exception
            ' The function then ends without Return, so it yields the Boolean default, False.
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Function

End Class

' Opens the application's database connection from settings in EvreNiaSetup.ini, located in the
' executable's folder, and loads the logged-in user record. Both connect methods read the
' EVRENIA_SERVER section. When DBType is 0, they connect a client object, which is kept in
' clsClient, to a server by IP or host name, then hand a SQL-style connection string to
' Connect_data_BLL. Any other DBType is passed to GarviLin.Machine.UDB together with ServerName.
' LogIn is meant to run after a connect succeeds, because it queries users through the BLL.
Imports System.Data
Imports System.IO
Imports Janus.Windows.GridEX
Imports GarviLin.BLL


Public Class Connect_data
    ''' <summary>
    ''' ket noi database
    ''' </summary>
    Public Function ConnectDatabase() As Boolean
        ' Any exception in the Try block, such as a non-numeric DBType or Port, goes to the Catch.
        ' There the message is passed to Thongbao and the function falls off its end, so VB
        ' returns False.
        Dim oIniFile As String
        Try
            ' Only the directory part is lowercased. Windows paths ignore case, so File.Exists
            ' still finds the file.
            oIniFile = Path.GetDirectoryName(Application.ExecutablePath).ToLower & "\EvreNiaSetup.ini"
            If File.Exists(oIniFile) Then
                Dim clsIniFile As New IniFile(oIniFile)
                Dim sPath As String = Directory.GetCurrentDirectory
                ' CType throws if DBType is blank or not an integer. That lands in the Catch and
                ' yields False.
                Dim nDBType As Integer = CType(clsIniFile.ReadValue("EVRENIA_SERVER", "DBType").Trim, Integer)
                Dim sServerName As String = clsIniFile.ReadValue("EVRENIA_SERVER", "ServerName").Trim
                Dim sServerIP As String = clsIniFile.ReadValue("EVRENIA_SERVER", "ServerIP").Trim
                Dim sPort As String = clsIniFile.ReadValue("EVRENIA_SERVER", "Port").Trim
                Dim sHostname As String = clsIniFile.ReadValue("EVRENIA_SERVER", "HostName").Trim
                Dim sDataBaseName As String = clsIniFile.ReadValue("EVRENIA_SERVER", "DatabaseName").Trim
                Dim sDatabaseFile As String = clsIniFile.ReadValue("EVRENIA_SERVER", "DatabaseFile").Trim()
                sDatabaseFile = sPath & "\HRDataBase\" & sDatabaseFile

                clsClient = New GarviLin.Client.EvreNiaClient
                If nDBType = 0 Then
                    clsClient = New GarviLin.Client.EvreNiaClient
                    ' A non-empty ServerIP takes precedence, and HostName is only used when
                    ' ServerIP is blank. Both paths use Port, and an empty Port makes CInt throw.
                    If sServerIP <> "" Then
                        If Not clsClient.ConnectIP(sServerIP, CInt(sPort)) Then
                            Return False
                        End If
                    Else
                        If Not clsClient.ConnectHostName(sHostname, CInt(sPort)) Then
                            Return False
                        End If
                    End If
                    ' The database login comes from the connected client, not from the ini file.
                    Dim sUser As String = clsClient.UserNameDataBase
                    Dim sPassword As String = clsClient.PassWordDataBase
                    ' With ServerName "SRV" and DatabaseName "HR", this gives "Data
                    ' Source=SRV;Initial Catalog=HR;User Id=<user>;Password=<password>".
                    Dim sConnectString As String = "Data Source=" & sServerName & _
                                    ";Initial Catalog=" & sDataBaseName & _
                                    ";User Id=" & sUser & _
                                    ";Password=" & sPassword
                    Dim stringConnection As New GarviLin.BLL.Business.Connect_data_BLL
                    ' The DBType is forwarded so the BLL can pick its provider. A False result
                    ' stops here without a message.
                    If Not stringConnection.ConnectDatabase(sConnectString, nDBType) Then
                        Return False
                    End If
                Else
                    ' Kiem tra dien vao file EvreNiaSetup.ini de connects
                    GarviLin.Machine.UDB.SetDBType(nDBType)
                    ' In this branch the ServerName value is used as the whole connection string,
                    ' and the method's result is UDB's own connection check.
                    GarviLin.Machine.UDB.SetConnectionString(sServerName)
                    Return GarviLin.Machine.UDB.Connected()
                End If
            Else
                Thongbao("Không tìm thấy file EvreniaSetup.ini trong thư mục chạy", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
                Return False
            End If
            ' Only the DBType 0 path reaches this line after both the client and database
            ' connections succeed.
            Return True
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Same ini reading and branching as ConnectDatabase. In the DBType 0 path, however, the client
    ''' connect result is ignored and a fixed user id and password build the connection string. The
    ''' outcome therefore depends only on the BLL connect.
    ''' </summary>
    Public Function ConnectDatabase_GARRATEC1() As Boolean
        Dim oIniFile As String
        Try
            oIniFile = Path.GetDirectoryName(Application.ExecutablePath).ToLower & "\EvreNiaSetup.ini"
            If File.Exists(oIniFile) Then
                Dim clsIniFile As New IniFile(oIniFile)
                Dim sPath As String = Directory.GetCurrentDirectory
                Dim nDBType As Integer = CType(clsIniFile.ReadValue("EVRENIA_SERVER", "DBType").Trim, Integer)
                Dim sServerName As String = clsIniFile.ReadValue("EVRENIA_SERVER", "ServerName").Trim
                Dim sServerIP As String = clsIniFile.ReadValue("EVRENIA_SERVER", "ServerIP").Trim
                Dim sPort As String = clsIniFile.ReadValue("EVRENIA_SERVER", "Port").Trim
                Dim sHostname As String = clsIniFile.ReadValue("EVRENIA_SERVER", "HostName").Trim
                Dim sDataBaseName As String = clsIniFile.ReadValue("EVRENIA_SERVER", "DatabaseName").Trim
                Dim sDatabaseFile As String = clsIniFile.ReadValue("EVRENIA_SERVER", "DatabaseFile").Trim()
                sDatabaseFile = sPath & "\HRDataBase\" & sDatabaseFile

                clsClient = New GarviLin.Client.EvreNiaClient
                If nDBType = 0 Then
                    clsClient = New GarviLin.Client.EvreNiaClient
                    If sServerIP <> "" Then
                        ' The empty If bodies mean a failed client connection does not end the
                        ' method.
                        If clsClient.ConnectIP(sServerIP, CInt(sPort)) Then
                        End If
                    Else
                        If clsClient.ConnectHostName(sHostname, CInt(sPort)) Then
                        End If
                    End If
                    Dim sUser As String = "EVRENIA_SYDATO_KV1"
                    Dim sPassword As String = "DB_PASSWORD_PLACEHOLDER"
                    Dim sConnectString As String = "Data Source=" & sServerName & _
                                    ";Initial Catalog=" & sDataBaseName & _
                                    ";User Id=" & sUser & _
                                    ";Password=" & sPassword
                    Dim stringConnection As New GarviLin.BLL.Business.Connect_data_BLL
                    If Not stringConnection.ConnectDatabase(sConnectString, nDBType) Then
                        Return False
                    End If
                Else
                    ' Kiem tra dien vao file EvreNiaSetup.ini de connects
                    GarviLin.Machine.UDB.SetDBType(nDBType)
                    GarviLin.Machine.UDB.SetConnectionString(sServerName)
                    Return GarviLin.Machine.UDB.Connected()
                End If
            Else
                Thongbao("Không tìm thấy file EvreniaSetup.ini trong thư mục chạy", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
                Return False
            End If
            Return True
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Loads the users matching UserName through Users_BLL and stores the first one in gobjUser. If
    ''' nothing matches, gobjUser keeps whatever value it had before.
    ''' </summary>
    Public Sub LogIn(ByVal UserName As String)
        Dim oUsersBLL As New GarviLin.BLL.Business.Users_BLL(UserName)
        If oUsersBLL.Count > 0 Then
            gobjUser = oUsersBLL.Users(0)
        End If
    End Sub

End Class

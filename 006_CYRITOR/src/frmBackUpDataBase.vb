' Creates a SQL Server backup of the configured database on the server. On load it reads the INI
' file beside the executable and proposes a backup name built from the database name and the
' server's date. On the backup click it rereads the same INI section and connects a client object
' by IP or host name to get database credentials. It then runs BACKUP DATABASE into a fixed
' folder, named by the text box. Every exception in that path ends in one failure message.
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Imports GarviLin.BLL.Business

Imports GarviLin.UniLib.DataLib


Public Class frmBackUpDataBase
    Private clsDM As New DanhMuc_BLL
    ''' <summary>
    ''' Filled at load from the INI file; the backup handler reads its own copies from the INI
    ''' instead of these.
    ''' </summary>
    Dim ServerName, DatabaseName, DatabaseFile As String
    Private Sub frmChangePassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetQuyenTruyCap(cmdBackUp, Nothing, Nothing, Nothing)
        'Lấy kết nối từ file INI
        Dim strConnectionIniFile As String = System.IO.Path.GetDirectoryName(Application.ExecutablePath).ToLower & "\EvreniaSetup.ini"
        ' Without the INI file nothing is read and the file name box stays empty.
        If File.Exists(strConnectionIniFile) Then
            Dim objIni As New IniFile(strConnectionIniFile)
            Dim sDataType As Integer
            Dim sCurDir As String = System.IO.Directory.GetCurrentDirectory()
            sDataType = CInt(objIni.ReadValue("EVRENIA_SERVER", "DBType").Trim)
            ServerName = objIni.ReadValue("EVRENIA_SERVER", "ServerName").Trim
            DatabaseName = objIni.ReadValue("EVRENIA_SERVER", "DatabaseName").Trim
            DatabaseFile = objIni.ReadValue("EVRENIA_SERVER", "DatabaseFile").Trim
            ' The date comes from the server through clsDM, not the local clock, so the name
            ' follows the server's day.
            Dim dtmNgay As Date = clsDM.GetDateServer
            ' The date parts are zero-padded: month 3 and day 5 add "0305" to the name.
            txtFilename_backup.Text = DatabaseName & "_" & dtmNgay.Year & dtmNgay.Month.ToString("00") & dtmNgay.Day.ToString("00")
        End If
    End Sub
    ''' <summary>
    ''' Repaints the whole form with a gradient between two shared colours; angle 90 runs it from
    ''' top to bottom.
    ''' </summary>
    Private Sub frmChangePassword_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim RecGrad As Rectangle
        Dim GradBrush As Drawing2D.LinearGradientBrush
        ' When creating a rectangle, you give (x,y,width,height)
        RecGrad = New Rectangle(0, 0, Me.Width, Me.Height)
        ' Create a gradient brush using that rectangle
        GradBrush = New Drawing2D.LinearGradientBrush(RecGrad, gBgColor1, gBgColor2, 90)

        ' Fill the control with the gradient brush
        e.Graphics.FillRectangle(GradBrush, 0, 0, Me.Width, Me.Height)
        ' A new brush is made on every Paint, so it is disposed each time.
        GradBrush.Dispose()
    End Sub

    Private Sub frmChangePassword_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            HandleNextTAB(Me)
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBackUp.Click
        Dim objDataCommand As SqlClient.SqlCommand
        Try
            Dim sFilename As String
            Dim sServerName As String
            Dim sServerIP As String
            Dim sPort As String
            Dim sHostName As String
            Dim sDatabaseName As String
            Dim sUserName As String
            Dim sPassword As String
            Dim sDBFile As String
            Dim sqlConnectionString As String

            ' If this INI file is missing, the click does nothing and shows no message.
            sFilename = System.IO.Path.GetDirectoryName(Application.ExecutablePath).ToLower & "\EvreNiaSetup.ini"

            If File.Exists(sFilename) Then
                Dim objIni As New IniFile(sFilename)
                Dim iDBType As Integer
                iDBType = CInt(objIni.ReadValue("EVRENIA_SERVER", "DBType").Trim)
                sServerName = objIni.ReadValue("EVRENIA_SERVER", "ServerName").Trim
                sServerIP = objIni.ReadValue("EVRENIA_SERVER", "ServerIP").Trim
                ' An empty or non-numeric Port makes CInt below throw, which the Catch reports as
                ' a failed backup.
                sPort = objIni.ReadValue("EVRENIA_SERVER", "Port").Trim
                sHostName = objIni.ReadValue("EVRENIA_SERVER", "HostName").Trim
                sDatabaseName = objIni.ReadValue("EVRENIA_SERVER", "DatabaseName").Trim
                sDBFile = objIni.ReadValue("EVRENIA_SERVER", "DatabaseFile").Trim
                clsClient = New GarviLin.Client.EvreNiaClient
                ' ServerIP wins when set; HostName is used only when ServerIP is empty.
                If sServerIP <> "" Then
                    ' A failed connect call stops the backup, and the Catch reports it.
                    If clsClient.ConnectIP(sServerIP, CInt(sPort)) = False Then
                        Throw New Exception()
                    End If
                Else
                    If clsClient.ConnectHostName(sHostName, CInt(sPort)) = False Then
                        Throw New Exception()
                    End If
                End If
                ' The user name and password come from the connected client, not from the INI
                ' file.
                sUserName = clsClient.UserNameDataBase()
                sPassword = clsClient.PassWordDataBase()
                ' The SQL connection uses ServerName from the INI; the client connection above
                ' only supplies the credentials.
                sqlConnectionString = "Data Source=" & sServerName & ";" & _
                "Initial Catalog=" & sDatabaseName & ";" & _
                "User Id=" & sUserName & ";" & _
                "Password=" & sPassword
                Using objConnect As New SqlClient.SqlConnection(sqlConnectionString)
                    objConnect.Open()
                    objDataCommand = New SqlClient.SqlCommand
                    objDataCommand.CommandType = CommandType.Text
                    ' BACKUP DATABASE accepts variables for the database name and the disk path,
                    ' so both are passed as parameters.
                    objDataCommand.CommandText = "BACKUP DATABASE @DatabaseName TO DISK=@BackupFile"
                    objDataCommand.Parameters.AddWithValue("@DatabaseName", sDatabaseName)
                    ' The server writes this file, so the path is on the server's D: drive. The
                    ' text box value is appended as typed, with no extension added.
                    objDataCommand.Parameters.AddWithValue("@BackupFile", "D:\BackUpdataBase\" & txtFilename_backup.Text)
                    objDataCommand.Connection = objConnect
                    objDataCommand.ExecuteNonQuery()
                    objConnect.Close()
                End Using
                ' Shown only after ExecuteNonQuery returns without an exception.
                Thongbao("Bạn đã sao lưu thành công cơ sở dữ liệu trên máy chủ !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ' Connection, credential and INI errors also end here, under a message that points
            ' only to the backup path.
            Thongbao("Bạn sao lưu không thành công cơ sở dữ liệu. Liên hệ với người quản trị kiểm tra lại đường dẫn ghi file sao lưu trên máy chủ.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

End Class

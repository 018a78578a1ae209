' Lets the user edit connection settings kept in EvreniaSetup.ini beside the executable, and
' copies them into the module folders. On load the form fills its fields from the main file. The
' save, check and server-check buttons write the fields back through LuuCauHinh, and the first two
' also call LuuCauHinhPhanHe, which copies the server keys into each module ini that already
' exists. IniFile wraps the Win32 private-profile functions and holds only a path, so every read
' or write goes straight to disk and the methods share no state beyond the files themselves.
Imports GarviLin.BLL
Imports System.IO
Public Class frmServerChange
    Private Sub frmServerChange_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' If the file is missing, every field keeps its designer default and nothing is reported.
        Dim websiteFileLocation As String = System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath).ToLower + "\EvreniaSetup.ini"
        If System.IO.File.Exists(websiteFileLocation) Then
            ' read file ini. 
            Try
                ' ReadValue returns an empty string for a missing key, so Trim always has a string
                ' to work on. An exception here is swallowed, and any fields filled before it keep
                ' their values.
                Dim myFile As New IniFile(websiteFileLocation)
                txtServerName.Text = myFile.ReadValue("EVRENIA_SERVER", "ServerName").Trim()
                txtDatabaseName.Text = myFile.ReadValue("EVRENIA_SERVER", "DatabaseName").Trim()
                ' A DBType that is missing, not a number or not one of the combo's items leaves the
                ' combo with no selection; the URL, ServerIP, HostName and Port below are still read,
                ' so a later save keeps them.
                Dim dbType As Integer
                ' The value -1 is accepted because it clears the selection, and it is what
                ' LuuCauHinh writes when nothing is selected, so an empty combo survives a save
                ' and reload. With two items, "1" selects the second item, while "2" fails the
                ' Count test.
                If Integer.TryParse(myFile.ReadValue("EVRENIA_SERVER", "DBType").Trim(), dbType) AndAlso dbType >= -1 AndAlso dbType < cmbdbType.Items.Count Then cmbdbType.SelectedIndex = dbType
                ' URL lives in the EVRENIA_UPDATE section and is read only from this main file.
                ' The module copies never receive it.
                txtURL.Text = myFile.ReadValue("EVRENIA_UPDATE", "URL").Trim()
                txtServerIP.Text = myFile.ReadValue("EVRENIA_SERVER", "ServerIP").Trim()
                txtHostname.Text = myFile.ReadValue("EVRENIA_SERVER", "HostName").Trim()
                txtPort.Text = myFile.ReadValue("EVRENIA_SERVER", "Port").Trim()
            Catch ex As Exception

            End Try

        End If
    End Sub

    Private Sub frmConfig_server_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        Dim r As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 degrees runs the gradient from top to bottom, with gBgColor1 at the top.
        ' The brush is disposed on every paint so each repaint releases its GDI handle.
        Dim b As System.Drawing.Brush = New Drawing2D.LinearGradientBrush(r, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        b.Dispose()
    End Sub
    Private Sub cmdCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCheck.Click

        Dim objConnect As New Connect_data()
        Dim bResult As Boolean
        ' The settings are written to disk before the connection test, so they persist even when
        ' the test fails.
        Dim websiteFileLocation As String = System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath).ToLower + "\EvreniaSetup.ini"
        'Luu cau hinh
        LuuCauHinh(websiteFileLocation)

        'Luu file cau hinh phan he
        LuuCauHinhPhanHe()

        ' Kiểm tra kết nối đến CSDL hoặc máy chủ API
        If (cmbdbType.SelectedIndex = 0) Then
            ' Index 0 gets the database wording, and any other index, including -1 for no
            ' selection, gets the API wording. Both branches make the same ConnectDatabase call.
            bResult = objConnect.ConnectDatabase()
            If (bResult = True) Then
                Thongbao("Kết nối thành công đến CSDL !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                ' The form closes only on success. A failure leaves it open so the fields can be
                ' corrected.
                Me.Close()
            Else
                Thongbao("Không kết nối thành công đến CSDL, bạn kiểm tra lại: Tên máy chủ, Tên CSDL, Loại CSDL!", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Else
            bResult = objConnect.ConnectDatabase()
            If (bResult = True) Then
                Thongbao("Kết nối thành công đến máy chủ API !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Me.Close()
            Else
                Thongbao("Không kết nối thành công đến máy chủ API, bạn kiểm tra lại tên máy chủ API !", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        End If

    End Sub
    'Kiểm tra Util EvreNiaServer
    Private Sub cmdCheckEvreNiaServer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCheckEvreNiaServer.Click

        Dim isEvreNiaSever As Boolean
        Dim websiteFileLocation As String = System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath).ToLower + "\EvreniaSetup.ini"
        'Luu cau hinh
        LuuCauHinh(websiteFileLocation)
        ' Only the main ini has been saved at this point, and the module copies are untouched. The
        ' form stays open whatever the result.
        isEvreNiaSever = UCheckEvreNiaServer()
        If (isEvreNiaSever = True) Then
            Thongbao("Kết nối đến Evrenia Sever thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Else
            Thongbao("Kết nối đến Evrenia Sever không thành công, Phần mềm EvreNia Server chưa được cài  đặt hoặc máy chủ chưa được bật, hãy liên hệ với quản trị để được hỗ trợ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If

    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' The existence check means Save never creates the main file, which
        ' WritePrivateProfileString would otherwise do silently.
        Dim websiteFileLocation As String = System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath).ToLower + "\EvreniaSetup.ini"
        'Luu Config Chung

        If System.IO.File.Exists(websiteFileLocation) Then
            'Luu cau hinh
            LuuCauHinh(websiteFileLocation)
            'Luu file cau hinh phan he
            LuuCauHinhPhanHe()
        Else
            Thongbao("Không có file thiết lập cấu hình EvreniaSetup.ini", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        ' This message appears even if LuuCauHinh caught an error, because that method shows its
        ' own message and does not rethrow.
        Thongbao("Đã lưu lại thiết lập cấu hình cài đặt !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Me.Close()

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes all seven keys to the given file. Writing stops at the first exception, and keys
    ''' written before it stay changed.
    ''' </summary>
    Private Sub LuuCauHinh(ByVal strFileName As String)
        Try
            Dim myFile As New IniFile(strFileName)
            myFile.WriteValue("EVRENIA_SERVER", "ServerName", Me.txtServerName.Text)
            myFile.WriteValue("EVRENIA_SERVER", "DatabaseName", Me.txtDatabaseName.Text)
            myFile.WriteValue("EVRENIA_SERVER", "DBType", CStr(Me.cmbdbType.SelectedIndex))
            myFile.WriteValue("EVRENIA_UPDATE", "URL", Me.txtURL.Text)
            myFile.WriteValue("EVRENIA_SERVER", "ServerIP", Me.txtServerIP.Text)
            myFile.WriteValue("EVRENIA_SERVER", "HostName", Me.txtHostname.Text)
            myFile.WriteValue("EVRENIA_SERVER", "Port", Me.txtPort.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same keys as LuuCauHinh except the EVRENIA_UPDATE URL, so each module file keeps its own
    ''' update address.
    ''' </summary>
    Private Sub LuuCauHinhPhanHe(ByVal strFileName As String)
        Try
            Dim myFile As New IniFile(strFileName)
            myFile.WriteValue("EVRENIA_SERVER", "ServerName", Me.txtServerName.Text)
            myFile.WriteValue("EVRENIA_SERVER", "DatabaseName", Me.txtDatabaseName.Text)
            myFile.WriteValue("EVRENIA_SERVER", "DBType", CStr(Me.cmbdbType.SelectedIndex))
            myFile.WriteValue("EVRENIA_SERVER", "ServerIP", Me.txtServerIP.Text)
            myFile.WriteValue("EVRENIA_SERVER", "HostName", Me.txtHostname.Text)
            myFile.WriteValue("EVRENIA_SERVER", "Port", Me.txtPort.Text)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub LuuCauHinhPhanHe()
        ' Nine module subfolders are checked, each expected to hold its own EvreniaSetup.ini.
        Dim websiteFileLocation As String = System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath).ToLower + "\UniStudent\EvreniaSetup.ini"
        Dim websiteFileLocationCheck As String = System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath).ToLower + "\UniMark\EvreniaSetup.ini"
        Dim websiteFileLocationFees As String = System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath).ToLower + "\UniFees\EvreniaSetup.ini"
        Dim websiteFileScheduleLocation As String = System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath).ToLower + "\UniSchedule\EvreniaSetup.ini"
        Dim websiteFileScheduleCreditLocation As String = System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath).ToLower + "\UniScheduleCredit\EvreniaSetup.ini"
        Dim websiteFilePayTrainLocation As String = System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath).ToLower + "\UniPayTrain\EvreniaSetup.ini"
        Dim websiteFileSystemLocation As String = System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath).ToLower + "\UniSystem\EvreniaSetup.ini"
        Dim websiteFileHrmLocation As String = System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath).ToLower + "\UniHrm\EvreniaSetup.ini"
        Dim websiteFileLeader As String = System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath).ToLower + "\UniLeader\EvreniaSetup.ini"

        'Luu cau hinh
        If System.IO.File.Exists(websiteFileLocation) Then LuuCauHinhPhanHe(websiteFileLocation)
        ' Only files that already exist are updated, so absent modules are never created. Each
        ' call catches its own exceptions, so a failure in one file does not stop the rest.
        If System.IO.File.Exists(websiteFileLocationCheck) Then LuuCauHinhPhanHe(websiteFileLocationCheck)
        If System.IO.File.Exists(websiteFileLocationFees) Then LuuCauHinhPhanHe(websiteFileLocationFees)
        If System.IO.File.Exists(websiteFileScheduleLocation) Then LuuCauHinhPhanHe(websiteFileScheduleLocation)
        If System.IO.File.Exists(websiteFileScheduleCreditLocation) Then LuuCauHinhPhanHe(websiteFileScheduleCreditLocation)
        If System.IO.File.Exists(websiteFilePayTrainLocation) Then LuuCauHinhPhanHe(websiteFilePayTrainLocation)
        If System.IO.File.Exists(websiteFileSystemLocation) Then LuuCauHinhPhanHe(websiteFileSystemLocation)
        If System.IO.File.Exists(websiteFileHrmLocation) Then LuuCauHinhPhanHe(websiteFileHrmLocation)
        If System.IO.File.Exists(websiteFileLeader) Then LuuCauHinhPhanHe(websiteFileLeader)


    End Sub
End Class

''' <summary>
''' Each instance only records a file path. Every ReadValue or WriteValue call reopens that file
''' through kernel32.
''' </summary>
Public Class IniFile
    ''' <summary>
    ''' The path is public and can be changed after construction. Later calls then target the new
    ''' file.
    ''' </summary>
    Public path As String

    <System.Runtime.InteropServices.DllImport("kernel32", EntryPoint:="WritePrivateProfileString")> _
    Private Shared Function WritePrivateProfileString(ByVal section As String, _
        ByVal key As String, ByVal val As String, ByVal filePath As String) As Long
    End Function

    <System.Runtime.InteropServices.DllImport("kernel32", EntryPoint:="GetPrivateProfileString")> _
    Private Shared Function GetPrivateProfileString(ByVal section As String, _
        ByVal key As String, ByVal def As String, ByVal retVal As System.Text.StringBuilder, _
        ByVal size As Integer, ByVal filePath As String) As Integer
    End Function

    Public Sub New(ByVal Path As String)
        Me.path = Path
    End Sub

    Public Sub WriteValue(ByVal section As String, ByVal key As String, ByVal value As String)
        ' WritePrivateProfileString creates the file, section or key if any is missing. Its return
        ' value is not checked.
        WritePrivateProfileString(section, key, value, Me.path)
    End Sub

    Public Function ReadValue(ByVal section As String, ByVal key As String) As String
        ' The buffer holds 255 characters including the terminating null, so longer values come
        ' back cut to 254 characters. The count that the call returns is not needed, because the
        ' builder ends at the null.
        Dim RetVal As New System.Text.StringBuilder(255)
        Dim i As Integer
        i = GetPrivateProfileString(section, key, "", RetVal, 255, Me.path)
        Return RetVal.ToString()
    End Function
End Class

' Runs the login dialog: it validates the typed credentials, checks that the server and database
' are reachable, looks the user up and verifies the password, then sets Tag to 1 and closes on
' success. The language combo drives the UI culture, re-applies localized resources to this form
' and to the main form's menus, and saves the chosen index to the setup INI file beside the
' executable. Loading the form reads that file back, so the selection carries over between runs.
' AutoTest drives the same load and login path without user input.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32
Imports GarviLin.BLL.Business

Public Class frmLogin

    ''' <summary>
    ''' Returns True whenever no exception escapes, but cmdDangNhap_Click catches its own errors, so
    ''' True does not mean the login succeeded; only Tag = 1 shows that.
    ''' </summary>
    Public Function AutoTest(ByVal UserName As String, ByVal PasWord As String) As Boolean
        Try
            frmLogin_Load(Nothing, Nothing)
            txtUserName.Text = UserName
            txtPassWord.Text = PasWord
            cmdDangNhap_Click(Nothing, Nothing)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Reads the Lang and LangDefault keys from the setup INI file beside the executable.
    ''' </summary>
    Private Sub frmLogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim sPath As String = Path.GetDirectoryName(Application.ExecutablePath).ToLower
        Dim sFile As String = sPath + "\EvreniaSetup.ini"
        Dim mFile As New IniFile(sFile)

        Dim mLangShow As String = mFile.ReadValue("EVRENIA_LANG", "Lang")
        Dim mLang_Default As String = mFile.ReadValue("EVRENIA_LANG", "LangDefault")

        If mLangShow = "1" Then
            ' Setting SelectedIndex raises SelectedIndexChanged, so cmbLang_Click runs here,
            ' applies the culture and writes the index back to the INI file.
            cmbLang.SelectedIndex = CInt(mLang_Default)
            lblLang.Visible = True
            cmbLang.Visible = True
        Else
            ' An empty or non-positive LangDefault falls back to index 0. For example, "2" selects
            ' index 2 (French), while "0" or "" selects index 0.
            If mLang_Default = "" OrElse (Not (CDbl(mLang_Default) > 0)) Then
                cmbLang.SelectedIndex = 0
            Else
                cmbLang.SelectedIndex = CInt(mLang_Default)
            End If
            ' With the language row not shown, the form is shortened to 160 pixels.
            Me.Height = 160
        End If
        txtUserName.Focus()

        ' Sets the current user's short date pattern to day/month/year on every load.
        Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "ShortDate", "dd/MM/yyyy")
    End Sub

    Private Sub frmLogin_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        ' A 90-degree angle makes a vertical gradient from gBgColor1 to gBgColor2 over the whole
        ' form.
        Dim BackBrush As Brush = New LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(BackBrush, 0, 0, Me.Width, Me.Height)
        BackBrush.Dispose()
    End Sub
    
    Private Sub frmLogin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter is handed to HandleNextTAB with this form.
            HandleNextTAB(Me)
        End If
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order: blank user name, blank password, server check, database
    ''' connection, user lookup, then password. Only the last step can succeed.
    ''' </summary>
    Private Sub cmdDangNhap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDangNhap.Click
        Try
            ' Trim only affects the blank test; the untrimmed text is what gets looked up and
            ' checked.
            If txtUserName.Text.Trim.Equals("") Then
                Thongbao("Bạn phải nhập tên đăng nhập !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                txtUserName.Focus()

            ElseIf txtPassWord.Text.Trim.Equals("") Then
                Thongbao("Bạn phải nhập mật khẩu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                txtPassWord.Focus()

            Else
                If UCheckEvreNiaServer() Then
                    Dim Username As String = txtUserName.Text
                    Dim Password As String = txtPassWord.Text
                    Dim sqlpm = New Connect_data
                    If sqlpm.ConnectDatabase Then
                        Dim newpass = False
                        Dim objUsers_BLL As New GarviLin.BLL.Business.Users_BLL
                        ' gLang_tran, set by the language combo, is passed to the lookup, so the
                        ' language must be picked before logging in.
                        objUsers_BLL = New GarviLin.BLL.Business.Users_BLL(3, Username, gLang_tran)
                        If objUsers_BLL.Count > 0 Then
                            ' gobjUser takes the first match; when there is none, the Count test
                            ' below short-circuits before gobjUser is read.
                            gobjUser = objUsers_BLL.Users(0)
                        End If
                        ' The user must exist, have a positive UserID and be marked Active before
                        ' the password is checked.
                        If objUsers_BLL.Count > 0 AndAlso gobjUser.UserID > 0 AndAlso gobjUser.Active Then
                            If Not objUsers_BLL.CheckUser(newpass, gobjUser, Password) Then
                                Thongbao("Mật khẩu không đúng, nhập mật khẩu khác !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            Else
                                ' Tag = 1 is the only success signal; every failure leaves Tag
                                ' untouched and the form open.
                                Me.Tag = 1 '//id=1 login success
                                Me.Close()
                            End If
                        Else
                            Thongbao("Không tồn tại tên đăng nhập này, hãy nhập tên đăng nhập khác !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        End If
                    Else
                        Thongbao("Không kết nối được đến CSDL, bạn hãy thiết lập lại kết nối !", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                Else
                    Thongbao("Phần mềm EvreNia Server chưa được cài  đặt hoặc máy chủ chưa được bật, hãy liên hệ với quản trị để được hỗ trợ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
            
        Catch ex As Exception
            ' Any exception from the checks or the lookup is shown as a message instead of being
            ' thrown.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdThietLap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThietLap.Click
        Dim frmSerChange As New frmServerChange
        frmSerChange.ShowDialog()
    End Sub

    ''' <summary>
    ''' Also bound to the form's Closed event, so it runs after the form has closed too.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click, MyBase.Closed
        Me.Close()
    End Sub

    Private Sub txtPassWord_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPassWord.KeyPress
        ' Asc gives 13 for a carriage return, which equals Keys.Enter, so Enter in the password
        ' box starts a login.
        If Asc(e.KeyChar) = Keys.Enter Then
            cmdDangNhap_Click(cmdDangNhap, e)
        End If
    End Sub

    Private Sub cmbLang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLang.SelectedIndexChanged
        ' Index 1 is Japanese and is the only choice that sets gLang_tran to True; 2 is French, 3
        ' is German, and any other index is Vietnamese.
        If cmbLang.SelectedIndex = 1 Then
            System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("ja-JP")
            gLanguage = "ja-JP"
            gLang_tran = True
        ElseIf cmbLang.SelectedIndex = 2 Then
            System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("fr")
            gLanguage = "fr"
            gLang_tran = False
        ElseIf cmbLang.SelectedIndex = 3 Then
            System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("de")
            gLanguage = "de"
            gLang_tran = False
        Else
            System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("vi-VN")
            gLanguage = "vi-VN"
            gLang_tran = False
        End If
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogin))
        Dim control As Control
        ' Only this form's top-level controls are reached here, so the three buttons are
        ' re-applied by name below.
        For Each control In Me.Controls
            resources.ApplyResources(control, control.Name, New System.Globalization.CultureInfo(gLanguage))
        Next control
        resources.ApplyResources(cmdDangNhap, cmdDangNhap.Name, New System.Globalization.CultureInfo(gLanguage))
        resources.ApplyResources(cmdThietLap, cmdThietLap.Name, New System.Globalization.CultureInfo(gLanguage))
        resources.ApplyResources(cmdClose, cmdClose.Name, New System.Globalization.CultureInfo(gLanguage))
        resources.ApplyResources(Me, Me.Name, New System.Globalization.CultureInfo(gLanguage))

        ' Also re-localizes the main form's default instance: its menu strip items, the mnuTroGiup
        ' submenu and the uiUniMark panels.
        Dim resources1 As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim i As Integer
        For i = 0 To frmMain.MenuStrip1.Items.Count - 1
            resources1.ApplyResources(frmMain.MenuStrip1.Items.Item(i), frmMain.MenuStrip1.Items.Item(i).Name, New System.Globalization.CultureInfo(gLanguage))
        Next

        For i = 0 To frmMain.mnuTroGiup.DropDownItems.Count - 1
            resources1.ApplyResources(frmMain.mnuTroGiup.DropDownItems.Item(i), frmMain.mnuTroGiup.DropDownItems.Item(i).Name, New System.Globalization.CultureInfo(gLanguage))
        Next

        For i = 0 To frmMain.uiUniMark.Panels.Count - 1
            resources1.ApplyResources(frmMain.uiUniMark.Panels.Item(i), frmMain.uiUniMark.Panels.Item(i).Name, New System.Globalization.CultureInfo(gLanguage))
        Next

        Dim sPath As String = Path.GetDirectoryName(Application.ExecutablePath).ToLower
        Dim sFile As String = sPath + "\EvreniaSetup.ini"
        Dim mFile As New IniFile(sFile)
        ' Saves the index as LangDefault so the next load restores it.
        mFile.WriteValue("EVRENIA_LANG", "LangDefault", CStr(cmbLang.SelectedIndex))
    End Sub
 
End Class

' Runs the sign-in window: on load it reads EvreniaSetup.ini beside the executable to decide
' whether to offer a language choice, and the language combo's change handler sets the UI culture,
' reloads control texts and saves the choice back to the same file. A login attempt checks the
' inputs, the server and the database connection, loads the user by name and verifies the
' password, storing the user in the global gobjUser. Only a successful check sets Tag to 1 before
' closing, so anything reading Tag can tell success from cancel.
Imports GarviLin.Client.Connect_data
Imports GarviLin.BLL
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Security
Imports GarviLin.Catalogue.IniFile
Public Class frmLogin

    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim path As String = System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath).ToLower
        Dim strFile As String = path & "\EvreniaSetup.ini"
        Dim ini As New IniFile(strFile)
        ' Setting SelectedIndex here raises SelectedIndexChanged, so cmbLang_Click runs during
        ' Load and writes LangDefault back. LangDefault must hold an integer within the combo's
        ' range, or CInt or SelectedIndex throws.
        If ini.ReadValue("EVRENIA_LANG", "Lang") = "1" Then
            cmbLang.SelectedIndex = CInt(ini.ReadValue("EVRENIA_LANG", "LangDefault"))
            lblLang.Visible = True
            cmbLang.Visible = True
        Else
            cmbLang.SelectedIndex = 0
            ' With the picker hidden, the form is shortened to hide the empty language row.
            Me.Height = 160
        End If

        txtUserName.Focus()
        ' Sets the current user's short date pattern to dd/MM/yyyy on every load of this form.
        Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "sShortDate", "dd/MM/yyyy")
    End Sub

    Private Sub frmLogin_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim r As New Rectangle(0, 0, Me.Width, Me.Height)
        ' The gradient is vertical (90 degrees) between the two global colours; the brush is
        ' disposed after each paint.
        Dim b As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(r, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        b.Dispose()
    End Sub

    Private Sub frmLogin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Enter Then
            HandleNextTAB(Me)  'Chuyen di vao o sau
        End If
    End Sub

    Private Sub cmdDangNhap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDangNhap.Click
        Try
            ' Trim is used only for the emptiness test, so a password of spaces alone is rejected,
            ' while the untrimmed texts below are what get checked.
            If txtUserName.Text.Trim().Equals("") Then
                Thongbao("Bạn phải nhập tên đăng nhập !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                txtUserName.Focus()
                Return
            ElseIf txtPassWord.Text.Trim().Equals("") Then
                Thongbao("Bạn phải nhập mật khẩu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                txtPassWord.Focus()
                Return
            End If
            If UCheckEvreNiaServer() Then
                Dim username As String = txtUserName.Text
                Dim pwd As String = txtPassWord.Text
                Dim conn As New Connect_data
                If conn.ConnectDatabase Then
                    Dim bForce As Boolean = False
                    Dim daUser As New Users_BLL
                    ' The lookup is by the typed username, passing gLang_tran as set by the
                    ' language choice.
                    daUser = New Users_BLL(2, username, gLang_tran)
                    If daUser.Count > 0 Then
                        gobjUser = daUser.Users(0)
                    Else
                        gobjUser = New GarviLin.Entity.Entity.Users
                    End If
                    ' And evaluates both tests; an inactive account gets the same "username does
                    ' not exist" message as an unknown one.
                    If gobjUser.UserID > 0 And gobjUser.Active <> 0 Then
                        If daUser.CheckUser(bForce, gobjUser, pwd) Then
                            ' Tag = 1 is set only on this path, just before closing.
                            Me.Tag = 1
                            Me.Close()
                        Else
                            Thongbao("Mật khẩu không đúng, nhập mật khẩu khác !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        End If
                    Else
                        Thongbao("Không tồn tại tên đăng nhập này, hãy nhập tên đăng nhập khác !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                Else
                    Thongbao("Không kết nối được đến CSDL, bạn hãy thiết lập lại kết nối !", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
            Else
                Thongbao("Phần mềm EvreNia Server chưa được cài  đặt hoặc máy chủ chưa được bật, hãy liên hệ với quản trị để được hỗ trợ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            ' Any exception from the steps above is shown as an information message, not rethrown.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdThietLap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThietLap.Click
        Dim frmS As New frmServerChange
        frmS.ShowDialog()
    End Sub

    ''' <summary>
    ''' Handles both the Close button and the form's own Closed event.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click, MyBase.Closed
        Me.Close()
    End Sub

    Private Sub txtPassWord_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPassWord.KeyPress
        ' Enter in the password box starts login directly rather than moving focus as the form's
        ' KeyDown handler does.
        If Asc(e.KeyChar) = Keys.Enter Then
            cmdDangNhap_Click(cmdDangNhap, e)
        End If
    End Sub
    Private Sub cmbLang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLang.SelectedIndexChanged
        ' Only index 1 selects Japanese; any other index, including -1, falls back to Vietnamese.
        If cmbLang.SelectedIndex = 1 Then
            System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("ja-JP")
            gLanguage = "ja-JP"
            gLang_tran = True
        Else
            System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("vi-VN")
            gLanguage = "vi-VN"
            gLang_tran = False
        End If
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogin))
        ' The loop covers only the form's direct controls; the three buttons are also applied by
        ' name after it.
        For Each ctrl As Control In Me.Controls
            resources.ApplyResources(ctrl, ctrl.Name, New System.Globalization.CultureInfo(gLanguage))
        Next
        resources.ApplyResources(Me.cmdDangNhap, Me.cmdDangNhap.Name, New System.Globalization.CultureInfo(gLanguage))
        resources.ApplyResources(Me.cmdThietLap, Me.cmdThietLap.Name, New System.Globalization.CultureInfo(gLanguage))
        resources.ApplyResources(Me.cmdClose, Me.cmdClose.Name, New System.Globalization.CultureInfo(gLanguage))
        Dim path As String = System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath).ToLower
        Dim strFile As String = path & "\EvreniaSetup.ini"
        Dim ini As New IniFile(strFile)
        ' This only shows the picker when Lang is "1"; it never hides it.
        If ini.ReadValue("EVRENIA_LANG", "Lang") = "1" Then
            lblLang.Visible = True
            cmbLang.Visible = True
        End If
        ' Saving the index here lets the next Load restore the same language.
        ini.WriteValue("EVRENIA_LANG", "LangDefault", cmbLang.SelectedIndex)

    End Sub
End Class

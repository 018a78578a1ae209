Imports GarviLin.UniLibrary
Imports GarviLin.BLL.Business
''' <summary>
''' A dialog that changes a user's password. A caller can pass a user name, current password, full
''' name and email through the ShowDialog overload, which stores them before the modal form opens.
''' On load the form shows those values, or the logged-in user's from gobjUser when no user name was
''' given. Save runs its checks in order: LDAP setting, empty fields, confirmation match, then
''' strength. It then calls Users_BLL.ChangePassword for mUserName, writes a log entry, optionally
''' emails the new password, and closes.
''' </summary>
Public Class frmChangePassword
    Private mUserName As String = ""
    Private mPassWord As String = ""
    Private mFullName As String = ""
    Private mEmail As String = ""
    ''' <summary>
    ''' The fields must be set before Me.ShowDialog, because Load reads them. Passing "" as UserName
    ''' makes Load fall back to the current user, and the email stays blank unless given here.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal UserName As String, ByVal PassWord As String, ByVal FullName As String, ByVal Email As String)
        mUserName = UserName
        mPassWord = PassWord
        mFullName = FullName
        mEmail = Email
        Me.ShowDialog()
    End Sub
    Private Sub frmChangePassword_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtUserName.Focus()
        ' An empty mUserName means no account was passed. Load then copies gobjUser.UserName into
        ' mUserName, so Save changes the logged-in user's password.
        If mUserName <> "" Then
            txtUserName.Text = mUserName
            txtPassWord.Text = mPassWord
        Else
            mUserName = gobjUser.UserName
            txtUserName.Text = mUserName
            txtPassWord.Text = gobjUser.PassWord
        End If
    End Sub
    Private Sub frmChangePassword_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim br As Brush
        Dim rec As Rectangle
        rec = New Rectangle(0, 0, Me.Width, Me.Height)
        ' The 90-degree angle blends gBgColor1 into gBgColor2 from top to bottom across the whole
        ' form. The brush is disposed once the fill is done.
        br = New Drawing2D.LinearGradientBrush(rec, gBgColor1, gBgColor2, 90F)
        e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        br.Dispose()
    End Sub
    Private Sub frmChangePassword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            HandleNextTAB(Me)
        End If
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            'Kiem tra xem cho sua du lieu
            Dim objTSBLL = New ThamSoHeThong_BLL()
            ' The "ldapCheck" parameter is converted with CDbl, and a value of 1 blocks the
            ' change. A non-numeric value makes CDbl throw, and the Catch below reports it.
            If CDbl(objTSBLL.Doc_tham_so("ldapCheck").ToString) = 1 Then
                Thongbao("Hệ thống sử dụng User LDAP bạn không thể đổi password được ! ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            If txtNewPassword.Text.Trim.Equals("") Then
                Thongbao("Bạn phải nhập mật khẩu mới !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                txtNewPassword.Focus()
                Exit Sub
            Else
                If txtNewPasswordTry.Text.Trim().Equals("") Then
                    Thongbao("Bạn phải nhập xác nhận mật khẩu mới !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    txtNewPasswordTry.Focus()
                    Exit Sub
                End If
                ' Both entries are trimmed before comparing, so "Abc123 " matches "Abc123". The
                ' trimmed text is also what gets saved.
                If txtNewPasswordTry.Text.Trim() <> txtNewPassword.Text.Trim() Then
                    Thongbao("Bạn nhập xác nhận mật khẩu mới không đúng !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    txtNewPasswordTry.Focus()
                    Exit Sub
                End If
            End If
            ' The message shown on failure describes the rule: at least 6 characters, with upper
            ' case, lower case and a digit.
            If Not EvreNiaSecurity.ValidatePassword(txtNewPassword.Text.Trim, 6, 1, 1, 1, 0) Then
                Thongbao("Mật khẩu phải có độ dài tối thiểu 6 ký tự, có chữ hoa, thường và số !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                txtNewPassword.Focus()
                Exit Sub
            End If
            'Luu du lieu
            Dim iUsersID As Integer
            Dim sPassWord As String
            Dim sMoTa As String
            iUsersID = gobjUser.UserID
            sPassWord = txtNewPassword.Text.Trim()
            Dim objUserBLL = New GarviLin.BLL.Business.Users_BLL()
            ' The change is applied by user name (mUserName), not by gobjUser.UserID.
            objUserBLL.ChangePassword(mUserName, sPassWord)
            'Save Logs
            sMoTa = "Thay đổi mật khẩu tài khoản người dùng " + mUserName
            SaveLog(LoaiSuKien.Sua, sMoTa)
            Thongbao("Bạn đã thay đổi mật khẩu thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            If (chkSendEmail.Checked) Then
                ' The email is sent only when the address is non-empty and contains both "@" and
                ' ".". The success message is already shown by this point, so a failed send
                ' surfaces through the Catch and the form stays open.
                If (chkSendEmail.Checked AndAlso mEmail <> "" AndAlso mEmail.Contains("@") AndAlso mEmail.Contains(".")) Then
                    Dim objFunc = New PushNotification()
                    objFunc.SendEmailToUser(mFullName, mEmail, mUserName, sPassWord)
                End If
            End If
            Me.Close()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End Try
    End Sub

    Private Sub chkShowPass_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowPass.CheckedChanged
        ' This toggles masking on both new-password boxes together, so they always match.
        If chkShowPass.Checked Then
            txtNewPassword.PasswordChar = ""
            txtNewPasswordTry.PasswordChar = ""
        Else
            txtNewPassword.PasswordChar = "*"
            txtNewPasswordTry.PasswordChar = "*"
        End If
    End Sub

    Private Sub btnCreatePass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreatePass.Click
        Try
            ' Copying the generated password into the confirmation box lets it pass the match
            ' check. Save still applies the strength check to it.
            txtNewPassword.Text = EvreNiaSecurity.GeneratePassWord()
            txtNewPasswordTry.Text = txtNewPassword.Text
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

End Class

''' <summary>Đổi mật khẩu hides the three passwords typed.</summary>
Public Class ChangePasswordMaskTests
    <Fact>
    Public Sub PasswordsTypedShowStars()
        StandIns.Admin()
        Dim an As String = Ui.Run(Function()
                                      Dim frm As New frmChangePassword
                                      frm.Show()
                                      ' The three PasswordChar values are joined, so "***" holds
                                      ' only if each of the three password boxes masks with an
                                      ' asterisk.
                                      Dim k As String = frm.txtPassWord.PasswordChar & frm.txtNewPassword.PasswordChar & frm.txtNewPasswordTry.PasswordChar
                                      frm.Close()
                                      Return k
                                  End Function)
        Assert.Equal("***", an)
    End Sub
End Class

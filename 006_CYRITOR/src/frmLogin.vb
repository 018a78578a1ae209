Imports GarviLin.BLL.Business

''' <summary>
''' The login of CYRITOR when the launcher passed no user: user name and password checked against
''' htUsers; on success the user (with his rights in subsystem 4) is gobjUser and Tag is 1.
''' </summary>
Public Class frmLogin
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtUserName As New TextBox With {.Location = New Point(120, 16), .Width = 200}
    Friend WithEvents txtPassWord As New TextBox With {.Location = New Point(120, 46), .Width = 200, .UseSystemPasswordChar = True}
    Friend WithEvents cmdDangNhap As New Button With {.Text = "Đăng nhập", .Location = New Point(120, 80), .Width = 95}
    Friend WithEvents cmdClose As New Button With {.Text = "Thoát", .Location = New Point(225, 80), .Width = 95}

    Public Sub New()
        Me.Controls.AddRange(New Control() {New Label With {.Text = "Tên đăng nhập", .AutoSize = True, .Location = New Point(12, 20)}, _
            New Label With {.Text = "Mật khẩu", .AutoSize = True, .Location = New Point(12, 50)}, txtUserName, txtPassWord, cmdDangNhap, cmdClose})
        ' Enter runs the login and Escape closes the form, so the keyboard follows the same paths
        ' as the two buttons.
        Me.AcceptButton = cmdDangNhap
        Me.CancelButton = cmdClose
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Name = "frmLogin"
        Me.Text = "Đăng nhập - CYRITOR"
        Me.ClientSize = New Size(340, 120)
        ' Tag starts at 0 and becomes 1 only after a successful login, so a caller can read Tag
        ' after the form closes to tell success from cancel.
        Me.Tag = 0
    End Sub

    Private Sub cmdDangNhap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDangNhap.Click
        Try
            ' Only the user name is trimmed, so spaces in the password are kept and count.
            If txtUserName.Text.Trim = "" OrElse txtPassWord.Text = "" Then
                Thongbao("Bạn phải nhập tên đăng nhập và mật khẩu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' If the database cannot be reached, the method returns before any user lookup and
            ' gobjUser is left unchanged.
            If Not New Connect_data().ConnectDatabase() Then
                Thongbao("Không kết nối được đến CSDL, bạn hãy thiết lập lại kết nối !", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim daUser As New Users_BLL(gID_ph, txtUserName.Text.Trim, gLang_tran)
            ' OrElse stops Users(0) from being read when nothing was found, and an inactive
            ' account gets the same message as an unknown one.
            If daUser.Count = 0 OrElse daUser.Users(0).Active = 0 Then
                Thongbao("Không tồn tại tên đăng nhập này, hãy nhập tên đăng nhập khác !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' A wrong password keeps the form open with Tag still 0, so the user can retry.
            If Not daUser.CheckUser(False, daUser.Users(0), txtPassWord.Text) Then
                Thongbao("Mật khẩu không đúng, nhập mật khẩu khác !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            gobjUser = daUser.Users(0)
            ' The access list is attached before the user is copied into UniSystem's global, so
            ' both globals carry the list.
            gobjUser.ID_phong_ban_access_list = daUser.Load_ID_phong_ban_access_list(gobjUser.UserName)
            UniSystem.mdlCommon.gobjUser = gobjUser
            Me.Tag = 1
            Me.Close()
        Catch ex As Exception
            ' Any exception only shows its message, and Tag stays 0.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class

''' <summary>
''' The login when UniSystem is started alone: checks the server, connects, finds the user with his
''' rights in subsystem 9 and checks his password. Tag = 1 tells the caller the login succeeded.
''' </summary>
Public Class frmLogin
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtUserName As New TextBox
    Friend WithEvents txtPassWord As New TextBox With {.PasswordChar = "*"c}
    Friend WithEvents cmdDangNhap As New Button With {.Text = "Đăng nhập"}
    Friend WithEvents cmdClose As New Button With {.Text = "Thoát"}

    Public Sub New()
        Text = "Đăng nhập UniSystem"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(340, 150)
        MaximizeBox = False
        MinimizeBox = False
        Controls.Add(New Label With {.Text = "Tên đăng nhập", .Location = New Point(15, 22), .AutoSize = True, .BackColor = Color.Transparent})
        Controls.Add(New Label With {.Text = "Mật khẩu", .Location = New Point(15, 57), .AutoSize = True, .BackColor = Color.Transparent})
        txtUserName.SetBounds(120, 18, 200, 24)
        txtPassWord.SetBounds(120, 53, 200, 24)
        cmdDangNhap.SetBounds(120, 98, 95, 30)
        cmdClose.SetBounds(225, 98, 95, 30)
        Controls.AddRange(New Control() {txtUserName, txtPassWord, cmdDangNhap, cmdClose})
        ' Pressing Enter in either box clicks Đăng nhập.
        AcceptButton = cmdDangNhap
    End Sub

    Private Sub frmLogin_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        ' A 90-degree gradient runs from gBgColor1 at the top to gBgColor2 at the bottom.
        Using br As New Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(br, rect)
        End Using
    End Sub

    Private Sub cmdDangNhap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDangNhap.Click
        Try
            ' Checks run in order and stop at the first failure: empty name, empty password,
            ' server, then database. The database is tried only once the server has answered.
            If txtUserName.Text.Trim.Equals("") Then
                Thongbao("Bạn phải nhập tên đăng nhập !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                txtUserName.Focus()
            ElseIf txtPassWord.Text.Trim.Equals("") Then
                Thongbao("Bạn phải nhập mật khẩu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                txtPassWord.Focus()
            ElseIf Not UCheckEvreNiaServer() Then
                Thongbao("Phần mềm EvreNia Server chưa được cài  đặt hoặc máy chủ chưa được bật, hãy liên hệ với quản trị để được hỗ trợ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ElseIf Not New Connect_data().ConnectDatabase() Then
                Thongbao("Không kết nối được đến CSDL, bạn hãy thiết lập lại kết nối !", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Dim newpass As Boolean = False
                ' The user is looked up by name for gID_ph. Only the first match is examined, and
                ' it must have Active = 1.
                Dim objUsers_BLL As New GarviLin.BLL.Business.Users_BLL(gID_ph, txtUserName.Text, gLang_tran)
                If objUsers_BLL.Count > 0 AndAlso objUsers_BLL.Users(0).Active = 1 Then
                    If objUsers_BLL.CheckUser(newpass, objUsers_BLL.Users(0), txtPassWord.Text) Then
                        ' gobjUser must be set before Tag = 1, because frmMain reads both right
                        ' after this dialog closes.
                        gobjUser = objUsers_BLL.Users(0)
                        Me.Tag = 1
                        Me.Close()
                    Else
                        Thongbao("Mật khẩu không đúng, nhập mật khẩu khác !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                Else
                    ' An inactive account gets the same message as a missing one.
                    Thongbao("Không tồn tại tên đăng nhập này, hãy nhập tên đăng nhập khác !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Leaves Tag unset, which frmMain treats as a failed login, and it then closes.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class

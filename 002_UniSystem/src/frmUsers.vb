Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Imports GarviLin.UniLibrary
''' <summary>
''' Adds (Tag = 0) or edits (Tag = 1) the account at idx_user of the caller's Users_BLL: user
''' name, full name, e-mail, department, active; a new account gets its first password.
''' </summary>
Public Class frmUsers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The caller's account list; Load and Save both read the account at _idx_user from it, and
    ''' Save passes the result to Update_Users or Insert_Users.
    ''' </summary>
    Private _users As Users_BLL
    ''' <summary>
    ''' Stays -1 unless the caller passes an index; Load fills the boxes only when Tag is 1 and this
    ''' index is 0 or more.
    ''' </summary>
    Private _idx_user As Integer = -1

    Friend WithEvents txtUserName As New TextBox
    Friend WithEvents txtFullName As New TextBox
    Friend WithEvents txtEmail As New TextBox
    Friend WithEvents txtPhong_ban As New TextBox
    Friend WithEvents txtPassWord As New TextBox With {.PasswordChar = "*"c}
    Friend WithEvents chkActive As New CheckBox With {.Text = "Hoạt động", .Checked = True}
    Friend WithEvents cmdSave As New Button With {.Text = "Lưu"}
    Friend WithEvents cmdClose As New Button With {.Text = "Đóng"}

    Public Sub New(ByRef users As Users_BLL, Optional ByVal idx_user As Integer = -1)
        _users = users
        _idx_user = idx_user
        Text = "Người dùng"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(420, 270)
        Dim captions() As String = {"Tên đăng nhập", "Họ tên", "Email", "Phòng ban", "Mật khẩu"}
        Dim boxes() As TextBox = {txtUserName, txtFullName, txtEmail, txtPhong_ban, txtPassWord}
        ' Lays out five caption and box pairs 35 pixels apart: row i has its label at y = 20 +
        ' i*35 and its box at 16 + i*35, so the password row (i = 4) sits at 155 and 151.
        For i As Integer = 0 To 4
            Controls.Add(New Label With {.Text = captions(i), .Location = New Point(15, 20 + i * 35), .AutoSize = True})
            boxes(i).SetBounds(120, 16 + i * 35, 280, 24)
            Controls.Add(boxes(i))
        Next
        chkActive.SetBounds(120, 190, 150, 24)
        cmdSave.SetBounds(200, 225, 95, 30)
        cmdClose.SetBounds(305, 225, 95, 30)
        Controls.AddRange(New Control() {chkActive, cmdSave, cmdClose})
    End Sub

    Private Sub frmUsers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Tag must be set before the form is shown; a Tag of Nothing converts to 0, so the form
        ' then acts as an add.
        If CInt(Me.Tag) = 1 AndAlso _idx_user >= 0 Then
            Dim obj As Users = _users.Users(_idx_user)
            txtUserName.Text = obj.UserName
            txtFullName.Text = obj.FullName
            txtEmail.Text = obj.Email
            txtPhong_ban.Text = obj.Phong_ban
            ' Active is kept as 1 or 0, so any stored value other than 1 shows as unticked.
            chkActive.Checked = obj.Active = 1
            ' When editing, the password box is disabled, so an existing account's password is
            ' never changed here.
            txtPassWord.Enabled = False
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Only the user name is required; the other boxes may be left empty.
            If txtUserName.Text.Trim = "" Then
                Thongbao("Bạn phải nhập tên đăng nhập !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                txtUserName.Focus()
                Exit Sub
            End If
            Dim obj As Users
            If CInt(Me.Tag) = 1 Then
                obj = _users.Users(_idx_user)
            Else
                ' Only a new account's password is checked, on its trimmed text; the message shown
                ' gives the rule the check enforces.
                If Not EvreNiaSecurity.ValidatePassword(txtPassWord.Text.Trim, 6, 1, 1, 1, 0) Then
                    Thongbao("Mật khẩu phải có độ dài tối thiểu 6 ký tự, có chữ hoa, thường và số !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    txtPassWord.Focus()
                    Exit Sub
                End If
                obj = New Users
                ' The password is stored trimmed, the same text that passed the check, so leading
                ' and trailing spaces are dropped.
                obj.PassWord = txtPassWord.Text.Trim
            End If
            obj.UserName = txtUserName.Text.Trim
            obj.FullName = txtFullName.Text.Trim
            obj.Email = txtEmail.Text.Trim
            obj.Phong_ban = txtPhong_ban.Text.Trim
            ' Written back as 1 or 0, the same encoding Load reads.
            obj.Active = If(chkActive.Checked, 1, 0)
            ' The log entry is written only after the business call returns, so a failed insert or
            ' update logs nothing.
            If CInt(Me.Tag) = 1 Then
                _users.Update_Users(obj)
                SaveLog(LoaiSuKien.Sua, "Sửa tài khoản người dùng " & obj.UserName)
            Else
                _users.Insert_Users(obj)
                SaveLog(LoaiSuKien.Them, "Thêm tài khoản người dùng " & obj.UserName)
            End If
            Thongbao("Đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ' The form closes only on success; on any exception it stays open with the input kept
            ' for another try.
            Me.Close()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class

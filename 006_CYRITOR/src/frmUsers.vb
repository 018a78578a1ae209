Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity

''' <summary>
''' Adds a login (UserName "") or changes the login UserName: name, full name, e-mail, active,
''' supervisor, and a password (required for a new login, kept when left empty on a change).
''' </summary>
Public Class frmUsers
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtUserName As New TextBox With {.Location = New Point(130, 12), .Width = 220}
    Friend WithEvents txtFullName As New TextBox With {.Location = New Point(130, 40), .Width = 220}
    Friend WithEvents txtEmail As New TextBox With {.Location = New Point(130, 68), .Width = 220}
    ''' <summary>
    ''' The password is masked while it is typed.
    ''' </summary>
    Friend WithEvents txtPassWord As New TextBox With {.Location = New Point(130, 96), .Width = 220, .UseSystemPasswordChar = True}
    Friend WithEvents chkActive As New CheckBox With {.Location = New Point(130, 124), .Text = "Hoạt động", .Checked = True}
    Friend WithEvents chkSupervisor As New CheckBox With {.Location = New Point(240, 124), .Text = "Quản trị"}
    Friend WithEvents cmdSave As New Button With {.Text = "Ghi", .Location = New Point(180, 160)}
    Friend WithEvents cmdClose As New Button With {.Text = "Đóng", .Location = New Point(270, 160)}
    ''' <summary>
    ''' An empty value means a new login; any other value is the login to load.
    ''' </summary>
    Private mUserName As String
    ''' <summary>
    ''' Stays Nothing until an existing login is loaded; Ghi then treats the form as a new login.
    ''' </summary>
    Private mUser As Users

    Public Sub New(ByVal UserName As String)
        mUserName = UserName
        ' Each label's y position is held as a string and placed 4 px below the top of its text
        ' box.
        For Each l As String() In New String()() {New String() {"Tên đăng nhập", "16"}, New String() {"Họ và tên", "44"}, New String() {"Email", "72"}, New String() {"Mật khẩu", "100"}}
            Me.Controls.Add(New Label With {.Text = l(0), .AutoSize = True, .Location = New Point(12, CInt(l(1)))})
        Next
        Me.Controls.AddRange(New Control() {txtUserName, txtFullName, txtEmail, txtPassWord, chkActive, chkSupervisor, cmdSave, cmdClose})
        Me.Name = "frmUsers"
        Me.Text = "Người dùng"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(380, 200)
    End Sub

    Private Sub frmUsers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' For a new login the fields stay empty and Active keeps its default tick.
        If mUserName = "" Then Exit Sub
        Dim bll As New Users_BLL(mUserName)
        ' An unknown name is handled like a new login: mUser stays Nothing.
        If bll.Count = 0 Then Exit Sub
        mUser = bll.Users(0)
        txtUserName.Text = mUser.UserName
        txtFullName.Text = mUser.FullName
        txtEmail.Text = mUser.Email
        chkActive.Checked = mUser.Active <> 0
        ' Active and Supervisor are stored as integers; any non-zero value shows as ticked.
        chkSupervisor.Checked = mUser.Supervisor <> 0
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' A user name is always required. A password is required only when no login was
            ' loaded, and it is checked untrimmed, so a password made of spaces passes.
            If txtUserName.Text.Trim = "" OrElse (mUser Is Nothing AndAlso txtPassWord.Text = "") Then
                Thongbao("Bạn phải nhập tên đăng nhập và mật khẩu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim bll As New Users_BLL
            If mUser Is Nothing Then
                ' Duplicate names are checked only for new logins; renaming an existing login is
                ' not checked here.
                If New Users_BLL(txtUserName.Text.Trim).Count > 0 Then
                    Thongbao("Tên đăng nhập này đã tồn tại !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
                mUser = New Users
                ' The password is set on the new entity only; for an existing login it goes
                ' through ChangePassword instead.
                mUser.PassWord = txtPassWord.Text
            End If
            mUser.UserName = txtUserName.Text.Trim
            mUser.FullName = txtFullName.Text.Trim
            mUser.Email = txtEmail.Text.Trim
            mUser.Active = If(chkActive.Checked, 1, 0)
            mUser.Supervisor = If(chkSupervisor.Checked, 1, 0)
            ' A UserID of 0 marks a login that has not been stored yet, which a new Users entity
            ' is taken to have.
            If mUser.UserID = 0 Then
                bll.Insert_Users(mUser)
            Else
                bll.Update_Users(mUser)
                ' An empty box keeps the current password; otherwise the password is changed after
                ' the update, under the name just saved.
                If txtPassWord.Text <> "" Then bll.ChangePassword(mUser.UserName, txtPassWord.Text)
            End If
            Thongbao("Bạn đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ' The form closes only on success; after an error it stays open with the entered
            ' values.
            Me.Close()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class

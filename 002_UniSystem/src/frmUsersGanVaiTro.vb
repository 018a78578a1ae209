Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
''' <summary>The roles of the user at idx_user in the caller's Users_BLL: every role, ticked where he holds it.</summary>
Public Class frmUsersGanVaiTro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The caller's account list; the User property reads the account at _idx_user from it.
    ''' </summary>
    Private _users As Users_BLL
    Private _idx_user As Integer
    Friend WithEvents grdVaiTro As New DataGridView
    Friend WithEvents cmdSave As New Button With {.Text = "Lưu"}
    Friend WithEvents cmdClose As New Button With {.Text = "Đóng"}

    Public Sub New(ByRef users As Users_BLL, ByVal idx_user As Integer)
        _users = users
        _idx_user = idx_user
        Text = "Gán vai trò cho người dùng"
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(520, 380)
        grdVaiTro.SetBounds(12, 12, 496, 315)
        cmdSave.SetBounds(308, 338, 95, 30)
        cmdClose.SetBounds(413, 338, 95, 30)
        Controls.AddRange(New Control() {grdVaiTro, cmdSave, cmdClose})
        SetUpDataGridView(grdVaiTro)
        grdVaiTro.AllowUserToAddRows = False
        ' TrueValue 1 and FalseValue 0 make a tick store the integer 1 and an untick store 0 in
        ' the Chon column.
        grdVaiTro.Columns.Add(New DataGridViewCheckBoxColumn With {.DataPropertyName = "Chon", .Name = "Chon", .HeaderText = "Chọn", .TrueValue = 1, .FalseValue = 0, .Width = 50})
        grdVaiTro.Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = "Ten_vai_tro", .HeaderText = "Vai trò", .Width = 180, .ReadOnly = True})
        grdVaiTro.Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = "Mo_ta", .HeaderText = "Mô tả", .Width = 220, .ReadOnly = True})
    End Sub

    ''' <summary>
    ''' Reads the list again on every use, so each use sees the account at that index at that
    ''' moment; the index must be valid for the list.
    ''' </summary>
    Private ReadOnly Property User() As Users
        Get
            Return _users.Users(_idx_user)
        End Get
    End Property

    Private Sub frmUsersGanVaiTro_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = "Gán vai trò cho người dùng " & User.UserName
        ' The list of every role, with Chon marking those the user holds, is keyed by UserID and
        ' bound through its DefaultView so Save can recover the table.
        grdVaiTro.DataSource = New VaiTro_BLL().Load_UsersVaiTro_List(User.UserID).DefaultView
        ' Called only after the grid is filled, with the Save button as its argument.
        SetQuyenTruyCap(cmdSave)
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Commits any tick still being edited before the table is read.
            grdVaiTro.EndEdit()
            ' Sends the full table for this UserID; the returned count goes into the log entry.
            Dim n As Integer = New VaiTro_BLL().Update_UsersVaiTro(User.UserID, CType(grdVaiTro.DataSource, DataView).Table)
            SaveLog(LoaiSuKien.Sua, "Gán " & n & " vai trò cho người dùng " & User.UserName)
            Thongbao("Đã cập nhật vai trò của người dùng !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class

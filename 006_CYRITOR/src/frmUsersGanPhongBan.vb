Imports GarviLin.BLL.Business

''' <summary>The departments whose staff the login UserName may see: the ticked departments are stored as his access list.</summary>
Public Class frmUsersGanPhongBan
    Inherits System.Windows.Forms.Form

    Friend WithEvents DonViPhongBanPhanQuyen1 As New DonViPhongBanPhanQuyen With {.Dock = DockStyle.Fill}
    Friend WithEvents cmdSave As New Button With {.Text = "Ghi", .Dock = DockStyle.Right}
    Friend WithEvents cmdClose As New Button With {.Text = "Đóng", .Dock = DockStyle.Right}
    ''' <summary>
    ''' The login whose department access list is edited here.
    ''' </summary>
    Private mUserName As String

    Public Sub New(ByVal UserName As String)
        mUserName = UserName
        Dim pnl As New Panel With {.Dock = DockStyle.Bottom, .Height = 32}
        pnl.Controls.AddRange(New Control() {cmdSave, cmdClose})
        Me.Controls.AddRange(New Control() {DonViPhongBanPhanQuyen1, pnl})
        Me.Name = "frmUsersGanPhongBan"
        Me.Text = "Gán phòng ban cho người dùng " & UserName
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(420, 520)
    End Sub

    Private Sub frmUsersGanPhongBan_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' A login without departments yet starts with none ticked ("" would stand for all of them).
            Dim ds As String = New Users_BLL().Load_ID_phong_ban_access_list(mUserName)
            If ds = "" Then ds = "0"
            ' The signed-in user's own access list goes in first, and the edited login's list
            ' second.
            DonViPhongBanPhanQuyen1.Load_DonViPhongBan(gobjUser.ID_phong_ban_access_list, ds)
            ' Ghi is turned off when the signed-in user's right on the current function lacks
            ' adding, editing or deleting.
            SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Dim bll As New Users_BLL
            ' Sends the tree's current list of ticked departments as the login's access list.
            bll.Update_ID_phong_ban_access_list(mUserName, DonViPhongBanPhanQuyen1.ID_phong_ban_list)
            Thongbao("Bạn đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ' The form closes only after a successful update; on an error it stays open with the
            ' ticks kept.
            Me.Close()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class

Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
''' <summary>
''' Adds (Tag = 0) or edits (Tag = 1) a role: its name and description. The caller sets the role's
''' ID, name, description and row index (idx_vaitro in dtVaitro) before an edit.
''' </summary>
Public Class frmVaiTro
    Inherits System.Windows.Forms.Form

    Public dtVaitro As DataTable
    ''' <summary>
    ''' Copied into the role object for both add and edit; for an add it keeps whatever the caller
    ''' left, 0 by default.
    ''' </summary>
    Public ID_Vai_tro As Integer
    ''' <summary>
    ''' Shown in the text boxes only when Tag is 1.
    ''' </summary>
    Public Ten_Vai_tro As String = ""
    Public Mo_ta As String = ""
    Public idx_vaitro As Integer

    Friend WithEvents txtTen_vai_tro As New TextBox
    Friend WithEvents txtMo_ta As New TextBox With {.Multiline = True}
    Friend WithEvents cmdSave As New Button With {.Text = "Lưu"}
    Friend WithEvents cmdClose As New Button With {.Text = "Đóng"}

    Public Sub New()
        Text = "Vai trò"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(420, 190)
        Controls.Add(New Label With {.Text = "Tên vai trò", .Location = New Point(15, 20), .AutoSize = True})
        Controls.Add(New Label With {.Text = "Mô tả", .Location = New Point(15, 55), .AutoSize = True})
        txtTen_vai_tro.SetBounds(110, 16, 290, 24)
        txtMo_ta.SetBounds(110, 51, 290, 80)
        cmdSave.SetBounds(200, 145, 95, 30)
        cmdClose.SetBounds(305, 145, 95, 30)
        Controls.AddRange(New Control() {txtTen_vai_tro, txtMo_ta, cmdSave, cmdClose})
    End Sub

    Private Sub frmVaiTro_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Tag must be set before the form is shown; any other Tag leaves the boxes empty.
        If CInt(Me.Tag) = 1 Then
            txtTen_vai_tro.Text = Ten_Vai_tro
            txtMo_ta.Text = Mo_ta
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If txtTen_vai_tro.Text.Trim = "" Then
                Thongbao("Bạn phải nhập tên vai trò !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                txtTen_vai_tro.Focus()
                Exit Sub
            End If
            ' A new VaiTro is built on each save from the public fields and the boxes, not read
            ' back from a list.
            Dim obj As New VaiTro
            obj.ID_vai_tro = ID_Vai_tro
            obj.Ten_vai_tro = txtTen_vai_tro.Text.Trim
            obj.Mo_ta = txtMo_ta.Text.Trim
            Dim cls As New VaiTro_BLL
            ' Tag 0 (or no Tag, since Nothing converts to 0) inserts a role; any other Tag value
            ' updates one, whereas frmUsers edits only on Tag 1.
            If CInt(Me.Tag) = 0 Then
                cls.Insert_VaiTro(obj)
                ' Only an added role is appended to gobjUser.VaiTro, after Insert_VaiTro returns;
                ' the edit branch leaves that list as it is.
                gobjUser.VaiTro.Add(obj)
                SaveLog(LoaiSuKien.Them, "Thêm vai trò " & obj.Ten_vai_tro)
            Else
                cls.Update_VaiTro(obj)
                SaveLog(LoaiSuKien.Sua, "Sửa vai trò " & obj.Ten_vai_tro)
            End If
            Thongbao("Đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ' Closes only after a successful save; an exception shows its message and keeps the
            ' dialog open.
            Me.Close()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class

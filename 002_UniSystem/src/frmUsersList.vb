' Shows a list of user accounts in a grid and lets the operator add, edit, delete and change
' passwords for them, and open the role, class and other assignment dialogs for the selected row.
' Load_data fetches the user table through Users_BLL and binds its DefaultView to the grid. Every
' button handler then reads its row from that DataView at the grid's current row index. The text
' boxes rebuild the view's RowFilter. For operators who are neither Supervisor nor ADMIN, both
' loading and filtering limit rows to the operator's own unit.
Imports GarviLin.BLL.Business

Public Class frmUsersList
    ''' <summary>
    ''' Built from the logged-in gobjUser when the form is created, and replaced on every Load_data,
    ''' so dialogs opened later always get the most recent instance.
    ''' </summary>
    Private user As Users_BLL = New Users_BLL(gobjUser.UserID, gobjUser.ID_khoa, gobjUser.ID_Bomon, gobjUser.ID_phong, gobjUser.UserName)
    Private Sub frmUsersList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetUpDataGridView(grdViewVaiTro)
        ' Each call passes up to three buttons and uses Nothing for unused slots; the three calls
        ' together cover six buttons.
        SetQuyenTruyCap(Nothing, cmdAdd, cmdEdit, cmdDelete)
        SetQuyenTruyCap(Nothing, cmdGan_quyen, cmdGan_lop, Nothing)
        SetQuyenTruyCap(Nothing, cmdCoVan, Nothing, Nothing)
        ' The grid must be bound here, because every click handler casts grdViewVaiTro.DataSource
        ' to a DataView.
        Load_data()

    End Sub

    Private Sub frmUsersList_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim Bgrect As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
        ' Angle 90 makes the gradient run vertically from gBgColor1 at the top to gBgColor2 at the
        ' bottom; the brush is disposed right after the fill.
        Dim brush As Drawing.Brush = New Drawing2D.LinearGradientBrush(Bgrect, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        brush.Dispose()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            Dim frm As New frmUsers(user)
            frm.Tag = 0 'Tag=0 Add,=1 Edit
            frm.ShowDialog()
            ' Reloads after the dialog closes, so a newly added user appears whatever the dialog's
            ' outcome.
            Load_data()
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            Dim dv As DataView
            dv = grdViewVaiTro.DataSource
            If dv.Count = 0 Then
                Thongbao("Không có User nào để sửa ", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' The current row index is valid for the DataView because the grid is bound to that
            ' same view, so the filtered row order matches.
            Dim frm As New frmUsers(user, dv.Item(grdViewVaiTro.CurrentRow.Index)("Idx_user"))
            frm.Tag = 1 'Tag=0 Add,=1 Edit
            frm.ShowDialog()
            Load_data()
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Private Sub cmdChangePassWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangePassWord.Click
        Try
            Dim dv As DataView
            dv = grdViewVaiTro.DataSource
            If dv.Count > 0 Then
                Dim userEmail As Object
                Dim userFullName As Object
                Dim frm As New frmChangePassword
                Dim UserName As Object = dv.Item(grdViewVaiTro.CurrentRow.Index)("UserName")
                userFullName = dv.Item(grdViewVaiTro.CurrentRow.Index)("FullName")
                userEmail = dv.Item(grdViewVaiTro.CurrentRow.Index)("Email")
                frm.chkSendEmail.Checked = True
                frm.chkSendEmail.Visible = True
                ' Passes the row's UserName in the first and third positions, a fixed masked
                ' string in the second, and the row's Email.
                frm.ShowDialog(UserName, "******", UserName, userEmail)
            Else
                Thongbao("Không có User nào để sửa ", MsgBoxStyle.Information)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub cmdGan_quyen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGan_quyen.Click
        Dim dv As DataView
        dv = grdViewVaiTro.DataSource
        ' This handler also guards against a grid with no current row.
        If dv.Count = 0 OrElse grdViewVaiTro.CurrentRow Is Nothing Then
            Thongbao("Không có User nào để sửa ", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim frm As New frmUsersGanVaiTro(user, dv.Item(grdViewVaiTro.CurrentRow.Index)("Idx_user"))
        frm.ShowDialog()

    End Sub

    Private Sub cmdXem_chuc_nang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXem_chuc_nang.Click
        If grdViewVaiTro.CurrentRow IsNot Nothing AndAlso _
           grdViewVaiTro.CurrentRow.Index >= 0 Then
            Dim dv As DataView = DirectCast(grdViewVaiTro.DataSource, DataView)
            Dim frm As New frmUsersFunction
            ' The key passed here is the row's UserID, whereas the edit and role dialogs receive
            ' Idx_user.
            frm.ShowDialog(dv.Item(grdViewVaiTro.CurrentRow.Index)("UserID"))
        End If
    End Sub

    Private Sub cmdGan_lop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGan_lop.Click
        Dim dv As DataView
        dv = grdViewVaiTro.DataSource
        If dv.Count = 0 Then
            Thongbao("Không có User nào để sửa ", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim index As Integer = grdViewVaiTro.CurrentRow.Index
        ' The dialog receives both the grid row index and the UserID of that row.
        Dim frm As New frmVaiTroGanLop(user, index, dv.Item(index)("UserID"))
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Prepares text for a DataView LIKE literal. Brackets and the wildcards * and % are each
    ''' wrapped in brackets so they match literally, and single quotes are doubled to stay inside
    ''' the quoted string. Example: a%b'c becomes a[%]b''c.
    ''' </summary>
    Private Function EscapeLike(ByVal value As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each ch As Char In value
            Select Case ch
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(ch).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(ch)
            End Select
        Next
        Return sb.ToString
    End Function

    Private Sub txtUserName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUserName.TextChanged, txtHo_ten.TextChanged, txtPhongban.TextChanged
        Try
            Dim dv As DataView
            dv = grdViewVaiTro.DataSource
            ' Starts from an always-true clause so each condition can be appended with AND whether
            ' or not earlier ones were added.
            Dim Rowfilter As String = "1=1"
            If txtUserName.Text <> "" Then
                Rowfilter += " AND UserName LIKE '%" & EscapeLike(txtUserName.Text) & "%'"
            End If
            If txtHo_ten.Text <> "" Then
                ' One box matches either the full name or the staff code column.
                Rowfilter += " AND (FullName LIKE '%" & EscapeLike(txtHo_ten.Text) & "%' OR Ma_can_bo_user LIKE '%" & EscapeLike(txtHo_ten.Text) & "%')"
            End If
            If txtPhongban.Text <> "" Then
                Rowfilter += " AND Phong_Ban LIKE '%" & EscapeLike(txtPhongban.Text) & "%'"
            End If
            ' Assigning RowFilter replaces the whole filter, so the scope clause from Load_data
            ' must be added again here. Otherwise typing would reveal users outside the operator's
            ' unit. Only the first positive ID is used, in the order phong, khoa, Bomon. For
            ' example, ID_phong=0 and ID_khoa=5 give ID_khoa=5. A Supervisor, or a user named
            ' ADMIN in any letter case, gets no scope clause.
            If Not gobjUSer.Supervisor And gobjUser.UserName.ToUpper <> "ADMIN" Then
                If gobjUser.ID_phong > 0 Then
                    Rowfilter += " AND ID_phong=" & gobjUser.ID_phong.ToString
                ElseIf gobjUser.ID_khoa > 0 Then
                    Rowfilter += " AND ID_khoa=" & gobjUSer.ID_khoa.ToString
                ElseIf gobjUser.ID_Bomon > 0 Then
                    Rowfilter += " AND ID_Bomon=" & gobjUser.ID_Bomon.ToString
                End If
            End If
            dv.RowFilter = Rowfilter
            ' Shows how many rows pass the combined filter.
            txtSo_nguoi_dung.Text = dv.Count()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            Dim dv As DataView = grdViewVaiTro.DataSource
            If dv.Count = 0 Then
                Thongbao("Không có User nào để xóa ", MsgBoxStyle.Information)
                Exit Sub
            End If
            Dim index As Integer = grdViewVaiTro.CurrentRow.Index
            Dim UserID As Integer = dv.Item(index)("UserID")
            Dim NoiDungXoa As String = ""
            ' Nothing is deleted unless the operator answers Ok.
            If Thongbao("Bãn có chắc chắn muốn xóa người dùng " + dv.Item(index)("UserName").ToString + " không ?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                ' A user with class assignments, and then one with role assignments, is refused in
                ' that order. Deletion goes ahead only when both checks are false.
                If user.Check_UserLop(UserID) Then
                    Thongbao("User này đã được gán lớp rồi không xóa được", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If user.Check_UserVaiTro(UserID) Then
                    Thongbao("User này đã được gán vai trò rồi không xóa được", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' The database delete runs first, then the in-memory removal by grid index, then
                ' the log entry, and finally a full reload to rebind the grid.
                user.Delete_Users(UserID)
                user.Remove(index)
                NoiDungXoa = "Xóa tài khoản người dùng " + dv.Item(index)("UserName").ToString
                SaveLog(LoaiSuKien.Xoa, NoiDungXoa)
                Load_data()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub cmdCoVan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCoVan.Click
        Try
            Dim dv As DataView
            dv = grdViewVaiTro.DataSource
            If dv.Count > 0 Then
                Dim frmCoVanHocTap As New frmUsersCoVanHocTap
                frmCoVanHocTap.ShowDialog(dv.Item(grdViewVaiTro.CurrentRow.Index)("UserName"), dv.Item(grdViewVaiTro.CurrentRow.Index)("FullName"))
            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub Load_data()
        Try
            ' Builds a new Users_BLL so the data reflects the current gobjUser and its unit IDs.
            user = New Users_BLL(gobjUser.UserID, gobjUser.ID_khoa, gobjUser.ID_Bomon, gobjUser.ID_phong, gobjUser.UserName)
            Dim dv As DataView = user.Load_Users.DefaultView
            ' Applies the same unit scope as the text filter, with the same phong, khoa, Bomon
            ' precedence.
            If Not gobjUser.Supervisor And gobjUser.UserName.ToUpper <> "ADMIN" Then
                If gobjUser.ID_phong > 0 Then
                    dv.RowFilter = "ID_phong=" & gobjUser.ID_phong.ToString
                ElseIf gobjUser.ID_khoa > 0 Then
                    dv.RowFilter = "ID_khoa=" & gobjUser.ID_khoa.ToString
                ElseIf gobjUser.ID_Bomon > 0 Then
                    dv.RowFilter = "ID_Bomon=" & gobjUser.ID_Bomon.ToString
                End If
            End If
            grdViewVaiTro.DataSource = dv
            ' Called directly with no sender, so any text already typed in the filter boxes is
            ' applied to the freshly bound view. This call replaces the RowFilter set just above
            ' with the scope clause plus the text conditions.
            txtUserName_TextChanged(Nothing, Nothing)
            ' Sets the counter again from the bound view after filtering.
            txtSo_nguoi_dung.Text = grdViewVaiTro.DataSource.Count
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

End Class

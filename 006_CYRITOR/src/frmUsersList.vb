' Shows users in a grid that can be filtered, with buttons that add, edit, assign roles or
' departments, and delete. On load the form reads the "Don_vi_su_dung" system parameter, then
' calls Load_data, which binds a DataView from Users_BLL to the grid. The filter handler and the
' delete and role buttons all cast the grid's DataSource to that DataView, so they depend on
' Load_data having bound one. The add, edit and delete actions call Load_data afterwards, which
' reloads the list and re-applies the text filters.
Imports GarviLin.BLL.Business
Public Class frmUsersList

    ''' <summary>
    ''' Load_data replaces this instance on every reload, and the role dialog receives whichever
    ''' instance is current.
    ''' </summary>
    Dim user As New Users_BLL
    ''' <summary>
    ''' Set once in Load before the first Load_data, because both Load_data and the filter handler
    ''' branch on its value.
    ''' </summary>
    Dim Don_vi_su_dung As String = ""
    
    Private Sub frmUsersList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetUpDataGridView(grdViewUser)


        Dim tham_so_BLL As New ThamSoHeThong_BLL
        Don_vi_su_dung = tham_so_BLL.Doc_tham_so("Don_vi_su_dung")
        Load_data()

    End Sub

    Private Sub frmUsersList_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim brBg As System.Drawing.Drawing2D.LinearGradientBrush
        ' An angle of 90 runs the gradient vertically, from gBgColor1 to gBgColor2. The brush is
        ' disposed right after the fill because Paint runs repeatedly.
        brBg = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(brBg, 0, 0, Me.Width, Me.Height)
        brBg.Dispose()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            ' frmUsers gets an empty user name and Tag 0 here, against the selected name and Tag 1
            ' in cmdEdit_Click.
            Dim frm_user As New frmUsers("")
            frm_user.Tag = 0
            frm_user.ShowDialog()

            ' Reloads whatever the dialog returned, so the grid shows any saved change with the
            ' current text filters still applied.
            Load_data()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            If Not grdViewUser.CurrentRow Is Nothing Then
                Dim index As Integer = grdViewUser.CurrentRow.Index

                ' CurrentRow.Index is a position in the filtered view, so DataBoundItem gives the
                ' row that is actually visible.
                Dim frm_user As New frmUsers(grdViewUser.Rows(index).DataBoundItem("UserName").ToString)
                frm_user.Tag = 1
                frm_user.ShowDialog()

                Load_data()
            Else
                Thongbao("Không có User nào để sửa ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub cmdGan_quyen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGan_quyen.Click
        If grdViewUser.CurrentRow Is Nothing Then Exit Sub
        Dim src As DataView = CType(grdViewUser.DataSource, DataView)
        ' The row is looked up by its index in the bound DataView. Nothing is reloaded after this
        ' dialog closes.
        Dim frm_user_gan_quyen As New frmUsersGanVaiTro(user, CInt(src(grdViewUser.CurrentRow.Index)("UserID")))
        frm_user_gan_quyen.ShowDialog()
    End Sub
    Private Sub cmdGan_lop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGan_lop.Click
        If Not grdViewUser.CurrentRow Is Nothing Then
            Dim index As Integer = grdViewUser.CurrentRow.Index

            Dim frm_user_gan_quyen As New frmUsersGanPhongBan(grdViewUser.Rows(index).DataBoundItem("UserName").ToString)
            frm_user_gan_quyen.ShowDialog()
        Else
            Thongbao("Không có User nào để sửa ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If

    End Sub
    ''' <summary>
    ''' One handler serves all three boxes and rebuilds the whole filter each time, so clearing a
    ''' box drops only its condition. For example, user "an" and name "Le" produce "1=1 AND
    ''' UserName='an' AND FullName LIKE '%Le%'". UserName must match exactly, while the other two
    ''' match substrings. Single quotes are doubled to keep the literal valid.
    ''' </summary>
    Private Sub txtUserName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUserName.TextChanged, txtHo_ten.TextChanged, txtTen_phong_ban.TextChanged

        Try
            Dim src As DataView = CType(grdViewUser.DataSource, DataView)
            ' "1=1" lets every condition be appended with " AND " whichever boxes are filled.
            Dim str As String = "1=1"
            ' Setting RowFilter replaces the filter Load_data applied for non-supervisors. The
            ' department condition is therefore restated here, or those rows would reappear.
            If Don_vi_su_dung = "GARDERO" And Not gobjUser.Supervisor Then
                str = "1=1 And ID_phong_ban > 0"
            End If
            If Not txtUserName.Text = "" Then
                str = str & " AND UserName='" & txtUserName.Text.Replace("'", "''") & "'"
            End If

            If Not txtHo_ten.Text = "" Then
                str = str & " AND FullName LIKE '%" & txtHo_ten.Text.Replace("'", "''") & "%'"
            End If

            If Not txtTen_phong_ban.Text = "" Then
                str = str & " AND Ten_phong_ban LIKE '%" & txtTen_phong_ban.Text.Replace("'", "''") & "%'"
            End If

            src.RowFilter = str
            txtSo_nguoi_dung.Text = CStr(src.Count)

        Catch ex As Exception
            ' A filter the DataView cannot parse raises an exception that is shown here as a
            ' message.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try

    End Sub
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

        Try
            Dim src As DataView = CType(grdViewUser.DataSource, DataView)

            ' Checked before CurrentRow is read, since an empty view has no current row.
            If src.Count = 0 Then
                Thongbao("Không có User nào để xóa ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim index As Integer = grdViewUser.CurrentRow.Index
            Dim userID As Integer = CInt(src(index)("UserID"))
            ' Asks for confirmation first. Only after that does it refuse users who already have
            ' roles assigned.
            If Thongbao("Bãn có chắc chắn muốn xóa người dùng " & src(index)("UserName").ToString & " không ?", MsgBoxStyle.OkCancel, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Ok Then
                If user.Check_UserVaiTro(userID) Then
                    Thongbao("User này đã được gán vai trò rồi không xóa được", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
                user.Delete_Users(userID)
                Load_data()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub Load_data()
        Try
            user = New Users_BLL 'Lam moi dataset

            ' With this parameter value, every user is loaded and non-supervisors see only rows
            ' with ID_phong_ban > 0. Otherwise, non-supervisors get a list loaded with their
            ' department access list passed to Load_Users_List.
            If Don_vi_su_dung = "GARDERO" Then
                Dim src As New DataView
                src = user.Load_Users_List(gobjUser.UserID).DefaultView
                If gobjUser.Supervisor = True Then
                    grdViewUser.DataSource = src
                Else
                    src.RowFilter = "ID_phong_ban > 0"
                    grdViewUser.DataSource = src
                End If


            Else

                If gobjUser.Supervisor Then
                    grdViewUser.DataSource = user.Load_Users_List(gobjUser.UserID).DefaultView

                Else
                    grdViewUser.DataSource = user.Load_Users_List(gobjUser.UserID, gobjUser.ID_phong_ban_access_list).DefaultView
                End If

            End If
            ' Re-applies the current text-box filters to the newly bound view.
            txtUserName_TextChanged(Nothing, Nothing)
            txtSo_nguoi_dung.Text = CStr(grdViewUser.DataSource.Count)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            ' Opens a separate list dialog and does not reload the user grid afterwards.
            Dim cbgiaovien As New frmCanBoListUser
            cbgiaovien.ShowDialog()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class

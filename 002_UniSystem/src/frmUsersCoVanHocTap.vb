Imports GarviLin.BLL.Business
''' <summary>The classes a user (a teacher's account) advises: every class, ticked where he is its adviser.</summary>
Public Class frmUsersCoVanHocTap
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by the ShowDialog overload; Save passes it to Update_CoVanHocTap.
    ''' </summary>
    Private mUserName As String = ""
    Friend WithEvents grdLop As New DataGridView
    Friend WithEvents cmdSave As New Button With {.Text = "Lưu"}
    Friend WithEvents cmdClose As New Button With {.Text = "Đóng"}

    Public Sub New()
        Text = "Cố vấn học tập"
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(560, 400)
        grdLop.SetBounds(12, 12, 536, 335)
        cmdSave.SetBounds(348, 358, 95, 30)
        cmdClose.SetBounds(453, 358, 95, 30)
        Controls.AddRange(New Control() {grdLop, cmdSave, cmdClose})
        SetUpDataGridView(grdLop)
        grdLop.AllowUserToAddRows = False
        grdLop.Columns.Add(New DataGridViewCheckBoxColumn With {.DataPropertyName = "Chon", .Name = "Chon", .HeaderText = "Chọn", .Width = 50})
        grdLop.Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = "Ten_lop", .HeaderText = "Lớp", .Width = 150, .ReadOnly = True})
        grdLop.Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = "Ten_khoa", .HeaderText = "Khoa", .Width = 180, .ReadOnly = True})
        grdLop.Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = "Khoa_hoc", .HeaderText = "Khóa", .Width = 60, .ReadOnly = True})
    End Sub

    ''' <summary>
    ''' Call this overload rather than the plain ShowDialog, because it stores the user name and
    ''' loads the grid before the dialog opens; each call fetches the list again.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal UserName As String, ByVal FullName As String)
        mUserName = UserName
        Text = "Cố vấn học tập: " & FullName
        ' Binding the table's DefaultView lets Save recover the whole table by casting the
        ' DataSource back to a DataView.
        grdLop.DataSource = New Lop_BLL().Load_CoVanHocTap_List(UserName).DefaultView
        ShowDialog()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' EndEdit commits a tick that is still being edited, so the table holds it before it
            ' is sent.
            grdLop.EndEdit()
            ' The whole table, ticked and unticked rows alike, goes to Update_CoVanHocTap; the
            ' count it returns is written into the log text.
            Dim n As Integer = New Lop_BLL().Update_CoVanHocTap(mUserName, CType(grdLop.DataSource, DataView).Table)
            SaveLog(LoaiSuKien.Sua, "Gán " & n & " lớp cố vấn cho " & mUserName)
            ' The form stays open after saving, so further changes can be saved again.
            Thongbao("Đã cập nhật lớp cố vấn học tập !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class

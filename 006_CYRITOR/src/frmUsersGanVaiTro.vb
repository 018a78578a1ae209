Imports GarviLin.BLL.Business

''' <summary>The roles of one user: every role listed, the user's ticked; Ghi stores the ticks.</summary>
Public Class frmUsersGanVaiTro
    Inherits System.Windows.Forms.Form

    Friend WithEvents grdViewVaiTro As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Friend WithEvents cmdSave As New Button With {.Text = "Ghi", .Dock = DockStyle.Right}
    Friend WithEvents cmdClose As New Button With {.Text = "Đóng", .Dock = DockStyle.Right}
    ''' <summary>
    ''' The user whose roles are loaded and saved; the Users_BLL argument to the constructor is not
    ''' kept.
    ''' </summary>
    Private mUserID As Integer
    Private mdt As DataTable

    Public Sub New(ByVal user As Users_BLL, ByVal UserID As Integer)
        mUserID = UserID
        Dim pnl As New Panel With {.Dock = DockStyle.Bottom, .Height = 32}
        pnl.Controls.AddRange(New Control() {cmdSave, cmdClose})
        Me.Controls.AddRange(New Control() {grdViewVaiTro, pnl})
        Me.Name = "frmUsersGanVaiTro"
        Me.Text = "Gán vai trò cho người dùng"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(560, 400)
    End Sub

    Private Sub frmUsersGanVaiTro_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Loads every role in a row of its own, with Chon marking the roles this user already
            ' has.
            mdt = New VaiTro_BLL().Load_UsersVaiTro_List(mUserID)
            ' All columns are unlocked so the grid can write ticks into Chon; the name and
            ' description columns are still read-only in the grid.
            For Each c As DataColumn In mdt.Columns
                c.ReadOnly = False
            Next
            ' With automatic columns off, only the three columns added below appear.
            grdViewVaiTro.AutoGenerateColumns = False
            ' Ticks are stored as 1 and 0; Ghi still normalises every row because values may
            ' arrive in another form.
            grdViewVaiTro.Columns.Add(New DataGridViewCheckBoxColumn With {.Name = "Chon", .DataPropertyName = "Chon", .HeaderText = "Chọn", .TrueValue = 1, .FalseValue = 0})
            grdViewVaiTro.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Ten_vai_tro", .DataPropertyName = "Ten_vai_tro", .HeaderText = "Vai trò", .ReadOnly = True})
            grdViewVaiTro.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Mo_ta", .DataPropertyName = "Mo_ta", .HeaderText = "Mô tả", .ReadOnly = True})
            grdViewVaiTro.DataSource = mdt.DefaultView
            ' Ghi is turned off when the user's right on the current function lacks adding,
            ' editing or deleting.
            SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Commits the cell being edited so that the last tick is in its row.
            grdViewVaiTro.EndEdit()
            For Each dr As DataRow In mdt.Rows
                ' Turns "1" and "True" into 1 and anything else into 0; for example, DBNull gives
                ' "" and so becomes 0.
                dr("Chon") = If(dr("Chon").ToString = "1" OrElse dr("Chon").ToString = "True", 1, 0)
            Next
            Dim bll As New VaiTro_BLL
            ' The whole table goes to the update with the user's ID, unticked rows included.
            bll.Update_UsersVaiTro(mUserID, mdt)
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

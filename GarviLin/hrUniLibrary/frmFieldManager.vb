Imports GarviLin.BLL.Business
Imports GarviLin.UniLibrary

Namespace GarviLin.hrUniLibrary
    ''' <summary>
    ''' The fields the lists can show (htHienThiTruong): their name, group, width, type and order,
    ''' changed in the grid and stored by Ghi; a new row adds a field.
    ''' </summary>
    Partial Public Class frmFieldManager
        Inherits Form

        ''' <summary>
        ''' The blank last row lets the user add a field; it becomes an Added row of mdt, the table
        ''' bound to the grid whose RowState cmdSave_Click reads.
        ''' </summary>
        Friend WithEvents grdViewTruong As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = True, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
        Friend WithEvents cmdSave As New Button With {.Text = "Ghi", .Dock = DockStyle.Right}
        Friend WithEvents cmdClose As New Button With {.Text = "Đóng", .Dock = DockStyle.Right}
        Private mdt As DataTable

        Public Sub New()
            Dim pnl As New Panel With {.Dock = DockStyle.Bottom, .Height = 32}
            ' Both buttons dock Right and docking starts from the last control added, so cmdClose
            ' sits at the far right with cmdSave to its left.
            pnl.Controls.AddRange(New Control() {cmdSave, cmdClose})
            ' Likewise the panel docks first at the bottom and the Fill grid takes the space above
            ' it.
            Controls.AddRange(New Control() {grdViewTruong, pnl})
            Name = "frmFieldManager"
            Text = "Quản lý trường dữ liệu"
            ClientSize = New Size(900, 560)
        End Sub

        Private Sub frmFieldManager_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
            Try
                mdt = New HienThiTruong_BLL().Load_HienThiTruong_List()
                grdViewTruong.DataSource = mdt
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        End Sub

        Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click
            Try
                ' Commits the cell still being edited, or its change would not yet show in
                ' RowState and would be skipped.
                grdViewTruong.EndEdit()
                Dim bll As New HienThiTruong_BLL
                For Each dr As DataRow In mdt.Rows
                    If dr.RowState = DataRowState.Added OrElse dr.RowState = DataRowState.Modified Then
                        ' Rows with a blank FieldID are not saved, and AcceptChanges below marks
                        ' them Unchanged, so later Ghi clicks skip them too unless they are edited
                        ' again.
                        If dr("FieldID").ToString.Trim = "" Then Continue For
                        bll.Save_HienThiTruong(dr)
                    End If
                Next
                ' Reached only if every save succeeded; after an exception all changed rows stay
                ' Added or Modified and are sent again next time, the ones already saved included.
                mdt.AcceptChanges()
                Thongbao("Bạn đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        End Sub

        Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
            Close()
        End Sub
    End Class
End Namespace

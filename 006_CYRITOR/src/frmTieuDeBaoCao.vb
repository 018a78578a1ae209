Imports GarviLin.BLL.Business

''' <summary>
''' Report headings (menu 4708): ministry, school, signers' titles and names, place of signing, one
''' row a unit (svBaoCaoTieuDe, read by the report preview); changed in the grid and stored by Ghi.
''' </summary>
Public Class frmTieuDeBaoCao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' New heading rows can be typed on the grid's blank last row; they enter the table in the
    ''' Added state.
    ''' </summary>
    Friend WithEvents grdViewTieuDe As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = True}
    Friend WithEvents cmdSave As New Button With {.Text = "Ghi", .Dock = DockStyle.Right}
    Friend WithEvents cmdClose As New Button With {.Text = "Đóng", .Dock = DockStyle.Right}
    ''' <summary>
    ''' The loaded table, kept so Ghi can find the rows that were added or changed.
    ''' </summary>
    Private mdt As DataTable

    Public Sub New()
        Dim pnl As New Panel With {.Dock = DockStyle.Bottom, .Height = 32}
        pnl.Controls.AddRange(New Control() {cmdSave, cmdClose})
        Me.Controls.AddRange(New Control() {grdViewTieuDe, pnl})
        Me.Name = "frmTieuDeBaoCao"
        Me.Text = "Tiêu đề báo cáo"
        Me.ClientSize = New Size(1000, 400)
    End Sub

    Private Sub frmTieuDeBaoCao_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            mdt = New BaoCaoTieuDe_BLL().Load_BaoCaoTieuDe_List()
            grdViewTieuDe.DataSource = mdt
            ' Ghi is turned off when the user's right on the current function lacks adding,
            ' editing or deleting.
            SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Commits the cell being edited so that its value is in the row before the row states
            ' are read.
            grdViewTieuDe.EndEdit()
            Dim bll As New BaoCaoTieuDe_BLL
            For Each dr As DataRow In mdt.Rows
                ' Only added or changed rows with a non-blank ID_dv are sent. A row with a blank
                ' ID_dv is skipped without a message, and deleted rows are never sent. RowState is
                ' tested first, so a deleted row's field is never read.
                If (dr.RowState = DataRowState.Added OrElse dr.RowState = DataRowState.Modified) AndAlso dr("ID_dv").ToString.Trim <> "" Then
                    bll.Save_BaoCaoTieuDe(dr)
                End If
            Next
            ' Runs only when every save succeeded. It marks all rows Unchanged, so skipped rows
            ' lose their Added mark; if a save throws, the rows stay marked and are sent again on
            ' the next Ghi.
            mdt.AcceptChanges()
            Thongbao("Bạn đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class

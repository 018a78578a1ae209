Imports GarviLin.BLL.Business
''' <summary>
''' The rooms (svPhongHoc): name and exam seats, edited in the grid. Ghi adds the new rows and
''' writes the changed ones; Xoá removes the current room.
''' </summary>
Public Class frmPhongHocList
    Inherits Form
    ''' <summary>
    ''' The one instance serves Reload, Ghi and Xoá, so every read and write of svPhongHoc in this
    ''' form goes through it.
    ''' </summary>
    Private mBLL As New DanhMuc_BLL

    Friend WithEvents grdViewPhongHoc As New DataGridView
    Friend WithEvents ToolStrip1 As New ToolStrip
    Friend WithEvents cmdSave As New ToolStripButton("Ghi")
    Friend WithEvents cmdDelete As New ToolStripButton("Xoá")
    Friend WithEvents cmdClose As New ToolStripButton("Đóng")

    Public Sub New()
        Me.Name = "frmPhongHocList"
        Me.Text = "Danh mục phòng học"
        Me.ClientSize = New Size(600, 450)
        cmdSave.Name = "cmdSave" : cmdDelete.Name = "cmdDelete" : cmdClose.Name = "cmdClose"
        ToolStrip1.Items.AddRange(New ToolStripItem() {cmdSave, cmdDelete, cmdClose})
        grdViewPhongHoc.Name = "grdViewPhongHoc"
        grdViewPhongHoc.Dock = DockStyle.Fill
        ' Only the two columns added below are shown. ID_phong stays in the bound DataTable, where
        ' Ghi and Xoá read it from the DataRow.
        grdViewPhongHoc.AutoGenerateColumns = False
        ' DataPropertyName must match a column name of the table that Reload binds, or the cell
        ' stays empty.
        grdViewPhongHoc.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Ten_phong", .DataPropertyName = "Ten_phong", .HeaderText = My.Resources.Ten_phong, .Width = 250})
        grdViewPhongHoc.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "So_cho_thi", .DataPropertyName = "So_cho_thi", .HeaderText = "Số chỗ thi", .Width = 100})
        ' The grid comes first in the collection, so it is docked last and fills only the space
        ' left below the toolstrip.
        Me.Controls.AddRange(New Control() {grdViewPhongHoc, ToolStrip1})
    End Sub

    Private Sub frmPhongHocList_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' The save and delete buttons are handed over before the grid is filled; the two middle
        ' slots are left Nothing.
        SetQuyenTruyCap(cmdSave, Nothing, Nothing, cmdDelete)
        SetUpDataGridView(grdViewPhongHoc)
        Reload()
    End Sub

    Private Sub Reload()
        ' Binding a new DefaultView replaces the whole table. Any row states left over from a
        ' previous save are dropped with it.
        grdViewPhongHoc.DataSource = mBLL.DanhMuc_Load_Sort("svPhongHoc", "Ten_phong").DefaultView
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click
        Try
            ' EndEdit commits the cell being typed in, so its value reaches the DataRow before
            ' RowState and values are read.
            grdViewPhongHoc.EndEdit()
            Dim dt As DataTable = CType(grdViewPhongHoc.DataSource, DataView).Table
            For Each r As DataRow In dt.Rows
                ' Rows marked deleted and rows whose trimmed name is empty are passed over without
                ' any call. Rooms are removed only through Xoá.
                If r.RowState = DataRowState.Deleted OrElse r("Ten_phong").ToString.Trim = "" Then Continue For
                ' A value that is not numeric, including an empty or DBNull cell (ToString gives
                ' ""), is saved as 0 seats. For example "40" gives 40 and "abc" gives 0.
                Dim So_cho As Integer = If(IsNumeric(r("So_cho_thi").ToString), CInt(r("So_cho_thi")), 0)
                If r.RowState = DataRowState.Added Then
                    mBLL.DanhMuc_Insert("svPhongHoc", "Ten_phong", r("Ten_phong").ToString.Trim, "So_cho_thi", So_cho)
                ElseIf r.RowState = DataRowState.Modified Then
                    mBLL.DanhMuc_Update("svPhongHoc", "ID_phong", r("ID_phong"), "Ten_phong", r("Ten_phong").ToString.Trim, "So_cho_thi", So_cho)
                End If
            Next
            ' The reload brings back rows that now carry their stored ID_phong and are no longer
            ' Added. Without it, a second Ghi would insert the same new rows again.
            Reload()
            Thongbao("Đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDelete.Click
        Try
            ' The grid's blank entry row has no matching DataRowView, so it is rejected before
            ' indexing the view.
            If grdViewPhongHoc.CurrentRow Is Nothing OrElse grdViewPhongHoc.CurrentRow.IsNewRow Then Exit Sub
            ' The grid is bound to this DataView, so the grid's row index is the view's row index.
            Dim r As DataRowView = CType(grdViewPhongHoc.DataSource, DataView)(grdViewPhongHoc.CurrentRow.Index)
            ' A row without ID_phong has never been stored, so there is nothing to delete.
            If IsDBNull(r("ID_phong")) Then Exit Sub
            If Thongbao("Bạn có muốn xóa phòng " & r("Ten_phong").ToString & " không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                mBLL.DanhMuc_Delete("svPhongHoc", "ID_phong", r("ID_phong"))
                Reload()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class

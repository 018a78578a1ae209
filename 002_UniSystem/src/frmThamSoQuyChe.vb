' Shows the regulation parameters loaded through QuyCheDaoTao in a grid, narrows them by
' regulation, group, status and search text, and writes edited rows back. On load the combos are
' filled and set to their first item, then Load_data binds the table's sorted default view and
' applies the current filter. Any combo or text change rebuilds the view's RowFilter. Saving walks
' the whole underlying table for Modified rows, sends each to Update_ThamSoQuyChe, and then
' reloads the data.
Imports GarviLin.BLL
Imports GarviLin.BLL.Business
Public Class frmThamSoQuyChe 
    Private ClsQC As New QuyCheDaoTao 
    Private dtThamsoQC As New DataTable
    Private Loaded As Boolean = False
    Private Sub frmThamSoQuyChe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mdlCommon.SetUpDataGridView(Me.grdThamSoQC)
        Dim clsDM As New DanhMuc_BLL
        ' The query returns Quy_che in descending order, so index 0 selected below is the highest
        ' value.
        FillCombo(Me.cmbQuy_che, clsDM.DanhMuc_Load("Select distinct Quy_che,Quy_che from svHe order by svHe.Quy_che DESC"))
        ' These selections fire the filter handler before any data is bound, and that handler
        ' skips its work while DataSource is Nothing.
        Me.cmbQuy_che.SelectedIndex = 0
        Me.cmbNhom.SelectedIndex = 0
        Me.cmbTrang_thai.SelectedIndex = 0

        Load_data()
        Loaded = True
        SetQuyenTruyCap(Nothing, Me.cmdSave, Nothing, Nothing)
    End Sub
    Private Sub frmThamSoQuyChe_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim bmpBrush As Brush
        Dim rect As Rectangle = New Drawing.Rectangle(0, 0, Me.Width, Me.Height)
        bmpBrush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(bmpBrush, 0, 0, Me.Width, Me.Height)
        bmpBrush.Dispose()
    End Sub
    Private Sub frmThamSoQuyChe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If (e.KeyCode = Keys.Delete) Then
            mdlCommon.HandleCombo_Delkey(Me)
        End If
    End Sub
    Private Sub cmbID_he_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbQuy_che.SelectedIndexChanged, txtTham_so.TextChanged, cmbTrang_thai.SelectedIndexChanged, cmbNhom.SelectedIndexChanged
        Try
            If Not Me.grdThamSoQC.DataSource Is Nothing Then
                Dim oData As DataView = CType(Me.grdThamSoQC.DataSource, DataView)
                Dim Filter As String = "1=1"
                ' Quy_che is compared without quotes, so the combo text must be numeric or setting
                ' RowFilter throws.
                If Me.cmbQuy_che.Text.Length > 0 Then Filter &= " AND Quy_che=" & Me.cmbQuy_che.Text
                If Me.cmbNhom.Text.Length > 0 Then Filter &= " AND Nhom_quy_che='" & Me.cmbNhom.Text & "'"
                ' Index 0 adds no status condition, index 1 keeps only active rows and index 2
                ' keeps only inactive rows.
                If Me.cmbTrang_thai.SelectedIndex = 1 Then
                    Filter &= " AND Active=1"
                ElseIf Me.cmbTrang_thai.SelectedIndex = 2 Then
                    Filter &= " AND Active=0"
                End If
                ' Single quotes are doubled so the text stays inside the LIKE literal, e.g. O'B
                ' becomes O''B.
                If Me.txtTham_so.Text <> "" Then Filter &= " AND (Ma_tham_so LIKE '%" & Me.txtTham_so.Text.Replace("'", "''") & "%' OR Ten_tham_so LIKE '%" & Me.txtTham_so.Text.Replace("'", "''") & "%')"
                ' The edit of a row the filter may hide is ended, so its row is Modified and saved.
                mdlCommon.EndGridEdit(Me.grdThamSoQC)
                oData.RowFilter = Filter
            End If
        Catch ex As Exception
            ' A bad filter expression is only reported, and the view keeps its previous RowFilter.
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Dim Updated As Integer = 0
            If Not Me.grdThamSoQC.DataSource Is Nothing Then
                ' The pending cell edit is committed first, so its row is Modified before row
                ' states are checked.
                Me.grdThamSoQC.EndEdit()
                Dim oData As DataView = CType(Me.grdThamSoQC.DataSource, DataView)
                If mdlMsg.Thongbao("Bạn có thực sự muốn thay đổi không ? ", MsgBoxStyle.OkCancel, "Thông Báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Ok Then
                    ' Every row of the table is visited, so edits in rows hidden by the filter
                    ' are saved too.
                    For i As Integer = 0 To oData.Table.Rows.Count - 1
                        Dim oRow As DataRow = oData.Table.Rows(i)
                        If oRow.RowState = DataRowState.Modified Then
                            ' An inactive parameter is saved with the value 0, whatever was typed.
                            If Not CBool(oRow("Active")) Then oRow("Gia_tri") = 0
                            ClsQC.Update_ThamSoQuyChe(CInt(oRow("ID_tham_so_qc")), _
                                CDbl(oRow("Gia_tri")), _
                                CBool(oRow("Active")), gobjUser.UserName)
                            Updated += 1
                        End If
                    Next
                    ' If no row was Modified, nothing is reloaded and unsaved grid state stays as
                    ' it is.
                    If Updated = 0 Then
                        mdlMsg.Thongbao("Không có tham số quy chế nào được thay đổi !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                    Else
                        ' The reload replaces the table, so the saved rows come back with fresh
                        ' row states and cannot be counted again on the next save.
                        Load_data()
                        mdlMsg.Thongbao("Đã thay đổi " & Updated.ToString & " tham số quy chế thành công ", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub Load_data()
        dtThamsoQC = ClsQC.Load_DanhSach_BangQC
        ' The sort lives on the new table's default view, so it must be set again on every load.
        dtThamsoQC.DefaultView.Sort = "Quy_che, Nhom_quy_che, Ten_tham_so"
        Me.grdThamSoQC.DataSource = dtThamsoQC.DefaultView
        ' The new view starts without a RowFilter, so the handler is called directly to reapply
        ' the current filter.
        cmbID_he_SelectedIndexChanged(Nothing, Nothing)
    End Sub
End Class

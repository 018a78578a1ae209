' Merges duplicate subject records. Two grids each hold their own copy of the subject list: the
' current row of the first grid is the subject to keep, and rows ticked in the second are folded
' into it. Text boxes above each grid filter only that grid's view, while the duplicate search
' narrows both grids to one shared name. Saving calls sp_svUpdateMonHocTrung once per ticked
' subject, then reloads both lists, which clears every tick and filter. The load handler must bind
' the grids first, because every other handler casts each grid's DataSource to a DataView.
Imports GarviLin.Machine

Public Class frmChuongTrinhDaoTaoMonHocDongBo
    ''' <summary>
    ''' Builds an abbreviation from the first character plus the character after each space, hyphen
    ''' or opening bracket, skipping a follower that is itself a bracket or hyphen. For example,
    ''' "Toan cao cap (A1)" gives "TccA". An empty name gives an empty string.
    ''' </summary>
    Private Function GetKy_hieu(ByVal Ten_mon As String) As String
        Dim Ky_hieu As String = ""
        Ky_hieu = Mid(Ten_mon, 1, 1)
        For i As Int32 = 1 To Ten_mon.Length
            If (Mid(Ten_mon, i, 1) = " " Or Mid(Ten_mon, i, 1) = "-" Or Mid(Ten_mon, i, 1) = "(") And i < Ten_mon.Length Then
                If Not (Mid(Ten_mon, i + 1, 1) = "(" Or Mid(Ten_mon, i + 1, 1) = "-") Then
                    Ky_hieu += Mid(Ten_mon, i + 1, 1)
                End If
            End If
        Next
        Return Ky_hieu
    End Function
    Private Sub LoadMonHoc()
        ' The constant 0 AS Chon gives every row a tick column that starts cleared.
        Dim sSQL As String = "select 0 AS Chon, * from svMonHoc order by ten_mon"
        ' The same query runs twice so each grid owns a separate table, and ticks and row filters
        ' on one grid leave the other untouched.
        Dim dt As DataTable = UDB.SelectTable(sSQL)
        Dim dt1 As DataTable = UDB.SelectTable(sSQL)
        ' Binding fresh views drops any earlier RowFilter, so a reload shows all subjects again.
        grdMonChinh.DataSource = dt.DefaultView
        grdMonDongBo.DataSource = dt1.DefaultView
    End Sub
    Private Sub FillterMonHoc()
        Dim stt As String = "1=1"
        Dim MonChinh As DataView = CType(grdMonChinh.DataSource, DataView)
        Dim MonDongBo As DataView = CType(grdMonDongBo.DataSource, DataView)
        ' Both conditions are prefix matches joined with AND. Apostrophes are doubled so typed
        ' text cannot break the filter expression, and with both boxes empty the filter stays 1=1
        ' and shows every row.
        If txtKy_hieu.Text <> "" Then stt &= " AND Ky_hieu LIKE '" & txtKy_hieu.Text.Replace("'", "''") & "%'"
        If txtTen_mon.Text <> "" Then stt &= " AND Ten_mon LIKE '" & txtTen_mon.Text.Replace("'", "''") & "%'"
        ' Only the first grid's view is filtered here; FillterMonHoc1 does the same for the second
        ' grid from its own boxes.
        MonChinh.RowFilter = stt
    End Sub
    Private Sub FillterMonHoc1()
        Dim stt As String = "1=1"
        Dim MonChinh As DataView = CType(grdMonChinh.DataSource, DataView)
        Dim MonDongBo As DataView = CType(grdMonDongBo.DataSource, DataView)
        If txtKy_hieu1.Text <> "" Then stt &= " AND Ky_hieu LIKE '" & txtKy_hieu1.Text.Replace("'", "''") & "%'"
        If txtTen_mon1.Text <> "" Then stt &= " AND Ten_mon LIKE '" & txtTen_mon1.Text.Replace("'", "''") & "%'"
        MonDongBo.RowFilter = stt
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Any answer other than Yes returns before anything is changed.
        If Thongbao("Chắc chắn bạn muốn đồng bộ môn học được chọn không?, Hãy kiểm tra kỹ trước khi đồng bộ", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        Dim MonChinh As DataView = CType(grdMonChinh.DataSource, DataView)
        Dim MonDongBo As DataView = CType(grdMonDongBo.DataSource, DataView)
        Cursor = Cursors.WaitCursor
        If MonChinh.Count > 0 Then
            Dim ID_mon, i, ID_mon_cu As Integer
            ' CurrentRow.Index indexes the view the grid is bound to, so it follows the grid's
            ' current sort and filter.
            ID_mon = MonChinh(grdMonChinh.CurrentRow.Index)("ID_mon")
            Dim sd As SqlClient.SqlParameter()
            For i = 0 To MonDongBo.Count - 1
                ' Only ticked rows visible under the current filter are merged. The kept subject
                ' is skipped even when ticked, so it is never merged into itself.
                If MonDongBo(i)("Chon") = 1 And MonDongBo(i)("ID_mon") <> ID_mon Then
                    ID_mon_cu = MonDongBo(i)("ID_mon")
                    ReDim sd(1)
                    sd(0) = New SqlClient.SqlParameter("@ID_mon_cu", ID_mon_cu)
                    sd(1) = New SqlClient.SqlParameter("@ID_mon_moi", ID_mon)
                    ' One procedure call per merged subject, passing the old ID and the kept ID.
                    UDB.ExecuteSP("sp_svUpdateMonHocTrung", sd)
                End If
            Next
        End If
        ' Reloading rebuilds both views, so the lists show the data after the merge, with all
        ' ticks and filters cleared.
        LoadMonHoc()
        Cursor = Cursors.Default
        Thongbao("Đã cập nhật thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
    End Sub
    Private Sub frmUpdateMonHoc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cn As New Connect_data
        If cn.ConnectDatabase Then
            SetUpDataGridView(grdMonChinh)
            SetUpDataGridView(grdMonDongBo)
            ' Only the tick is edited in the list of subjects to merge: a code cell left current
            ' while the filter changes would otherwise be written into the row that takes its place.
            For Each c As DataGridViewColumn In grdMonDongBo.Columns
                c.ReadOnly = c.Name <> "Chon"
            Next
            LoadMonHoc()
        Else
            Thongbao("Không kết nối được đến CSDL, bạn hãy thiết lập lại kết nối !", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

    Private Sub txtKy_hieu_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKy_hieu.TextChanged, txtTen_mon.TextChanged
        FillterMonHoc()
    End Sub


    Private Sub txtKy_hieu1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKy_hieu1.TextChanged, txtTen_mon1.TextChanged
        FillterMonHoc1()
    End Sub

    Private Sub frmUpdateMonHoc_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim drawBrush As Brush
        Dim drawRect As New Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 runs the gradient from gBgColor1 at the top to gBgColor2 at the bottom.
        drawBrush = New System.Drawing.Drawing2D.LinearGradientBrush(drawRect, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(drawBrush, 0, 0, Me.Width, Me.Height)
        drawBrush.Dispose()
    End Sub

    Private Sub cmdTimMonTrung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTimMonTrung.Click
        Dim MonChinh As DataView = CType(grdMonChinh.DataSource, DataView)
        Dim MonDongBo As DataView = CType(grdMonDongBo.DataSource, DataView)
        ' Only rows visible under the current filter are searched, and the first name shared by
        ' two different IDs wins.
        For i As Int32 = 0 To MonChinh.Count - 1
            Dim strMonTrung As String = ""
            For j As Int32 = 0 To MonChinh.Count - 1
                If MonChinh(i)("ID_mon") <> MonChinh(j)("ID_mon") And MonChinh(i)("Ten_mon") = MonChinh(j)("Ten_mon") Then
                    strMonTrung = MonChinh(i)("Ten_mon").ToString
                    Exit For
                End If
            Next

            If strMonTrung <> "" Then
                ' Both grids are narrowed to that exact name. This replaces any filter typed in
                ' the text boxes, whose text is left as it was.
                MonChinh.RowFilter = "Ten_mon ='" & strMonTrung.Replace("'", "''") & "'"
                MonDongBo.RowFilter = "Ten_mon ='" & strMonTrung.Replace("'", "''") & "'"
                Exit Sub
            End If
        Next
        ' Reached only when no two visible rows share a name with different IDs.
        Thongbao("Không tìm thấy môn học trùng tên nhau", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
    End Sub

    Private Sub cmdXemDiem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXemDiem.Click
        Dim MonChinh As DataView = CType(grdMonChinh.DataSource, DataView)
        Dim MonDongBo As DataView = CType(grdMonDongBo.DataSource, DataView)
        Cursor = Cursors.WaitCursor
        If MonChinh.Count > 0 Then
            Dim ID_mon, i, ID_mon_cu As Integer
            ID_mon = MonChinh(grdMonChinh.CurrentRow.Index)("ID_mon")
            ' Only the first ticked subject other than the kept one is taken; with none ticked,
            ' ID_mon_cu keeps its default 0 when the dialog opens.
            For i = 0 To MonDongBo.Count - 1
                If MonDongBo(i)("Chon") = 1 And MonDongBo(i)("ID_mon") <> ID_mon Then
                    ID_mon_cu = MonDongBo(i)("ID_mon")
                    Exit For
                End If
            Next
            Dim f As New frmChuongTrinhDaoTaoMonHocDongBoXemDiem
            f.ShowDialog(ID_mon, ID_mon_cu, 0, 0)
        Else
            Thongbao("Không có môn nào được chọn !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
        Cursor = Cursors.Default
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub
End Class

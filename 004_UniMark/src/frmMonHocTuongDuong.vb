' Lets the user pair two subjects as equivalents. The same subject list is loaded into two
' independent grids, each narrowed by its own code and name boxes, and the current row of each
' grid is read when a pair is added. Adding updates the pair if the business layer reports that it
' exists and inserts it otherwise. Removing deletes the pair picked in the equivalence grid after
' a Yes. Both actions reload the equivalence grid through the search handler, so that handler must
' stay callable with Nothing arguments.
Imports System.Drawing.Drawing2D
Imports GarviLin.BLL.Business
Imports GarviLin.Machine

Public Class frmMonHocTuongDuong


#Region " Function && Method "
    ''' <summary>
    ''' Builds an abbreviation from the first character plus the character after each space, hyphen
    ''' or opening parenthesis, unless that next character is a parenthesis or hyphen. For example,
    ''' "Vat ly (A)" gives V, then l, nothing after the second space because '(' follows, then A,
    ''' making "VlA". An empty name returns an empty string.
    ''' </summary>
    Private Function GetKy_hieu(ByVal Ten_mon As String) As String
        Dim i As Integer
        Dim Ky_hieu As String = ""
        Ky_hieu = Mid(Ten_mon, 1, 1)
        ' Mid is 1-based, and the i < Length test stops the lookahead from reading past the last
        ' character.
        For i = 1 To Ten_mon.Length
            If (Mid(Ten_mon, i, 1) = " " Or Mid(Ten_mon, i, 1) = "-" Or Mid(Ten_mon, i, 1) = "(") And i < Ten_mon.Length Then
                If Not (Mid(Ten_mon, i + 1, 1) = "(" Or Mid(Ten_mon, i + 1, 1) = "-") Then Ky_hieu += Mid(Ten_mon, i + 1, 1)
            End If
        Next
        Return Ky_hieu
    End Function

    Private Sub LoadMonHoc()
        ' DISTINCT covers the whole row including So_hoc_trinh, so a subject listed in programs
        ' with different credit values appears once per value.
        Dim StrSQL As String = "select DISTINCT 0 AS Chon, a.*, b.So_hoc_trinh from svMonHoc a INNER JOIN svChuongTrinhDaoTaoChiTiet b ON a.ID_mon=b.ID_mon order by ten_mon"
        ' Queried twice so that each grid gets its own table and DefaultView; if the grids shared
        ' one view, filtering the second list would also change the first.
        Dim tblTmp As DataTable = UDB.SelectTable(StrSQL)
        Dim tblTmp1 As DataTable = UDB.SelectTable(StrSQL)

        grdMonHoc.DataSource = tblTmp.DefaultView
        grdMonHoc1.DataSource = tblTmp1.DefaultView
    End Sub

    Private Sub FillterMonHoc()
        ' Seeded with an always-true clause so each optional condition can be appended with AND;
        ' with both boxes empty, every row shows.
        Dim Filter As String = "1=1"
        Dim DV As DataView = grdMonHoc.DataSource
        Dim DV1 As DataView = grdMonHoc1.DataSource
        Dim DV2 As DataView = grdMonHocTuongDuong.DataSource
        If txtKy_hieu.Text <> "" Then
            ' Quotes are doubled so the typed text stays a literal in the DataView expression, and
            ' the trailing % makes it a starts-with match.
            Filter &= " AND Ky_hieu LIKE '" & txtKy_hieu.Text.Replace("'", "''") & "%'"
        End If

        If txtTen_mon.Text <> "" Then
            Filter &= " AND Ten_mon LIKE '" & txtTen_mon.Text.Replace("'", "''") & "%'"
        End If

        DV.RowFilter = Filter
        ' The same filter also narrows the equivalence list once a search has bound it; the second
        ' picker list is left alone.
        If DV2 IsNot Nothing Then DV2.RowFilter = Filter
    End Sub

    Private Sub FillterMonHoc1()
        Dim Filter As String = "1=1"
        Dim DV As DataView = grdMonHoc.DataSource
        Dim DV1 As DataView = grdMonHoc1.DataSource

        If txtKy_hieu1.Text <> "" Then
            Filter &= " AND Ky_hieu LIKE '" & txtKy_hieu1.Text.Replace("'", "''") & "%'"
        End If

        If txtTen_mon1.Text <> "" Then
            Filter &= " AND Ten_mon LIKE '" & txtTen_mon1.Text.Replace("'", "''") & "%'"
        End If

        ' Drives only the second picker list, so the two lists can show different subjects for
        ' pairing.
        DV1.RowFilter = Filter
    End Sub
#End Region

#Region " Main Button "
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Try
            Dim MonHocTuongDuong As New MonHocTuongDuong_BLL
            ' Binds a fresh view, so any filter set earlier on the equivalence grid is gone until
            ' a filter box changes again.
            grdMonHocTuongDuong.DataSource = MonHocTuongDuong.Load_MonHocTuongDuong_List.DefaultView
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#Region "Form Event"
    Private Sub frmUpdateMonHoc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetUpDataGridView(grdMonHoc)
        SetUpDataGridView(grdMonHoc1)
        SetUpDataGridView(grdMonHocTuongDuong)
        ' A list to pick from, like the first one: a cell left current while the filter changes
        ' would otherwise be written into the row that takes its place.
        grdMonHoc1.ReadOnly = True
        LoadMonHoc()
    End Sub
#End Region

#Region "Main TextBox"
    Private Sub txtKy_hieu_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKy_hieu.TextChanged, txtTen_mon.TextChanged
        FillterMonHoc()
    End Sub
    Private Sub txtKy_hieu1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKy_hieu1.TextChanged, txtTen_mon1.TextChanged
        FillterMonHoc1()
    End Sub
#End Region

    Private Sub frmUpdateMonHoc_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim r As New Rectangle(0, 0, Me.Width, Me.Height)
        ' At 90 degrees the gradient runs top to bottom, from gBgColor1 to gBgColor2, across the
        ' whole form; the brush is disposed after each paint.
        Dim bg As Brush = New LinearGradientBrush(r, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(bg, 0, 0, Me.Width, Me.Height)
        bg.Dispose()
    End Sub

    Private Sub cmdTimMonTrung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim DV As DataView = grdMonHoc.DataSource
        Dim DV1 As DataView = grdMonHoc1.DataSource
        Dim i, j As Integer
        Dim tem As String
        ' Compares each visible row of the first list with every visible row and stops at the
        ' first name carried by two different IDs. For example, two rows with the same name and
        ' IDs 5 and 9 make both lists show just that name.
        For i = 0 To DV.Count - 1
            tem = ""
            For j = 0 To DV.Count - 1
                If DV.Item(i).Item("ID_mon") <> DV.Item(j).Item("ID_mon") And DV.Item(i).Item("Ten_mon") = DV.Item(j).Item("Ten_mon") Then
                    tem = DV.Item(i).Item("Ten_mon").ToString
                    Exit For
                End If
            Next
            If tem <> "" Then
                ' The filter boxes are not cleared, so typing in them replaces this filter.
                DV.RowFilter = "Ten_mon ='" & tem.Replace("'", "''") & "'"
                DV1.RowFilter = "Ten_mon ='" & tem.Replace("'", "''") & "'"
                Exit Sub
            End If
        Next
        Thongbao("Không tìm thấy môn học trùng tên nhau", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub btnAdd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd1.Click
        Try
            Dim objMonHocTuongDuong As New MonHocTuongDuong_BLL
            If grdMonHoc.DataSource IsNot Nothing And grdMonHoc1.DataSource IsNot Nothing Then
                Dim DV1 As DataView = grdMonHoc.DataSource
                Dim DV2 As DataView = grdMonHoc1.DataSource
                ' The grid row index addresses the bound view directly. The credit value comes
                ' from the same row, which matters because a subject can appear once per credit
                ' value.
                Dim pID_mon As Integer = DV1.Item(grdMonHoc.CurrentCell.RowIndex).Item("ID_mon")
                Dim pSo_tin_chi As Double = DV1.Item(grdMonHoc.CurrentCell.RowIndex).Item("So_hoc_trinh")
                Dim pID_mon1 As Integer = DV2.Item(grdMonHoc1.CurrentCell.RowIndex).Item("ID_mon")
                Dim pSo_tin_chi1 As Double = DV2.Item(grdMonHoc1.CurrentCell.RowIndex).Item("So_hoc_trinh")
                ' If the pair already exists, its stored credit values are updated; otherwise it
                ' is inserted. Either way the list is reloaded afterwards.
                If objMonHocTuongDuong.CheckExist_svMonHocTuongDuong(pID_mon, pID_mon1) Then
                    objMonHocTuongDuong.Update_MonHocTuongDuong(pID_mon, pID_mon1, pSo_tin_chi, pSo_tin_chi1)
                    Thongbao("Đã cập nhật môn tương đương thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    objMonHocTuongDuong.Insert_MonHocTuongDuong(pID_mon, pID_mon1, pSo_tin_chi, pSo_tin_chi1)
                    Thongbao("Đã thêm mới môn tương đương thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
                ' Reuses the search handler to reload the list; that handler ignores its
                ' arguments.
                cmdSave_Click(Nothing, Nothing)
            Else
                Thongbao("Không có môn học để thiết lập !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ' Any failure in reading the rows or saving ends here as a message, and nothing is
            ' reloaded.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnReMove1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReMove1.Click
        Try
            Dim objMonHocTuongDuong As New MonHocTuongDuong_BLL
            Dim DV As DataView = grdMonHocTuongDuong.DataSource
            If grdMonHocTuongDuong.DataSource IsNot Nothing Then
                ' The pair of IDs in the current row identifies the record to delete.
                Dim pID_mon As Integer = DV.Item(grdMonHocTuongDuong.CurrentCell.RowIndex).Item("ID_mon")
                Dim pID_mon1 As Integer = DV.Item(grdMonHocTuongDuong.CurrentCell.RowIndex).Item("ID_mon1")

                ' Nothing is deleted or reloaded unless Yes is chosen.
                If Thongbao("Chắc chắn bạn muốn xóa thiết lập môn tương đương không !", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                    objMonHocTuongDuong.Delete_MonHocTuongDuong(pID_mon, pID_mon1)
                    Thongbao("Đã xóa thành công môn tương đương !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

                    cmdSave_Click(Nothing, Nothing)
                End If
            Else
                Thongbao("Không có môn học tương đương để xóa !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class

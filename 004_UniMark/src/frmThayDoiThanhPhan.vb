' A dialog for editing a table of score components that the caller passes in, then checking the
' rows or writing them to the svThanhPhanMon catalogue. The ShowDialog overload stores the table
' before the form loads, and Load binds the table's default view to the grid. The grid's
' DataSource is therefore cast back to a DataView everywhere else. The caller reads Tag once the
' dialog returns: Save sets it to 1 after validation passes, while Close and the add button set it
' to 0.
Imports GarviLin.BLL.Business

Public Class frmThayDoiThanhPhan
    ''' <summary>
    ''' Set only by the ShowDialog overload and read in Load, so the form must be opened through
    ''' that overload or Load fails on a Nothing table.
    ''' </summary>
    Private dtTP As DataTable

    ''' <summary>
    ''' Stops at the first row with a blank ID_thanh_phan. A DBNull ID also counts as blank, because
    ''' its ToString is empty. Ty_le is summed only over rows whose Chon is True, and a blank Ty_le
    ''' adds 0. For example, chosen rates 40 and 60 total 100 and pass, while 30, 30 and 50 total
    ''' 110 and fail.
    ''' </summary>
    Private Function CheckValidate() As Boolean
        Dim dv As DataView = CType(grdViewTP.DataSource, DataView)
        Dim intTyle As Integer = 0
        For i As Integer = 0 To dv.Count - 1
            If dv(i).Item("ID_thanh_phan").ToString = "" Then
                Thongbao("Bạn phải thêm thành phần trước khi lưu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return False
            End If
            If dv(i).Item("Chon").ToString <> "" AndAlso CBool(dv(i).Item("Chon")) Then
                intTyle += IIf(dv(i).Item("Ty_le").ToString = "", 0, dv(i).Item("Ty_le"))
            End If
        Next
        If intTyle > 100 Or intTyle < 0 Then
            Thongbao("Bạn phải nhập tổng tỷ lệ > 0 và <=100 !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Keeps a reference to the caller's table, so grid edits land in that same table. The base
    ''' modal ShowDialog then blocks until Close and raises Load.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal _dtTP As DataTable)
        dtTP = _dtTP
        Me.ShowDialog()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Commits the cell still being typed into the view, so CheckValidate sees its value.
        Me.grdViewTP.EndEdit()
        If Not CheckValidate() Then Return
        ' A 1 tells the caller to keep the edits already made in its table.
        Me.Tag = 1
        Me.Close()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Tag = 0
        Me.Close()
    End Sub

    Private Sub grdViewTP_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdViewTP.DataError
        Thongbao("Nhập sai kiểu dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
    End Sub

    Private Sub grdViewDiem_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewTP.CellEndEdit
        Try
            Dim dv As DataView = CType(grdViewTP.DataSource, DataView)
            ' The grid row index is used as the view index, which works because the grid is bound
            ' straight to the view.
            Dim i As Integer = grdViewTP.CurrentRow.Index
            ' Runs after an edit in any column and reads the group of the current row. A blank
            ' group, or 0 (the value a blank is saved as), is accepted.
            Dim strNhom As String = dv(i).Item("Nhom_thanh_phan").ToString
            ' OrElse keeps CDbl from running on non-numeric text. "12" is rejected because it is
            ' above 10. "2.5" passes because only the range is checked.
            If strNhom <> "" AndAlso strNhom <> "0" AndAlso (Not IsNumeric(strNhom) OrElse CDbl(strNhom) < 1 OrElse CDbl(strNhom) > 10) Then
                Thongbao("Bạn phải nhập nhóm thành phần là số từ 1 đến 10 !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

                ' Clearing the value to DBNull leaves a blank group, which the add button later
                ' writes as 0.
                dv(i).Item("Nhom_thanh_phan") = DBNull.Value
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            ' ToUpper makes the name check ignore case, so "admin" also passes.
            If gobjUser.UserName.ToUpper <> "ADMIN" Then
                Thongbao("Chỉ có admin (người quản lý phần mềm) mới có quyền thay đổi thành phần, bạn liên hệ với admin để được giúp đỡ !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            grdViewTP.EndEdit()
            Dim dv As DataView = CType(grdViewTP.DataSource, DataView)
            ' An empty view returns with no message and leaves the dialog open.
            If dv.Count = 0 Then Return
            Dim obj As New DanhMuc_BLL
            For i As Integer = 0 To dv.Count - 1
                ' A blank ID is passed as 0. When the check returns True, the row is updated by
                ' its ID; otherwise the row is treated as new. On both paths, blank numeric fields
                ' are written as 0 and Chon_mac_dinh is always 1.
                If obj.DanhMuc_CheckName("svThanhPhanMon", "ID_thanh_phan", IIf(dv(i).Item("ID_thanh_phan").ToString = "", 0, dv(i).Item("ID_thanh_phan"))) Then
                    'update record
                    obj.DanhMuc_Update("svThanhPhanMon", "ID_thanh_phan", dv(i).Item("ID_thanh_phan"), _
                                    "STT", IIf(dv(i).Item("STT").ToString = "", 0, dv(i).Item("STT")), _
                                     "Ky_hieu", dv(i).Item("Ky_hieu").ToString, _
                                      "Ten_thanh_phan", dv(i).Item("Ten_thanh_phan").ToString, _
                                      "Ty_le", IIf(dv(i).Item("Ty_le").ToString = "", 0, dv(i).Item("Ty_le")), _
                                       "Chon_mac_dinh", 1, _
                                        "Chuyen_can", IIf(dv(i).Item("Chuyen_can").ToString = "", 0, dv(i).Item("Chuyen_can")), _
                                        "Thuc_hanh", IIf(dv(i).Item("Thuc_hanh").ToString = "", 0, dv(i).Item("Thuc_hanh")), _
                                        "Nhom_thanh_phan", IIf(dv(i).Item("Nhom_thanh_phan").ToString = "", 0, dv(i).Item("Nhom_thanh_phan")), _
                                              "Ty_le_nhom", IIf(dv(i).Item("Ty_le_nhom").ToString = "", 0, dv(i).Item("Ty_le_nhom")), _
                                                "", "")
                Else
                    'insert record
                    If dv(i).Item("STT").ToString <> "" And dv(i).Item("Ky_hieu").ToString <> "" And dv(i).Item("Ten_thanh_phan").ToString <> "" And dv(i).Item("Ty_le").ToString <> "" Then
                        ' Reached only when STT, Ky_hieu, Ten_thanh_phan and Ty_le are all
                        ' non-blank. A new row missing any of them is skipped without a message.
                        obj.DanhMuc_Insert("svThanhPhanMon", "STT", IIf(dv(i).Item("STT").ToString = "", 0, dv(i).Item("STT")), _
                                         "Ky_hieu", dv(i).Item("Ky_hieu").ToString, _
                                         "Ten_thanh_phan", dv(i).Item("Ten_thanh_phan").ToString, _
                                         "Ty_le", IIf(dv(i).Item("Ty_le").ToString = "", 0, dv(i).Item("Ty_le")), _
                                         "Chon_mac_dinh", 1, _
                                           "Chuyen_can", IIf(dv(i).Item("Chuyen_can").ToString = "", 0, dv(i).Item("Chuyen_can")), _
                                           "Thuc_hanh", IIf(dv(i).Item("Thuc_hanh").ToString = "", 0, dv(i).Item("Thuc_hanh")), _
                                        "Nhom_thanh_phan", IIf(dv(i).Item("Nhom_thanh_phan").ToString = "", 0, dv(i).Item("Nhom_thanh_phan")), _
                                              "Ty_le_nhom", IIf(dv(i).Item("Ty_le_nhom").ToString = "", 0, dv(i).Item("Ty_le_nhom")), _
                                                "", "")
                    End If
                End If
            Next
            Thongbao("Bạn đã thêm thành công danh mục điểm thành phần !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ' After writing, Tag is 0, so the caller sees the same result as from the Close
            ' button.
            Me.Tag = 0
            Me.Close()

        Catch ex As Exception
            ' An exception ends the loop, so later rows are not processed and the dialog stays
            ' open.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmThayDoiThanhPhan_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        SetUpDataGridView(grdViewTP)


        ' CheckValidate, CellEndEdit and the add button all depend on this DataView binding for
        ' their casts.
        grdViewTP.DataSource = dtTP.DefaultView
    End Sub

    Private Sub frmNhapDiemThanhPhanLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim ltb As New Rectangle(0, 0, Width, Height)

        Dim lbrush As Brush

        ' An angle of 90 runs the gradient vertically, from gBgColor1 at the top to gBgColor2 at
        ' the bottom. A new brush is created and disposed on every paint.
        lbrush = New Drawing2D.LinearGradientBrush(ltb, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(lbrush, 0, 0, Width, Height)
        lbrush.Dispose()
    End Sub
End Class

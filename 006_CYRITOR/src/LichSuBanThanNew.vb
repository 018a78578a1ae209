' Shows the records belonging to one mID_can_bo in grdViewLichSuBanThan, and lets the user add,
' edit, save, delete checked rows or export the grid to Excel. Load_ThongTin_LichSuBanThan must
' run first, because it stores the owner ID that saving and reloading depend on. Grid selection
' copies the current row into the GroupBox1 text boxes and records its ID. The add and edit flags
' then decide whether cmdSave inserts or updates. After a successful save the list is reloaded.
Imports ThienAn.BLL.Business
Imports ThienAn.Entity.Entity
Public Class LichSuBanThanNew
    ''' <summary>
    ''' The add and edit flags mark the editing mode. Add and Edit set them, and Cancel and Save
    ''' clear them. While either flag is true, grid selection no longer overwrites the text boxes.
    ''' </summary>
    Private add As Boolean = False
    Private edit As Boolean = False
    Private loaded As Boolean = False
    ''' <summary>
    ''' Owner ID set by Load_ThongTin_LichSuBanThan, then reused by cmdSave_Click for the entity and
    ''' for the reload.
    ''' </summary>
    Private mID_can_bo As Integer = 0
    ''' <summary>
    ''' ID of the row currently shown in the text boxes. A value of 0 means no row, and
    ''' cmdEdit_Click refuses to enter edit mode in that case.
    ''' </summary>
    Private mID_lich_su_ban_than As Integer = 0
    ''' <summary>
    ''' Fetches the list through LichSuBanThan_BLL, binds it, updates the count label and returns
    ''' the form to browse mode with disabled, cleared inputs. SetQuyenTruyCap runs last and
    ''' receives the save, add, edit and delete buttons.
    ''' </summary>
    Public Sub Load_ThongTin_LichSuBanThan(ByVal ID_can_bo As Integer)
        Try
            mID_can_bo = ID_can_bo
            mID_lich_su_ban_than = 0
            Dim o_LichSuBanThan As New LichSuBanThan_BLL()
            Dim dt As DataTable = o_LichSuBanThan.Load_LichSuBanThan_List(mID_can_bo)
            SetUpDataGridView(grdViewLichSuBanThan)
            ' The grid is bound to DefaultView because the checkbox, selection and delete handlers
            ' all cast DataSource back to a DataView.
            grdViewLichSuBanThan.DataSource = dt.DefaultView
            ' Shows the number of rows in the view, for example 3 rows gives "3".
            lblTong_so.Text = CStr(dt.DefaultView.Count)
            lblThong_tin_nhan_su.Text = gThong_tin_nhan_su
            VisibleCmd(True)
            Enable_control(GroupBox1, False)
            Clear_value_control(GroupBox1)
            loaded = True
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Builds an entity from one DataRow. An ID column is converted only when its text is
    ''' non-empty, so a DBNull value, whose ToString is empty, leaves the entity's default. The time
    ''' and text columns are copied as strings, and any failure is rethrown to the caller.
    ''' </summary>
    Private Function Converting(ByVal drLichSuBanThan As DataRow) As LichSuBanThan_New
        Try
            Dim oLichSuBanThan As New LichSuBanThan_New()
            If drLichSuBanThan("ID_lich_su_ban_than").ToString <> "" Then oLichSuBanThan.ID_lich_su_ban_than = CInt(drLichSuBanThan("ID_lich_su_ban_than").ToString)
            If drLichSuBanThan("ID_can_bo").ToString <> "" Then oLichSuBanThan.ID_can_bo = CInt(drLichSuBanThan("ID_can_bo").ToString)
            oLichSuBanThan.Thoi_gian1 = drLichSuBanThan("Thoi_gian1").ToString
            oLichSuBanThan.Thoi_gian2 = drLichSuBanThan("Thoi_gian2").ToString
            oLichSuBanThan.Thoi_gian3 = drLichSuBanThan("Thoi_gian3").ToString
            oLichSuBanThan.Lich_su_ban_than1 = drLichSuBanThan("Lich_su_ban_than1").ToString
            oLichSuBanThan.Lich_su_ban_than2 = drLichSuBanThan("Lich_su_ban_than2").ToString
            oLichSuBanThan.Lich_su_ban_than3 = drLichSuBanThan("Lich_su_ban_than3").ToString
            Return oLichSuBanThan
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Only txtThoi_gian1 is required. An empty value puts an error marker beside it, then beeps,
    ''' shows a message, focuses that box and returns False. FocusCtrl keeps the first failing
    ''' control, so focus goes to it when several checks fail.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim FocusCtrl As Control = Nothing
        If ErrorProvider1 IsNot Nothing Then
            ErrorProvider1.Dispose()
        End If
        If txtThoi_gian1.Text = "" Then
            SetErrPro(txtThoi_gian1, ErrorProvider1, "Bạn hãy nhập họ tên !", ErrorIconAlignment.MiddleLeft)
            If FocusCtrl Is Nothing Then FocusCtrl = txtThoi_gian1
        End If
        If FocusCtrl Is Nothing Then
        Else
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            FocusCtrl.Focus()
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Hiển thị Cmd
    ''' </summary>
    Private Sub VisibleCmd(ByVal status As Boolean)
        ' True shows Add, Edit and Delete and hides Save and Cancel, while False does the reverse,
        ' so only one of the two button groups is visible at a time.
        cmdAdd.Visible = status
        cmdEdit.Visible = status
        cmdDelete.Visible = status
        cmdSave.Visible = Not status
        cmdCancel.Visible = Not status
    End Sub
    ''' <summary>
    ''' Writes the checkbox state into the Chon column of every row in the view. cmdDelete_Click
    ''' later reads that column to pick the rows to delete.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            Dim dt As DataView = CType(grdViewLichSuBanThan.DataSource, DataView)
            If dt Is Nothing Then Return
            For i As Integer = dt.Count - 1 To 0 Step -1
                dt(i)("Chon") = chkAll.Checked
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' One handler serves three grid events. It copies the current row's fields into the text boxes
    ''' and records its ID, but returns early in add or edit mode so the user's input survives.
    ''' </summary>
    Private Sub grdViewQuanHeGiaDinh_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewLichSuBanThan.CurrentCellChanged, grdViewLichSuBanThan.DataSourceChanged, grdViewLichSuBanThan.CellClick
        Try
            If add Or edit Then Return
            If grdViewLichSuBanThan Is Nothing OrElse grdViewLichSuBanThan.CurrentRow Is Nothing Then Return
            Dim dt As DataView = CType(grdViewLichSuBanThan.DataSource, DataView)
            Dim iRow As Integer = 0
            iRow = grdViewLichSuBanThan.CurrentRow.Index
            ' Guards against an index outside the view. For example, with 3 rows an index of 3
            ' returns without touching the text boxes.
            If iRow < 0 Or iRow >= dt.Count Then Return
            txtThoi_gian1.Text = dt(iRow)("Thoi_gian1").ToString
            txtThoi_gian2.Text = dt(iRow)("Thoi_gian2").ToString
            txtThoi_gian3.Text = dt(iRow)("Thoi_gian3").ToString
            txtLichSuBanThan1.Text = dt(iRow)("Lich_Su_Ban_Than1").ToString
            txtLichSuBanThan2.Text = dt(iRow)("Lich_Su_Ban_Than2").ToString
            txtLichSuBanThan3.Text = dt(iRow)("Lich_Su_Ban_Than3").ToString
            mID_lich_su_ban_than = CInt(dt(iRow)("ID_lich_su_ban_than"))
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdAdd_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' Switches to edit mode with empty inputs, so Save will call Insert_LichSuBanThan.
        VisibleCmd(False)
        Enable_control(GroupBox1, True)
        Clear_value_control(GroupBox1)
        add = True
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        VisibleCmd(True)
        Enable_control(GroupBox1, False)
        add = False
        edit = False
    End Sub
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' Edit is allowed only after a row has been selected, which is when its ID is greater than
        ' 0.
        If mID_lich_su_ban_than > 0 Then
            VisibleCmd(False)
            Enable_control(GroupBox1, True)
            edit = True
        Else
            Thongbao("Bạn chưa có thông tin nào để sửa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub
    ''' <summary>
    ''' Validates, builds an entity from the text boxes and calls Insert when add is set or Update
    ''' when edit is set. It then shows a message, returns to browse mode and reloads, which also
    ''' resets mID_lich_su_ban_than to 0. The three history texts are trimmed, but the time fields
    ''' are saved as typed.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If ValidForm() = False Then Exit Sub
            Dim oLichSuBanthan As New LichSuBanThan_BLL()
            Dim oLichSuBanthanEntity As New LichSuBanThan_New()
            oLichSuBanthanEntity.ID_can_bo = mID_can_bo
            oLichSuBanthanEntity.Lich_su_ban_than1 = txtLichSuBanThan1.Text.Trim
            oLichSuBanthanEntity.Lich_su_ban_than2 = txtLichSuBanThan2.Text.Trim
            oLichSuBanthanEntity.Lich_su_ban_than3 = txtLichSuBanThan3.Text.Trim
            oLichSuBanthanEntity.ID_lich_su_ban_than = mID_lich_su_ban_than
            oLichSuBanthanEntity.Thoi_gian1 = txtThoi_gian1.Text
            oLichSuBanthanEntity.Thoi_gian2 = txtThoi_gian2.Text
            oLichSuBanthanEntity.Thoi_gian3 = txtThoi_gian3.Text
            If add Then
                oLichSuBanthan.Insert_LichSuBanThan(oLichSuBanthanEntity)
            ElseIf edit Then
                oLichSuBanthan.Update_LichSuBanThan(oLichSuBanthanEntity)
            End If
            Thongbao("Bạn đã cập nhật thành công thông tin về lịch sử bản thân !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            VisibleCmd(True)
            Enable_control(GroupBox1, False)
            edit = False
            add = False
            Call Load_ThongTin_LichSuBanThan(mID_can_bo)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            chkAll.Focus()
            Dim dt As DataView = CType(grdViewLichSuBanThan.DataSource, DataView)
            If dt Is Nothing Then Return
            ' Declining the confirmation leaves both the database and the grid untouched.
            If Thongbao("Bạn có muốn xóa lịch sử bản thân này không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then Return
            Dim oLichSuBanThan As New LichSuBanThan_BLL()
            Dim iReturn As Integer = 0
            ' Deletes checked rows from the database and the view. The loop walks backward because
            ' deleting a row shifts the indexes after it. For example, with rows 0 to 2 where rows
            ' 1 and 2 are checked, row 2 goes first and row 1 keeps its index.
            For i As Integer = dt.Count - 1 To 0 Step -1
                If CBool(dt(i)("Chon")) Then
                    iReturn += 1
                    oLichSuBanThan.Delete_LichSuBanThan(CInt(dt(i)("ID_lich_su_ban_than")))
                    dt(i).Delete()
                End If
            Next
            grdViewLichSuBanThan.DataSource = dt
            ' The count now reflects only the remaining rows, and iReturn decides between the
            ' success message and the nothing-selected message.
            lblTong_so.Text = CStr(dt.Count)
            If iReturn > 0 Then
                Thongbao("Bạn đã xóa thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn chưa chọn bản ghi nào để xóa !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            ' Export is skipped with a message when the grid has no data source.
            If grdViewLichSuBanThan.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            Dim objEx As New ThienAn.UniLibrary.ExportToExcel
            ' Exports the grid as shown to Excel, using Times New Roman at size 12.
            objEx.ExportFromDataGridViewToExcel(grdViewLichSuBanThan, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class

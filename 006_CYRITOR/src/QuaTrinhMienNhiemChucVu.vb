' Manages, on a form, the position-removal records of one staff member.
' Load_QuaTrinhMienNhiemChucVu sets the member ID, fills the position combo and binds the grid,
' and every successful save reloads through it. The Add and Edit flags work as a small mode
' switch: with both False the form is browsing, and clicking or rebinding the grid copies the
' current row into the inputs through Converting; with either set, the inputs are unlocked and the
' buttons swapped until Save or Cancel clears them. Save validates with CheckInputData, builds an
' entity from the inputs and inserts or updates it, while Delete removes every row whose Chon
' column is ticked.
Imports GarviLin.BLL.Business
Imports GarviLin.UniLibrary
Imports GarviLin.Entity
Imports GarviLin.Entity.Entity
Imports System.Drawing

Public Class QuaTrinhMienNhiemChucVu

#Region " Members Fields "
    ''' <summary>
    ''' Staff member whose records are shown; Save refuses to run while this is 0, so
    ''' Load_QuaTrinhMienNhiemChucVu must be called first.
    ''' </summary>
    Private mID_can_bo As Integer = 0
    ''' <summary>
    ''' Key of the row last copied into the inputs by the grid handler; reset to 0 on each load, and
    ''' Edit is refused unless it is above 0.
    ''' </summary>
    Private mID_mien_nhiem_chuc_vu As Integer = 0
    Private mSo_quyet_dinh_mien_nhiem As String = ""
    ''' <summary>
    ''' Add and Edit are never both True: each button handler sets one and clears the other, and
    ''' Save and Cancel clear both, which means browsing.
    ''' </summary>
    Dim Add As Boolean = False
    Dim Edit As Boolean = False
#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Fills the position combo from this staff member's appointment list, so mID_can_bo must
    ''' already be set; whatever value the combo then carries is what Save stores as
    ''' ID_bo_nhiem_chuc_vu.
    ''' </summary>
    Private Sub Load_danh_muc()
        Dim objBL As New BoNhiemChucVu_BLL
        Dim dt As DataTable
        dt = objBL.Load_BoNhiemChucVu_List(mID_can_bo)
        FillCombo(cmbChuc_vu, dt)
    End Sub

    Public Sub Load_QuaTrinhMienNhiemChucVu(ByVal ID_can_bo As Integer)
        Try
            Dim objBL As New MienNhiemChucVu_BLL
            ' Inputs start locked; this reload is also what locks them again after a save.
            Enable_control(GroupBox1, False)
            SetUpDataGridView(grdViewQuaTrinhMienNhiemChucVu)
            mID_can_bo = ID_can_bo
            ' Clears the selected record before rebinding, so Edit stays refused unless the grid
            ' handler picks a row from the new data.
            mID_mien_nhiem_chuc_vu = 0
            Load_danh_muc()
            Dim dt As DataTable
            dt = objBL.Load_MienNhiemChucVu(ID_can_bo)
            ' Assigning the view raises DataSourceChanged, which the grid handler also listens to,
            ' so the current row may be copied into the inputs straight away.
            grdViewQuaTrinhMienNhiemChucVu.DataSource = dt.DefaultView
            lblTong_so.Text = dt.DefaultView.Count
            lblThong_tin_nhan_su.Text = gThong_tin_nhan_su
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' True enters edit mode, showing only Save and Cancel; False returns to browsing, showing only
    ''' Add, Edit and Delete.
    ''' </summary>
    Private Sub Visible_Control(ByVal Status As Boolean)
        cmdSave.Visible = Status
        cmdCancel.Visible = Status
        cmdAdd.Visible = Not Status
        cmdEdit.Visible = Not Status
        cmdDelete.Visible = Not Status
    End Sub

    ''' <summary>
    ''' Checks both required combos before reporting, so each missing field gets its own error mark,
    ''' then focuses the first failure in check order; with neither chosen, both are marked and
    ''' focus goes to the position combo.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim invalidControl As Control = Nothing
        If ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()

        ' Zero or a negative value counts as no position chosen.
        If cmbChuc_vu.SelectedValue <= 0 Then
            SetErrPro(cmbChuc_vu, ErrorProvider1, "Bạn phải chọn chức vụ bổ nhiệm!", ErrorIconAlignment.MiddleLeft)
            If invalidControl Is Nothing Then invalidControl = cmbChuc_vu
        End If

        If cmbHinh_thuc_mien_nhiem.SelectedIndex < 0 Then
            SetErrPro(cmbHinh_thuc_mien_nhiem, ErrorProvider1, "Bạn phải chọn hình thức miễn nhiệm!", ErrorIconAlignment.MiddleLeft)
            If invalidControl Is Nothing Then invalidControl = cmbHinh_thuc_mien_nhiem
        End If

        If invalidControl IsNot Nothing Then
            Beep()
            Call Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            CheckInputData = False
            invalidControl.Focus()
        Else
            CheckInputData = True
        End If
    End Function

    ''' <summary>
    ''' Copies one grid row into an entity. Keys and dates are set only when the column text is
    ''' non-empty, because a database null gives an empty string through ToString; the entity then
    ''' keeps its defaults, such as 0 or the default Date.
    ''' </summary>
    Private Function Converting(ByVal drMienNhiemChucVu As DataRow) As MienNhiemChucVu
        Try
            Converting = New MienNhiemChucVu

            If drMienNhiemChucVu("ID_mien_nhiem_chuc_vu").ToString <> "" Then Converting.ID_mien_nhiem_chuc_vu = CInt(drMienNhiemChucVu("ID_mien_nhiem_chuc_vu").ToString)
            If drMienNhiemChucVu("ID_can_bo").ToString <> "" Then Converting.ID_can_bo = CInt(drMienNhiemChucVu("ID_can_bo").ToString)
            If drMienNhiemChucVu("ID_bo_nhiem_chuc_vu").ToString <> "" Then Converting.ID_bo_nhiem_chuc_vu = CInt(drMienNhiemChucVu("ID_bo_nhiem_chuc_vu").ToString)
            ' Kept as text, but Save writes the removal-form combo's index here and the grid
            ' handler feeds it back into SelectedIndex, so the stored value is that index: "2"
            ' selects the third item.
            Converting.Hinh_thuc_mien_nhiem = drMienNhiemChucVu("Hinh_thuc_mien_nhiem").ToString
            Converting.So_quyet_dinh_mien_nhiem = drMienNhiemChucVu("So_quyet_dinh_mien_nhiem").ToString
            If drMienNhiemChucVu("Ngay_quyet_dinh_mien_nhiem").ToString <> "" Then Converting.Ngay_quyet_dinh_mien_nhiem = CDate(drMienNhiemChucVu("Ngay_quyet_dinh_mien_nhiem").ToString)
            Converting.Nguoi_quyet_dinh_mien_nhiem = drMienNhiemChucVu("Nguoi_quyet_dinh_mien_nhiem").ToString
            Converting.Co_quan_quyet_dinh_mien_nhiem = drMienNhiemChucVu("Co_quan_quyet_dinh_mien_nhiem").ToString
            Converting.Ly_do_mien_nhiem = drMienNhiemChucVu("Ly_do_mien_nhiem").ToString
            Converting.Ghi_chu_mien_nhiem = drMienNhiemChucVu("Ghi_chu_mien_nhiem").ToString


            Converting.CreateUserName = drMienNhiemChucVu("CreateUserName").ToString
            Converting.ModifyUserName = drMienNhiemChucVu("ModifyUserName").ToString
            If drMienNhiemChucVu("CreateDate").ToString <> "" Then Converting.CreateDate = CDate(drMienNhiemChucVu("CreateDate").ToString)
            If drMienNhiemChucVu("ModifyDate").ToString <> "" Then Converting.ModifyDate = CDate(drMienNhiemChucVu("ModifyDate").ToString)
        Catch ex As Exception
            ' Any failure goes up to the grid handler, which reports the message.
            Throw ex
        End Try
    End Function

#End Region

#Region " Event Controls "

  
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Add = True
        Edit = False
        Visible_Control(True)
        Enable_control(GroupBox1, True)
        ' Add starts from empty inputs, whereas Edit keeps the values already copied from the
        ' selected row.
        Clear_value_control(GroupBox1)
    End Sub
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If mID_mien_nhiem_chuc_vu > 0 Then
            Add = False
            Edit = True
            Visible_Control(True)
            Enable_control(GroupBox1, True)
        Else
            Thongbao("Bạn chưa có thông tin nào để sửa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Cancel locks the inputs without restoring them; they keep whatever was typed until the
        ' next grid selection copies a row in.
        Visible_Control(False)
        Enable_control(GroupBox1, False)
        Add = False
        Edit = False
    End Sub
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            lblTong_so.Focus()
            Visible_Control(False)
            Enable_control(GroupBox1, False)
            Dim objBL As New MienNhiemChucVu_BLL
            Dim dv As DataView = grdViewQuaTrinhMienNhiemChucVu.DataSource
            Dim cnt As Integer = 0
            ' Walks the view backwards because a deleted row leaves the view and shifts later
            ' indexes down; with three rows where rows 0 and 2 are ticked, i=2 deletes, i=1 is
            ' skipped, i=0 deletes, and one row is left.
            Dim n As Integer = dv.Count - 1
            Dim i As Integer
            For i = n To 0 Step -1
                If dv.Item(i).Item("Chon") Then
                    cnt = cnt + 1
                    ' The database delete runs before the row leaves the view; if it throws, the
                    ' catch reports the message and the remaining ticked rows are left untouched.
                    objBL.Delete_MienNhiemChucVu(dv.Item(i).Item("ID_mien_nhiem_chuc_vu"))
                    dv.Item(i).Delete()
                End If
            Next i
            If cnt > 0 Then
                Thongbao("Bạn xóa thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn chưa chọn bản ghi nào để xóa!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
            grdViewQuaTrinhMienNhiemChucVu.DataSource = dv
            ' Shows the number of rows left in the view after deletion.
            lblTong_so.Text = dv.Count
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            ' Nothing is bound before the first load, so there is nothing to tick.
            If grdViewQuaTrinhMienNhiemChucVu.DataSource Is Nothing Then Exit Sub
            Dim dv As DataView = grdViewQuaTrinhMienNhiemChucVu.DataSource
            Dim i As Integer
            For i = 0 To dv.Count - 1
                ' Sets Chon on every row in the view, which is the column Delete reads to choose
                ' rows.
                dv.Item(i).Item("Chon") = chkAll.Checked
            Next
            grdViewQuaTrinhMienNhiemChucVu.DataSource = dv

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Without a loaded staff member, nothing is saved.
            If mID_can_bo > 0 Then
                If CheckInputData() Then
                    Dim objMienNhiemChucVu As New MienNhiemChucVu
                    Dim objBL As New MienNhiemChucVu_BLL
                    objMienNhiemChucVu.ID_can_bo = mID_can_bo
                    objMienNhiemChucVu.Co_quan_quyet_dinh_mien_nhiem = txtCo_quan_quyet_dinh_mien_nhiem.Text
                    objMienNhiemChucVu.Ghi_chu_mien_nhiem = txtGhi_chu_mien_nhiem.Text
                    ' The combo's index is what gets stored for the removal form, not its text.
                    objMienNhiemChucVu.Hinh_thuc_mien_nhiem = cmbHinh_thuc_mien_nhiem.SelectedIndex
                    objMienNhiemChucVu.ID_bo_nhiem_chuc_vu = cmbChuc_vu.SelectedValue
                    objMienNhiemChucVu.Ly_do_mien_nhiem = txtLy_do_mien_nhiem.Text
                    ' An unchecked picker leaves the date at its default, which the grid handler
                    ' later reads as no date and unchecks the picker.
                    If dtpNgay_quyet_dinh_mien_nhiem.Checked Then
                        objMienNhiemChucVu.Ngay_quyet_dinh_mien_nhiem = dtpNgay_quyet_dinh_mien_nhiem.Value.Date
                    End If
                    objMienNhiemChucVu.Nguoi_quyet_dinh_mien_nhiem = txtNguoi_quyet_dinh_mien_nhiem.Text
                    objMienNhiemChucVu.So_quyet_dinh_mien_nhiem = txtSo_quyet_dinh_mien_nhiem.Text

                    If Add Then
                        ' An insert happens only when this appointment has no removal record yet.
                        ' Otherwise nothing is written, the user is told, and the form stays in
                        ' add mode.
                        If Not objBL.CheckExist_hrMienNhiemChucVu(objMienNhiemChucVu.ID_bo_nhiem_chuc_vu) Then
                            objBL.Insert_MienNhiemChucVu(objMienNhiemChucVu)
                        Else
                            Thongbao("Chức vụ này đã có thông tin miễn nhiệm!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            Exit Sub
                        End If
                    ElseIf Edit Then
                        ' Edit overwrites the record last selected in the grid.
                        objMienNhiemChucVu.ID_mien_nhiem_chuc_vu = mID_mien_nhiem_chuc_vu
                        objBL.Update_MienNhiemChucVu(objMienNhiemChucVu)
                    End If
                    Visible_Control(False)
                    Add = False
                    Edit = False
                    Thongbao("Bạn đã thêm thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    ' Reloading locks the inputs again, resets the selected key, and refreshes
                    ' both the combo and the grid.
                    Load_QuaTrinhMienNhiemChucVu(mID_can_bo)
                End If
            Else
                Thongbao("Bạn phải chọn cán bộ!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub grdViewQuaTrinhChucVu_CellClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewQuaTrinhMienNhiemChucVu.CellClick, grdViewQuaTrinhMienNhiemChucVu.DataSourceChanged
        Try
            ' While adding or editing, grid clicks and rebinding leave the inputs alone so typed
            ' values are not overwritten.
            If Not Add And Not Edit Then
                If grdViewQuaTrinhMienNhiemChucVu IsNot Nothing AndAlso grdViewQuaTrinhMienNhiemChucVu.CurrentRow IsNot Nothing Then
                    Dim dv As DataView = grdViewQuaTrinhMienNhiemChucVu.DataSource
                    Dim index As Integer = 0
                    index = grdViewQuaTrinhMienNhiemChucVu.CurrentRow.Index
                    ' Skips the copy when the grid reports no usable row.
                    If index < 0 Then Exit Sub
                    Dim dv2 As DataView = grdViewQuaTrinhMienNhiemChucVu.DataSource
                    Dim objID_MienNhiemChucVu_ As New MienNhiemChucVu
                    objID_MienNhiemChucVu_ = Converting(dv2(index).Row)

                    mID_mien_nhiem_chuc_vu = objID_MienNhiemChucVu_.ID_mien_nhiem_chuc_vu
                    mSo_quyet_dinh_mien_nhiem = objID_MienNhiemChucVu_.So_quyet_dinh_mien_nhiem
                    ' Mono's combo given an appointment no item holds, from an item other than its first, shows its first: cleared first, it stays empty.
                    cmbChuc_vu.SelectedIndex = -1
                    cmbChuc_vu.SelectedValue = objID_MienNhiemChucVu_.ID_bo_nhiem_chuc_vu
                    ' The stored text is converted back to an index here, matching how Save wrote
                    ' it.
                    cmbHinh_thuc_mien_nhiem.SelectedIndex = objID_MienNhiemChucVu_.Hinh_thuc_mien_nhiem
                    txtSo_quyet_dinh_mien_nhiem.Text = objID_MienNhiemChucVu_.So_quyet_dinh_mien_nhiem
                    ' A row with no date left the entity at the default Date, which equals
                    ' Nothing, so the picker is unchecked instead of showing that default.
                    If objID_MienNhiemChucVu_.Ngay_quyet_dinh_mien_nhiem <> Nothing Then
                        dtpNgay_quyet_dinh_mien_nhiem.Checked = True
                        dtpNgay_quyet_dinh_mien_nhiem.Value = objID_MienNhiemChucVu_.Ngay_quyet_dinh_mien_nhiem
                    Else
                        dtpNgay_quyet_dinh_mien_nhiem.Checked = False
                    End If
                    txtNguoi_quyet_dinh_mien_nhiem.Text = objID_MienNhiemChucVu_.Nguoi_quyet_dinh_mien_nhiem
                    txtCo_quan_quyet_dinh_mien_nhiem.Text = objID_MienNhiemChucVu_.Co_quan_quyet_dinh_mien_nhiem
                    txtLy_do_mien_nhiem.Text = objID_MienNhiemChucVu_.Ly_do_mien_nhiem
                    txtGhi_chu_mien_nhiem.Text = objID_MienNhiemChucVu_.Ghi_chu_mien_nhiem
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            ' Nothing is bound before the first load, so the export is skipped with a message.
            If grdViewQuaTrinhMienNhiemChucVu.DataSource Is Nothing Then Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter) : Exit Sub
            Dim objToExcel As New ExportToExcel
            objToExcel.ExportFromDataGridViewToExcel(grdViewQuaTrinhMienNhiemChucVu, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region


    Private Sub cmbHinh_thuc_mien_nhiem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbHinh_thuc_mien_nhiem.KeyDown
        Try
            ' The Delete key empties the removal-form combo; CheckInputData then rejects the save
            ' until a form is chosen again.
            If e.KeyCode = Keys.Delete Then cmbHinh_thuc_mien_nhiem.SelectedIndex = -1 : cmbHinh_thuc_mien_nhiem.Text = ""
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class

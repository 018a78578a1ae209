' A Windows Forms control that lists one ID_can_bo's yearly DanhGiaCanBo records in a grid and
' lets the user add, edit, delete, export and auto-classify them. Load_QuaTrinhDanhGia must run
' first: it stores the ID in mID_can_bo, binds the grid to a DataView from DanhGiaCanBo_BLL and
' fills the combo boxes. Clicking Add or Edit sets the matching mode flag and swaps the visible
' buttons; Save or Cancel clears both flags. While either flag is set, the three grid handlers
' stop copying the selected row into the input fields, so values being typed are not overwritten.
Imports GarviLin.UniLibrary
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Public Class DanhGiaCanBoControl
    ''' <summary>
    ''' Holds the ID given to Load_QuaTrinhDanhGia. Save acts only when it is above zero, and Delete
    ''' passes it as the first key.
    ''' </summary>
    Private mID_can_bo As Integer = 0
    ''' <summary>
    ''' Add and Edit are the form's mode flags. Edit alone picks Update over Insert in
    ''' cmdSave_Click, and either one blocks the grid-to-field copying.
    ''' </summary>
    Private Add As Boolean = False
    Private Edit As Boolean = False
    Private Sub Load_danh_muc()
        ' Fills cmbKet_qua_danh_gia from hrKetQuaDanhGia with ID_ket_qua_danh_gia as the value,
        ' the same column the score lookup in txtTong_diem_danh_gia_Leave selects by.
        Call mdlDanhMuc.Danh_muc(cmbKet_qua_danh_gia, "hrKetQuaDanhGia", "ID_ket_qua_danh_gia", "Ket_qua_danh_gia")
        Call mdlCommon.Add_Nam(cmbNamDanhGia)
        Call SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
    End Sub
    ''' <summary>
    ''' Runs again after every save, so the combo lists are refilled each time along with the grid.
    ''' </summary>
    Public Sub Load_QuaTrinhDanhGia(ByVal ID_can_bo As Integer)
        Try
            Call Load_danh_muc()
            Dim dtb As DataTable
            Dim DanhGiaCanBo As DanhGiaCanBo_BLL
            DanhGiaCanBo = New DanhGiaCanBo_BLL
            ' Passes False to Enable_control for GroupBox1 before binding, so a fresh load starts
            ' in view mode.
            Call Enable_control(GroupBox1, False)
            Call SetUpDataGridView(grdViewDanhGiaCanBo)
            mID_can_bo = ID_can_bo
            dtb = DanhGiaCanBo.Load_DanhGiaCanBo_Load(ID_can_bo)
            ' Binding the DefaultView raises DataSourceChanged, which copies the current row into
            ' the input fields unless Add or Edit is set.
            grdViewDanhGiaCanBo.DataSource = dtb.DefaultView
            ' Thông tin nhân viên
            lblThong_tin_nhan_su.Text = gThong_tin_nhan_su
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Shows either Save/Cancel or Add/Edit/Delete, never both groups, so the user can only finish
    ''' or leave the current mode.
    ''' </summary>
    Private Sub Visible_Control(ByVal Status As Boolean)
        cmdSave.Visible = Status
        cmdCancel.Visible = Status
        cmdAdd.Visible = Not Status
        cmdEdit.Visible = Not Status
        cmdDelete.Visible = Not Status
    End Sub
    '================================================================================================
    'Date create 08/03/2012
    'Purpose Kiem tra du lieu nhap khi save
    '================================================================================================
    Private Function CheckInputData() As Boolean
        'KIỂM TRA HỢP LỆ DỮ LIỆU NHẬP VÀO
        Dim objControl As Control = Nothing
        ' Disposing the provider drops the red marks left by an earlier failed check before the
        ' fields are tested again.
        If Not ErrorProvider1 Is Nothing Then ErrorProvider1.Dispose()
        ''''Năm đánh giá''''
        If (cmbNamDanhGia.Text = "") Then
            Call SetErrPro(cmbNamDanhGia, ErrorProvider1, "Bạn phải chọn năm đánh giá!", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then objControl = cmbNamDanhGia
        End If
        ''''Tổng điểm đánh giá''''
        If txtTong_diem_danh_gia.Text.Trim = "" Then
            Call SetErrPro(txtTong_diem_danh_gia, ErrorProvider1, "Bạn phải nhập tổng điểm đánh giá!", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then objControl = txtTong_diem_danh_gia
        End If
        ' The Trim <> "" guard keeps this check apart from the empty check above, so a blank score
        ' gets one message, not two.
        If txtTong_diem_danh_gia.Text.Trim <> "" AndAlso Not IsNumeric(txtTong_diem_danh_gia.Text.Trim) Then
            Call SetErrPro(txtTong_diem_danh_gia, ErrorProvider1, "Bạn phải nhập tổng điểm đánh giá là một số!", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then objControl = txtTong_diem_danh_gia
        End If
        ''''Kết quả đánh giá''''
        If cmbKet_qua_danh_gia.SelectedIndex < 0 Then
            Call SetErrPro(cmbKet_qua_danh_gia, ErrorProvider1, "Bạn phải xếp loại đánh giá!", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then objControl = cmbKet_qua_danh_gia
        End If
        'END KIỂM TRA DỮ LIỆU
        If objControl Is Nothing Then
            CheckInputData = True
        Else
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            CheckInputData = False
            objControl.Focus()
        End If
    End Function
    ''' <summary>
    ''' Builds a DanhGiaCanBo from a grid row. Numeric and date columns are set only when their text
    ''' is non-empty, because DBNull.ToString gives "" and CInt, CDbl or CDate would fail on it.
    ''' Text columns are copied as they are, so a null becomes "".
    ''' </summary>
    Private Function Converting(ByVal drDanhGiaCanBo As DataRow) As DanhGiaCanBo
        Try
            Dim DanhGiaCanBo As DanhGiaCanBo
            DanhGiaCanBo = New DanhGiaCanBo
            If drDanhGiaCanBo("ID_can_bo").ToString <> "" Then DanhGiaCanBo.ID_can_bo = CInt(drDanhGiaCanBo("ID_can_bo").ToString)
            If drDanhGiaCanBo("ID_ket_qua_danh_gia").ToString <> "" Then DanhGiaCanBo.ID_ket_qua_danh_gia = CInt(drDanhGiaCanBo("ID_ket_qua_danh_gia").ToString)
            If drDanhGiaCanBo("Nam_danh_gia").ToString <> "" Then DanhGiaCanBo.Nam_danh_gia = CInt(drDanhGiaCanBo("Nam_danh_gia").ToString)
            If drDanhGiaCanBo("Tong_diem_danh_gia").ToString <> "" Then DanhGiaCanBo.Tong_diem_danh_gia = CDbl(drDanhGiaCanBo("Tong_diem_danh_gia").ToString)
            DanhGiaCanBo.Ghi_chu_danh_gia = drDanhGiaCanBo("Ghi_chu_danh_gia").ToString
            DanhGiaCanBo.CreateUserName = drDanhGiaCanBo("CreateUserName").ToString
            DanhGiaCanBo.ModifyUserName = drDanhGiaCanBo("ModifyUserName").ToString
            If drDanhGiaCanBo("CreateDate").ToString <> "" Then DanhGiaCanBo.CreateDate = CDate(drDanhGiaCanBo("CreateDate").ToString)
            If drDanhGiaCanBo("ModifyDate").ToString <> "" Then DanhGiaCanBo.ModifyDate = CDate(drDanhGiaCanBo("ModifyDate").ToString)

            Return DanhGiaCanBo
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Add = True
        Edit = False
        Visible_Control(True)
        Call Enable_control(GroupBox1, True)
        Call Clear_value_control(GroupBox1)
        ' Preselects the current year in cmbNamDanhGia by value. Clearing the classification next
        ' forces a deliberate choice, which CheckInputData enforces.
        cmbNamDanhGia.SelectedValue = Year(Date.Now)
        cmbKet_qua_danh_gia.SelectedIndex = -1
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try

            ' With no bound data there is no record to edit, so the mode is left unchanged.
            If grdViewDanhGiaCanBo.DataSource Is Nothing Then Return
            Add = False
            Edit = True
            Visible_Control(True)
            Call Enable_control(GroupBox1, True)
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            Visible_Control(False)
            Call Enable_control(GroupBox1, False)
            Add = False
            Edit = False
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            ' Commits any pending cell edit so a check box the user just ticked is already in the
            ' Chon column before the loop reads it.
            Me.grdViewDanhGiaCanBo.EndEdit()
            Visible_Control(False)
            Call Enable_control(GroupBox1, False)
            Dim k As Integer = 0
            Dim DanhGiaCanBo As DanhGiaCanBo_BLL
            DanhGiaCanBo = New DanhGiaCanBo_BLL
            Dim dv As DataView
            dv = grdViewDanhGiaCanBo.DataSource
            ' Walks the view from the end because each dv(i).Delete() drops that row from the
            ' view, shifting the indexes after it. Going backward keeps the indexes still to visit
            ' valid.
            For i As Integer = dv.Count - 1 To 0 Step -1
                If CBool(dv(i).Item("Chon")) Then
                    k += 1
                    Dim iID_can_bo As Integer = 0
                    Dim iID_the_dang_ky As Integer = 0
                    ' The row's Nam_danh_gia value goes into iID_can_bo and is passed as the
                    ' second key, with mID_can_bo as the first.
                    iID_can_bo = dv(i).Item("Nam_danh_gia")
                    DanhGiaCanBo.Delete_DanhGiaCanBo(mID_can_bo, iID_can_bo)
                    dv(i).Delete()
                End If
            Next
            ' k counts the deleted rows, so zero ticked rows give the "nothing selected" message
            ' instead of the success message.
            If k > 0 Then
                Thongbao("Bạn đã xóa thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn chưa chọn bản ghi nào để xóa!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
            grdViewDanhGiaCanBo.DataSource = dv
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' When no ID has been loaded, nothing is saved, but the code below still resets the
            ' buttons and mode flags.
            If mID_can_bo > 0 Then
                If CheckInputData() = False Then Exit Sub
                Dim DanhGiaCanBo As DanhGiaCanBo_BLL
                Dim objDanhGiaCanBo As DanhGiaCanBo
                DanhGiaCanBo = New DanhGiaCanBo_BLL
                objDanhGiaCanBo = New DanhGiaCanBo

                objDanhGiaCanBo.ID_can_bo = mID_can_bo
                objDanhGiaCanBo.Nam_danh_gia = cmbNamDanhGia.SelectedValue
                ' The trimmed text is converted implicitly to the property's type. CheckInputData
                ' has already rejected empty or non-numeric text, so the conversion has valid
                ' input.
                objDanhGiaCanBo.Tong_diem_danh_gia = txtTong_diem_danh_gia.Text.Trim
                objDanhGiaCanBo.ID_ket_qua_danh_gia = cmbKet_qua_danh_gia.SelectedValue
                objDanhGiaCanBo.Ghi_chu_danh_gia = txtGhi_chu_danh_gia.Text.Trim

                ' Edit selects Update. Add mode, and the case where neither flag is set, both go
                ' to Insert.
                If Edit = True Then
                    DanhGiaCanBo.Update_DanhGiaCanBo(objDanhGiaCanBo)
                Else
                    DanhGiaCanBo.Insert_DanhGiaCanBo(objDanhGiaCanBo)
                End If

                ' Reloading while Add or Edit is still set makes the DataSourceChanged handler
                ' exit early, so the fields keep the values just saved until a row is selected.
                Call Load_QuaTrinhDanhGia(mID_can_bo)
                Thongbao("Lưu thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
            Visible_Control(False)
            Call Enable_control(GroupBox1, False)
            Add = False
            Edit = False

        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub grdViewDanhGiaCanBo_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewDanhGiaCanBo.CellClick
        Try
            ' Leaves the input fields alone while the user is adding or editing, so a click on the
            ' grid does not replace typed values.
            If Add = True Or Edit = True Then Exit Sub
            If grdViewDanhGiaCanBo Is Nothing Then Exit Sub
            If grdViewDanhGiaCanBo.CurrentRow Is Nothing Then Exit Sub
            Dim dv As DataView
            dv = grdViewDanhGiaCanBo.DataSource

            Dim rowIndex As Integer = 0
            rowIndex = grdViewDanhGiaCanBo.CurrentRow.Index
            If rowIndex < 0 Then Return

            Dim dvDanhGiaCanBo As DataView
            dvDanhGiaCanBo = grdViewDanhGiaCanBo.DataSource

            Dim obDanhGiaCanBo As New DanhGiaCanBo
            ' Converts through Converting so empty database values keep the object's default
            ' values rather than failing a cast.
            obDanhGiaCanBo = Converting(dvDanhGiaCanBo(rowIndex).Row())

            cmbNamDanhGia.SelectedValue = obDanhGiaCanBo.Nam_danh_gia
            cmbKet_qua_danh_gia.SelectedValue = obDanhGiaCanBo.ID_ket_qua_danh_gia
            txtTong_diem_danh_gia.Text = obDanhGiaCanBo.Tong_diem_danh_gia
            txtGhi_chu_danh_gia.Text = obDanhGiaCanBo.Ghi_chu_danh_gia

        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub chkAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            If grdViewDanhGiaCanBo.DataSource Is Nothing Then Return
            Dim dv As DataView
            dv = grdViewDanhGiaCanBo.DataSource
            ' Sets Chon on every row currently in the view to the header check box's state, which
            ' cmdDelete_Click then reads to pick the rows to remove.
            For i As Integer = 0 To dv.Count - 1
                dv(i).Item("Chon") = chkAll.Checked
            Next
            grdViewDanhGiaCanBo.DataSource = dv
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            If grdViewDanhGiaCanBo.DataSource Is Nothing Then
                Call Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim excPort As New ExportToExcel
            ' Exports the grid as it is bound, passing Nothing, 1, 1 and a Times New Roman 12 font
            ' to ExportToExcel.
            excPort.ExportFromDataGridViewToExcel(grdViewDanhGiaCanBo, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub txtTong_diem_danh_gia_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTong_diem_danh_gia.Leave
        Try
            ' Runs when focus leaves the score box. Non-numeric text and values below 0 or above
            ' 100 each show a message, and only a valid number goes on to the classification
            ' lookup.
            If txtTong_diem_danh_gia.Text.Trim <> "" AndAlso Not IsNumeric(txtTong_diem_danh_gia.Text.Trim) Then
                Call Thongbao("Tổng điểm đánh giá phải là số!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

            ElseIf txtTong_diem_danh_gia.Text.Trim <> "" AndAlso (CDbl(txtTong_diem_danh_gia.Text.Trim) < 0 Or CDbl(txtTong_diem_danh_gia.Text.Trim) > 100) Then
                Call Thongbao("Tổng điểm đánh giá phải lớn hơn 0 và nhỏ hơn 100", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ElseIf txtTong_diem_danh_gia.Text.Trim <> "" Then
                ' Formats the score with the invariant culture so the SQL gets a "." decimal
                ' separator whatever the user's locale is. For example, 7,5 typed under a comma
                ' culture becomes 7.5.
                Dim sDiem As String = CDbl(txtTong_diem_danh_gia.Text.Trim).ToString(Globalization.CultureInfo.InvariantCulture)
                ' Picks the band where Tu_diem_danh_gia <= score < Den_diem_danh_gia. A band from
                ' 80 to 90 matches 80 and 89.5 but not 90, which falls to the next band.
                Dim SQL As String = "Select ID_ket_qua_danh_gia, Ket_qua_danh_gia from hrKetQuaDanhGia where Tu_diem_danh_gia <= " & sDiem & " And Den_diem_danh_gia >" & sDiem

                Dim objDanhMuc_BLL As New DanhMuc_BLL
                Dim dtb As DataTable
                dtb = objDanhMuc_BLL.LoadDanhMuc(SQL)
                ' If bands overlap, the first returned row wins. If no band matches, the current
                ' selection stays as it is.
                If Not dtb Is Nothing AndAlso dtb.Rows.Count > 0 Then
                    cmbKet_qua_danh_gia.SelectedValue = dtb.Rows(0).Item("ID_ket_qua_danh_gia")
                End If
            End If
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub grdViewDanhGiaCanBo_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdViewDanhGiaCanBo.CurrentCellChanged
        ' Same guarded row-to-field copy as the CellClick handler, here run when the current cell
        ' moves, for example by keyboard.
        If Add = True Or Edit = True Then Exit Sub
        If grdViewDanhGiaCanBo Is Nothing Then Exit Sub
        If grdViewDanhGiaCanBo.CurrentRow Is Nothing Then Exit Sub
        Dim dv As DataView
        dv = grdViewDanhGiaCanBo.DataSource

        Dim rowIndex As Integer = 0
        rowIndex = grdViewDanhGiaCanBo.CurrentRow.Index
        If rowIndex < 0 Then Return

        Dim dvDanhGiaCanBo As DataView
        dvDanhGiaCanBo = grdViewDanhGiaCanBo.DataSource

        Dim obDanhGiaCanBo As New DanhGiaCanBo
        obDanhGiaCanBo = Converting(dvDanhGiaCanBo(rowIndex).Row())

        cmbNamDanhGia.SelectedValue = obDanhGiaCanBo.Nam_danh_gia
        cmbKet_qua_danh_gia.SelectedValue = obDanhGiaCanBo.ID_ket_qua_danh_gia
        txtTong_diem_danh_gia.Text = obDanhGiaCanBo.Tong_diem_danh_gia
        txtGhi_chu_danh_gia.Text = obDanhGiaCanBo.Ghi_chu_danh_gia
    End Sub

    Private Sub grdViewDanhGiaCanBo_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewDanhGiaCanBo.DataSourceChanged
        If Add = True Or Edit = True Then Exit Sub
        If grdViewDanhGiaCanBo Is Nothing Then Exit Sub
        ' After a rebind there may be no current row, as with an empty result, and then the fields
        ' are left unchanged.
        If grdViewDanhGiaCanBo.CurrentRow Is Nothing Then Exit Sub
        Dim dv As DataView
        dv = grdViewDanhGiaCanBo.DataSource

        Dim rowIndex As Integer = 0
        rowIndex = grdViewDanhGiaCanBo.CurrentRow.Index
        If rowIndex < 0 Then Return

        Dim dvDanhGiaCanBo As DataView
        dvDanhGiaCanBo = grdViewDanhGiaCanBo.DataSource

        Dim obDanhGiaCanBo As New DanhGiaCanBo
        obDanhGiaCanBo = Converting(dvDanhGiaCanBo(rowIndex).Row())

        cmbNamDanhGia.SelectedValue = obDanhGiaCanBo.Nam_danh_gia
        cmbKet_qua_danh_gia.SelectedValue = obDanhGiaCanBo.ID_ket_qua_danh_gia
        txtTong_diem_danh_gia.Text = obDanhGiaCanBo.Tong_diem_danh_gia
        txtGhi_chu_danh_gia.Text = obDanhGiaCanBo.Ghi_chu_danh_gia
    End Sub

End Class

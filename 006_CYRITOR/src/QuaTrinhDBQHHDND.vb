' Lists, adds, edits, deletes and exports the DaiBieuQHHDND records that belong to one ID_can_bo,
' and does its data work through DaiBieuQHHDND_BLL. Load_QuaTrinhDaiBieuQHHDND is the entry point:
' it binds a DataView of those records, sorted by start date, to the grid and stores the ID_can_bo
' that later saves depend on. Binding the grid or clicking it copies the current row through
' Converting into the input panel and records that row's id, but not while the Add or Edit flag is
' set. The Add and Edit buttons set those flags and swap the visible buttons. Save validates with
' CheckInputData, writes the record, then reloads the grid. Delete and the select-all checkbox
' both work on the "Chon" column of the bound view.
Imports System.Data
Imports GarviLin.UniLibrary
Imports GarviLin.BLL.Business



Public Class QuaTrinhDBQHHDND
    ''' <summary>
    ''' ID_can_bo of the last load. It stays 0 until Load_QuaTrinhDaiBieuQHHDND is called, and while
    ''' it is 0 cmdSave_Click refuses to save.
    ''' </summary>
    Private mID_can_bo As Integer = 0
    ''' <summary>
    ''' Id of the record shown in the input panel, taken from the grid's current row. It is reset to
    ''' 0 when a different ID_can_bo is loaded or after an insert, and cmdEdit_Click only enters
    ''' edit mode when it is above 0.
    ''' </summary>
    Private mID_dai_bieu_QH As Integer = 0

    ''' <summary>
    ''' Mode flags. The handlers set at most one of them to True. While either is set, grid events
    ''' leave the input fields alone, so typed values are not overwritten.
    ''' </summary>
    Private Add As Boolean = False
    Private Edit As Boolean = False

#Region " Các thủ tục dùng chung"

    ''' <summary>
    ''' Setting the grid's DataSource raises DataSourceChanged, which fills the panel from the
    ''' current row when not in add or edit mode.
    ''' </summary>
    Public Sub Load_QuaTrinhDaiBieuQHHDND(ByVal ID_can_bo As Integer)
        Try
            Dim objTable As New DataTable
            Dim objBLL As New GarviLin.BLL.Business.DaiBieuQHHDND_BLL
            Dim objView As DataView

            Enable_control(GroupBox1, False)
            SetUpDataGridView(grdViewQuaTrinhDBQHHDND)
            ' The selection is kept only when the same ID_can_bo is reloaded. For example, after
            ' loading 5, loading 7 resets it to 0, while reloading 5 after a save keeps it.
            If ID_can_bo <> mID_can_bo Then mID_dai_bieu_QH = 0
            mID_can_bo = ID_can_bo

            objTable = objBLL.Load_DaiBieuQHHDND_List(ID_can_bo)
            objView = objTable.DefaultView
            ' Ascending sort on the start-date column, so the grid reads in date order. The count
            ' label uses the same DefaultView, so it matches the rows shown.
            objView.Sort = "Tu_ngay_dai_bieu_QH"
            grdViewQuaTrinhDBQHHDND.DataSource = objView
            lblTong_so.Text = objTable.DefaultView.Count
            lblThong_tin_nhan_su.Text = gThong_tin_nhan_su
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' True shows Save and Cancel for editing; False shows Add, Edit and Delete for browsing. The
    ''' two sets are never visible together.
    ''' </summary>
    Private Sub Visible_Control(ByVal Status As Boolean)
        cmdSave.Visible = Status
        cmdCancel.Visible = Status
        cmdAdd.Visible = Not Status
        cmdEdit.Visible = Not Status
        cmdDelete.Visible = Not Status
    End Sub

    ''' <summary>
    ''' Checks every rule rather than stopping at the first failure, so each bad field gets its own
    ''' error marker. cltFocus keeps the first failing control in check order, and that control
    ''' receives focus. Returns True only when no rule fails.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim cltFocus As Control = Nothing
        If Not ErrorProvider1 Is Nothing Then
            ErrorProvider1.Dispose()
        End If

        ' One of the two radio buttons must be chosen. Their checked state is also what
        ' cmdSave_Click maps to Loai_hinh_dai_bieu.
        If Not radLoai_hinh_dai_bieu_HDND.Checked And Not radLoai_hinh_dai_bieu_QH.Checked Then
            SetErrPro(radLoai_hinh_dai_bieu_HDND, ErrorProvider1, "Bạn phải chọn loại hình đại biểu!", ErrorIconAlignment.MiddleLeft)
            If cltFocus Is Nothing Then cltFocus = radLoai_hinh_dai_bieu_HDND
        End If
        If txtNhiem_ky.Text = "" Then
            SetErrPro(txtNhiem_ky, ErrorProvider1, "Bạn phải nhập nhiệm kỳ đại biểu!", ErrorIconAlignment.MiddleLeft)
            If cltFocus Is Nothing Then cltFocus = txtNhiem_ky
        End If
        ' Checked on a DateTimePicker is its checkbox state; both dates are required.
        If Not dtpTu_ngay_dai_bieu_QH.Checked Then
            SetErrPro(dtpTu_ngay_dai_bieu_QH, ErrorProvider1, "Bạn phải chọn công tác từ ngày!", ErrorIconAlignment.MiddleLeft)
            If cltFocus Is Nothing Then cltFocus = dtpTu_ngay_dai_bieu_QH
        End If

        If Not dtpDen_ngay_dai_bieu_QH.Checked Then
            SetErrPro(dtpDen_ngay_dai_bieu_QH, ErrorProvider1, "Bạn phải chọn công tác đến ngày!", ErrorIconAlignment.MiddleLeft)
            If cltFocus Is Nothing Then cltFocus = dtpDen_ngay_dai_bieu_QH
        End If

        ' The order check runs only when both dates are present. It compares dates without their
        ' time, and strictly, so equal days pass: from 1 March 10:00 to 1 March 08:00 is accepted.
        If dtpTu_ngay_dai_bieu_QH.Checked And dtpDen_ngay_dai_bieu_QH.Checked Then
            If dtpTu_ngay_dai_bieu_QH.Value.Date > dtpDen_ngay_dai_bieu_QH.Value.Date Then
                SetErrPro(dtpDen_ngay_dai_bieu_QH, ErrorProvider1, "Bạn phải nhập đến ngày lớn hơn từ ngày!", ErrorIconAlignment.MiddleLeft)
                If cltFocus Is Nothing Then cltFocus = dtpDen_ngay_dai_bieu_QH
            End If
        End If

        If cltFocus Is Nothing Then
            Return True
        Else
            Beep()
            '------------------------------            
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            cltFocus.Focus()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Copies one grid row into an entity. For the id and date columns, an empty ToString (which is
    ''' what DBNull gives) skips the assignment and leaves the entity's default. Text columns are
    ''' always copied, so DBNull becomes an empty string. The string values rely on Visual Basic's
    ''' implicit conversion to the entity's property types.
    ''' </summary>
    Private Function Converting(ByVal drDaiBieuQHHDND As DataRow) As GarviLin.Entity.Entity.DaiBieuQHHDND
        Try
            Dim objDaiBieuQHHDND As New GarviLin.Entity.Entity.DaiBieuQHHDND

            ' Gan du lieu tu datarow vao doi luong
            If drDaiBieuQHHDND("ID_dai_bieu_QH").ToString <> "" Then
                objDaiBieuQHHDND.ID_dai_bieu_QH = drDaiBieuQHHDND("ID_dai_bieu_QH").ToString
            End If
            If drDaiBieuQHHDND("ID_can_bo").ToString <> "" Then
                objDaiBieuQHHDND.ID_can_bo = drDaiBieuQHHDND("ID_can_bo").ToString
            End If
            If drDaiBieuQHHDND("Tu_ngay_dai_bieu_QH").ToString <> "" Then
                objDaiBieuQHHDND.Tu_ngay_dai_bieu_QH = drDaiBieuQHHDND("Tu_ngay_dai_bieu_QH").ToString
            End If
            If drDaiBieuQHHDND("Den_ngay_dai_bieu_QH").ToString <> "" Then
                objDaiBieuQHHDND.Den_ngay_dai_bieu_QH = drDaiBieuQHHDND("Den_ngay_dai_bieu_QH").ToString
            End If
            objDaiBieuQHHDND.Loai_hinh_dai_bieu = drDaiBieuQHHDND("Loai_hinh_dai_bieu").ToString
            objDaiBieuQHHDND.Nhiem_ky = drDaiBieuQHHDND("Nhiem_ky").ToString
            objDaiBieuQHHDND.Thong_tin_chi_tiet_dai_bieu_QH = drDaiBieuQHHDND("Thong_tin_chi_tiet_dai_bieu_QH").ToString
            objDaiBieuQHHDND.Ghi_chu_dai_bieu_QH = drDaiBieuQHHDND("Ghi_chu_dai_bieu_QH").ToString
            '
            objDaiBieuQHHDND.CreateUserName = drDaiBieuQHHDND("CreateUserName").ToString
            objDaiBieuQHHDND.ModifyUserName = drDaiBieuQHHDND("ModifyUserName").ToString
            If drDaiBieuQHHDND("CreateDate").ToString <> "" Then
                objDaiBieuQHHDND.CreateDate = drDaiBieuQHHDND("CreateDate").ToString
            End If
            If drDaiBieuQHHDND("ModifyDate").ToString <> "" Then
                objDaiBieuQHHDND.ModifyDate = drDaiBieuQHHDND("ModifyDate").ToString
            End If

            Return objDaiBieuQHHDND

        Catch ex As Exception
            Throw ex
        End Try
    End Function


#End Region

    ''' <summary>
    ''' Writes the checkbox state into "Chon" on every row in the view; "Chon" is the column
    ''' cmdDelete_Click reads. Reassigning DataSource raises the grid's DataSourceChanged handler
    ''' again.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            'Nếu trên lưới không có bản ghi nào
            If grdViewQuaTrinhDBQHHDND.DataSource Is Nothing Then
                Exit Sub
            End If
            Dim objView As DataView = grdViewQuaTrinhDBQHHDND.DataSource
            For i As Integer = 0 To objView.Count - 1
                objView.Item(i).Item("Chon") = chkAll.Checked
            Next
            grdViewQuaTrinhDBQHHDND.DataSource = objView
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The flags are set before the panel is enabled and cleared, so grid events in add mode do not
    ''' refill the cleared fields.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Add = True
        Edit = False
        Visible_Control(True)
        Enable_control(GroupBox1, True)
        Clear_value_control(GroupBox1)
    End Sub

    ''' <summary>
    ''' Edit keeps the values the grid handler last loaded into the panel, which is why a selected
    ''' id above 0 is required first.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If mID_dai_bieu_QH > 0 Then
            Add = False
            Edit = True
            Visible_Control(True)
            Enable_control(GroupBox1, True)
        Else
            Thongbao("Bạn chưa có thông tin nào để sửa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Leaves whatever was typed in the fields; they are refilled only by a later grid event once
    ''' both flags are False.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Visible_Control(False)
        Enable_control(GroupBox1, False)
        Add = False
        Edit = False
    End Sub

    ''' <summary>
    ''' Exports what the grid shows, using ExportToExcel with the arguments as given.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            If grdViewQuaTrinhDBQHHDND.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim objExcel As ExportToExcel = New ExportToExcel()
            objExcel.ExportFromDataGridViewToExcel(grdViewQuaTrinhDBQHHDND, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes each row whose "Chon" is True, first from the database and then from the bound view.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            lblTong_so.Focus()
            Visible_Control(False)
            Enable_control(GroupBox1, False)

            Dim objBLL As New GarviLin.BLL.Business.DaiBieuQHHDND_BLL
            Dim intID_dai_bieu_QH As Integer
            Dim View As DataView = grdViewQuaTrinhDBQHHDND.DataSource
            Dim countSelect As Integer = 0

            ' The loop runs backwards so that deleting row i does not shift the rows still to be
            ' visited. With four rows and rows 1 and 3 ticked, row 3 goes first, then row 1, and
            ' rows 0 and 2 keep their positions.
            For i As Integer = View.Count - 1 To 0 Step -1
                If CType(View.Item(i).Item("Chon"), Boolean) = True Then
                    countSelect = countSelect + 1
                    intID_dai_bieu_QH = 0
                    intID_dai_bieu_QH = View.Item(i).Item("ID_dai_bieu_QH")
                    '--------------------------------------------------
                    objBLL.Delete_DaiBieuQHHDND(intID_dai_bieu_QH)

                    '-------------------Xóa dòng đã chọn
                    View(i).Delete()
                End If
            Next

            If countSelect > 0 Then
                Thongbao("Bạn đã xóa thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn chưa chọn bản ghi nào để xóa!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

            ' A DataView's Count leaves out rows marked deleted, so the label shows the remaining
            ' rows.
            grdViewQuaTrinhDBQHHDND.DataSource = View
            lblTong_so.Text = View.Count
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Handles both DataSourceChanged and CellClick. It fills the panel from the current row only
    ''' while browsing, that is when neither Add nor Edit is set. CurrentRow.Index is used as an
    ''' index into the view because the grid is bound to that view in the view's own order.
    ''' </summary>
    Private Sub grdViewQuaTrinhDBQHHDND_CellClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdViewQuaTrinhDBQHHDND.DataSourceChanged, grdViewQuaTrinhDBQHHDND.CellClick
        Try
            If Not Add And Not Edit Then
                'Xác định vị trí index
                If Not grdViewQuaTrinhDBQHHDND Is Nothing Then
                    If grdViewQuaTrinhDBQHHDND.CurrentRow Is Nothing Then Exit Sub
                    'Khai bao bien
                    Dim objView As DataView = CType(grdViewQuaTrinhDBQHHDND.DataSource, DataView)
                    Dim vt As Integer = 0
                    vt = grdViewQuaTrinhDBQHHDND.CurrentRow.Index
                    If vt >= 0 Then
                        Dim Table As DataView = grdViewQuaTrinhDBQHHDND.DataSource
                        'Hiển thị ngày tháng lên control
                        Dim objDaiBieuQHHDND As GarviLin.Entity.Entity.DaiBieuQHHDND = New GarviLin.Entity.Entity.DaiBieuQHHDND
                        objDaiBieuQHHDND = Converting(Table.Item(vt).Row())

                        mID_dai_bieu_QH = objDaiBieuQHHDND.ID_dai_bieu_QH

                        ' A date that Converting left at its default, because its column was
                        ' empty, unchecks the picker instead of showing a value.
                        If objDaiBieuQHHDND.Tu_ngay_dai_bieu_QH <> Nothing Then
                            dtpTu_ngay_dai_bieu_QH.Checked = True
                            dtpTu_ngay_dai_bieu_QH.Value = objDaiBieuQHHDND.Tu_ngay_dai_bieu_QH
                        Else
                            dtpTu_ngay_dai_bieu_QH.Checked = False
                        End If
                        If objDaiBieuQHHDND.Den_ngay_dai_bieu_QH <> Nothing Then
                            dtpDen_ngay_dai_bieu_QH.Checked = True
                            dtpDen_ngay_dai_bieu_QH.Value = objDaiBieuQHHDND.Den_ngay_dai_bieu_QH
                        Else
                            dtpDen_ngay_dai_bieu_QH.Checked = False
                        End If
                        ' True maps to the QH radio and False to HDND, the same mapping
                        ' cmdSave_Click uses, so a record saved and reloaded shows the same
                        ' choice.
                        If objDaiBieuQHHDND.Loai_hinh_dai_bieu = True Then
                            radLoai_hinh_dai_bieu_QH.Checked = True
                            radLoai_hinh_dai_bieu_HDND.Checked = False
                        Else
                            radLoai_hinh_dai_bieu_QH.Checked = False
                            radLoai_hinh_dai_bieu_HDND.Checked = True
                        End If
                        txtNhiem_ky.Text = objDaiBieuQHHDND.Nhiem_ky
                        txtThong_tin_chi_tiet_dai_bieu_QH.Text = objDaiBieuQHHDND.Thong_tin_chi_tiet_dai_bieu_QH
                        txtGhi_chu_dai_bieu_QH.Text = objDaiBieuQHHDND.Ghi_chu_dai_bieu_QH
                    End If
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Needs a loaded ID_can_bo and passing validation. It builds the entity from the panel,
    ''' inserts in add mode or updates by mID_dai_bieu_QH in edit mode, then reloads the grid and
    ''' returns to browsing.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If mID_can_bo > 0 Then
                If CheckInputData() Then
                    'Khai bao bien
                    Dim objDaiBieuQHHDND As New GarviLin.Entity.Entity.DaiBieuQHHDND
                    Dim objBLL As New GarviLin.BLL.Business.DaiBieuQHHDND_BLL

                    objDaiBieuQHHDND.ID_can_bo = mID_can_bo
                    ' The .Date part drops the time, matching the date-only comparison in
                    ' CheckInputData.
                    If dtpTu_ngay_dai_bieu_QH.Checked Then objDaiBieuQHHDND.Tu_ngay_dai_bieu_QH = dtpTu_ngay_dai_bieu_QH.Value.Date
                    If dtpDen_ngay_dai_bieu_QH.Checked Then objDaiBieuQHHDND.Den_ngay_dai_bieu_QH = dtpDen_ngay_dai_bieu_QH.Value.Date

                    If radLoai_hinh_dai_bieu_QH.Checked = True Then
                        objDaiBieuQHHDND.Loai_hinh_dai_bieu = True
                    Else
                        objDaiBieuQHHDND.Loai_hinh_dai_bieu = False
                    End If
                    objDaiBieuQHHDND.Nhiem_ky = txtNhiem_ky.Text
                    objDaiBieuQHHDND.Thong_tin_chi_tiet_dai_bieu_QH = txtThong_tin_chi_tiet_dai_bieu_QH.Text
                    objDaiBieuQHHDND.Ghi_chu_dai_bieu_QH = txtGhi_chu_dai_bieu_QH.Text
                    '
                    objDaiBieuQHHDND.CreateUserName = gobjUser.UserName
                    objDaiBieuQHHDND.ModifyUserName = gobjUser.UserName

                    ' If neither flag is set, nothing is written, but the grid is still reloaded.
                    If Add Then
                        objBLL.Insert_DaiBieuQHHDND(objDaiBieuQHHDND)
                        ' The reload below runs while the mode flag is still True, so the grid
                        ' handler does not refill the panel or the id. After an insert,
                        ' mID_dai_bieu_QH stays 0 until a row is clicked.
                        mID_dai_bieu_QH = 0
                        Thongbao("Bạn đã thêm mới thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    ElseIf Edit Then
                        objDaiBieuQHHDND.ID_dai_bieu_QH = mID_dai_bieu_QH
                        objBLL.Update_DaiBieuQHHDND(objDaiBieuQHHDND, mID_dai_bieu_QH)
                        Thongbao("Bạn đã chỉnh sửa thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                    Load_QuaTrinhDaiBieuQHHDND(mID_can_bo) 'Refresh lưới
                    Visible_Control(False)
                    Add = False
                    Edit = False
                End If
            Else
                Thongbao("Bạn phải chọn cán bộ!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class

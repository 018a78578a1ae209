' Shows one staff member's party and union position history in a grid sorted by start date, and
' lets the user add, edit, delete and export those records. Load_QuaTrinhDangDoan must run first
' with the staff id; it fills the position combo, binds the sorted DataView and applies access
' rights. A grid click outside add or edit mode copies that row into the GroupBox fields and
' remembers its id. Add and Edit enable the fields, Save checks them, builds a ChucVuDangDoan and
' calls the BLL insert or update, then reloads. The Add and Edit flags and the remembered record
' id are the state the click handlers share.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Imports System.Windows.Forms
Imports GarviLin.UniLibrary
Imports GarviLin.hrUniLibrary
Imports GarviLin.BLL
Imports GarviLin.Catalogue

Public Class QuaTrinhDangDoan
    Inherits System.Windows.Forms.UserControl
    ''' <summary>
    ''' Staff id whose history is shown; it stays 0 until Load_QuaTrinhDangDoan runs, and Save
    ''' refuses to write while it is not above 0.
    ''' </summary>
    Private mID_can_bo As Integer = 0
    ''' <summary>
    ''' Id of the record last picked in the grid; 0 means none, and Edit refuses to start then. It
    ''' is reset when the staff changes, when that record is deleted and after an insert.
    ''' </summary>
    Private mID_chuc_vu_dang_doan As Integer = 0
    ''' <summary>
    ''' Mode flags set by the Add and Edit buttons, at most one true at a time; Cancel and a
    ''' finished Save clear both. While either is set, grid clicks leave the fields alone.
    ''' </summary>
    Private Add As Boolean = False
    Private Edit As Boolean = False

    ''' <summary>
    ''' Runs on every load so the combo's list is filled before CellClick assigns a row's
    ''' ID_chuc_vu_dang to SelectedValue.
    ''' </summary>
    Private Sub Load_danh_muc()
        Danh_muc(Me.cmbChuc_vu_dang_doan, "hrChucVuDang", "ID_chuc_vu_dang", "Ten_chuc_vu_dang")
    End Sub

    ''' <summary>
    ''' Always opens in view mode because the edit fields are disabled first. Any exception is shown
    ''' in a message box rather than raised to the caller.
    ''' </summary>
    Public Sub Load_QuaTrinhDangDoan(ByVal ID_can_bo As Integer)
        Try
            Dim dtChucVuDangDoan As New DataTable
            Dim objChucVuDangDoan As New ChucVuDangDoan_BLL
            Enable_control(Me.GroupBox1, False)
            SetUpDataGridView(grdViewQuaTrinhDangDoan)
            ' Must come before the assignment below. Example: after a load for staff 3 with record
            ' 12 picked, loading staff 5 resets the record id to 0, so Edit cannot act on the
            ' earlier person's record; loading staff 3 again keeps 12.
            If mID_can_bo <> ID_can_bo Then mID_chuc_vu_dang_doan = 0
            mID_can_bo = ID_can_bo
            Call Load_danh_muc()
            dtChucVuDangDoan = objChucVuDangDoan.Load_ChucVuDangDoan_List(ID_can_bo)
            Dim dv As DataView = dtChucVuDangDoan.DefaultView
            ' CellClick and Delete index this same sorted view rather than the table, so their row
            ' numbers follow the start-date order.
            dv.Sort = "Tu_ngay_dang_doan"
            Me.grdViewQuaTrinhDangDoan.DataSource = dv
            lblTong_so.Text = dtChucVuDangDoan.DefaultView.Count
            Me.lblThong_tin_nhan_su.Text = gThong_tin_nhan_su
            Call SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' True shows Save and Cancel and hides Add, Edit and Delete; False does the reverse, so only
    ''' one set of buttons is ever visible.
    ''' </summary>
    Private Sub Visible_Control(ByVal Status As Boolean)
        Me.cmdSave.Visible = Status
        Me.cmdCancel.Visible = Status
        Me.cmdAdd.Visible = Not Status
        Me.cmdEdit.Visible = Not Status
        Me.cmdDelete.Visible = Not Status
    End Sub

    ''' <summary>
    ''' Runs every check instead of stopping at the first, so each bad field gets its own error
    ''' mark. ctrlFocus keeps only the first failure, in the order position, type, start date, end
    ''' date, date order, and focus goes there.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim ctrlFocus As Control = Nothing
        ' Disposing the provider drops the error icons left by an earlier failed attempt before
        ' the checks run again.
        If ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()

        'Check Invalid
        If Me.cmbChuc_vu_dang_doan.SelectedValue <= 0 Then
            SetErrPro(Me.cmbChuc_vu_dang_doan, ErrorProvider1, "Bạn phải chọn chức vụ đảng đoàn!", ErrorIconAlignment.MiddleLeft)
            If ctrlFocus Is Nothing Then ctrlFocus = cmbChuc_vu_dang_doan
        End If
        If Me.rdDang.Checked = False And Me.rdDoan.Checked = False Then
            SetErrPro(Me.rdDang, ErrorProvider1, "Bạn phải chọn loại chức vụ là đoàn hay đảng!", ErrorIconAlignment.MiddleLeft)
            If ctrlFocus Is Nothing Then ctrlFocus = rdDang
        End If
        ' An unticked picker means no date was chosen, and both dates are required here.
        If Me.dtpTu_ngay_dang_doan.Checked = False Then
            SetErrPro(Me.dtpTu_ngay_dang_doan, ErrorProvider1, "Bạn phải chọn công tác từ ngày!", ErrorIconAlignment.MiddleLeft)
            If ctrlFocus Is Nothing Then ctrlFocus = dtpTu_ngay_dang_doan
        End If
        If Me.dtpDen_ngay_dang_doan.Checked = False Then
            SetErrPro(Me.dtpDen_ngay_dang_doan, ErrorProvider1, "Bạn phải chọn công tác đến ngày!", ErrorIconAlignment.MiddleLeft)
            If ctrlFocus Is Nothing Then ctrlFocus = dtpDen_ngay_dang_doan
        End If
        ' Dates are compared only when both are ticked, and only by day. A start day after the end
        ' day fails; equal days pass, because only a result above 0 is rejected.
        If Me.dtpTu_ngay_dang_doan.Checked = True And Me.dtpDen_ngay_dang_doan.Checked = True Then
            If DateTime.Compare(Me.dtpTu_ngay_dang_doan.Value.Date, Me.dtpDen_ngay_dang_doan.Value.Date) > 0 Then
                SetErrPro(Me.dtpDen_ngay_dang_doan, ErrorProvider1, "Bạn phải nhập đến ngày lớn hơn từ ngày!", ErrorIconAlignment.MiddleLeft)
                If ctrlFocus Is Nothing Then ctrlFocus = dtpDen_ngay_dang_doan
            End If
        End If

        If ctrlFocus IsNot Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            CheckInputData = False
            ctrlFocus.Focus()
            Exit Function
        End If
        CheckInputData = True
    End Function

    ''' <summary>
    ''' Builds an entity from a grid row. Id and date columns are set only when their text is not
    ''' empty, so a null cell leaves the entity's default of 0 or DateTime.MinValue, which CellClick
    ''' relies on to untick the pickers. Text columns go through ToString, so a null becomes an
    ''' empty string. Exceptions are rethrown to the caller, which shows them.
    ''' </summary>
    Private Function Converting(ByVal drChucVuDangDoan As DataRow) As ChucVuDangDoan
        Try
            Converting = New ChucVuDangDoan
            If drChucVuDangDoan("ID_chuc_vu_dang_doan").ToString <> "" Then Converting.ID_chuc_vu_dang_doan = CInt(drChucVuDangDoan("ID_chuc_vu_dang_doan").ToString)
            If drChucVuDangDoan("ID_can_bo").ToString <> "" Then Converting.ID_can_bo = CInt(drChucVuDangDoan("ID_can_bo").ToString)

            If drChucVuDangDoan("Tu_ngay_dang_doan").ToString <> "" Then Converting.Tu_ngay_dang_doan = CDate(drChucVuDangDoan("Tu_ngay_dang_doan").ToString)
            If drChucVuDangDoan("Den_ngay_dang_doan").ToString <> "" Then Converting.Den_ngay_dang_doan = CDate(drChucVuDangDoan("Den_ngay_dang_doan").ToString)
            Converting.Loai_dam_nhiem_dang_doan = CBool(drChucVuDangDoan("Loai_dam_nhiem_dang_doan").ToString)
            Converting.Co_quan_don_vi_dang_doan = drChucVuDangDoan("Co_quan_don_vi_dang_doan").ToString
            If drChucVuDangDoan("ID_chuc_vu_dang").ToString <> "" Then Converting.ID_chuc_vu_dang = CInt(drChucVuDangDoan("ID_chuc_vu_dang").ToString)
            Converting.Ghi_chu_dang_doan = drChucVuDangDoan("Ghi_chu_dang_doan").ToString
            Converting.CreateUserName = drChucVuDangDoan("CreateUserName").ToString
            Converting.ModifyUserName = drChucVuDangDoan("ModifyUserName").ToString
            If drChucVuDangDoan("CreateDate").ToString <> "" Then Converting.CreateDate = CDate(drChucVuDangDoan("CreateDate").ToString)
            If drChucVuDangDoan("ModifyDate").ToString <> "" Then Converting.ModifyDate = CDate(drChucVuDangDoan("ModifyDate").ToString)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Clears and enables the fields. The remembered record id is left as it is, but Save in add
    ''' mode never reads it.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Add = True
        Edit = False
        Visible_Control(True)
        Enable_control(Me.GroupBox1, True)
        Call Clear_value_control(Me.GroupBox1)
    End Sub
    ''' <summary>
    ''' Edit is allowed only after a grid click has stored a record id; the fields keep the values
    ''' that click put there.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If mID_chuc_vu_dang_doan > 0 Then
            Add = False
            Edit = True
            Visible_Control(True)
            Enable_control(Me.GroupBox1, True)
        Else
            Thongbao("Bạn chưa có thông tin nào để sửa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

    ''' <summary>
    ''' Only returns to view mode; whatever was typed stays in the fields until the next grid click
    ''' or load.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Visible_Control(False)
        Enable_control(Me.GroupBox1, False)
        Add = False
        Edit = False
    End Sub

    ''' <summary>
    ''' Only a missing data source is refused; a bound view with no rows is still handed to the
    ''' export.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            If Me.grdViewQuaTrinhDangDoan.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim clsExc As New ExportToExcel
            clsExc.ExportFromDataGridViewToExcel(Me.grdViewQuaTrinhDangDoan, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Walks the view from last to first because deleting a row removes it from the view and shifts
    ''' the indexes after it. Example: with three rows and rows 0 and 2 ticked, row 2 is removed
    ''' first, so index 0 still points at the right row. Each ticked record is deleted through the
    ''' BLL before its view row, and j counts the deletions.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            lblTong_so.Focus()
            Visible_Control(False)
            Enable_control(Me.GroupBox1, False)

            Dim dv As DataView = grdViewQuaTrinhDangDoan.DataSource
            Dim objChucVuDangDoan As New ChucVuDangDoan_BLL
            Dim j As Integer = 0
            For i As Integer = dv.Count - 1 To 0 Step -1
                If CBool(dv(i)("Chon")) Then
                    j += 1
                    Dim ID_chuc_vu_dang_doan As Integer = 0
                    ID_chuc_vu_dang_doan = CInt(dv(i)("ID_chuc_vu_dang_doan"))
                    objChucVuDangDoan.Delete_ChucVuDangDoan(ID_chuc_vu_dang_doan)
                    ' Forgetting a deleted record's id stops a later Edit from updating a row that
                    ' no longer exists.
                    If ID_chuc_vu_dang_doan = mID_chuc_vu_dang_doan Then mID_chuc_vu_dang_doan = 0
                    dv.Item(i).Delete()
                End If
            Next
            If j > 0 Then
                Thongbao("Bạn đã xóa thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn chưa chọn bản ghi nào để xóa!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
            grdViewQuaTrinhDangDoan.DataSource = dv
            ' After the deletions the count shows only the rows that remain.
            lblTong_so.Text = dv.Count
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Needs a staff id from a prior load. A failed check returns without leaving edit mode, so the
    ''' user can correct the fields. On success the record is written, the grid reloaded (which also
    ''' disables the fields) and view mode restored.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            lblTong_so.Focus()
            If Me.mID_can_bo > 0 Then
                If CheckInputData() = True Then
                    Dim ChucVuDangDoan As New ChucVuDangDoan
                    Dim objChucVuDangDoan As New ChucVuDangDoan_BLL
                    ChucVuDangDoan.ID_can_bo = mID_can_bo
                    ' Both dates are always ticked once CheckInputData has passed, so these tests
                    ' only guard direct use.
                    If Me.dtpTu_ngay_dang_doan.Checked = True Then
                        ChucVuDangDoan.Tu_ngay_dang_doan = Me.dtpTu_ngay_dang_doan.Value.Date
                    End If
                    If Me.dtpDen_ngay_dang_doan.Checked = True Then
                        ChucVuDangDoan.Den_ngay_dang_doan = Me.dtpDen_ngay_dang_doan.Value.Date
                    End If
                    If Me.rdDang.Checked = True Then
                        'rdDang la 1
                        'rdDoan la 0
                        ChucVuDangDoan.Loai_dam_nhiem_dang_doan = True
                    Else
                        ChucVuDangDoan.Loai_dam_nhiem_dang_doan = False
                    End If
                    ChucVuDangDoan.Co_quan_don_vi_dang_doan = Me.txtCo_quan_don_vi_dang_doan.Text
                    ChucVuDangDoan.ID_chuc_vu_dang = Me.cmbChuc_vu_dang_doan.SelectedValue
                    ChucVuDangDoan.Ghi_chu_dang_doan = Me.txtGhi_chu.Text

                    ' Both user names get the current user on insert and on update alike.
                    ChucVuDangDoan.CreateUserName = gobjUser.UserName
                    ChucVuDangDoan.ModifyUserName = gobjUser.UserName
                    If Add = True Then
                        objChucVuDangDoan.Insert_ChucVuDangDoan(ChucVuDangDoan)
                        ' The new record's id is not known here, so the stored id is cleared and a
                        ' later Edit needs a fresh grid click.
                        mID_chuc_vu_dang_doan = 0
                        Thongbao("Bạn đã thêm mới thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    ElseIf Edit = True Then
                        ' On update the stored id goes both into the entity and as the separate
                        ' key argument.
                        ChucVuDangDoan.ID_chuc_vu_dang_doan = mID_chuc_vu_dang_doan
                        objChucVuDangDoan.Update_ChucVuDangDoan(ChucVuDangDoan, mID_chuc_vu_dang_doan)
                        Thongbao("Bạn đã chỉnh sửa thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                    Load_QuaTrinhDangDoan(mID_can_bo)
                    Call Visible_Control(False)
                    Add = False
                    Edit = False
                End If
            Else : Thongbao("Bạn phải chọn cán bộ!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Ignored while adding or editing so a grid click cannot overwrite fields being typed.
    ''' Otherwise it reads the view row at the grid's current index, copies it into the fields and
    ''' stores its id for Edit and Save.
    ''' </summary>
    Private Sub grdViewQuaTrinhDangDoan_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewQuaTrinhDangDoan.CellClick
        Try
            If Add = True Or Edit = True Then Exit Sub
            If grdViewQuaTrinhDangDoan Is Nothing Then Exit Sub
            If grdViewQuaTrinhDangDoan.CurrentRow Is Nothing Then Exit Sub

            Dim dv As DataView = grdViewQuaTrinhDangDoan.DataSource
            Dim i As Integer = 0
            i = grdViewQuaTrinhDangDoan.CurrentRow.Index
            If i < 0 Then Exit Sub
            Dim dv_temp As DataView = grdViewQuaTrinhDangDoan.DataSource
            With Converting(dv_temp(i).Row)
                ' This is the only place that sets a nonzero id later used by Edit and by the update in
                ' Save.
                mID_chuc_vu_dang_doan = .ID_chuc_vu_dang_doan
                ' Nothing for a Date is DateTime.MinValue, so Compare is nonzero, and true, only
                ' when the row had a start date; a row without one unticks the picker.
                If DateTime.Compare(.Tu_ngay_dang_doan, Nothing) Then
                    Me.dtpTu_ngay_dang_doan.Checked = True
                    Me.dtpTu_ngay_dang_doan.Value = .Tu_ngay_dang_doan
                Else
                    Me.dtpTu_ngay_dang_doan.Checked = False
                End If
                If DateTime.Compare(.Den_ngay_dang_doan, Nothing) Then
                    Me.dtpDen_ngay_dang_doan.Checked = True
                    Me.dtpDen_ngay_dang_doan.Value = .Den_ngay_dang_doan
                Else
                    Me.dtpDen_ngay_dang_doan.Checked = False
                End If
                ' The stored flag picks exactly one radio button, matching the mapping Save uses.
                If .Loai_dam_nhiem_dang_doan = True Then
                    'rdDang la 1
                    'rdDoan la 0
                    Me.rdDang.Checked = True
                    Me.rdDoan.Checked = False
                Else : Me.rdDang.Checked = False : Me.rdDoan.Checked = True
                End If
                Me.txtCo_quan_don_vi_dang_doan.Text = .Co_quan_don_vi_dang_doan
                ' Mono's combo given a value no item holds, from an item other than its first, shows its first: cleared first, it stays empty.
                Me.cmbChuc_vu_dang_doan.SelectedIndex = -1
                Me.cmbChuc_vu_dang_doan.SelectedValue = .ID_chuc_vu_dang
                Me.txtGhi_chu.Text = .Ghi_chu_dang_doan
            End With
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the header tick into every view row's "Chon" column, the same column Delete reads, so
    ''' ticking it marks all shown records for deletion.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            If grdViewQuaTrinhDangDoan.DataSource Is Nothing Then Exit Sub
            Dim dv As DataView = grdViewQuaTrinhDangDoan.DataSource
            Dim i As Integer = 0
            For i = 0 To dv.Count - 1
                dv(i)("Chon") = chkAll.Checked
            Next
            grdViewQuaTrinhDangDoan.DataSource = dv
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Delete clears both the selection and the typed text, so no position stays chosen and the
    ''' next Save's check flags the combo.
    ''' </summary>
    Private Sub cmbChuc_vu_dang_doan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbChuc_vu_dang_doan.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                Me.cmbChuc_vu_dang_doan.SelectedIndex = -1
                Me.cmbChuc_vu_dang_doan.Text = ""
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class

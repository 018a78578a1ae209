' Shows the family-relation records of one ID_can_bo in a grid and edits one record at a time in
' the controls of GroupBox1. Load_ThongTin_QuanHeGiaDinh fetches the rows through
' QuanHeGiaDinh_BLL, binds them as a DataView and copies the first row into the fields. While
' neither add nor edit is set, several grid events copy the current row into the fields the same
' way, through Converting. Add and Edit unlock the fields and swap the button set; Save validates,
' inserts or updates, then reloads everything, and Cancel only relocks. Delete removes every row
' whose "Chon" column is ticked. The handlers share the add/edit flags, loaded, mID_can_bo and
' mID_quan_he_gia_dinh.
Imports System.Windows.Forms
Imports GarviLin.Entity.Entity
Imports GarviLin.BLL.Business
Imports GarviLin.hrUniLibrary.BaoloidlgController
Imports GarviLin.hrUniLibrary.BaoloiController
Imports GarviLin.UniLibrary
Public Class ThongTinGiaDinh

    ''' <summary>
    ''' Mode flag set by cmdAdd and cleared by Cancel and Save. While it or edit is True, the grid
    ''' handlers stop overwriting the fields. Save checks add before edit when choosing between
    ''' insert and update.
    ''' </summary>
    Dim add As Boolean = False
    ''' <summary>
    ''' Mode flag set by cmdEdit; cleared in the same places as add.
    ''' </summary>
    Dim edit As Boolean = False
    ''' <summary>
    ''' Stays False until the first Load finishes. The five grid-event handlers gated on it
    ''' therefore do nothing while the grid is first bound. It is never set back, so on later
    ''' reloads those handlers do run during binding.
    ''' </summary>
    Dim loaded As Boolean = False
    ''' <summary>
    ''' Staff key passed to Load. Save stamps it on the record and reloads with it.
    ''' </summary>
    Dim mID_can_bo As Integer = 0
    ''' <summary>
    ''' Key of the record shown in the fields, with 0 meaning none. Edit refuses to start at 0, Add
    ''' resets it to 0 and Delete resets it when that record is removed.
    ''' </summary>
    Dim mID_quan_he_gia_dinh As Integer = 0
#Region "INNER MODULE"
    ''' <summary>
    ''' Public entry point: call it with a staff key to fill the grid, put the form in browse mode
    ''' and show the first record. Save also calls it to refresh after writing.
    ''' </summary>
    Public Sub Load_ThongTin_QuanHeGiaDinh(ByVal ID_can_bo As Integer)
        Try
            Dim mQuanHeGiaDinh_BLL As New QuanHeGiaDinh_BLL
            Dim mDataTable As DataTable

            mDataTable = mQuanHeGiaDinh_BLL.Load_QuanHeGiaDinh(ID_can_bo)
            SetUpDataGridView(grdViewQuanHeGiaDinh)
            ' The combo lists must be filled before SelectedValue is assigned further down,
            ' otherwise there are no items for the IDs to match.
            Load_danh_muc()
            Dim dtView As Data.DataView = mDataTable.DefaultView
            ' On a reload, loaded is already True, so this binding can fire the grid handlers,
            ' which fill the fields and the key from the current row. The steps below then clear
            ' and refill them.
            grdViewQuanHeGiaDinh.DataSource = dtView
            ' Counts rows through the view, so the label matches what the grid shows.
            lblTong_so.Text = dtView.Count
            lblThong_tin_nhan_su.Text = gThong_tin_nhan_su

            mID_can_bo = ID_can_bo
            ' Reset so an empty result leaves no key, and Edit is then refused.
            mID_quan_he_gia_dinh = 0

            ' Back to browse mode: fields locked and emptied before the first row, if any, is
            ' shown.
            VisibleCmd(True)
            Enable_control(GroupBox1, False)
            Clear_value_control(GroupBox1)
            loaded = True
            ' With zero rows the fields stay blank and the key stays 0.
            If (Not dtView Is Nothing) AndAlso (dtView.Count > 0) Then
                Dim mQuanHeGiaDinh As New QuanHeGiaDinh
                mQuanHeGiaDinh = Converting(dtView(0).Row)
                txtGhi_chu_gia_dinh.Text = mQuanHeGiaDinh.Ghi_chu_gia_dinh
                txtHo_ten_gia_dinh.Text = mQuanHeGiaDinh.Ho_ten_gia_dinh
                txtNam_sinh_gia_dinh.Text = mQuanHeGiaDinh.Nam_sinh_gia_dinh
                txtNghe_nghiep_gia_dinh.Text = mQuanHeGiaDinh.Nghe_nghiep_gia_dinh
                txtNoi_lam_viec_gia_dinh.Text = mQuanHeGiaDinh.Noi_lam_viec_gia_dinh
                txtNoi_o_hien_nay_gia_dinh.Text = mQuanHeGiaDinh.Noi_o_hien_nay_gia_dinh
                chkLa_nguoi_phu_thuoc.Checked = mQuanHeGiaDinh.La_nguoi_phu_thuoc
                cmbGioi_tinh_gia_dinh.SelectedValue = mQuanHeGiaDinh.ID_gioi_tinh_gia_dinh
                cmbQuan_he.SelectedValue = mQuanHeGiaDinh.ID_quan_he
                ' The key is read straight from the view row, not from the entity Converting
                ' built.
                mID_quan_he_gia_dinh = dtView(0)("ID_quan_he_gia_dinh")



            End If

            ' Runs last, after the buttons' visibility has been set above.
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)

        Catch ex As Exception
            ' A failure shows a message instead of propagating, and the remaining steps are
            ' skipped.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub

    ''' <summary>
    ''' Checks the fields in a fixed order and marks each failing control through SetErrPro.
    ''' myControl keeps only the first failure, so focus goes to the earliest failing field in check
    ''' order. Example: blank name and year "19a5" marks both and focuses the name box. Returns True
    ''' only when nothing failed.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim myControl As Control = Nothing
        If Not ErrorProvider1 Is Nothing Then
            ErrorProvider1.Dispose()
        End If
        If txtHo_ten_gia_dinh.Text = "" Then
            SetErrPro(txtHo_ten_gia_dinh, ErrorProvider1, "Bạn hãy nhập họ tên !", ErrorIconAlignment.MiddleLeft)
            If myControl Is Nothing Then myControl = txtHo_ten_gia_dinh
        End If
        If cmbQuan_he.Text = "" Then
            SetErrPro(cmbQuan_he, ErrorProvider1, "Bạn hãy nhập quan hệ gia đình !", ErrorIconAlignment.MiddleLeft)
            If myControl Is Nothing Then myControl = cmbQuan_he
        End If
        ' The year is optional. When given, its trimmed text must be numeric: "1975" passes,
        ' "197x" fails.
        If txtNam_sinh_gia_dinh.Text <> "" Then
            If Not IsNumeric(txtNam_sinh_gia_dinh.Text.Trim) Then
                SetErrPro(txtNam_sinh_gia_dinh, ErrorProvider1, "Bạn phải nhập năm sinh là 1 số !", ErrorIconAlignment.MiddleLeft)
                If myControl Is Nothing Then myControl = txtNam_sinh_gia_dinh
            End If
        End If


        ' A gender must be chosen from the list. SelectedIndex is -1 after the Delete-key handler
        ' clears the combo.
        If cmbGioi_tinh_gia_dinh.SelectedIndex < 0 Then
            SetErrPro(cmbGioi_tinh_gia_dinh, ErrorProvider1, "Bạn phải chọn giới tính !", ErrorIconAlignment.MiddleLeft)
            If myControl Is Nothing Then myControl = cmbGioi_tinh_gia_dinh
        End If

        ' One beep and one summary message, however many fields failed.
        If myControl Is Nothing Then
            Return True
        Else
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo")
            ValidForm = False
            myControl.Focus()
        End If
    End Function

    ''' <summary>
    ''' True shows the browse buttons (Add, Edit, Delete); False shows the editing buttons (Save,
    ''' Cancel). The two sets are never visible together.
    ''' </summary>
    Private Sub VisibleCmd(ByVal status As Boolean)
        cmdAdd.Visible = status
        cmdEdit.Visible = status
        cmdDelete.Visible = status
        cmdSave.Visible = Not status
        cmdCancel.Visible = Not status

    End Sub

    ''' <summary>
    ''' Fills the two combo boxes; each Danh_muc call names a table and two of its columns.
    ''' </summary>
    Private Sub Load_danh_muc()
        Danh_muc(cmbGioi_tinh_gia_dinh, "hrGioiTinh", "ID_gioi_tinh", "Gioi_tinh")
        Danh_muc(cmbQuan_he, "hrQuanHe", "ID_quan_he", "Quan_he")
    End Sub

    ''' <summary>
    ''' Copies a DataRow into a QuanHeGiaDinh entity. ID, year and date columns are assigned only
    ''' when their text is non-empty, so a DBNull (whose ToString is "") leaves the entity's default
    ''' in place. Text columns are copied as-is, so DBNull becomes "". La_nguoi_phu_thuoc receives
    ''' the value's string form, such as "True", and relies on VB conversion to the property type.
    ''' Errors go back to the caller, whose handler shows them.
    ''' </summary>
    Private Function Converting(ByVal drQuanHeGiaDinh As DataRow) As QuanHeGiaDinh
        Try
            Dim mQuanHeGiaDinh As New QuanHeGiaDinh
            If drQuanHeGiaDinh("ID_quan_he_gia_dinh").ToString <> "" Then mQuanHeGiaDinh.ID_quan_he_gia_dinh = drQuanHeGiaDinh("ID_quan_he_gia_dinh").ToString
            If drQuanHeGiaDinh("ID_can_bo").ToString <> "" Then mQuanHeGiaDinh.ID_can_bo = drQuanHeGiaDinh("ID_can_bo").ToString
            mQuanHeGiaDinh.Ho_ten_gia_dinh = drQuanHeGiaDinh("Ho_ten_gia_dinh").ToString
            If drQuanHeGiaDinh("Nam_sinh_gia_dinh").ToString <> "" Then mQuanHeGiaDinh.Nam_sinh_gia_dinh = drQuanHeGiaDinh("Nam_sinh_gia_dinh").ToString
            If drQuanHeGiaDinh("ID_gioi_tinh_gia_dinh").ToString <> "" Then mQuanHeGiaDinh.ID_gioi_tinh_gia_dinh = drQuanHeGiaDinh("ID_gioi_tinh_gia_dinh").ToString
            If drQuanHeGiaDinh("ID_quan_he").ToString <> "" Then mQuanHeGiaDinh.ID_quan_he = drQuanHeGiaDinh("ID_quan_he").ToString
            mQuanHeGiaDinh.Nghe_nghiep_gia_dinh = drQuanHeGiaDinh("Nghe_nghiep_gia_dinh").ToString
            mQuanHeGiaDinh.Noi_lam_viec_gia_dinh = drQuanHeGiaDinh("Noi_lam_viec_gia_dinh").ToString
            mQuanHeGiaDinh.Noi_o_hien_nay_gia_dinh = drQuanHeGiaDinh("Noi_o_hien_nay_gia_dinh").ToString
            mQuanHeGiaDinh.La_nguoi_phu_thuoc = drQuanHeGiaDinh("La_nguoi_phu_thuoc").ToString
            mQuanHeGiaDinh.Ghi_chu_gia_dinh = drQuanHeGiaDinh("Ghi_chu_gia_dinh").ToString
            mQuanHeGiaDinh.CreateUserName = drQuanHeGiaDinh("CreateUserName").ToString
            mQuanHeGiaDinh.ModifyUserName = drQuanHeGiaDinh("ModifyUserName").ToString
            If drQuanHeGiaDinh("CreateDate").ToString <> "" Then mQuanHeGiaDinh.CreateDate = drQuanHeGiaDinh("CreateDate").ToString
            If drQuanHeGiaDinh("ModifyDate").ToString <> "" Then mQuanHeGiaDinh.ModifyDate = drQuanHeGiaDinh("ModifyDate").ToString

            Return mQuanHeGiaDinh
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Sets "Chon" on every row of the bound view to the check box's state, which marks or unmarks
    ''' all rows for cmdDelete. A missing column or view ends in the shown message.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Dim i As Integer
        Try
            Dim dt As DataView = CType(grdViewQuanHeGiaDinh.DataSource, DataView)
            If dt Is Nothing Then Exit Sub
            For i = dt.Count - 1 To 0 Step -1
                dt(i)("Chon") = chkAll.Checked
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub

    ''' <summary>
    ''' Bound to CellClick despite its name. It copies the clicked row into the fields unless a
    ''' record is being added or edited. Unlike the handlers further down, it does not wait for
    ''' loaded.
    ''' </summary>
    Private Sub grdViewQuanHeGiaDinh_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewQuanHeGiaDinh.CellClick

        Try
            If Not add And Not edit Then
                If Not grdViewQuanHeGiaDinh Is Nothing Then
                    If Not grdViewQuanHeGiaDinh.CurrentRow Is Nothing Then

                        Dim dtView As DataView = CType(grdViewQuanHeGiaDinh.DataSource, DataView)
                        Dim i As Integer = 0
                        ' The grid row index is used on the DataView, so grid order and view order
                        ' are taken to be the same.
                        i = grdViewQuanHeGiaDinh.CurrentRow.Index
                        If Not (i < 0) Then
                            Dim mQuanHeGiaDinh As New QuanHeGiaDinh
                            ''' GIAI QUYET VIEC CHUYEN DONG CON TRO TRONG DATAGRID 
                            mQuanHeGiaDinh = Converting(dtView(i).Row)
                            txtGhi_chu_gia_dinh.Text = mQuanHeGiaDinh.Ghi_chu_gia_dinh
                            txtHo_ten_gia_dinh.Text = mQuanHeGiaDinh.Ho_ten_gia_dinh
                            txtNam_sinh_gia_dinh.Text = mQuanHeGiaDinh.Nam_sinh_gia_dinh
                            txtNghe_nghiep_gia_dinh.Text = mQuanHeGiaDinh.Nghe_nghiep_gia_dinh
                            txtNoi_lam_viec_gia_dinh.Text = mQuanHeGiaDinh.Noi_lam_viec_gia_dinh
                            txtNoi_o_hien_nay_gia_dinh.Text = mQuanHeGiaDinh.Noi_o_hien_nay_gia_dinh
                            chkLa_nguoi_phu_thuoc.Checked = mQuanHeGiaDinh.La_nguoi_phu_thuoc
                            cmbGioi_tinh_gia_dinh.SelectedValue = mQuanHeGiaDinh.ID_gioi_tinh_gia_dinh
                            cmbQuan_he.SelectedValue = mQuanHeGiaDinh.ID_quan_he
                            mID_quan_he_gia_dinh = dtView(i)("ID_quan_he_gia_dinh")


                        End If
                    End If

                End If

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub
    ''' <summary>
    ''' Starts a new record: fields cleared and unlocked, key set to 0, and add set so Save inserts.
    ''' edit is not touched because Add is visible only in browse mode.
    ''' </summary>
    Private Sub cmdAdd_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        VisibleCmd(False)
        Enable_control(GroupBox1, True)
        Clear_value_control(GroupBox1)
        mID_quan_he_gia_dinh = 0
        add = True
    End Sub

    ''' <summary>
    ''' Leaves editing without restoring values; typed text stays in the fields until another row is
    ''' selected or the data is reloaded. After a cancelled Add the key is still 0, so Edit is
    ''' refused until a row is picked.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        VisibleCmd(True)
        Enable_control(GroupBox1, False)
        add = False
        edit = False
    End Sub

    ''' <summary>
    ''' Editing needs a record already loaded into the fields (key above 0).
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If mID_quan_he_gia_dinh > 0 Then
            VisibleCmd(False)
            Enable_control(GroupBox1, True)
            edit = True
        Else
            Thongbao("Bạn chưa có thông tin nào để sửa", MsgBoxStyle.Information, "Thông báo")
        End If
    End Sub

    ''' <summary>
    ''' Builds an entity from the fields and either inserts it (add) or updates the record keyed by
    ''' mID_quan_he_gia_dinh (edit). The entity itself carries no record key; Update receives it
    ''' separately.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If ValidForm() = False Then Exit Sub
            Dim mQuanHeGiaDinh_BLL As New QuanHeGiaDinh_BLL
            Dim mQuanHeGiaDinh As New QuanHeGiaDinh
            mQuanHeGiaDinh.Ghi_chu_gia_dinh = txtGhi_chu_gia_dinh.Text
            mQuanHeGiaDinh.Ho_ten_gia_dinh = txtHo_ten_gia_dinh.Text
            mQuanHeGiaDinh.Nam_sinh_gia_dinh = txtNam_sinh_gia_dinh.Text
            mQuanHeGiaDinh.Nghe_nghiep_gia_dinh = txtNghe_nghiep_gia_dinh.Text
            mQuanHeGiaDinh.Noi_lam_viec_gia_dinh = txtNoi_lam_viec_gia_dinh.Text
            mQuanHeGiaDinh.Noi_o_hien_nay_gia_dinh = txtNoi_o_hien_nay_gia_dinh.Text
            mQuanHeGiaDinh.La_nguoi_phu_thuoc = chkLa_nguoi_phu_thuoc.Checked
            mQuanHeGiaDinh.ID_gioi_tinh_gia_dinh = cmbGioi_tinh_gia_dinh.SelectedValue
            mQuanHeGiaDinh.ID_quan_he = cmbQuan_he.SelectedValue

            ' The current user is written to both creator and modifier on insert and update alike.
            mQuanHeGiaDinh.CreateUserName = gobjUser.UserName
            mQuanHeGiaDinh.ModifyUserName = gobjUser.UserName
            mQuanHeGiaDinh.ID_can_bo = mID_can_bo


            If add = True Then
                mQuanHeGiaDinh_BLL.Insert_QuanHeGiaDinh(mQuanHeGiaDinh)
            ElseIf edit Then
                mQuanHeGiaDinh_BLL.Update_QuanHeGiaDinh(mQuanHeGiaDinh, mID_quan_he_gia_dinh)
            End If
            Thongbao("Bạn đã cập nhật thành công thông tin về quan hệ gia đình !", MsgBoxStyle.Information, "Thông báo")

            VisibleCmd(True)
            Enable_control(GroupBox1, False)
            ' The flags are cleared before the reload so the grid handlers are free to run while
            ' the grid is rebound.
            edit = False
            add = False
            ' The reload refreshes the grid and shows its first row rather than the saved one.
            Load_ThongTin_QuanHeGiaDinh(mID_can_bo)
        Catch ex As Exception
            ' On failure the form stays in editing mode with the typed values kept, so the user
            ' can retry or cancel.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub
    ''' <summary>
    ''' Deletes every row ticked in "Chon", both in the database through the BLL and from the bound
    ''' view.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim i As Integer
        Try
            ' Moving focus out of the grid ends any checkbox cell still being edited, so its value
            ' reaches the view before "Chon" is read.
            chkAll.Focus()
            Dim dt As DataView = CType(grdViewQuanHeGiaDinh.DataSource, DataView)
            If dt Is Nothing Then Exit Sub
            ' One confirmation covers all ticked rows, asked even before any are counted.
            If Thongbao("Bạn có muốn xóa quan hệ gia đình này không ?", MsgBoxStyle.YesNo, "Thông báo") = MsgBoxResult.No Then
                Exit Sub
            End If
            Dim mQuanHeGiaDinh_BLL As New QuanHeGiaDinh_BLL
            Dim count_Row As Integer = 0

            ' Walks backward because deleting a row removes it from the view and shifts the later
            ' indexes. Example: 3 rows with 0 and 2 ticked: i=2 is deleted, i=1 is skipped, i=0 is
            ' deleted, leaving 1 row.
            For i = dt.Count - 1 To 0 Step -1
                If CType(dt.Item(i)("Chon"), Boolean) = True Then
                    count_Row = count_Row + 1
                    Dim mID_xoa As Integer = CType(dt.Item(i)("ID_quan_he_gia_dinh"), Integer)
                    ' The database delete runs before the row leaves the view. If it throws, rows
                    ' already deleted stay deleted and the loop stops.
                    mQuanHeGiaDinh_BLL.Delete_QuanHeGiaDinh(mID_xoa)
                    dt(i).Delete()
                    ' Keeps Edit from targeting a record that no longer exists.
                    If mID_xoa = mID_quan_he_gia_dinh Then mID_quan_he_gia_dinh = 0
                End If
            Next
            ' Count is taken after deletions; the view no longer includes deleted rows.
            lblTong_so.Text = dt.Count
            If count_Row > 0 Then
                Thongbao("Bạn đã xóa thành công !", MsgBoxStyle.Information, "Thông báo")
            Else
                Thongbao("Bạn chưa chọn bản ghi nào để xóa !", MsgBoxStyle.Information, "Thông báo")
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try

            ' Nothing is bound before the first Load.
            If grdViewQuanHeGiaDinh.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo")
                Exit Sub
            End If
            Dim mExportToExcel As New ExportToExcel
            ' Hands the whole grid to ExportToExcel along with a font name and size.
            mExportToExcel.ExportFromDataGridViewToExcel(grdViewQuanHeGiaDinh, Nothing, 1, 1, "Times New Roman", 12)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")

        End Try
    End Sub

    Private Sub cmbQuan_he_KeyDown(ByVal sender As System.Object, ByVal e As KeyEventArgs) Handles cmbQuan_he.KeyDown
        Try
            ' Delete clears the combo. An empty relation then fails ValidForm through its Text
            ' check.
            If e.KeyCode = Keys.Delete Then
                cmbQuan_he.SelectedIndex = -1
                cmbQuan_he.Text = ""
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub

    Private Sub cmbGioi_tinh_gia_dinh_KeyDown(ByVal sender As System.Object, ByVal e As KeyEventArgs) Handles cmbGioi_tinh_gia_dinh.KeyDown
        Try

            ' Delete clears the combo, leaving SelectedIndex -1, which ValidForm rejects.
            If e.KeyCode = Keys.Delete Then
                cmbGioi_tinh_gia_dinh.SelectedIndex = -1
                cmbGioi_tinh_gia_dinh.Text = ""
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub

    ''' <summary>
    ''' Same copy-current-row logic as the click handler, but gated on loaded. It fires as grid rows
    ''' change state, for example during binding and selection. The second read of CurrentRow.Index
    ''' gives the same value as the first.
    ''' </summary>
    Private Sub grdViewQuanHeGiaDinh_RowStateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowStateChangedEventArgs) Handles grdViewQuanHeGiaDinh.RowStateChanged
        Try
            If loaded = True Then
                If Not add And Not edit Then
                    If Not grdViewQuanHeGiaDinh Is Nothing Then
                        If Not grdViewQuanHeGiaDinh.CurrentRow Is Nothing Then
                            Dim i As Integer = 0
                            i = grdViewQuanHeGiaDinh.CurrentRow.Index
                            Dim dt As DataView = CType(grdViewQuanHeGiaDinh.DataSource, DataView)
                            i = grdViewQuanHeGiaDinh.CurrentRow.Index
                            If Not (i < 0) Then
                                Dim mQuanHeGiaDinh As New QuanHeGiaDinh
                                mQuanHeGiaDinh = Converting(dt(i).Row)
                                txtGhi_chu_gia_dinh.Text = mQuanHeGiaDinh.Ghi_chu_gia_dinh
                                txtHo_ten_gia_dinh.Text = mQuanHeGiaDinh.Ho_ten_gia_dinh
                                txtNam_sinh_gia_dinh.Text = mQuanHeGiaDinh.Nam_sinh_gia_dinh
                                txtNghe_nghiep_gia_dinh.Text = mQuanHeGiaDinh.Nghe_nghiep_gia_dinh
                                txtNoi_lam_viec_gia_dinh.Text = mQuanHeGiaDinh.Noi_lam_viec_gia_dinh
                                txtNoi_o_hien_nay_gia_dinh.Text = mQuanHeGiaDinh.Noi_o_hien_nay_gia_dinh
                                chkLa_nguoi_phu_thuoc.Checked = mQuanHeGiaDinh.La_nguoi_phu_thuoc
                                cmbGioi_tinh_gia_dinh.SelectedValue = mQuanHeGiaDinh.ID_gioi_tinh_gia_dinh
                                cmbQuan_he.SelectedValue = mQuanHeGiaDinh.ID_quan_he
                                mID_quan_he_gia_dinh = dt(i)("ID_quan_he_gia_dinh")

                            End If
                        End If

                    End If

                End If

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub

    ''' <summary>
    ''' Fires when a cell's state changes, such as when it becomes selected, and refreshes the
    ''' fields from the current row.
    ''' </summary>
    Private Sub grdViewQuanHeGiaDinh_CellStateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellStateChangedEventArgs) Handles grdViewQuanHeGiaDinh.CellStateChanged
        Try

            If loaded = True Then
                If Not add And Not edit Then
                    If Not grdViewQuanHeGiaDinh Is Nothing Then
                        If Not grdViewQuanHeGiaDinh.CurrentRow Is Nothing Then
                            Dim i As Integer = 0
                            i = grdViewQuanHeGiaDinh.CurrentRow.Index
                            Dim dt As DataView = CType(grdViewQuanHeGiaDinh.DataSource, DataView)
                            i = grdViewQuanHeGiaDinh.CurrentRow.Index
                            If Not (i < 0) Then
                                Dim mQuanHeGiaDinh As New QuanHeGiaDinh
                                mQuanHeGiaDinh = Converting(dt(i).Row)
                                txtGhi_chu_gia_dinh.Text = mQuanHeGiaDinh.Ghi_chu_gia_dinh
                                txtHo_ten_gia_dinh.Text = mQuanHeGiaDinh.Ho_ten_gia_dinh
                                txtNam_sinh_gia_dinh.Text = mQuanHeGiaDinh.Nam_sinh_gia_dinh
                                txtNghe_nghiep_gia_dinh.Text = mQuanHeGiaDinh.Nghe_nghiep_gia_dinh
                                txtNoi_lam_viec_gia_dinh.Text = mQuanHeGiaDinh.Noi_lam_viec_gia_dinh
                                txtNoi_o_hien_nay_gia_dinh.Text = mQuanHeGiaDinh.Noi_o_hien_nay_gia_dinh
                                chkLa_nguoi_phu_thuoc.Checked = mQuanHeGiaDinh.La_nguoi_phu_thuoc
                                cmbGioi_tinh_gia_dinh.SelectedValue = mQuanHeGiaDinh.ID_gioi_tinh_gia_dinh
                                cmbQuan_he.SelectedValue = mQuanHeGiaDinh.ID_quan_he
                                mID_quan_he_gia_dinh = dt(i)("ID_quan_he_gia_dinh")

                            End If
                        End If

                    End If

                End If

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub

    ''' <summary>
    ''' Fires when a cell value changes, including ticking "Chon" or chkAll setting it. The fields
    ''' and key are then refilled from the current row.
    ''' </summary>
    Private Sub grdViewQuanHeGiaDinh_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewQuanHeGiaDinh.CellValueChanged
        Try

            If loaded = True Then
                If Not add And Not edit Then
                    If Not grdViewQuanHeGiaDinh Is Nothing Then
                        If Not grdViewQuanHeGiaDinh.CurrentRow Is Nothing Then
                            Dim i As Integer = 0
                            i = grdViewQuanHeGiaDinh.CurrentRow.Index
                            Dim dt As DataView = CType(grdViewQuanHeGiaDinh.DataSource, DataView)
                            i = grdViewQuanHeGiaDinh.CurrentRow.Index
                            If Not (i < 0) Then
                                Dim mQuanHeGiaDinh As New QuanHeGiaDinh
                                mQuanHeGiaDinh = Converting(dt(i).Row)
                                txtGhi_chu_gia_dinh.Text = mQuanHeGiaDinh.Ghi_chu_gia_dinh
                                txtHo_ten_gia_dinh.Text = mQuanHeGiaDinh.Ho_ten_gia_dinh
                                txtNam_sinh_gia_dinh.Text = mQuanHeGiaDinh.Nam_sinh_gia_dinh
                                txtNghe_nghiep_gia_dinh.Text = mQuanHeGiaDinh.Nghe_nghiep_gia_dinh
                                txtNoi_lam_viec_gia_dinh.Text = mQuanHeGiaDinh.Noi_lam_viec_gia_dinh
                                txtNoi_o_hien_nay_gia_dinh.Text = mQuanHeGiaDinh.Noi_o_hien_nay_gia_dinh
                                chkLa_nguoi_phu_thuoc.Checked = mQuanHeGiaDinh.La_nguoi_phu_thuoc
                                cmbGioi_tinh_gia_dinh.SelectedValue = mQuanHeGiaDinh.ID_gioi_tinh_gia_dinh
                                cmbQuan_he.SelectedValue = mQuanHeGiaDinh.ID_quan_he
                                mID_quan_he_gia_dinh = dt(i)("ID_quan_he_gia_dinh")

                            End If
                        End If

                    End If

                End If

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub

    ''' <summary>
    ''' Fires when a reload rebinds the grid, because loaded is True by then. The first Load's
    ''' binding is ignored.
    ''' </summary>
    Private Sub grdViewQuanHeGiaDinh_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewQuanHeGiaDinh.DataSourceChanged
        Try

            If loaded = True Then
                If Not add And Not edit Then
                    If Not grdViewQuanHeGiaDinh Is Nothing Then
                        If Not grdViewQuanHeGiaDinh.CurrentRow Is Nothing Then
                            Dim i As Integer = 0
                            i = grdViewQuanHeGiaDinh.CurrentRow.Index
                            Dim dt As DataView = CType(grdViewQuanHeGiaDinh.DataSource, DataView)
                            i = grdViewQuanHeGiaDinh.CurrentRow.Index
                            If Not (i < 0) Then
                                Dim mQuanHeGiaDinh As New QuanHeGiaDinh
                                mQuanHeGiaDinh = Converting(dt(i).Row)
                                txtGhi_chu_gia_dinh.Text = mQuanHeGiaDinh.Ghi_chu_gia_dinh
                                txtHo_ten_gia_dinh.Text = mQuanHeGiaDinh.Ho_ten_gia_dinh
                                txtNam_sinh_gia_dinh.Text = mQuanHeGiaDinh.Nam_sinh_gia_dinh
                                txtNghe_nghiep_gia_dinh.Text = mQuanHeGiaDinh.Nghe_nghiep_gia_dinh
                                txtNoi_lam_viec_gia_dinh.Text = mQuanHeGiaDinh.Noi_lam_viec_gia_dinh
                                txtNoi_o_hien_nay_gia_dinh.Text = mQuanHeGiaDinh.Noi_o_hien_nay_gia_dinh
                                chkLa_nguoi_phu_thuoc.Checked = mQuanHeGiaDinh.La_nguoi_phu_thuoc
                                cmbGioi_tinh_gia_dinh.SelectedValue = mQuanHeGiaDinh.ID_gioi_tinh_gia_dinh
                                cmbQuan_he.SelectedValue = mQuanHeGiaDinh.ID_quan_he
                                mID_quan_he_gia_dinh = dt(i)("ID_quan_he_gia_dinh")

                            End If
                        End If

                    End If

                End If

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub

    ''' <summary>
    ''' Fires as the current row moves by mouse or keyboard, so arrow-key navigation also updates
    ''' the fields.
    ''' </summary>
    Private Sub grdViewQuanHeGiaDinh_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewQuanHeGiaDinh.SelectionChanged
        Try

            If loaded = True Then
                If Not add And Not edit Then
                    If Not grdViewQuanHeGiaDinh Is Nothing Then
                        If Not grdViewQuanHeGiaDinh.CurrentRow Is Nothing Then
                            Dim i As Integer = 0
                            i = grdViewQuanHeGiaDinh.CurrentRow.Index
                            Dim dt As DataView = CType(grdViewQuanHeGiaDinh.DataSource, DataView)
                            i = grdViewQuanHeGiaDinh.CurrentRow.Index
                            If Not (i < 0) Then
                                Dim mQuanHeGiaDinh As New QuanHeGiaDinh
                                mQuanHeGiaDinh = Converting(dt(i).Row)
                                txtGhi_chu_gia_dinh.Text = mQuanHeGiaDinh.Ghi_chu_gia_dinh
                                txtHo_ten_gia_dinh.Text = mQuanHeGiaDinh.Ho_ten_gia_dinh
                                txtNam_sinh_gia_dinh.Text = mQuanHeGiaDinh.Nam_sinh_gia_dinh
                                txtNghe_nghiep_gia_dinh.Text = mQuanHeGiaDinh.Nghe_nghiep_gia_dinh
                                txtNoi_lam_viec_gia_dinh.Text = mQuanHeGiaDinh.Noi_lam_viec_gia_dinh
                                txtNoi_o_hien_nay_gia_dinh.Text = mQuanHeGiaDinh.Noi_o_hien_nay_gia_dinh
                                chkLa_nguoi_phu_thuoc.Checked = mQuanHeGiaDinh.La_nguoi_phu_thuoc
                                cmbGioi_tinh_gia_dinh.SelectedValue = mQuanHeGiaDinh.ID_gioi_tinh_gia_dinh
                                cmbQuan_he.SelectedValue = mQuanHeGiaDinh.ID_quan_he
                                mID_quan_he_gia_dinh = dt(i)("ID_quan_he_gia_dinh")

                            End If
                        End If

                    End If

                End If

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub


End Class

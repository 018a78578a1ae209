' Edits one disciplinary decision that is shared by many staff members. It loads every record
' filed under a decision number, fills the decision's fields from the first record, and lists the
' staff in a grid. Staff are added from a search dialog or removed by ticking the Chon column, and
' both actions work on the grid's DataView and the table behind it. Saving writes the header
' fields once for each listed staff ID. Load_QuaTrinhKyLuat must run first, because it binds the
' DataView that every handler reads and records the decision number that save replaces under.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Imports Janus.Windows.UI.CommandBars

Public Class QuaTrinhKyLuatNhieuNguoi
#Region "Load_Text"
    ''' <summary>
    ''' Add, delete and save set this to True, and only the ChageData setter turns it back to False.
    ''' A caller can read it after the form closes to tell whether the list may have changed.
    ''' </summary>
    Private mChageData As Boolean = False
    ''' <summary>
    ''' Holds the decision number the records were loaded under; save replaces records filed under
    ''' this number, then takes the newly saved number so a second save targets it.
    ''' </summary>
    Private mSo_quyet_dinh As String = ""

    ''' <summary>
    ''' Fills the level and form combo boxes from their lookup tables; this must run before
    ''' Load_QuaTrinhKyLuat assigns the stored IDs to SelectedValue, or there would be no items to
    ''' select.
    ''' </summary>
    Private Sub Load_danh_muc()
        Call Danh_muc(cmbCap_ky_luat, "hrCapKhenThuongKyLuat", "ID_cap_khen_thuong_ky_luat", "Ten_cap_khen_thuong_ky_luat")
        Call Danh_muc(cmbHinh_thuc_ky_luat, "hrHinhThucKyLuat", "Id_hinh_thuc_ky_luat", "Hinh_thuc_ky_luat")
    End Sub
    ''' <summary>
    ''' Only the first row feeds the header controls, since save files identical decision fields for
    ''' each staff member; every row goes to the grid. The number is kept even when no rows come
    ''' back, so a later save still targets it.
    ''' </summary>
    Public Sub Load_QuaTrinhKyLuat(ByVal So_quyet_dinh As String)
        Try
            Dim dt As DataTable = New DataTable
            Dim obj As KyLuat_BLL = New KyLuat_BLL

            Call SetUpDataGridView(Me.grdViewDanhSachCanBo)

            'Load dữ liệu từ combobox
            Call Load_danh_muc()
            dt = obj.Load_KyLuat_SoQD_List(So_quyet_dinh)
            mSo_quyet_dinh = So_quyet_dinh
            If dt.Rows.Count > 0 Then
                Dim objKL As KyLuat = New KyLuat
                objKL = Converting(dt.Rows(0))
                Me.txtSo_QD_ky_luat.Text = objKL.So_QD_ky_luat
                ' Converting leaves the date at its default when the column is empty, so the
                ' picker is then unchecked.
                If objKL.Ngay_QD_ky_luat <> Nothing Then
                    dtpNgay_QD_ky_luat.Checked = True
                    dtpNgay_QD_ky_luat.Value = objKL.Ngay_QD_ky_luat
                Else
                    dtpNgay_QD_ky_luat.Checked = False
                End If
                txtNguoi_ky_QD_ky_luat.Text = objKL.Nguoi_ky_QD_ky_luat
                txtCo_quan_QD_ky_luat.Text = objKL.Co_quan_QD_ky_luat
                cmbCap_ky_luat.SelectedValue = objKL.ID_cap_ky_luat
                cmbHinh_thuc_ky_luat.SelectedValue = objKL.ID_hinh_thuc_ky_luat
                txtLy_do_ky_luat.Text = objKL.Ly_do_ky_luat
                txtGhi_chu_ky_luat.Text = objKL.Ghi_chu_ky_luat
                txtSo_thang_khong_nang_luong.Text = objKL.So_thang_khong_nang_luong
            End If
            ' The DefaultView is bound rather than the table, which lets every other handler cast
            ' DataSource back to a DataView; the total shown is the row count of that view.
            grdViewDanhSachCanBo.DataSource = dt.DefaultView
            lblTong_so.Text = dt.DefaultView.Count

            SetQuyenTruyCap(cmdSave, cmdAddNhanSu, Nothing, cmdDeleteNhanSu)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    'Kiểm tra điều kiện nhập dữ liệu
    Private Function CheckInputData() As Boolean
        Dim obj As Control = Nothing

        If Not ErrorProvider1 Is Nothing Then
            ErrorProvider1.Dispose()
        End If

        If txtSo_QD_ky_luat.Text = "" Then
            SetErrPro(txtSo_QD_ky_luat, ErrorProvider1, "Bạn phải nhập số quyết định !", ErrorIconAlignment.MiddleLeft)
            If obj Is Nothing Then
                obj = txtSo_QD_ky_luat
            End If
        End If

        If cmbCap_ky_luat.SelectedValue <= 0 Then
            SetErrPro(cmbCap_ky_luat, ErrorProvider1, "Bạn phải chọn cấp kỷ luật !", ErrorIconAlignment.MiddleLeft)
            If obj Is Nothing Then
                obj = cmbCap_ky_luat
            End If
        End If

        ' An unchecked picker is how an empty date is represented, matching how
        ' Load_QuaTrinhKyLuat unchecks it when no date is stored.
        If dtpNgay_QD_ky_luat.Checked = False Then
            SetErrPro(dtpNgay_QD_ky_luat, ErrorProvider1, "Bạn phải nhập ngày quyết định kỷ luật !", ErrorIconAlignment.MiddleLeft)
            If obj Is Nothing Then
                obj = dtpNgay_QD_ky_luat
            End If
        End If

        If cmbHinh_thuc_ky_luat.SelectedValue <= 0 Then
            SetErrPro(cmbHinh_thuc_ky_luat, ErrorProvider1, "Bạn phải chọn hình thức kỷ luật !", ErrorIconAlignment.MiddleLeft)
            If obj Is Nothing Then
                obj = cmbHinh_thuc_ky_luat
            End If
        End If

        'Neu thay cac dieu kien tren dung het ta cho phep nhap
        If obj Is Nothing Then
            Return True
        Else
            Beep()
            Call Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            CheckInputData = False
            obj.Focus()
        End If
    End Function
    ''' <summary>
    ''' Columns whose text is empty are skipped, so the ID and date properties keep their defaults;
    ''' a DBNull reads as empty through ToString. Text columns are copied as they are, so a null
    ''' becomes an empty string. The rest are assigned from their string form and rely on implicit
    ''' conversion to each property's type.
    ''' </summary>
    Private Function Converting(ByVal drKyLuat As DataRow) As KyLuat
        Try
            Dim objKyLuat As KyLuat = New KyLuat
            If drKyLuat.Item("ID_ky_luat").ToString <> "" Then objKyLuat.ID_ky_luat = drKyLuat.Item("ID_ky_luat").ToString
            If drKyLuat.Item("ID_can_bo").ToString <> "" Then objKyLuat.ID_can_bo = drKyLuat.Item("ID_can_bo").ToString
            objKyLuat.So_QD_ky_luat = drKyLuat.Item("So_QD_ky_luat").ToString
            If drKyLuat.Item("Ngay_QD_ky_luat").ToString <> "" Then objKyLuat.Ngay_QD_ky_luat = drKyLuat.Item("Ngay_QD_ky_luat").ToString
            objKyLuat.Co_quan_QD_ky_luat = drKyLuat.Item("Co_quan_QD_ky_luat").ToString
            objKyLuat.Nguoi_ky_QD_ky_luat = drKyLuat.Item("Nguoi_ky_QD_ky_luat").ToString
            If drKyLuat.Item("ID_cap_ky_luat").ToString <> "" Then objKyLuat.ID_cap_ky_luat = drKyLuat.Item("ID_cap_ky_luat").ToString
            If drKyLuat.Item("ID_hinh_thuc_ky_luat").ToString <> "" Then objKyLuat.ID_hinh_thuc_ky_luat = drKyLuat.Item("ID_hinh_thuc_ky_luat").ToString
            objKyLuat.Ly_do_ky_luat = drKyLuat.Item("Ly_do_ky_luat").ToString
            objKyLuat.Ghi_chu_ky_luat = drKyLuat.Item("Ghi_chu_ky_luat").ToString
            objKyLuat.CreateUserName = drKyLuat.Item("CreateUserName").ToString
            objKyLuat.ModifyUserName = drKyLuat.Item("ModifyUserName").ToString
            If drKyLuat.Item("CreateDate").ToString <> "" Then objKyLuat.CreateDate = drKyLuat.Item("CreateDate").ToString
            If drKyLuat.Item("ModifyDate").ToString <> "" Then objKyLuat.ModifyDate = drKyLuat.Item("ModifyDate").ToString
            objKyLuat.Ten_cap_ky_luat = drKyLuat.Item("Ten_cap_ky_luat").ToString
            objKyLuat.Ten_hinh_thuc_ky_luat = drKyLuat.Item("Ten_hinh_thuc_ky_luat").ToString
            objKyLuat.So_thang_khong_nang_luong = drKyLuat.Item("So_thang_khong_nang_luong").ToString
            Return objKyLuat
        Catch ex As Exception
            Throw ex
        End Try
    End Function

#End Region
#Region "Xử lý sự kiện"
    '' Thêm nhân sự 
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddNhanSu.Click
        ' The dialog is modal, so NhanSuThem is read only after the user closes it and holds the
        ' staff they picked.
        Dim frmSearch As New frmSearchNhanSu
        frmSearch.ShowDialog()
        If frmSearch.NhanSuThem.Rows.Count > 0 Then
            Dim dv As DataView = grdViewDanhSachCanBo.DataSource
            Dim nhansuthem As DataTable = frmSearch.NhanSuThem
            Dim coundem As Integer = 0
            ' Each picked staff member is matched by ID_can_bo against every row in the view. For
            ' example, picking IDs 4 and 7 when 7 is already listed adds only 4 and reports 1
            ' added.
            For ii As Integer = 0 To nhansuthem.Rows.Count - 1
                Dim ktra As Boolean = False
                If dv.Count > 0 Then
                    For zz As Integer = 0 To dv.Count - 1
                        If nhansuthem.Rows(ii).Item("ID_can_bo") = dv(zz).Item("ID_can_bo") Then
                            ktra = True
                        End If
                    Next
                End If
                If ktra = False Then
                    Dim RowAdd As DataRow
                    ' NewRow takes the schema of the table behind the grid, so that table must
                    ' carry Chon and every copied column; Chon starts False so a new row is not
                    ' pre-selected for deletion.
                    RowAdd = dv.Table.NewRow
                    'Bo sung du lieu
                    RowAdd.Item("Chon") = False
                    RowAdd.Item("ID_can_bo") = nhansuthem.Rows(ii).Item("ID_can_bo")
                    RowAdd.Item("Ma_can_bo") = nhansuthem.Rows(ii).Item("Ma_can_bo")
                    RowAdd.Item("Ho_ten") = nhansuthem.Rows(ii).Item("Ho_ten")
                    RowAdd.Item("Ngay_sinh") = nhansuthem.Rows(ii).Item("Ngay_sinh")
                    RowAdd.Item("Gioi_tinh") = nhansuthem.Rows(ii).Item("Gioi_tinh")
                    RowAdd.Item("Ten_phong_ban") = nhansuthem.Rows(ii).Item("Ten_phong_ban")
                    dv.Table.Rows.Add(RowAdd)
                    coundem += 1
                    mChageData = True
                End If
            Next
            ' AcceptChanges marks the added rows as unchanged and also finalizes any rows still
            ' pending deletion, which then leave the table; nothing reaches storage until Save.
            dv.Table.AcceptChanges()
            Call Thongbao("Đã thêm " + coundem.ToString + " nhân sự thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Else
            Call Thongbao("Không có nhân sự được thêm vào !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
        frmSearch.Dispose()
    End Sub

    '' Xoá nhân sự
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteNhanSu.Click
        Try
            Dim count As Integer = 0
            lblTong_so.Focus()
            Call Enable_control(GroupBox1, True)
            Dim dv As DataView = grdViewDanhSachCanBo.DataSource

            Dim obj As KyLuat_BLL = New KyLuat_BLL
            ' Walks backwards because a deleted row drops out of the view and shifts later
            ' indices. With rows 0 and 1 ticked out of 3, going down from 2 deletes 1 then 0,
            ' whereas a forward walk would skip the row that slid into index 0.
            For i As Integer = dv.Count - 1 To 0 Step -1
                If CType(dv(i).Item("Chon"), Boolean) Then
                    count += 1
                    ' Delete only marks the row. The default view hides it, so Save no longer sees
                    ' it and the count below excludes it; nothing is written to storage here.
                    dv(i).Delete()
                End If
            Next
            If count > 0 Then
                mChageData = True
                Call Thongbao("Bạn đã xóa " + count.ToString + " nhân sự thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                'Thông báo chưa chọn bản ghi nào để xóa
                Call Thongbao("Bạn chưa chọn bản ghi nào để xóa!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
            grdViewDanhSachCanBo.DataSource = dv
            lblTong_so.Text = dv.Count

        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    '' Store 
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Dim dv As DataView = grdViewDanhSachCanBo.DataSource
            ' An empty list is refused before validation, which also guarantees that dsID_can_bo
            ' below is not empty when Substring(1) runs.
            If dv.Count > 0 Then
                If CheckInputData() Then
                    Dim objKyLuat As KyLuat = New KyLuat
                    Dim obj As KyLuat_BLL = New KyLuat_BLL

                    objKyLuat.So_QD_ky_luat = txtSo_QD_ky_luat.Text.Trim
                    ' Only the date part is kept, dropping the picker's time of day.
                    If dtpNgay_QD_ky_luat.Checked Then objKyLuat.Ngay_QD_ky_luat = dtpNgay_QD_ky_luat.Value.Date
                    objKyLuat.Nguoi_ky_QD_ky_luat = txtNguoi_ky_QD_ky_luat.Text.Trim
                    objKyLuat.Co_quan_QD_ky_luat = txtCo_quan_QD_ky_luat.Text.Trim
                    If cmbCap_ky_luat.SelectedValue > 0 Then objKyLuat.ID_cap_ky_luat = cmbCap_ky_luat.SelectedValue
                    If cmbHinh_thuc_ky_luat.SelectedValue > 0 Then objKyLuat.ID_hinh_thuc_ky_luat = cmbHinh_thuc_ky_luat.SelectedValue
                    objKyLuat.Ly_do_ky_luat = txtLy_do_ky_luat.Text.Trim
                    objKyLuat.Ghi_chu_ky_luat = txtGhi_chu_ky_luat.Text.Trim
                    ' The months value is copied only when the text is numeric; otherwise the
                    ' property keeps its default instead of failing the save.
                    If txtSo_thang_khong_nang_luong.Text <> "" AndAlso IsNumeric(txtSo_thang_khong_nang_luong.Text) Then objKyLuat.So_thang_khong_nang_luong = txtSo_thang_khong_nang_luong.Text

                    objKyLuat.CreateUserName = gobjUser.UserName
                    objKyLuat.ModifyUserName = gobjUser.UserName
                    ' Every record already filed under the loaded decision number is replaced by
                    ' the listed staff's, in one statement. If the user changed the number, say
                    ' from 12/QĐ to 15/QĐ, the 12/QĐ rows go and the listed staff are filed under
                    ' 15/QĐ. If the save fails, the stored records stay as they were.
                    Dim dsID_can_bo As String = ""
                    For i As Integer = 0 To dv.Count - 1
                        ' The same KyLuat object is filed for every row, so only ID_can_bo
                        ' differs between the inserted records.
                        objKyLuat.ID_can_bo = dv(i).Item("ID_can_bo")
                        ' Builds a list with a leading comma that Substring(1) then drops: IDs 5
                        ' and 9 give ",5,9" and then "5,9".
                        dsID_can_bo &= "," & objKyLuat.ID_can_bo
                    Next
                    obj.Replace_KyLuat_SoQD(mSo_quyet_dinh, objKyLuat, dsID_can_bo.Substring(1))
                    ' Later saves from this form replace records under the number just written,
                    ' not the one first loaded.
                    mSo_quyet_dinh = objKyLuat.So_QD_ky_luat
                    mChageData = True
                    Call Thongbao("Đã cập nhật quyết định thành công cho " + dv.Count.ToString + " nhân sự !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Call Thongbao("Bạn phải chọn cán bộ!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ' Export Excel
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            ' Only a missing binding is refused; an empty but bound view still goes to the export.
            If grdViewDanhSachCanBo.DataSource Is Nothing Then
                Call Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            Else
                Dim xls As GarviLin.UniLibrary.ExportToExcel = New GarviLin.UniLibrary.ExportToExcel
                ' Passes the grid itself to the shared Excel helper, with Times New Roman at size
                ' 12.
                xls.ExportFromDataGridViewToExcel(grdViewDanhSachCanBo, Nothing, 1, 1, "Times New Roman", 12)
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            If grdViewDanhSachCanBo.DataSource Is Nothing Then
                Exit Sub
            End If
            Dim dv As DataView = grdViewDanhSachCanBo.DataSource
            ' Copies the box's state to Chon on every row in the view, so ticking it selects all
            ' listed staff for deletion and unticking clears them.
            For i As Integer = 0 To dv.Count - 1
                dv(i).Item("Chon") = chkAll.Checked
            Next
            grdViewDanhSachCanBo.DataSource = dv
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbCap_ky_luat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbCap_ky_luat.KeyDown
        Try
            ' The Delete key blanks both the selection and the typed text, so no level is chosen;
            ' Save then stops until one is picked, since CheckInputData requires it.
            If e.KeyCode = Keys.Delete Then
                cmbCap_ky_luat.SelectedIndex = -1
                cmbCap_ky_luat.Text = ""
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbHinh_thuc_ky_luat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbHinh_thuc_ky_luat.KeyDown
        Try
            ' Same clearing behaviour as the level box; CheckInputData requires a form as well, so
            ' it must be picked again before saving.
            If e.KeyCode = Keys.Delete Then
                cmbHinh_thuc_ky_luat.SelectedIndex = -1
                cmbHinh_thuc_ky_luat.Text = ""
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region
#Region "Properties"
    ''' <summary>
    ''' Exposes mChageData to the code that opened the form, which can read it after closing or
    ''' reset it.
    ''' </summary>
    Public Property ChageData() As Boolean
        Get
            Return mChageData
        End Get
        Set(ByVal value As Boolean)
            mChageData = value
        End Set
    End Property

#End Region
End Class

' A form that loads every row sharing one So_quyet_dinh value into a grid and shows the first
' row's shared fields in editable controls. The user edits those fields, and saving writes them
' back to each row in the grid, one update call per ID_quyet_dinh. CheckInputData gates the save.
' The grid can also be exported to Excel, and chkAll toggles the Chon column on every row. The
' grid must be filled by Load_QuyetDinh before saving, since saving casts its DataSource to a
' DataView.
Imports GarviLin.UniLibrary

Public Class SuaQuyetDinhNhieuNguoi
    ''' <summary>
    ''' Backing field for ChageData; in this class only that property reads or writes it.
    ''' </summary>
    Private mChageData As Boolean = False
    ''' <summary>
    ''' Binds the grid to the DefaultView of the query result and fills the editors from row 0 only,
    ''' so every row is assumed to share these values. If nothing matches, the grid shows an empty
    ''' view and the editors keep their previous contents.
    ''' </summary>
    Public Sub Load_QuyetDinh(ByVal So_quyet_dinh As String)
        Try
            SetUpDataGridView(grdViewDanhSachCanBo)
            Dim objQuyetDinh_BLL As New GarviLin.BLL.Business.QuyetDinh_BLL()
            Dim dt As DataTable = objQuyetDinh_BLL.Load_QuyetDinh_SoQD(So_quyet_dinh)
            grdViewDanhSachCanBo.DataSource = dt.DefaultView
            If dt.Rows.Count > 0 Then
                ' The stored integer is used directly as the combo index; a value outside the list
                ' throws and jumps to the Catch, leaving the later fields unfilled.
                cmbLoai_quyet_dinh.SelectedIndex = CInt(dt.Rows(0)("Loai_quyet_dinh"))
                txtSo_quyet_dinh.Text = dt.Rows(0)("So_quyet_dinh").ToString()
                ' A DBNull column gives "" from ToString, so a missing date leaves the picker
                ' exactly as it was, including its Checked state.
                If dt.Rows(0)("Ngay_quyet_dinh").ToString() <> "" Then
                    dtpNgay_quyet_dinh.Checked = True
                    dtpNgay_quyet_dinh.Value = CDate(dt.Rows(0)("Ngay_quyet_dinh")).Date
                End If
                If dt.Rows(0)("Tu_ngay").ToString() <> "" Then
                    dtpTu_ngay.Checked = True
                    dtpTu_ngay.Value = CDate(dt.Rows(0)("Tu_ngay")).Date
                End If
                If dt.Rows(0)("Den_ngay").ToString() <> "" Then
                    dtpDen_ngay.Checked = True
                    dtpDen_ngay.Value = CDate(dt.Rows(0)("Den_ngay")).Date
                End If
                txtDon_vi_quyet_dinh.Text = dt.Rows(0)("Don_vi_quyet_dinh").ToString()
                txtNguoi_ky_quyet_dinh.Text = dt.Rows(0)("Nguoi_ky_quyet_dinh").ToString()
                txtNoi_dung_quyet_dinh.Text = dt.Rows(0)("Noi_dung_quyet_dinh").ToString()
                txtGhi_chu.Text = dt.Rows(0)("Ghi_chu").ToString()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    Dim mSo_quyet_dinh As String = ""
    Dim mSoQD As String = ""
    ''' <summary>
    ''' All three checks run, so each failing control gets an icon, but focus goes to the first
    ''' failure in the order combo, number, date.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim controlFocus As Control = Nothing
        ' Disposing the provider clears the icons left by an earlier attempt before new errors are
        ' set.
        If Not ErrorProvider1 Is Nothing Then ErrorProvider1.Dispose()
        If cmbLoai_quyet_dinh.SelectedIndex < 0 Then
            SetErrPro(cmbLoai_quyet_dinh, ErrorProvider1, "Bạn phải chọn loại quyết định !", ErrorIconAlignment.MiddleLeft)
            If controlFocus Is Nothing Then controlFocus = cmbLoai_quyet_dinh
        End If
        If txtSo_quyet_dinh.Text = "" Then
            SetErrPro(txtSo_quyet_dinh, ErrorProvider1, "Bạn phải nhập số quyết định !", ErrorIconAlignment.MiddleLeft)
            If controlFocus Is Nothing Then controlFocus = txtSo_quyet_dinh
        End If
        If dtpNgay_quyet_dinh.Checked = False Then
            SetErrPro(dtpNgay_quyet_dinh, ErrorProvider1, "Bạn phải nhập ngày quyết định !", ErrorIconAlignment.MiddleLeft)
            If controlFocus Is Nothing Then controlFocus = dtpNgay_quyet_dinh
        End If
        If Not controlFocus Is Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            controlFocus.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The same editor values are written to every row in the view, not only the rows with Chon
    ''' ticked.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If CheckInputData() Then
                Dim dtv As DataView = DirectCast(grdViewDanhSachCanBo.DataSource, DataView)
                ' With an empty view nothing is saved and no message appears.
                If dtv.Count > 0 Then
                    Dim objQuyetDinh_BLL As New GarviLin.BLL.Business.QuyetDinh_BLL()
                    For i As Integer = 0 To dtv.Count - 1
                        Dim ID_QD As Integer = CInt(dtv(i)("ID_quyet_dinh"))
                        ' A Date set to Nothing holds its default value, and that default is what
                        ' gets passed for any picker left unchecked.
                        Dim Ngay_QD As Date = Nothing
                        Dim Tu_ngay As Date = Nothing
                        Dim Den_ngay As Date = Nothing
                        If dtpNgay_quyet_dinh.Checked Then Ngay_QD = dtpNgay_quyet_dinh.Value.Date
                        If dtpTu_ngay.Checked Then Tu_ngay = dtpTu_ngay.Value.Date
                        If dtpDen_ngay.Checked Then Den_ngay = dtpDen_ngay.Value.Date
                        objQuyetDinh_BLL.Update_QuyetDinh_SuaThongTin(ID_QD, txtSo_quyet_dinh.Text.Trim, Ngay_QD, Tu_ngay, Den_ngay, _
                                                            txtDon_vi_quyet_dinh.Text.Trim, txtNguoi_ky_quyet_dinh.Text.Trim, _
                                                            txtNoi_dung_quyet_dinh.Text.Trim, txtGhi_chu.Text.Trim, gobjUser.UserName)
                    Next
                    ' The message appears once, after the loop. An exception partway through
                    ' leaves the earlier rows already updated and shows the error instead.
                    Thongbao("Bạn đã sửa thành công thông tin quyết định!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            ' Before Load_QuyetDinh has run there is no data source, so the export is refused with
            ' a message.
            If grdViewDanhSachCanBo.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim objExportToExcel As New GarviLin.UniLibrary.ExportToExcel
            ' Exports the grid as it is currently displayed.
            objExportToExcel.ExportFromDataGridViewToExcel(grdViewDanhSachCanBo, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            ' Exits quietly when nothing is loaded, because the cast below needs a DataView.
            If grdViewDanhSachCanBo.DataSource Is Nothing Then Exit Sub
            Dim dtv As DataView = DirectCast(grdViewDanhSachCanBo.DataSource, DataView)
            ' Only the rows visible through the view are changed, and each one is set to the
            ' checkbox's new state.
            For i As Integer = 0 To dtv.Count - 1
                dtv(i)("Chon") = chkAll.Checked
            Next
            ' Reassigns the same view so the grid picks up the changed Chon values.
            grdViewDanhSachCanBo.DataSource = dtv
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ' Gán biến thay đổi dữ liệu để lưu lại hay ko
    Public Property ChageData() As Boolean
        Get
            Return Me.mChageData
        End Get
        Set(ByVal value As Boolean)
            Me.mChageData = value
        End Set
    End Property
End Class

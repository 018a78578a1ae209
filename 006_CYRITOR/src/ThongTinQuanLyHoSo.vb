' Loads, edits and saves one staff member's storage record, keyed by the staff ID passed to
' Load_ThongTinQuanLyHoSo. Loading reads the record through ThongTinLuuTru_BLL, maps the first row
' with Converting, fills the text boxes and sets up the upload control for the same staff member.
' Saving reads the two IDs kept by the load, so the load must run first. The save validates the
' input, then updates or inserts depending on whether a record already exists for that staff
' member.
Imports ThienAn.Entity.Entity
Imports ThienAn.BLL.Business

Public Class ThongTinQuanLyHoSo
    ''' <summary>
    ''' Set by Load_ThongTinQuanLyHoSo and read by cmdSave_Click; it stays 0 if no load has run.
    ''' </summary>
    Dim mID_can_bo As Integer = 0
    ''' <summary>
    ''' Key of the loaded record; the save copies it into the entity it sends to the business layer.
    ''' </summary>
    Dim mID_thong_tin_luu_tru As Integer = 0

    Public Sub Load_ThongTinQuanLyHoSo(ID_can_bo As Integer)
        Try
            SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)
            mID_can_bo = ID_can_bo

            Dim oThongTinLuuTru_BLL = New ThongTinLuuTru_BLL
            Dim dtThongTinLuuTru = oThongTinLuuTru_BLL.Load_ThongTinLuuTru(CStr(ID_can_bo))

            Dim oThongTinLuuTru As ThongTinLuuTru = New ThongTinLuuTru
            ' Only the first row is used; with no rows the boxes are filled from a fresh
            ' ThongTinLuuTru instead.
            If dtThongTinLuuTru.Rows.Count > 0 Then
                oThongTinLuuTru = Converting(dtThongTinLuuTru.Rows(0))
            End If

            mID_thong_tin_luu_tru = oThongTinLuuTru.ID_thong_tin_luu_tru
            txtThong_tin_luu_tru.Text = oThongTinLuuTru.Thong_tin_luu_tru
            txtTen_kho.Text = oThongTinLuuTru.Ten_kho
            txtDia_chi_kho.Text = oThongTinLuuTru.Dia_chi_kho

            ' The upload control gets its flag and staff ID before its own load call.
            FileUploadDocument1.mUpLoad_Hoso = True
            FileUploadDocument1.mID_can_bo = ID_can_bo
            FileUploadDocument1.Load_FileUpload_CanBo(ID_can_bo, gobjUser.UserName)
            SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
       
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Try
            ' Nothing is saved while a required box is empty.
            If Not CheckInputData() Then Return

            Dim oThongTinLuuTru = New ThongTinLuuTru
            Dim oThongTinLuuTru_BLL = New ThongTinLuuTru_BLL

            oThongTinLuuTru.Ten_kho = txtTen_kho.Text
            oThongTinLuuTru.ID_can_bo = mID_can_bo
            oThongTinLuuTru.Dia_chi_kho = txtDia_chi_kho.Text
            oThongTinLuuTru.Thong_tin_luu_tru = txtThong_tin_luu_tru.Text
            oThongTinLuuTru.ID_thong_tin_luu_tru = mID_thong_tin_luu_tru

            ' Update or insert is chosen by asking the business layer about the staff ID, not by
            ' whether mID_thong_tin_luu_tru is nonzero.
            If oThongTinLuuTru_BLL.CheckExist_ThongTinLuuTru(mID_can_bo) Then
                oThongTinLuuTru_BLL.Update_ThongTinLuuTru(oThongTinLuuTru)
            Else
                oThongTinLuuTru_BLL.Insert_ThongTinLuuTru(oThongTinLuuTru)
            End If

            Thongbao("Bạn đã cập nhật thành công thông tin lưu trữ !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Function Converting(drThongTinLuuTru As DataRow) As ThongTinLuuTru
        Try
            Dim thongtinluutructonver = New ThongTinLuuTru
            With thongtinluutructonver
                ' A value whose text is empty, such as DBNull, skips CInt, which would throw on
                ' "".
                If Not drThongTinLuuTru("ID_thong_tin_luu_tru").ToString = "" Then .ID_thong_tin_luu_tru = CInt(drThongTinLuuTru("ID_thong_tin_luu_tru").ToString)
                If Not drThongTinLuuTru("ID_can_bo").ToString = "" Then .ID_can_bo = CInt(drThongTinLuuTru("ID_can_bo").ToString)
                .Ten_kho = drThongTinLuuTru("Ten_kho").ToString
                .Dia_chi_kho = drThongTinLuuTru("Dia_chi_kho").ToString
                .Thong_tin_luu_tru = drThongTinLuuTru("Thong_tin_luu_tru").ToString
            End With

            Return thongtinluutructonver

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Private Function CheckInputData() As Boolean
        Dim ctlFocus As Control = Nothing

        ' Disposing the provider clears error icons left over from an earlier check.
        If ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()

        If txtTen_kho.Text = "" Then
            SetErrPro(txtTen_kho, ErrorProvider1, "Bạn hãy nhập tên kho !", ErrorIconAlignment.MiddleLeft)
            ' Only the first empty box is kept, so if both boxes are empty, focus goes to
            ' txtTen_kho.
            If ctlFocus Is Nothing Then ctlFocus = txtTen_kho
        End If

        If txtThong_tin_luu_tru.Text = "" Then
            SetErrPro(txtThong_tin_luu_tru, ErrorProvider1, "Bạn hãy nhập thông tin lưu trữ !", ErrorIconAlignment.MiddleLeft)
            If ctlFocus Is Nothing Then ctlFocus = txtThong_tin_luu_tru
        End If

        If ctlFocus Is Nothing Then
            Return True
        Else
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            ' The False result is set by assigning to the function name.
            CheckInputData = False
            ctlFocus.Focus()
        End If
    End Function

End Class

' Saves a salary-raise decision for each employee ticked in a DataView that the caller supplies
' through the public field. On save, the decision number and date are validated first. Then each
' row whose "Chon" column is true becomes a reviewed-salary record built from its columns and the
' form's decision fields, and its next review date is derived. Four writes follow in order: a
' decision row, the reviewed-salary row linked to that decision's ID, a salary-history row, and
' the employee's current salary row. Each write asks the business layer whether a match exists and
' updates instead of inserting when one does.
Imports ThienAn.Entity.Entity
Imports ThienAn.BLL.Business
Public Class frmQuyetDinhXetLenLuong
    ''' <summary>
    ''' Must be set before cmdSave is clicked; each row needs every column read in cmdSave_Click,
    ''' with "Chon" holding the Boolean selection flag.
    ''' </summary>
    Public dvLuongDaXet As DataView

    Private Sub frmQuaTrinhKyLuat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try


        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim objLuongDaXet As LuongDaXet_BLL
        Dim objLuongDaXetInfo As LuongDaXet
        Dim i As Integer
        Try
            ' A missing view ends the save silently, before validation runs and without any
            ' message.
            If Me.dvLuongDaXet Is Nothing Then Return
            If CheckInputData() = False Then Exit Sub
            ' One business object serves every row; the other business objects are created anew
            ' per selected row.
            objLuongDaXet = New LuongDaXet_BLL
            For i = 0 To Me.dvLuongDaXet.Count - 1
                ' Unticked rows are skipped entirely. A DBNull in "Chon" fails the cast and stops
                ' the whole loop through the outer Catch.
                If CType(Me.dvLuongDaXet.Item(i)("Chon"), Boolean) Then
                    objLuongDaXetInfo = New LuongDaXet
                    ' Number, date, reason, signer and note come from the form, so every selected
                    ' employee gets the same values.
                    objLuongDaXetInfo.So_quyet_dinh = Me.txtSo_quyet_dinh_len_luong.Text
                    objLuongDaXetInfo.Ngay_quyet_dinh = Me.dtpNgay_quyet_dinh_len_luong.Value
                    objLuongDaXetInfo.Ngay_huong_luong_moi = CType(Me.dvLuongDaXet.Item(i)("Ngay_huong_luong_moi"), Date)

                    objLuongDaXetInfo.Ly_do_len_luong = Me.txtLy_do_len_luong.Text
                    objLuongDaXetInfo.Nguoi_ky_quyet_dinh = Me.txtNguoi_ky_quyet_dinh_len_luong.Text
                    objLuongDaXetInfo.Ghi_chu_len_luong = Me.txtGhi_chu_len_luong.Text

                    objLuongDaXetInfo.Bac_luong_cu = CInt(Me.dvLuongDaXet.Item(i)("Bac_luong_cu"))
                    objLuongDaXetInfo.Bac_luong_moi = CInt(Me.dvLuongDaXet.Item(i)("Bac_luong_moi"))
                    objLuongDaXetInfo.Thang_xet = CInt(Me.dvLuongDaXet.Item(i)("Thang_xet"))
                    objLuongDaXetInfo.Dot_xet = CInt(Me.dvLuongDaXet.Item(i)("Dot_xet"))
                    objLuongDaXetInfo.He_so_luong_cu = CDbl(Me.dvLuongDaXet.Item(i)("He_so_luong_cu"))
                    objLuongDaXetInfo.He_so_luong_moi = CDbl(Me.dvLuongDaXet.Item(i)("He_so_luong_moi"))
                    objLuongDaXetInfo.ID_can_bo = CInt(Me.dvLuongDaXet.Item(i)("ID_can_bo"))
                    objLuongDaXetInfo.ID_ngach_luong = CInt(Me.dvLuongDaXet.Item(i)("ID_ngach_luong"))
                    objLuongDaXetInfo.Nam_xet = CInt(Me.dvLuongDaXet.Item(i)("Nam_xet"))
                    objLuongDaXetInfo.Ngay_huong_luong_cu = CDate(Me.dvLuongDaXet.Item(i)("Ngay_huong_luong_cu"))
                    ' CInt rounds any fractional percentage or amount to the nearest integer, with
                    ' halves going to the even neighbour.
                    objLuongDaXetInfo.Phan_tram_huong_luong_cu = CInt(Me.dvLuongDaXet.Item(i)("Phan_tram_huong_luong_cu"))
                    objLuongDaXetInfo.Phan_tram_huong_luong_moi = CInt(Me.dvLuongDaXet.Item(i)("Phan_tram_huong_luong_moi"))
                    objLuongDaXetInfo.So_tien_luong_cu = CInt(Me.dvLuongDaXet.Item(i)("So_tien_luong_cu"))
                    objLuongDaXetInfo.So_tien_luong_moi = CInt(Me.dvLuongDaXet.Item(i)("So_tien_luong_moi"))
                    ' A DBNull or empty cell gives "" from ToString and is stored as 0. IIf
                    ' evaluates both branches, but only the chosen value reaches CInt, so a null
                    ' cell never gets converted.
                    objLuongDaXetInfo.Phan_tram_vuot_khung_moi = CInt(IIf(Me.dvLuongDaXet.Item(i)("Phan_tram_vuot_khung_moi").ToString = "", 0, Me.dvLuongDaXet.Item(i)("Phan_tram_vuot_khung_moi")))
                    Dim objNgachLuong_BLL As ThienAn.BLL.Business.NgachLuong_BLL = New ThienAn.BLL.Business.NgachLuong_BLL
                    Dim j As Integer = 0
                    ' The grade and step list is reloaded for every selected row and is used only
                    ' for the grade lookup below.
                    Dim dt As DataTable = objNgachLuong_BLL.Load_NgachLuong_BacLuong_List()
                    Dim dtBac As DataTable
                    dtBac = dt.Copy()

                    ' If the row's grade ID is absent from the list, no next review date is
                    ' assigned here.
                    dt.DefaultView.RowFilter = "ID_ngach_luong=" & CStr(objLuongDaXetInfo.ID_ngach_luong)
                    If dt.DefaultView.Count > 0 Then
                        ' An Integer never prints as "", so only the zero test decides the case.
                        ' For example, pay from 2020-07-01 with So_nam_nang_bac 3 gives a next
                        ' review on 2023-07-01. Any nonzero over-frame percentage, such as 5,
                        ' gives 2021-07-01.
                        If objLuongDaXetInfo.Phan_tram_vuot_khung_moi.ToString = "" Or objLuongDaXetInfo.Phan_tram_vuot_khung_moi.ToString = "0" Then
                            objLuongDaXetInfo.Ngay_xet_len_luong_moi = objLuongDaXetInfo.Ngay_huong_luong_moi.AddYears(CInt(Me.dvLuongDaXet.Item(i)("So_nam_nang_bac")))
                        Else
                            objLuongDaXetInfo.Ngay_xet_len_luong_moi = objLuongDaXetInfo.Ngay_huong_luong_moi.AddYears(1)
                        End If
                    End If
                    Dim objQuyetDinh_BLL As ThienAn.BLL.Business.QuyetDinh_BLL = New ThienAn.BLL.Business.QuyetDinh_BLL
                    Dim objQuyetDinhInfo As ThienAn.Entity.Entity.QuyetDinh = New ThienAn.Entity.Entity.QuyetDinh
                    objQuyetDinhInfo.CreateUserName = gobjUser.UserName
                    objQuyetDinhInfo.Ghi_chu = Me.txtGhi_chu_len_luong.Text
                    objQuyetDinhInfo.ID_can_bo = CInt(Me.dvLuongDaXet.Item(i)("ID_can_bo"))
                    ' The same type code 5 is used again in the lookup filter below, so both
                    ' places must change together.
                    objQuyetDinhInfo.Loai_quyet_dinh = 5
                    objQuyetDinhInfo.Ngay_quyet_dinh = Me.dtpNgay_quyet_dinh_len_luong.Value
                    objQuyetDinhInfo.Nguoi_ky_quyet_dinh = Me.txtNguoi_ky_quyet_dinh_len_luong.Text
                    objQuyetDinhInfo.Noi_dung_quyet_dinh = Me.txtLy_do_len_luong.Text
                    objQuyetDinhInfo.So_quyet_dinh = Me.txtSo_quyet_dinh_len_luong.Text
                    objQuyetDinhInfo.CreateUserName = gobjUser.UserName
                    objQuyetDinhInfo.ModifyUserName = gobjUser.UserName
                    Dim id_quyet_dinh As Integer = 0
                    ' A separate decision row is built for each selected employee, sharing the
                    ' same number, date and signer. One already stored (a second save) is linked
                    ' as it is.
                    If Not objQuyetDinh_BLL.CheckExist_hrQuyetDinh(objQuyetDinhInfo) Then
                        id_quyet_dinh = objQuyetDinh_BLL.Insert_QuyetDinh(objQuyetDinhInfo)
                    Else
                        ' Takes the lowest ID_quyet_dinh among this number's decisions for the
                        ' same employee and type. If no row matches, indexing (0) throws and the
                        ' loop stops.
                        id_quyet_dinh = CInt(objQuyetDinh_BLL.Load_QuyetDinh_SoQD(objQuyetDinhInfo.So_quyet_dinh).Select("ID_can_bo = " & objQuyetDinhInfo.ID_can_bo & " AND Loai_quyet_dinh = " & objQuyetDinhInfo.Loai_quyet_dinh, "ID_quyet_dinh")(0)("ID_quyet_dinh"))
                    End If
                    ' The decision ID is attached in both branches, so an updated record is
                    ' relinked to the decision found or created above.
                    If Not objLuongDaXet.CheckExist_hrLuongDaXet(objLuongDaXetInfo) Then
                        objLuongDaXetInfo.ID_quyet_dinh = id_quyet_dinh
                        objLuongDaXetInfo.CreateUserName = gobjUser.UserName
                        objLuongDaXet.Insert_LuongDaXet(objLuongDaXetInfo)
                    Else
                        objLuongDaXetInfo.ID_quyet_dinh = id_quyet_dinh
                        objLuongDaXetInfo.ModifyUserName = gobjUser.UserName
                        objLuongDaXet.Update_LuongDaXet(objLuongDaXetInfo)
                    End If

                    Dim objLuong_BLL As ThienAn.BLL.Business.Luong_BLL = New ThienAn.BLL.Business.Luong_BLL
                    Dim objLuongInfo As ThienAn.Entity.Entity.Luong = New ThienAn.Entity.Entity.Luong

                    Dim dt_Luong As DataTable = objLuong_BLL.Load_Luong(objLuongDaXetInfo.ID_can_bo)
                    Dim Ngay_huong_luong_cu As Date = DateTime.MinValue
                    If dt_Luong.Rows.Count > 0 Then
                        Ngay_huong_luong_cu = CDate(dt_Luong.Rows(0)("Ngay_huong_luong"))
                    End If
                    Dim objLuongQuaTrinh_BLL As New ThienAn.BLL.Business.LuongQuaTrinh_BLL
                    Dim objLuongQuaTrinhInfo As New ThienAn.Entity.Entity.LuongQuaTrinh
                    objLuongQuaTrinhInfo.Bac_luong_qua_trinh = objLuongDaXetInfo.Bac_luong_moi
                    objLuongQuaTrinhInfo.Tu_ngay_luong_qua_trinh = objLuongDaXetInfo.Ngay_huong_luong_moi
                    ' The history period ends the day before the next review. A review on
                    ' 2023-07-01 closes the period on 2023-06-30.
                    objLuongQuaTrinhInfo.Den_ngay_luong_qua_trinh = objLuongDaXetInfo.Ngay_xet_len_luong_moi.AddDays(-1)
                    objLuongQuaTrinhInfo.He_so_luong_qua_trinh = objLuongDaXetInfo.He_so_luong_moi
                    objLuongQuaTrinhInfo.ID_can_bo = objLuongDaXetInfo.ID_can_bo
                    objLuongQuaTrinhInfo.ID_ngach_luong_qua_trinh = objLuongDaXetInfo.ID_ngach_luong
                    objLuongQuaTrinhInfo.Phan_tram_huong_luong_qua_trinh = objLuongDaXetInfo.Phan_tram_huong_luong_moi
                    objLuongQuaTrinhInfo.So_tien_luong_qua_trinh = objLuongDaXetInfo.So_tien_luong_moi
                    objLuongQuaTrinhInfo.Phan_tram_vuot_khung_qua_trinh = objLuongDaXetInfo.Phan_tram_vuot_khung_moi
                    ' The match uses grade, step, employee, pay percentage, coefficient and
                    ' over-frame percentage, but not dates. A repeated step therefore updates the
                    ' existing history row rather than adding a second one.
                    If Not objLuongQuaTrinh_BLL.CheckExist_hrLuongQuaTrinh(objLuongQuaTrinhInfo.ID_ngach_luong_qua_trinh, objLuongQuaTrinhInfo.Bac_luong_qua_trinh, objLuongQuaTrinhInfo.ID_can_bo, CInt(objLuongQuaTrinhInfo.Phan_tram_huong_luong_qua_trinh), objLuongQuaTrinhInfo.He_so_luong_qua_trinh, objLuongQuaTrinhInfo.Phan_tram_vuot_khung_qua_trinh) Then
                        objLuongQuaTrinhInfo.CreateUserName = gobjUser.UserName
                        objLuongQuaTrinh_BLL.Insert_LuongQuaTrinh(objLuongQuaTrinhInfo)
                    Else
                        objLuongQuaTrinhInfo.ModifyUserName = gobjUser.UserName
                        objLuongQuaTrinh_BLL.Update_LuongQuaTrinh_TheoNgachBac(objLuongQuaTrinhInfo)
                    End If

                    ' The current salary row takes the new values, so after the loop it reflects
                    ' the last selected row for each employee.
                    objLuongInfo.Bac_luong = objLuongDaXetInfo.Bac_luong_moi
                    objLuongInfo.He_so_luong = objLuongDaXetInfo.He_so_luong_moi
                    objLuongInfo.ID_can_bo = objLuongDaXetInfo.ID_can_bo
                    objLuongInfo.ID_ngach_luong = objLuongDaXetInfo.ID_ngach_luong
                    objLuongInfo.Ngay_huong_luong = objLuongDaXetInfo.Ngay_huong_luong_moi
                    objLuongInfo.Ngay_xet_luong_lan_sau = objLuongDaXetInfo.Ngay_xet_len_luong_moi
                    objLuongInfo.Phan_tram_huong_luong = objLuongDaXetInfo.Phan_tram_huong_luong_moi
                    objLuongInfo.So_tien_luong = objLuongDaXetInfo.So_tien_luong_moi
                    objLuongInfo.Phan_tram_vuot_khung = objLuongDaXetInfo.Phan_tram_vuot_khung_moi

                    ' Existence is checked by employee ID alone, so each employee holds at most
                    ' one current salary row through this path.
                    If Not objLuong_BLL.CheckExist_hrLuong(objLuongInfo.ID_can_bo) Then
                        objLuongInfo.CreateUserName = gobjUser.UserName
                        objLuong_BLL.Insert_Luong(objLuongInfo)
                    Else
                        objLuongInfo.ModifyUserName = gobjUser.UserName
                        objLuong_BLL.Update_Luong(objLuongInfo, objLuongInfo.ID_can_bo)
                    End If

                End If

            Next
            ' The message appears even when no rows were ticked and nothing was written.
            Thongbao("Bạn đã nhập quyết định xét lên lương thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            ' Rows saved before the failing one stay written, because the shown code wraps no
            ' transaction around the loop.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Returns False when the decision number is empty or the date picker is unchecked, marking
    ''' each missing field. Focus goes to the first missing field, with the number checked before
    ''' the date.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim ctrl As Control = Nothing
        ' Disposing the provider removes the markers left by the previous attempt before the
        ' fields are checked again.
        If Me.ErrorProvider1 IsNot Nothing Then
            Me.ErrorProvider1.Dispose()
        End If
        If Me.txtSo_quyet_dinh_len_luong.Text = "" Then
            SetErrPro(Me.txtSo_quyet_dinh_len_luong, Me.ErrorProvider1, "Bạn hãy nhập số quyết định xét lên lương !", ErrorIconAlignment.MiddleLeft)
            If ctrl Is Nothing Then ctrl = Me.txtSo_quyet_dinh_len_luong
        End If
        ' An unchecked picker counts as no date, even though its Value still holds one.
        If Not dtpNgay_quyet_dinh_len_luong.Checked Then
            SetErrPro(Me.dtpNgay_quyet_dinh_len_luong, Me.ErrorProvider1, "Bạn hãy nhập vào ngày quyết định xét lên lương !", ErrorIconAlignment.MiddleLeft)
            If ctrl Is Nothing Then ctrl = Me.dtpNgay_quyet_dinh_len_luong
        End If

        If ctrl IsNot Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            ' Only the first missing control gets focus, because ctrl is set only while it is
            ' still Nothing.
            ctrl.Focus()
            Return False
        Else
            Return True
        End If
    End Function
End Class

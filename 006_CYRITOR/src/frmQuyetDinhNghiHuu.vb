' Saves a retirement decision for each ticked row of an already-reviewed staff list that the
' caller supplies through dvDanhSachDaXet. The Save handler first checks the decision number and
' date with CheckInputData. For each selected row it then creates or reuses a decision record and
' writes that decision's ID into the person's retirement record, inserting or updating as needed.
' An exception stops the loop and shows its message, but rows already written stay saved.
Imports GarviLin.UniLibrary
Imports System.Windows.Forms.MessageBoxDefaultButton
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Imports System.Windows.Forms.MessageBoxButtons

Public Class frmQuyetDinhNghiHuu
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Must be set by the caller before Save does anything. Each row needs Chon, ID_can_bo and the
    ''' review columns read in the save loop.
    ''' </summary>
    Public dvDanhSachDaXet As DataView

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
        Try
            ' With no list assigned, Save returns quietly and shows no message.
            If dvDanhSachDaXet Is Nothing Then Exit Sub
            If Not CheckInputData() Then Exit Sub
            Dim objLuongDaXet As New LuongDaXet_BLL
            For i As Integer = 0 To dvDanhSachDaXet.Count - 1
                ' Only ticked rows are saved. A DBNull in Chon makes CBool throw, which ends the
                ' whole loop in the Catch.
                If CBool(dvDanhSachDaXet.Item(i)("Chon")) = True Then
                    'Lưu quyết định vào bảng quyết định
                    Dim defIDQD As Integer = 0
                    Dim objQD As New QuyetDinh_BLL
                    Dim objQDEntiy As New GarviLin.Entity.Entity.QuyetDinh
                    objQDEntiy.CreateUserName = gobjUser.UserName
                    objQDEntiy.Ghi_chu = txtGhi_chu.Text
                    objQDEntiy.ID_can_bo = dvDanhSachDaXet.Item(i)("ID_can_bo")
                    objQDEntiy.Loai_quyet_dinh = QuyetDinh.LoaiQuyetDinh.QuyetDinhNghiHuu
                    objQDEntiy.Ngay_quyet_dinh = dtpNgay_quyet_dinh.Value.Date
                    objQDEntiy.Nguoi_ky_quyet_dinh = txtNguoi_ky_quyet_dinh.Text
                    objQDEntiy.Noi_dung_quyet_dinh = txtNoi_dung_quyet_dinh.Text
                    objQDEntiy.So_quyet_dinh = txtSo_quyet_dinh_nghi_huu.Text
                    objQDEntiy.ModifyUserName = gobjUser.UserName
                    ' Each person gets at most one retirement decision. If one already exists, the
                    ' ID from the first row of the lookup is reused, and the number, date and text
                    ' typed on this form are not written to it.
                    If objQD.CheckExist_QuyetDinh_NghiHuu(objQDEntiy) = False Then
                        defIDQD = objQD.Insert_QuyetDinh(objQDEntiy)
                    Else
                        defIDQD = CInt(objQD.Load_QuyetDinh_LoaiQuyetDinhNghiHuu(objQDEntiy.ID_can_bo).Rows(0).Item("ID_quyet_dinh"))
                    End If
                    'lưu thông tin nghỉ hưu - Lưu vào bảng nghi huu
                    Dim objNghiHuu As New NghiHuu
                    Dim objNghiHuuBLL As New NghiHuu_BLL
                    objNghiHuu.ID_can_bo = dvDanhSachDaXet.Item(i)("ID_can_bo")
                    objNghiHuu.ID_quyet_dinh_nghi_huu = defIDQD
                    objNghiHuu.Nam_nghi_huu = dvDanhSachDaXet.Item(i)("Nam_xet_nghi_huu")
                    objNghiHuu.Thang_nghi_huu = dvDanhSachDaXet.Item(i)("Thang_xet_nghi_huu")
                    objNghiHuu.Dot_nghi_huu = dvDanhSachDaXet.Item(i)("Dot_xet_nghi_huu")
                    objNghiHuu.ID_phong_ban_nghi_huu = dvDanhSachDaXet.Item(i)("ID_phong_ban_xet_nghi_huu")
                    objNghiHuu.ID_chuc_vu_truoc_khi_huu = dvDanhSachDaXet.Item(i)("ID_chuc_vu_truoc_khi_xet_nghi_huu")
                    objNghiHuu.Ngay_nghi_huu = CDate(dvDanhSachDaXet.Item(i)("Ngay_du_kien_nghi_huu")).Date
                    objNghiHuu.Ly_do_nghi_huu = dvDanhSachDaXet.Item(i)("Ly_do_xet_nghi_huu")
                    objNghiHuu.So_nam_dong_BHXH = dvDanhSachDaXet.Item(i)("So_nam_dong_BHXH")
                    objNghiHuu.CreateUserName = gobjUser.UserName
                    objNghiHuu.ModifyUserName = gobjUser.UserName
                    ' A new retirement record is inserted and then the person's status is updated.
                    ' An existing record is overwritten instead, and the status update is not run
                    ' again.
                    If objNghiHuuBLL.CheckExist_hrNghiHuu(objNghiHuu.ID_can_bo) = False Then
                        objNghiHuuBLL.Insert_NghiHuu(objNghiHuu)
                        objNghiHuuBLL.Update_TrangThai_NghiHuu(objNghiHuu.ID_can_bo)
                    Else
                        objNghiHuuBLL.Update_NghiHuu(objNghiHuu)
                    End If
                End If
            Next
            ' This message appears even when no row was ticked.
            Thongbao("Bạn đã nhập quyết định nghỉ hưu thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Function CheckInputData() As Boolean

        Dim obj As Control = Nothing

        ' Disposing the provider before the checks removes the error marks left by an earlier
        ' attempt.
        If Not ErrorProvider1 Is Nothing Then ErrorProvider1.Dispose()
        If txtSo_quyet_dinh_nghi_huu.Text = "" Then
            SetErrPro(txtSo_quyet_dinh_nghi_huu, ErrorProvider1, "Bạn hãy nhập số quyết định nghỉ hưu !", ErrorIconAlignment.MiddleLeft)
            ' obj keeps only the first failing control, so focus goes to the topmost error while
            ' every failing field still gets its mark.
            If obj Is Nothing Then obj = txtSo_quyet_dinh_nghi_huu
        End If
        ' The date counts as missing when the picker's check box is unticked.
        If dtpNgay_quyet_dinh.Checked = False Then
            SetErrPro(dtpNgay_quyet_dinh, ErrorProvider1, "Bạn hãy nhập vào ngày quyết định nghỉ hưu !", ErrorIconAlignment.MiddleLeft)
            If obj Is Nothing Then obj = dtpNgay_quyet_dinh
        End If
        If Not obj Is Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            obj.Focus()
            Return False
        End If
        Return True
    End Function

End Class

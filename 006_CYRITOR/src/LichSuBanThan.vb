' Loads and saves three free-text history fields for one staff member on this form.
' Load_ThongTinLichSuBanThan reads the record through the business layer, maps its first row with
' Converting, fills the text boxes and keeps the staff ID in mID_can_bo. cmdSave_Click validates
' the boxes and writes them back under that ID. It inserts when no record exists and updates
' otherwise. The load method must run first, since the ID stays 0 until then.
Imports System.Windows.Forms
Imports GarviLin.Entity.Entity
Imports GarviLin.BLL.Business

Public Class LichSuBanThan
    ''' <summary>
    ''' Staff ID set only by the load method; saving uses it as both the record key and the
    ''' existence check.
    ''' </summary>
    Dim mID_can_bo As Integer = 0

    Public Sub Load_ThongTinLichSuBanThan(ByVal ID_can_bo As Integer)
        Try
            Dim HoSoChinhTri_BLL As New HoSoChinhTri_BLL
            Dim drHoSoChinhTri As DataTable = HoSoChinhTri_BLL.Load_HoSoChinhTri(ID_can_bo)
            ' If no row comes back, the boxes are filled from the property values of a freshly
            ' created object.
            Dim objHoSoChinhTri As New HoSoChinhTri
            If drHoSoChinhTri.Rows.Count > 0 Then
                objHoSoChinhTri = Converting(drHoSoChinhTri.Rows(0))
            End If
            txtLich_su_ban_than1.Text = objHoSoChinhTri.Lich_su_ban_than1
            txtLich_su_ban_than2.Text = objHoSoChinhTri.Lich_su_ban_than2
            txtLich_su_ban_than3.Text = objHoSoChinhTri.Lich_su_ban_than3

            ' The ID is stored only after the boxes are filled, so an exception above leaves the
            ' previous ID unchanged.
            mID_can_bo = ID_can_bo
            lblThong_tin_nhan_su.Text = gThong_tin_nhan_su
            mdlCommon.SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If CheckInputData() = False Then Exit Sub
            Dim objHoSoChinhTri As New HoSoChinhTri
            Dim HoSoChinhTri_BLL As New HoSoChinhTri_BLL
            objHoSoChinhTri.ID_can_bo = mID_can_bo
            objHoSoChinhTri.Lich_su_ban_than1 = txtLich_su_ban_than1.Text
            objHoSoChinhTri.Lich_su_ban_than2 = txtLich_su_ban_than2.Text
            objHoSoChinhTri.Lich_su_ban_than3 = txtLich_su_ban_than3.Text

            ' Both user names are set because the same object goes to either the insert or the
            ' update.
            objHoSoChinhTri.CreateUserName = gobjUser.UserName
            objHoSoChinhTri.ModifyUserName = gobjUser.UserName
            If HoSoChinhTri_BLL.CheckExist_hrHoSoChinhTri(mID_can_bo) = False Then
                HoSoChinhTri_BLL.Insert_HoSoChinhTri_LichSuBanThan(objHoSoChinhTri)
            Else
                HoSoChinhTri_BLL.Update_HoSoChinhTri_LichSuBanThan(objHoSoChinhTri, mID_can_bo)
            End If
            mdlMsg.Thongbao("Bạn đã cập nhật thành công thông tin nhân sự !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Function Converting(ByVal drHoSoChinhTri As DataRow) As HoSoChinhTri
        Dim objHoSoChinhTri As HoSoChinhTri
        Try
            objHoSoChinhTri = New HoSoChinhTri
            ' A column whose text is empty (a DBNull value, for example) leaves ID_can_bo at its
            ' default. Null text columns become "".
            If drHoSoChinhTri("ID_can_bo").ToString <> "" Then
                objHoSoChinhTri.ID_can_bo = CInt(drHoSoChinhTri("ID_can_bo").ToString)
            End If
            objHoSoChinhTri.Lich_su_ban_than1 = drHoSoChinhTri("Lich_su_ban_than1").ToString
            objHoSoChinhTri.Lich_su_ban_than2 = drHoSoChinhTri("Lich_su_ban_than2").ToString
            objHoSoChinhTri.Lich_su_ban_than3 = drHoSoChinhTri("Lich_su_ban_than3").ToString

        Catch ex As Exception
            ' The exception passes to the load method's handler, which shows the message.
            Throw ex
        End Try
        Return objHoSoChinhTri
    End Function

    Private Function CheckInputData() As Boolean
        Dim _Focus As Control = Nothing
        ' Disposing the provider clears the error icons left by an earlier failed check.
        If ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()

        ' Only the first box is required; boxes 2 and 3 may be empty.
        If txtLich_su_ban_than1.Text = "" Then
            SetErrPro(txtLich_su_ban_than1, ErrorProvider1, "Bạn hãy nhập lịch sử bản thân !", ErrorIconAlignment.MiddleLeft)
            If _Focus Is Nothing Then _Focus = txtLich_su_ban_than1
        End If

        ' _Focus holds the first invalid control, so any value here means the check failed and
        ' focus returns to that box.
        If _Focus IsNot Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            _Focus.Focus()
            Return False
        Else
            Return True
        End If
    End Function
End Class

''' <summary>
''' Shows a combo box filled at load with the result of Lop_BLL.Khoa(), and the caller reads Id_khoa
''' after the form closes.
''' </summary>
Public Class frmToChucThiPhanKhoa
    Public Id_khoa As Integer = 0
    Public Id_he As Integer = 0
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Resetting to 0 signals that nothing was chosen, even if a value was set earlier.
        Id_khoa = 0
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' With empty text the form stays open and Id_khoa keeps its previous value.
        If cmbId_khoa.Text = "" Then
            Thongbao("Bạn phải chọn khoa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        Else
            Id_khoa = cmbId_khoa.SelectedValue
        End If
        Me.Close()
    End Sub

    Private Sub frmToChucThiPhanKhoa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim _lop_bll As New GarviLin.BLL.Business.Lop_BLL(gobjUser.dsID_lop_sql)
            Dim dt As Object = _lop_bll.Khoa()
            FillCombo(cmbId_khoa, dt)
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
End Class

''' <summary>
''' When the form loads, it passes the ID_can_bo value to BaoHiem1.Load_BaoHiemQuaTrinh, so set that
''' property before showing the form; any exception's message is shown through Thongbao instead.
''' </summary>
Public Class frmQuaTrinhBaoHiem

    Dim mID_can_bo As Integer
    Property ID_can_bo() As Integer
        Get
            Return mID_can_bo
        End Get
        Set(ByVal value As Integer)
            mID_can_bo = value
        End Set
    End Property
    Private Sub frmQuaTrinhBaoHiem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Call BaoHiem1.Load_BaoHiemQuaTrinh(ID_can_bo)
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class

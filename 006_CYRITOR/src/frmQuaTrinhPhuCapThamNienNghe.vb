''' <summary>
''' On load, the form hands the ID_can_bo value to
''' PhuCapThamNienNghe1.Load_ThongTinPhuCapThamNienHienTai, so callers must set the property before
''' showing it; any thrown exception is reported through Thongbao as an informational message.
''' </summary>
Public Class frmQuaTrinhPhuCapThamNienNghe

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
            Call PhuCapThamNienNghe1.Load_ThongTinPhuCapThamNienHienTai(mID_can_bo)
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class

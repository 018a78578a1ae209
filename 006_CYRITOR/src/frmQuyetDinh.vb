''' <summary>
''' On load, the form passes ID_can_bo and Loai_quyet_dinh to conQuyetDinh.Load_data, so both
''' properties must be set before the form is shown; left unset, each stays 0. Any exception raised
''' while loading is shown through Thongbao as an informational message instead of propagating.
''' </summary>
Public Class frmQuyetDinh

    Dim mID_can_bo As Integer
    Dim mLoai_quyet_dinh As Integer = 0
    Private Sub frmQuyetDinh_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Call conQuyetDinh.Load_data(mID_can_bo, mLoai_quyet_dinh)
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Property ID_can_bo() As Integer
        Get
            Return mID_can_bo
        End Get
        Set(ByVal value As Integer)
            mID_can_bo = value
        End Set
    End Property

    Property Loai_quyet_dinh() As Integer
        Get
            Return mLoai_quyet_dinh
        End Get
        Set(ByVal value As Integer)
            mLoai_quyet_dinh = value
        End Set
    End Property

End Class

''' <summary>
''' Passes the number stored in SoQD to SuaQuyetDinhNhieuNguoi1.Load_QuyetDinh when the form loads,
''' so SoQD must be set before the form is shown; load errors appear through Thongbao.
''' </summary>
Public Class frmSuaQuyetDinhNhieuNguoi
    Private mSoQD As String = ""
    Public Property SoQD() As String
        Get
            Return mSoQD
        End Get
        Set(ByVal value As String)
            mSoQD = value
        End Set
    End Property
    Private Sub frmSuaQuyetDinhNhieuNguoi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SuaQuyetDinhNhieuNguoi1.Load_QuyetDinh(mSoQD)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class

''' <summary>
''' The rules of applying for a second major in a programme (ID_he): the application window and
''' the lowest accumulated average (scale 4) accepted, as system parameters of the marks part.
''' </summary>
Public Class frmQuyDinhDangKyHocNganh2
    Inherits frmQuyDinhDangKyThiCaiThienDiem
    Public ID_he As Integer

    Public Sub New()
        MyBase.New()
        Me.Text = "Quy định đăng ký học ngành 2"
        lblGioi_han.Text = "TBC tích luỹ tối thiểu"
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        mTien_to = "Dang_ky_nganh2_" & ID_he.ToString
        MyBase.OnLoad(e)
    End Sub
End Class

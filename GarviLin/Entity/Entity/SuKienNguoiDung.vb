Namespace GarviLin.Entity.Entity
    ''' <summary>One entry of the users' event log (htSuKienNguoiDung).</summary>
    Partial Public Class SuKienNguoiDung
        Public ID_phan_he As Integer
        ''' <summary>
        ''' This is an Integer code, 0 by default.
        ''' </summary>
        Public Su_kien As Integer
        Public UserName As String = ""
        ''' <summary>
        ''' This is initialized to Now when the object is created, so the logged time is the
        ''' construction moment on the local clock unless it is overwritten.
        ''' </summary>
        Public Thoi_diem As Date = Now
        Public May_tram As String = ""
        Public Noi_dung As String = ""
        Public Chuc_nang As String = ""
    End Class
End Namespace

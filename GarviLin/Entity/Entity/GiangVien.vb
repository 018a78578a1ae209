Namespace GarviLin.Entity.Entity
    ''' <summary>A teacher (tkbGiaoVien) with his portal account.</summary>
    Partial Public Class GiangVien
        Public ID_cb As Integer
        Public Ma_cb As String = ""
        Public Ho_ten As String = ""
        ''' <summary>
        ''' Typed Object and starting as an empty string rather than a Date, so readers must test
        ''' its type before treating it as a date.
        ''' </summary>
        Public Ngay_sinh As Object = ""
        ''' <summary>
        ''' Starts at -1, not 0, so 0 is not taken as the unset value.
        ''' </summary>
        Public ID_gioi_tinh As Integer = -1
        Public So_dien_thoai As String = ""
        Public Email As String = ""
        Public Ten_dang_nhap As String = ""
        Public Mat_khau As String = ""
        Public ID_khoa As Integer
    End Class
End Namespace

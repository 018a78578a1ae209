Namespace GarviLin.Entity.Entity
    ''' <summary>A break in service (hrThoiGianGianDoan).</summary>
    Partial Public Class ThoiGianGianDoan
        Public Den_ngay As Date
        Public Tu_ngay As Date
        Public ID_can_bo As Integer
        Public Noi_dung_gian_doan As String = ""
        ''' <summary>
        ''' This starts False. Tu_ngay and Den_ngay above are not checked against each other.
        ''' </summary>
        Public Khong_xet_len_luong As Boolean
    End Class
End Namespace

Namespace GarviLin.Entity.Entity
    ''' <summary>A student's record (svSinhVien) as the class list adds him.</summary>
    Partial Public Class HoSo
        Public Ma_sv As String = ""
        Public Ho_ten As String = ""
        Public Ngay_sinh As Date
        Public ID_gioi_tinh As Integer
        Public ID_tinh_ns As String = ""
        Public ID_doi_tuong_TC As Integer
        Public Anh As Byte()
    End Class
End Namespace

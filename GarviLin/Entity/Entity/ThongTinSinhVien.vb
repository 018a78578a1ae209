Namespace GarviLin.Entity.Entity
    Partial Public Class ThongTinSinhVien
        ''' <summary>
        ''' These are auto-implemented properties. Strings start empty, Integers at 0 and Ngay_sinh
        ''' at Date.MinValue.
        ''' </summary>
        Public Property ID_sv As Integer
        Public Property Ma_sv As String = ""
        Public Property Ho_ten As String = ""
        Public Property Ngay_sinh As Date
        Public Property ID_lop As Integer
        Public Property Ten_lop As String = ""
        Public Property ID_dt As Integer
        Public Property ID_he As Integer
        Public Property ID_khoa As Integer
        ''' <summary>
        ''' Khoa_hoc is an Integer while Nien_khoa is text. They are stored separately and not
        ''' linked in code.
        ''' </summary>
        Public Property Khoa_hoc As Integer
        Public Property Nien_khoa As String = ""
    End Class
End Namespace

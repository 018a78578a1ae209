Namespace GarviLin.Entity.Entity
    Partial Public Class ToChucThiDangKyCaiThienDiem
        Public Property ID_sv As Integer
        Public Property ID_mon As Integer
        ''' <summary>
        ''' Hoc_ky/Nam_hoc and Hoc_ky_thi/Nam_hoc_thi are two separate term-and-year pairs, and the
        ''' Nam_hoc values are text.
        ''' </summary>
        Public Property Hoc_ky As Integer
        Public Property Nam_hoc As String = ""
        Public Property Hoc_ky_thi As Integer
        Public Property Nam_hoc_thi As String = ""
        ''' <summary>
        ''' This is False by default.
        ''' </summary>
        Public Property Duyet As Boolean
    End Class
End Namespace

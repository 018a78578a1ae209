Namespace GarviLin.Entity.Entity
    ''' <summary>A student's place in a class (svSinhVien.ID_lop) with his portal password.</summary>
    Partial Public Class DanhSach
        Public ID_sv As Integer
        Public ID_lop As Integer
        Public Mat_khau As String = ""
        Public Active As Boolean
    End Class
End Namespace

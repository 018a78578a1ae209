Namespace GarviLin.Entity.Entity
    ''' <summary>A student in a class, with his and his parents' portal passwords.</summary>
    Partial Public Class DanhSachSinhVien
        Public ID_sv As Integer
        Public ID_lop As Integer
        Public Mat_khau As String = ""
        Public Mat_khau_phu_huynh As String = ""
        Public Active As Boolean
    End Class
End Namespace

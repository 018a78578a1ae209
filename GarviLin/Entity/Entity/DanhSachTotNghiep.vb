Namespace GarviLin.Entity.Entity
    ''' <summary>A graduate's row (svDanhSachTotNghiep) as the graduation review locks it.</summary>
    Partial Public Class DanhSachTotNghiep
        Public ID_sv As Integer
        Public Locked As Boolean
    End Class
End Namespace

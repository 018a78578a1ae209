Namespace GarviLin.Entity.Entity
    ''' <summary>A class that follows a curriculum (svLop.ID_dt).</summary>
    Partial Public Class ChuongTrinhDaoTaoLop
        Public ID_dt As Integer
        Public ID_lop As Integer
    End Class
End Namespace

Namespace GarviLin.Entity.Entity
    ''' <summary>A constraint between two subjects of a curriculum (svChuongTrinhDaoTaoRangBuoc): ID_mon needs ID_mon_rb.</summary>
    Partial Public Class ChuongTrinhDaoTaoMonHocRangBuoc
        Public ID_dt As Integer
        Public ID_mon As Integer
        Public ID_mon_rb As Integer
        Public Loai_rang_buoc As Integer
    End Class
End Namespace

Namespace GarviLin.MarkCore.Entity
    Partial Public Class ChuongTrinhDaoTaoChiTiet
        Inherits MonHoc
        ''' <summary>
        ''' Inherits ID_mon, Ky_hieu, Ten_mon and So_hoc_trinh from MonHoc.
        ''' ChuongTrinhDaoTaoChiTietList finds an entry by that inherited ID_mon.
        ''' </summary>
        Public Property Ky_thu As Integer
        Public Property Khong_tinh_TBCHT As Boolean
        Public Property Mon_ly_thuyet_thuc_hanh As Boolean
        Public Property Mon_thuc_hanh As Boolean
        Public Property Mon_tot_nghiep As Boolean
        Public Property Tu_chon As Boolean
        Public Property Nhom_tu_chon As Integer
    End Class
End Namespace

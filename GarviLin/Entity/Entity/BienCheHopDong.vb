Namespace GarviLin.Entity.Entity
    ''' <summary>A staff member's contract or permanent post decision (hrBienCheHopDong).</summary>
    Partial Public Class BienCheHopDong
        Public Co_quan_quyet_dinh_hop_dong As String = ""
        ''' <summary>
        ''' String fields start empty, so they are never Nothing on a new object, while ModifyDate
        ''' and the three decision dates start at Date.MinValue.
        ''' </summary>
        Public CreateUserName As String = ""
        Public Ghi_chu_hop_dong As String = ""
        Public Hieu_luc_hop_dong As Boolean
        Public ID_bien_che_hop_dong As Integer
        Public ID_can_bo As Integer
        Public ID_loai_hop_dong As Integer
        Public ModifyDate As Date
        Public ModifyUserName As String = ""
        Public Ngay_bat_dau_hop_dong As Date
        Public Ngay_ket_thuc_hop_dong As Date
        Public Ngay_quyet_dinh_hop_dong As Date
        Public So_quyet_dinh_hop_dong As String = ""
        ''' <summary>
        ''' The term is an Integer kept beside the start and end dates, and nothing in this class
        ''' computes one from the others.
        ''' </summary>
        Public Thoi_han_hop_dong As Integer
    End Class
End Namespace

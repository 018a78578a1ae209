Namespace GarviLin.Entity.Entity
    ''' <summary>A book one person has published (hrSachXuatBan).</summary>
    Partial Public Class SachXuatBan
        Public Ghi_chu_sach_xuat_ban As String = ""
        Public ID_can_bo As Integer
        ''' <summary>
        ''' Nam_xuat_ban and So_trang are Integers, 0 when unset, so a year of 0 cannot be told
        ''' apart from a missing one.
        ''' </summary>
        Public Nam_xuat_ban As Integer
        Public Nha_xuat_ban As String = ""
        Public So_trang As Integer
        Public Ten_sach As String = ""
        Public ID_sach_xuat_ban As Integer
    End Class
End Namespace

Namespace GarviLin.Entity.Entity
    ''' <summary>An appointment to a post (hrBoNhiemChucVu).</summary>
    Partial Public Class BoNhiemChucVu
        Inherits HoSoChinh
        ''' <summary>
        ''' Through HoSoChinh, an appointment object also carries every dossier field, including
        ''' ID_can_bo, which is why none is declared here.
        ''' </summary>
        Public Co_quan_quyet_dinh_bo_nhiem As String = ""
        ''' <summary>
        ''' CreateDate, CreateUserName, ModifyDate and ModifyUserName have the same names as
        ''' HoSoChinh fields, so they shadow them: code that holds the object as HoSoChinh reads and
        ''' writes the base copies, not these.
        ''' </summary>
        Public CreateDate As Date
        Public CreateUserName As String = ""
        Public Den_ngay_bo_nhiem As Date
        Public Ghi_chu_chuc_vu As String = ""
        Public He_so_phu_cap_chuc_vu As Double
        Public ID_bo_nhiem_chuc_vu As Integer
        Public ID_chuc_vu As Integer
        Public ID_hinh_thuc_bo_nhiem As Integer
        Public ID_phong_ban_chuc_vu As Integer
        Public Kiem_nhiem As Boolean
        Public ModifyDate As Date
        Public ModifyUserName As String = ""
        Public Ngay_quyet_dinh_bo_nhiem As Date
        Public Nguoi_quyet_dinh_bo_nhiem As String = ""
        Public So_quyet_dinh_bo_nhiem As String = ""
        Public Trang_thai_hieu_luc As Boolean
        Public Tu_ngay_bo_nhiem As Date
    End Class
End Namespace

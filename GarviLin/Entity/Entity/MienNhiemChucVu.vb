Namespace GarviLin.Entity.Entity
    ''' <summary>The removal from a post (hrMienNhiemChucVu) that ends one appointment.</summary>
    Partial Public Class MienNhiemChucVu
        Public Co_quan_quyet_dinh_mien_nhiem As String = ""
        Public Ghi_chu_mien_nhiem As String = ""
        Public Hinh_thuc_mien_nhiem As String = ""
        ''' <summary>
        ''' ID_bo_nhiem_chuc_vu refers to the appointment this removal ends, while
        ''' ID_mien_nhiem_chuc_vu is the removal's own key. Both default to 0.
        ''' </summary>
        Public ID_bo_nhiem_chuc_vu As Integer
        Public ID_can_bo As Integer
        Public ID_mien_nhiem_chuc_vu As Integer
        Public Ly_do_mien_nhiem As String = ""
        Public Ngay_quyet_dinh_mien_nhiem As Date
        Public Nguoi_quyet_dinh_mien_nhiem As String = ""
        Public So_quyet_dinh_mien_nhiem As String = ""
        ''' <summary>
        ''' The audit user names default to the empty string and the audit dates to Date.MinValue.
        ''' Nothing in the class fills them automatically.
        ''' </summary>
        Public CreateUserName As String = ""
        Public ModifyUserName As String = ""
        Public CreateDate As Date
        Public ModifyDate As Date
    End Class
End Namespace

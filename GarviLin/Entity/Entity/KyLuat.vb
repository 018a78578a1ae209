Namespace GarviLin.Entity.Entity
    ''' <summary>A disciplinary measure (hrKyLuat).</summary>
    Partial Public Class KyLuat
        Public Co_quan_QD_ky_luat As String = ""
        Public CreateDate As Date
        Public CreateUserName As String = ""
        Public Ghi_chu_ky_luat As String = ""
        Public ID_can_bo As Integer
        ''' <summary>
        ''' ID_cap_ky_luat and ID_hinh_thuc_ky_luat are Integer keys. Ten_cap_ky_luat and
        ''' Ten_hinh_thuc_ky_luat below carry names as text, and nothing here keeps ids and names in
        ''' step.
        ''' </summary>
        Public ID_cap_ky_luat As Integer
        Public ID_hinh_thuc_ky_luat As Integer
        Public ID_ky_luat As Integer
        Public Ly_do_ky_luat As String = ""
        Public ModifyDate As Date
        Public ModifyUserName As String = ""
        Public Ngay_QD_ky_luat As Date
        Public Nguoi_ky_QD_ky_luat As String = ""
        Public So_QD_ky_luat As String = ""
        ''' <summary>
        ''' This is an Integer count, 0 when unset, which cannot be told apart from an explicit
        ''' zero.
        ''' </summary>
        Public So_thang_khong_nang_luong As Integer
        Public Ten_cap_ky_luat As String = ""
        Public Ten_hinh_thuc_ky_luat As String = ""
    End Class
End Namespace

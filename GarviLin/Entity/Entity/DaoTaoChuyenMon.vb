Namespace GarviLin.Entity.Entity
    ''' <summary>A professional degree course (hrDaoTaoChuyenMon).</summary>
    Partial Public Class DaoTaoChuyenMon
        ''' <summary>
        ''' Strings start empty and ids default to 0.
        ''' </summary>
        Public Chuyen_nganh_dao_tao As String = ""
        Public CreateDate As Date
        Public CreateUserName As String = ""
        ''' <summary>
        ''' The from and to periods are strings, not Dates.
        ''' </summary>
        Public Den_thang_nam_dao_tao As String = ""
        Public Ghi_chu_dao_tao As String = ""
        Public Hinh_thuc_dao_tao As String = ""
        Public ID_can_bo As Integer
        Public ID_dao_tao_chuyen_mon As Integer
        Public ID_quoc_gia_dao_tao As Integer
        Public ID_trinh_do_dao_tao As Integer
        Public ModifyDate As Date
        Public ModifyUserName As String = ""
        Public Ten_truong_dao_tao As String = ""
        Public Tu_thang_nam_dao_tao As String = ""
        Public Xep_loai_dao_tao As String = ""
    End Class
End Namespace

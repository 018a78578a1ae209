Namespace GarviLin.Entity.Entity
    ''' <summary>A postgraduate student supervised by the staff member (hrCongTacSauDaiHoc).</summary>
    Partial Public Class CongTacSauDaiHoc
        ''' <summary>
        ''' Text fields start empty, so a new record can be shown without null checks.
        ''' </summary>
        Public Bac_dao_tao_hoc_vien As String = ""
        Public Chuc_danh_huong_dan As String = ""
        Public Chuyen_nganh_hoc_vien As String = ""
        Public Co_so_dao_tao_SDH As String = ""
        Public CreateDate As Date
        Public CreateUserName As String = ""
        Public Den_ngay_cong_tac_SDH As Date
        Public Ghi_chu_cong_tac_SDH As String = ""
        Public ID_can_bo As Integer
        Public ID_cong_tac_SDH As Integer
        Public ModifyDate As Date
        Public ModifyUserName As String = ""
        ''' <summary>
        ''' Like the two period dates, the defence date is Date.MinValue until set, so an unset date
        ''' is told apart only by that value.
        ''' </summary>
        Public Ngay_bao_ve_hoc_vien As Date
        Public Ten_de_tai_hoc_vien As String = ""
        Public Ten_hoc_vien As String = ""
        Public Tu_ngay_cong_tac_SDH As Date
    End Class
End Namespace

Namespace GarviLin.Entity.Entity
    ''' <summary>A further training course (hrDaoTaoBoiDuong).</summary>
    Partial Public Class DaoTaoBoiDuong
        ''' <summary>
        ''' Dates start at Date.MinValue, strings start empty and ids start at 0.
        ''' </summary>
        Public CreateDate As Date
        Public CreateUserName As String = ""
        ''' <summary>
        ''' The from and to periods are free strings, not Dates, so nothing checks or orders them.
        ''' </summary>
        Public Den_thang_nam_boi_duong As String = ""
        Public Ghi_chu_boi_duong As String = ""
        Public ID_can_bo As Integer
        Public ID_dao_tao_boi_duong As Integer
        Public ID_loai_boi_duong As Integer
        Public ID_loai_van_bang_boi_duong As Integer
        Public ModifyDate As Date
        Public ModifyUserName As String = ""
        Public Nguon_kinh_phi_boi_duong As String = ""
        Public Ten_don_vi_boi_duong As String = ""
        Public Tu_thang_nam_boi_duong As String = ""
    End Class
End Namespace

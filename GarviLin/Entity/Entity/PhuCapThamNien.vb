Namespace GarviLin.Entity.Entity
    ''' <summary>The current seniority allowance of one person (hrPhuCapThamNien).</summary>
    Partial Public Class PhuCapThamNien
        Public CreateDate As Date
        Public CreateUserName As String = ""
        ''' <summary>
        ''' This Double coefficient is 0 when unset. So_tien_phu_cap_tham_nien is stored beside it
        ''' rather than derived from it.
        ''' </summary>
        Public He_so_phu_cap_tham_nien As Double
        Public ID_can_bo As Integer
        ''' <summary>
        ''' This is an Integer key, as in HoSoChinhTri, defaulting to 0.
        ''' </summary>
        Public ID_chuc_danh As Integer
        Public ID_phu_cap_tham_nien As Integer
        Public ModifyDate As Date
        Public ModifyUserName As String = ""
        Public Ngay_huong_phu_cap_tham_nien As Date
        Public So_tien_phu_cap_tham_nien As Double
    End Class
End Namespace

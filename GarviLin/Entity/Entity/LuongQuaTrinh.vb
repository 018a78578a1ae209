Namespace GarviLin.Entity.Entity
    ''' <summary>A past salary period (hrLuongQuaTrinh).</summary>
    Partial Public Class LuongQuaTrinh
        Public Bac_luong_qua_trinh As Integer
        Public CreateDate As Date
        Public CreateUserName As String = ""
        ''' <summary>
        ''' Each period is bounded by Tu_ngay_luong_qua_trinh and Den_ngay_luong_qua_trinh. Both
        ''' default to Date.MinValue, and the class does not check that the start comes before the
        ''' end.
        ''' </summary>
        Public Den_ngay_luong_qua_trinh As Date
        Public Ghi_chu_luong_qua_trinh As String = ""
        ''' <summary>
        ''' The coefficient and percentages are Doubles, 0 when unset. So_tien_luong_qua_trinh is
        ''' stored separately and is not computed from them.
        ''' </summary>
        Public He_so_luong_qua_trinh As Double
        Public ID_can_bo As Integer
        Public ID_luong_qua_trinh As Integer
        Public ID_ngach_luong_qua_trinh As Integer
        Public ModifyDate As Date
        Public ModifyUserName As String = ""
        Public Phan_tram_huong_luong_qua_trinh As Double
        Public Phan_tram_vuot_khung_qua_trinh As Double
        Public So_tien_luong_qua_trinh As Double
        Public Tu_ngay_luong_qua_trinh As Date
    End Class
End Namespace

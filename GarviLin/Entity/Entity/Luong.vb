Namespace GarviLin.Entity.Entity
    ''' <summary>The current salary of a staff member (hrLuong).</summary>
    Partial Public Class Luong
        Public Bac_luong As Integer
        Public CreateDate As Date
        Public CreateUserName As String = ""
        Public Ghi_chu_luong_hien_tai As String = ""
        ''' <summary>
        ''' The coefficients and percentages are Doubles defaulting to 0. Nothing in the class
        ''' derives So_tien_luong from them, so callers set each value themselves.
        ''' </summary>
        Public He_so_chenh_lech_luong As Double
        Public He_so_luong As Double
        Public ID_can_bo As Integer
        Public ID_ngach_luong As Integer
        Public ModifyDate As Date
        Public ModifyUserName As String = ""
        Public Ngay_huong_luong As Date
        ''' <summary>
        ''' This is Date.MinValue when unset, as for every Date field here.
        ''' </summary>
        Public Ngay_xet_luong_lan_sau As Date
        Public Phan_tram_huong_luong As Double
        Public Phan_tram_vuot_khung As Double
        ''' <summary>
        ''' This is a flag only; no amount for it is held in this class.
        ''' </summary>
        Public Phu_cap_uu_dai As Boolean
        Public So_tien_luong As Double
    End Class
End Namespace

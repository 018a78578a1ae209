Namespace GarviLin.Entity.Entity
    ''' <summary>A person put on the list for a pay raise in one review round (hrXetLenLuong).</summary>
    Partial Public Class XetLenLuong
        ''' <summary>
        ''' The values come in _cu and _moi pairs (Bac_luong, He_so_luong, Ngay_huong_luong,
        ''' Phan_tram_huong_luong, So_tien_luong), and the round is given by Dot_xet, Thang_xet and
        ''' Nam_xet.
        ''' </summary>
        Public Bac_luong_cu As Integer
        Public Bac_luong_moi As Integer
        Public Dot_xet As Integer
        Public He_so_luong_cu As Double
        Public He_so_luong_moi As Double
        Public ID_can_bo As Integer
        Public ID_ngach_luong As Integer
        Public Nam_xet As Integer
        ''' <summary>
        ''' Date fields are value types, so each holds Date.MinValue until it is set.
        ''' </summary>
        Public Ngay_huong_luong_cu As Date
        Public Ngay_huong_luong_moi As Date
        Public Ngay_xet_len_luong_moi As Date
        Public Phan_tram_huong_luong_cu As Double
        Public Phan_tram_huong_luong_moi As Double
        ''' <summary>
        ''' This field has no _cu partner, and it is an Integer while the other percentages are
        ''' Double.
        ''' </summary>
        Public Phan_tram_vuot_khung_moi As Integer
        Public So_tien_luong_cu As Double
        Public So_tien_luong_moi As Double
        Public Thang_xet As Integer
    End Class
End Namespace

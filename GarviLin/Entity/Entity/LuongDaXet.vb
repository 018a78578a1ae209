Namespace GarviLin.Entity.Entity
    ''' <summary>A pay raise reviewed and decided (hrLuongDaXet).</summary>
    Partial Public Class LuongDaXet
        ''' <summary>
        ''' Old and new values sit side by side in _cu/_moi pairs: Bac_luong, He_so_luong,
        ''' Ngay_huong_luong, Phan_tram_huong_luong and So_tien_luong. One row therefore records a
        ''' change from before to after, and the class neither compares nor checks the two sides.
        ''' </summary>
        Public Bac_luong_cu As Integer
        Public Bac_luong_moi As Integer
        Public CreateDate As Date
        Public CreateUserName As String = ""
        ''' <summary>
        ''' Dot_xet, Thang_xet and Nam_xet are separate Integer parts of the review period, each 0
        ''' when unset.
        ''' </summary>
        Public Dot_xet As Integer
        Public Ghi_chu_len_luong As String = ""
        Public He_so_luong_cu As Double
        Public He_so_luong_moi As Double
        Public ID_can_bo As Integer
        Public ID_luong_da_xet As Integer
        Public ID_ngach_luong As Integer
        ''' <summary>
        ''' This is the Integer key of a decision. So_quyet_dinh, Ngay_quyet_dinh and
        ''' Nguoi_ky_quyet_dinh hold decision details beside it, and nothing keeps them in step.
        ''' </summary>
        Public ID_quyet_dinh As Integer
        Public Ly_do_len_luong As String = ""
        Public ModifyDate As Date
        Public ModifyUserName As String = ""
        Public Nam_xet As Integer
        Public Ngay_huong_luong_cu As Date
        Public Ngay_huong_luong_moi As Date
        Public Ngay_quyet_dinh As Date
        Public Ngay_xet_len_luong_moi As Date
        Public Nguoi_ky_quyet_dinh As String = ""
        Public Phan_tram_huong_luong_cu As Double
        Public Phan_tram_huong_luong_moi As Double
        ''' <summary>
        ''' Only a new value exists for this percentage; no _cu counterpart is declared.
        ''' </summary>
        Public Phan_tram_vuot_khung_moi As Double
        Public So_quyet_dinh As String = ""
        Public So_tien_luong_cu As Double
        Public So_tien_luong_moi As Double
        Public Thang_xet As Integer
    End Class
End Namespace

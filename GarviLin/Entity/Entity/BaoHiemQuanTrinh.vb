Namespace GarviLin.Entity.Entity
    ''' <summary>An insurance period of a staff member (contributions, months, rates) (hrBaoHiemQuanTrinh).</summary>
    Partial Public Class BaoHiemQuanTrinh
        ''' <summary>
        ''' Date fields have no initializer, so an object not filled from a row holds Date.MinValue,
        ''' not Nothing; code that saves or compares dates must treat that value as unset.
        ''' </summary>
        Public CreateDate As Date
        Public CreateUserName As String = ""
        Public Den_ngay_bao_hiem As Date
        Public Dien_giai_bao_hiem As String = ""
        Public Dong_tai_don_vi As Boolean
        Public He_so_luong_dong_bhxh As Double
        Public ID_bao_hiem As Integer
        Public ID_can_bo As Integer
        Public ID_loai_phat_sinh As Integer
        Public ModifyDate As Date
        Public ModifyUserName As String = ""
        ''' <summary>
        ''' The month count and the amount are stored on their own and start at zero; nothing in
        ''' this class derives them from the two dates or the rates.
        ''' </summary>
        Public So_thang_dong_bao_hiem As Integer
        Public So_tien_dong_bao_hiem As Double
        Public Tu_ngay_bao_hiem As Date
        Public Ty_le_dong_BHXH As Double
        Public Ty_le_dong_BHYT As Double
    End Class
End Namespace

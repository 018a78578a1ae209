Namespace GarviLin.Entity.Entity
    ''' <summary>A past or current period of an allowance (hrPhuCapQuaTrinh).</summary>
    Partial Public Class PhuCapQuaTrinh
        Public CreateDate As Date
        Public CreateUserName As String = ""
        ''' <summary>
        ''' A period runs from Tu_ngay_phu_cap_qua_trinh to Den_ngay_phu_cap_qua_trinh. An unset end
        ''' is Date.MinValue, which is earlier than any real start date, so range checks must handle
        ''' it separately.
        ''' </summary>
        Public Den_ngay_phu_cap_qua_trinh As Date
        Public Ghi_chu_phu_cap_qua_trinh As String = ""
        Public He_so_phu_cap_qua_trinh As Double
        Public ID_can_bo As Integer
        Public ID_loai_phu_cap As Integer
        Public ID_phu_cap_qua_trinh As Integer
        Public ModifyDate As Date
        Public ModifyUserName As String = ""
        Public Phan_tram_huong_phu_cap_qua_trinh As Double
        ''' <summary>
        ''' This is a stored amount, not computed from the coefficient and percentage fields.
        ''' </summary>
        Public Thanh_tien_phu_cap_qua_trinh As Double
        Public Tu_ngay_phu_cap_qua_trinh As Date
    End Class
End Namespace

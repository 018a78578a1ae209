Namespace GarviLin.Entity.Entity
    ''' <summary>A period of the seniority allowance (hrPhuCapThamNienQuaTrinh).</summary>
    Partial Public Class PhuCapThamNienHienTai
        Public CreateDate As Date
        Public CreateUserName As String = ""
        ''' <summary>
        ''' The period runs from Tu_ngay_phu_cap_tham_nien_qua_trinh to this date. Both dates are
        ''' Date.MinValue until set, and their order is not checked.
        ''' </summary>
        Public Den_ngay_phu_cap_tham_nien_qua_trinh As Date
        Public He_so_phu_cap_tham_nien_qua_trinh As Double
        Public ID_can_bo As Integer
        Public ID_chuc_danh As Integer
        Public ID_phu_cap_tham_nien_qua_trinh As Integer
        Public ModifyDate As Date
        Public ModifyUserName As String = ""
        ''' <summary>
        ''' The amount is stored as given; the class does not compute it from
        ''' He_so_phu_cap_tham_nien_qua_trinh.
        ''' </summary>
        Public So_tien_phu_cap_tham_nien_qua_trinh As Double
        Public Tu_ngay_phu_cap_tham_nien_qua_trinh As Date
    End Class
End Namespace

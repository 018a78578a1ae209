Namespace GarviLin.Entity.Entity
    ''' <summary>A unit (hrDonVi).</summary>
    Partial Public Class DonVi
        ''' <summary>
        ''' There is no id field, and every value is a String that starts empty.
        ''' </summary>
        Public Ma_don_vi As String = ""
        Public Ten_don_vi As String = ""
        Public Ten_don_vi_viet_tat As String = ""
        Public Ten_don_vi_cap_tren As String = ""
        Public Dia_chi_don_vi As String = ""
        Public Email_don_vi As String = ""
        Public Fax_don_vi As String = ""
        Public So_dien_thoai_don_vi As String = ""
        Public Ma_so_thue_don_vi As String = ""
        Public Ghi_chu_don_vi As String = ""
    End Class
End Namespace

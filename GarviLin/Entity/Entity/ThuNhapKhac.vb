Namespace GarviLin.Entity.Entity
    ''' <summary>Other income, houses and land of one person (hrThuNhapKhac).</summary>
    Partial Public Class ThuNhapKhac
        Public ID_can_bo As Integer
        ''' <summary>
        ''' These resemble the income and property fields of ThongTinKhac under lower-case names.
        ''' All are Strings, so the areas are free text.
        ''' </summary>
        Public cac_nguon_khac As String = ""
        Public dat_duoc_cap_dien_tich As String = ""
        Public dat_mua_dien_tich As String = ""
        Public dat_san_xuat_kinh_doanh As String = ""
        Public luong_gia_dinh As String = ""
        Public nha_duoc_cap As String = ""
        Public nha_duoc_cap_dien_tich As String = ""
        Public nha_mua As String = ""
        Public nha_mua_dien_tich As String = ""
        ''' <summary>
        ''' This is the record's own key, 0 until set.
        ''' </summary>
        Public id_thu_nhap_khac As Integer
    End Class
End Namespace

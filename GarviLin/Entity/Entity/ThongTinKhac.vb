Namespace GarviLin.Entity.Entity
    ''' <summary>Other personal data of one person (hrThongTinKhac): posts in party bodies, income, houses and land.</summary>
    Partial Public Class ThongTinKhac
        ''' <summary>
        ''' Every detail field here is a String, including the area fields, so sizes and amounts are
        ''' kept as entered text with no numeric check.
        ''' </summary>
        Public Cac_nguon_thu_khac As String = ""
        Public Dat_san_xuat_kinh_doanh As String = ""
        Public Dien_tich_dat_duoc_cap As String = ""
        Public Dien_tich_dat_mua As String = ""
        Public Dien_tich_nha_duoc_cap As String = ""
        Public Dien_tich_nha_mua As String = ""
        Public ID_can_bo As Integer
        Public Luong_gia_dinh As String = ""
        Public Nha_duoc_cap As String = ""
        Public Nha_mua As String = ""
        ''' <summary>
        ''' From here down the names start in lower case, unlike the fields above. VB itself ignores
        ''' that difference.
        ''' </summary>
        Public cap_uy_hien_tai As String = ""
        Public cap_uy_kiem As String = ""
        Public cong_viec_da_lam_lau_nhat As String = ""
        ''' <summary>
        ''' This is the record's own key, 0 until set.
        ''' </summary>
        Public id_thong_tin_khac As Integer
    End Class
End Namespace

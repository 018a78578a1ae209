Namespace GarviLin.Entity.Entity
    ''' <summary>A monthly pay sheet row (hrLuongThang).</summary>
    Partial Public Class LuongThang
        ''' <summary>
        ''' Each row is tied to the month and year held in Thang_tinh_luong and Nam_tinh_luong.
        ''' Every figure is a plain field; the class computes nothing.
        ''' </summary>
        Public Bac_luong_thang As Integer
        ''' <summary>
        ''' Bhtn_thang, Bhxh_thang, Bhyt_thang and Phi_cong_doan_thang are Doubles defaulting to 0.
        ''' Tong_khoan_khau_tru_thang is stored separately, and nothing here recomputes it from
        ''' them.
        ''' </summary>
        Public Bhtn_thang As Double
        Public Bhxh_thang As Double
        Public Bhyt_thang As Double
        Public CreateUserName As String = ""
        Public Ghi_chu_luong_thang As String = ""
        Public Hang_vien_chuc_thang As String = ""
        Public He_so_chenh_lech_luong_thang As Double
        Public He_so_luong_thang As Double
        Public He_so_phu_cap_uu_dai_thang As Double
        Public He_so_tham_nien_nha_giao_thang As Double
        Public He_so_vuot_khung_thang As Double
        Public ID_can_bo As Integer
        Public ID_luong_thang As Integer
        Public ID_ngach_luong_thang As Integer
        ''' <summary>
        ''' ID_ngay_cong_thang matches the key field of NgayCongThang. It and the other Integer keys
        ''' here default to 0.
        ''' </summary>
        Public ID_ngay_cong_thang As Integer
        Public ID_phong_ban_luong_thang As Integer
        Public Luong_co_so_thang As Double
        Public Ma_ngach_luong_thang As String = ""
        Public ModifyDate As Date
        Public ModifyUserName As String = ""
        Public Nam_tinh_luong As Integer
        ''' <summary>
        ''' This name starts Pham_tram, unlike the other Phan_tram fields, so refer to it exactly as
        ''' spelled.
        ''' </summary>
        Public Pham_tram_phu_cap_uu_dai_thang As Double
        Public Phan_tram_huong_luong_thang As Double
        Public Phan_tram_phu_cap_tham_nien_thang As Double
        Public Phan_tram_vuot_khung_thang As Double
        Public Phi_cong_doan_thang As Double
        Public Phu_cap_chuc_vu_thang As Double
        Public Phu_cap_trach_nhiem_thang As Double
        ''' <summary>
        ''' Other allowances are kept only as a name plus the coefficient total in
        ''' Tong_he_so_phu_cap_khac_thang, not as one entry per allowance.
        ''' </summary>
        Public Ten_phu_cap_khac_thang As String = ""
        ''' <summary>
        ''' Month and year are separate Integers, each 0 when unset.
        ''' </summary>
        Public Thang_tinh_luong As Integer
        Public Thanh_tien_phu_cap_chuc_vu_thang As Double
        Public Thanh_tien_phu_cap_tham_nien_thang As Double
        Public Thanh_tien_phu_cap_trach_nhiem_thang As Double
        Public Thanh_tien_phu_cap_uu_dai_thang As Double
        ''' <summary>
        ''' This is Date.MinValue when unset.
        ''' </summary>
        Public Thoi_gian_huong_luong_thang As Date
        Public Thoi_gian_huong_tham_nien_thang As Date
        Public Tong_he_so_phu_cap_khac_thang As Double
        ''' <summary>
        ''' Tong_he_so_thang, Tong_luong_thang and Tong_luong_thuc_linh_thang are plain fields. A
        ''' caller that changes a component must also update any total it relies on.
        ''' </summary>
        Public Tong_he_so_thang As Double
        Public Tong_khoan_khau_tru_thang As Double
        Public Tong_luong_thang As Double
        Public Tong_luong_thuc_linh_thang As Double
    End Class
End Namespace

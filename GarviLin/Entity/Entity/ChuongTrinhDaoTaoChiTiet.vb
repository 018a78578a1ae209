Namespace GarviLin.Entity.Entity
    ''' <summary>A subject of a curriculum (svChuongTrinhDaoTaoChiTiet), with the subject's code and name.</summary>
    Partial Public Class ChuongTrinhDaoTaoChiTiet
        ''' <summary>
        ''' ID_dt_mon and ID_dt are plain Integers; nothing here checks them against the owning
        ''' ChuongTrinhDaoTao.
        ''' </summary>
        Public ID_dt_mon As Integer
        Public ID_dt As Integer
        ''' <summary>
        ''' ChuongTrinhDaoTaoChiTietList.Tim_idx matches on this field.
        ''' </summary>
        Public ID_mon As Integer
        Public Ky_hieu As String = ""
        Public Ten_mon As String = ""
        Public Ky_thu As Integer
        Public STT_mon As Integer
        Public So_hoc_trinh As Double
        Public So_hoc_trinh_thuc_hanh As Double
        ''' <summary>
        ''' He_so starts at 1, not 0, so a subject built without setting it leaves a value unchanged
        ''' when multiplied by it, for example 3 times 1 gives 3.
        ''' </summary>
        Public He_so As Double = 1
        Public Ly_thuyet As Integer
        Public Thuc_hanh As Integer
        Public Bai_tap As Integer
        Public Bai_tap_lon As Integer
        Public Tu_hoc As Integer
        Public Thuc_tap As Integer
        Public Kien_thuc As Integer
        ''' <summary>
        ''' These flags are Integers, not Booleans, so they can hold any value, and every one of
        ''' them starts at 0.
        ''' </summary>
        Public Tu_chon As Integer
        Public Nhom_tu_chon As Integer
        ''' <summary>
        ''' The list class has a Boolean of the same name, and the two are set separately.
        ''' </summary>
        Public Khong_tinh_TBCHT As Integer
        Public Mon_thuc_hanh As Integer
        Public Mon_ly_thuyet_thuc_hanh As Integer
        Public Mon_tot_nghiep As Integer
        Public Mon_dk_tn As Integer
        Public Mon_khoa_luan As Integer
        Public Ma_khoa_phu_trach As String = ""
        Public So_tin_chi_tien_quyet As Integer
        Public Mien_hoc_phi As Integer
        Public Thang_nhap_diem As Integer
        Public UserName As String = ""
    End Class
End Namespace

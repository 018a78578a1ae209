Namespace GarviLin.Entity.Entity
    ''' <summary>The main dossier of a staff member (hrHoSoChinh).</summary>
    Partial Public Class HoSoChinh
        ''' <summary>
        ''' Every String starts empty, every id starts at 0, every Boolean starts False and every
        ''' Date starts at Date.MinValue, so a new dossier has no Nothing fields.
        ''' </summary>
        Public Bi_danh As String = ""
        Public Chi_nhanh_ngan_hang As String = ""
        ''' <summary>
        ''' This Boolean is set independently of Tham_gia_BHXH and of the insurance book fields.
        ''' </summary>
        Public Co_so_BHXH_khong As Boolean
        Public CreateDate As Date
        Public CreateUserName As String = ""
        ''' <summary>
        ''' Each of the four addresses has its own text, province id and district id fields, and
        ''' nothing here keeps a district consistent with its province.
        ''' </summary>
        Public Dia_chi_noi_o As String = ""
        Public Dia_chi_noi_sinh As String = ""
        Public Dia_chi_que_quan As String = ""
        Public Dia_chi_thuong_tru As String = ""
        Public Dien_thoai_co_quan As String = ""
        Public Dien_thoai_di_dong As String = ""
        Public Dien_thoai_nha_rieng As String = ""
        Public Don_vi_quan_ly_tcn As String = ""
        Public Email As String = ""
        Public Ghi_chu_BHXH As String = ""
        Public Ghi_chu_ke_khai_tai_san As String = ""
        Public Ho_ten As String = ""
        ''' <summary>
        ''' BoNhiemChucVu inherits this class, so this is the staff id that class uses as well.
        ''' </summary>
        Public ID_can_bo As Integer
        Public ID_dan_toc As Integer
        Public ID_gioi_tinh As Integer
        Public ID_huyen_noi_o As Integer
        Public ID_huyen_noi_sinh As Integer
        Public ID_huyen_que_quan As Integer
        Public ID_huyen_thuong_tru As Integer
        Public ID_phong_ban As Integer
        Public ID_quoc_tich As Integer
        Public ID_thanh_phan_ban_than As Integer
        Public ID_thanh_phan_gia_dinh As Integer
        Public ID_tinh_noi_o As Integer
        Public ID_tinh_noi_sinh As Integer
        Public ID_tinh_que_quan As Integer
        Public ID_tinh_thuong_tru As Integer
        Public ID_tinh_trang_hon_nhan As Integer
        Public ID_ton_giao As Integer
        ''' <summary>
        ''' The working-state id and the Trang_thai_lam_viec text are separate fields, and nothing
        ''' in this class syncs one from the other.
        ''' </summary>
        Public ID_trang_thai_lam_viec As Integer
        Public Ke_khai_tai_san As Boolean
        Public Ma_can_bo As String = ""
        Public Ma_so_tcn As String = ""
        ''' <summary>
        ''' BoNhiemChucVu declares fields with the same names as CreateDate, CreateUserName,
        ''' ModifyDate and ModifyUserName, so a reference typed as this class reaches these copies,
        ''' not those.
        ''' </summary>
        Public ModifyDate As Date
        Public ModifyUserName As String = ""
        Public Ngay_cap_CMND As Date
        Public Ngay_cap_so_BHXH As Date
        Public Ngay_cap_tcn As Date
        Public Ngay_sinh As Date
        Public Ngay_tham_gia_BHXH As Date
        Public Noi_cap_CMND As String = ""
        Public Noi_cap_so_BHXH As String = ""
        ''' <summary>
        ''' A plain String with no handling of its own in this class.
        ''' </summary>
        Public PassWord As String = ""
        Public So_CMND As String = ""
        Public So_so_BHXH As String = ""
        Public So_tai_khoan_ngan_hang As String = ""
        Public Ten_goi_khac As String = ""
        Public Ten_ngan_hang As String = ""
        Public Tham_gia_BHXH As Boolean
        Public Trang_thai_lam_viec As String = ""
        ''' <summary>
        ''' Holds a path or address as text, not the image bytes.
        ''' </summary>
        Public url_anh As String = ""
        Public UserName As String = ""
    End Class
End Namespace

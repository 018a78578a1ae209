Namespace GarviLin.Entity.Entity
    ''' <summary>The political data of a staff member (hrHoSoChinhTri).</summary>
    Partial Public Class HoSoChinhTri
        ''' <summary>
        ''' Can_nang and Chieu_cao are kept as String rather than a numeric type, so no numeric
        ''' check or conversion happens here. An unset value is the empty string, not Nothing,
        ''' unless a caller assigns Nothing.
        ''' </summary>
        Public Can_nang As String = ""
        Public Cap_bac As String = ""
        Public Chieu_cao As String = ""
        Public Chuc_vu_quan_doi As String = ""
        ''' <summary>
        ''' CreateDate and the other Date fields have no initializer, so an unset date is
        ''' Date.MinValue (1 January of year 1). There is no separate null marker for "no date".
        ''' </summary>
        Public CreateDate As Date
        Public CreateUserName As String = ""
        ''' <summary>
        ''' Dang_vien, Doan_vien and the other Boolean flags start False. The matching date and
        ''' place fields, such as Ngay_vao_dang and Noi_ket_nap_dang, are separate fields, and
        ''' nothing in this class ties them to a flag.
        ''' </summary>
        Public Dang_vien As Boolean
        Public Danh_hieu_phong_tang As String = ""
        Public Doan_vien As Boolean
        Public Gia_dinh_liet_si As Boolean
        Public Hang_vien_chuc As String = ""
        Public Huan_huy_chuong As String = ""
        ''' <summary>
        ''' ID_can_bo, ID_chuc_danh, ID_hoc_ham and ID_hoc_vi are Integer keys that default to 0
        ''' when unset.
        ''' </summary>
        Public ID_can_bo As Integer
        Public ID_chuc_danh As Integer
        Public ID_hoc_ham As Integer
        Public ID_hoc_vi As Integer
        Public Kien_thuc_an_ninh_quoc_phong As String = ""
        ''' <summary>
        ''' These are three fixed text slots rather than a list; LichSuBanThan_New uses the same
        ''' three-slot layout.
        ''' </summary>
        Public Lich_su_ban_than1 As String = ""
        Public Lich_su_ban_than2 As String = ""
        Public Lich_su_ban_than3 As String = ""
        Public Linh_vuc_cong_tac As String = ""
        Public Ly_do_xuat_ngu As String = ""
        Public ModifyDate As Date
        Public ModifyUserName As String = ""
        Public Muc_do_thuong_tat As String = ""
        ''' <summary>
        ''' This is an Integer year, 0 when unset, which cannot be told apart from an explicit 0.
        ''' </summary>
        Public Nam_phong_tang_hoc_ham As Integer
        Public Ngay_bo_nhiem_chuc_danh As Date
        Public Ngay_nhap_ngu As Date
        Public Ngay_tham_gia_CM As Date
        Public Ngay_vao_dang As Date
        Public Ngay_vao_dang_chinh_thuc As Date
        Public Ngay_vao_doan As Date
        Public Ngay_xuat_ngu As Date
        Public Nhom_mau As String = ""
        Public Noi_ket_nap_dang As String = ""
        Public Noi_vao_doan As String = ""
        ''' <summary>
        ''' This is a Double, so fractions are allowed. It is 0 when unset, the same value as a real
        ''' zero.
        ''' </summary>
        Public Phan_tram_thuong_tat As Double
        Public So_the_dang_vien As String = ""
        Public So_truong_cong_tac As String = ""
        Public Tham_gia_quan_doi As Boolean
        Public Tham_gia_to_chuc_chinh_tri_xa_hoi As String = ""
        Public Thuong_tat As Boolean
        Public Tieng_dan_toc As String = ""
        Public Tinh_trang_suc_khoe As String = ""
        Public Trinh_do_giao_duc_pho_thong As String = ""
        Public Trinh_do_ly_luan_chinh_tri As String = ""
        Public Trinh_do_ngoai_ngu As String = ""
        Public Trinh_do_quan_ly_nha_nuoc As String = ""
        Public Trinh_do_tin_hoc As String = ""
    End Class
End Namespace

Namespace GarviLin.Entity.Entity
    ''' <summary>How one person was recruited (hrTuyenDung).</summary>
    Partial Public Class TuyenDung
        Public Cong_viec_duoc_giao As String = ""
        Public CreateDate As Date
        Public CreateUserName As String = ""
        Public Don_vi_tuyen_dung As String = ""
        Public ID_can_bo As Integer
        ''' <summary>
        ''' ID_chuc_vu_tuyen_dung, ID_doi_tuong_can_bo, ID_hinh_thuc_tuyen_dung and
        ''' ID_phong_ban_tuyen_dung are Integer keys, 0 when unset.
        ''' </summary>
        Public ID_chuc_vu_tuyen_dung As Integer
        Public ID_doi_tuong_can_bo As Integer
        Public ID_hinh_thuc_tuyen_dung As Integer
        Public ID_phong_ban_tuyen_dung As Integer
        Public ID_tuyen_dung As Integer
        Public Linh_vuc_theo_doi As String = ""
        Public ModifyDate As Date
        Public ModifyUserName As String = ""
        ''' <summary>
        ''' Ngay_bat_dau_lam_viec, Ngay_tuyen_dung and Ngay_vao_nganh are separate dates, each
        ''' Date.MinValue until set. The class does not check their order.
        ''' </summary>
        Public Ngay_bat_dau_lam_viec As Date
        Public Ngay_tuyen_dung As Date
        Public Ngay_vao_nganh As Date
        ''' <summary>
        ''' This is free text, the empty string by default.
        ''' </summary>
        Public Nghe_nghiep_tuyen_dung As String = ""
    End Class
End Namespace

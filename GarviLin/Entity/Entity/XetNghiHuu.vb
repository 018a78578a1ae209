Namespace GarviLin.Entity.Entity
    ''' <summary>A person put on the retirement list in one review round (hrXetNghiHuu).</summary>
    Partial Public Class XetNghiHuu
        ''' <summary>
        ''' CreateDate and ModifyDate are plain fields that nothing here fills, so each holds
        ''' Date.MinValue until it is set; the user names start as empty strings.
        ''' </summary>
        Public CreateDate As Date
        Public CreateUserName As String = ""
        Public Dot_xet_nghi_huu As Integer
        Public ID_can_bo As Integer
        Public ID_chuc_vu_truoc_khi_xet_nghi_huu As Integer
        Public ID_phong_ban_xet_nghi_huu As Integer
        Public ID_xet_nghi_huu As Integer
        Public Ly_do_xet_nghi_huu As String = ""
        Public ModifyDate As Date
        Public ModifyUserName As String = ""
        Public Nam_xet_nghi_huu As Integer
        Public Ngay_du_kien_nghi_huu As Date
        Public Ngay_xet_nghi_huu As Date
        ''' <summary>
        ''' So_nam_dong_BHXH is a String, unlike the other counts such as Tuoi_xet_nghi_huu and
        ''' Nam_xet_nghi_huu, which are Integer.
        ''' </summary>
        Public So_nam_dong_BHXH As String = ""
        Public Thang_xet_nghi_huu As Integer
        Public Tuoi_xet_nghi_huu As Integer
    End Class
End Namespace

Namespace GarviLin.Entity.Entity
    ''' <summary>The retirement of one person (hrNghiHuu), made by a retirement decision.</summary>
    Partial Public Class NghiHuu
        Public CreateDate As Date
        Public CreateUserName As String = ""
        ''' <summary>
        ''' Dot_nghi_huu, Thang_nghi_huu and Nam_nghi_huu are separate Integers, while Ngay_nghi_huu
        ''' holds a full date. Nothing keeps them consistent.
        ''' </summary>
        Public Dot_nghi_huu As Integer
        Public ID_can_bo As Integer
        Public ID_chuc_vu_truoc_khi_huu As Integer
        Public ID_phong_ban_nghi_huu As Integer
        Public ID_quyet_dinh_nghi_huu As Integer
        Public Ly_do_nghi_huu As String = ""
        Public ModifyDate As Date
        Public ModifyUserName As String = ""
        Public Nam_nghi_huu As Integer
        Public Ngay_nghi_huu As Date
        ''' <summary>
        ''' This is kept as a String, so the count is stored as text without numeric checks.
        ''' </summary>
        Public So_nam_dong_BHXH As String = ""
        Public Thang_nghi_huu As Integer
    End Class
End Namespace

Namespace GarviLin.Entity.Entity
    ''' <summary>A family member of one person (hrQuanHeGiaDinh).</summary>
    Partial Public Class QuanHeGiaDinh
        Public CreateDate As Date
        Public CreateUserName As String = ""
        Public Ghi_chu_gia_dinh As String = ""
        Public Ho_ten_gia_dinh As String = ""
        Public ID_can_bo As Integer
        ''' <summary>
        ''' ID_gioi_tinh_gia_dinh and ID_quan_he are Integer keys, 0 when unset; ID_quan_he_gia_dinh
        ''' is this record's own id.
        ''' </summary>
        Public ID_gioi_tinh_gia_dinh As Integer
        Public ID_quan_he As Integer
        Public ID_quan_he_gia_dinh As Integer
        ''' <summary>
        ''' This is False by default, so a new family member is not marked as a dependant unless a
        ''' caller sets it.
        ''' </summary>
        Public La_nguoi_phu_thuoc As Boolean
        Public ModifyDate As Date
        Public ModifyUserName As String = ""
        ''' <summary>
        ''' This is a String, not an Integer, so the year is stored as free text.
        ''' </summary>
        Public Nam_sinh_gia_dinh As String = ""
        Public Nghe_nghiep_gia_dinh As String = ""
        Public Noi_lam_viec_gia_dinh As String = ""
        Public Noi_o_hien_nay_gia_dinh As String = ""
    End Class
End Namespace

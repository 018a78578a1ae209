Namespace GarviLin.Entity.Entity
    ''' <summary>What the marks part keeps with a lecturer: rank, degree, title, position, kind of
    ''' contract and contact address, and the names shown for them.</summary>
    Partial Public Class GiangVien
        Public Ten As String = ""
        Public gioi_tinh As String = ""
        Public ten_khoa As String = ""
        Public ID_hoc_ham As Integer
        Public hoc_ham As String = ""
        Public ID_hoc_vi As Integer
        Public hoc_vi As String = ""
        Public ID_chuc_danh As Integer
        Public chuc_danh As String = ""
        Public ID_chuc_vu As Integer
        Public Chuc_vu As String = ""
        Public Dia_chi_lien_he As String = ""
        Public Co_huu As Boolean
        Public Thinh_giang As Boolean
        Public Kiem_giang As Boolean
        Public Not_active As Boolean
    End Class
End Namespace

Namespace GarviLin.Entity.Entity
    ''' <summary>One access scope of a user (htUsersHeAccess): system, faculty, cohort, major,
    ''' specialisation and the classes (ID_lops, "0,12,15") he may work on.</summary>
    Partial Public Class UsersHeAcess
        Public ID_he As Integer
        Public Ten_he As String = ""
        Public ID_khoa As Integer
        Public Ten_khoa As String = ""
        Public Khoa_hoc As Integer
        Public ID_nganh As Integer
        Public Ten_nganh As String = ""
        Public ID_chuyen_nganh As Integer
        Public Chuyen_nganh As String = ""
        Public ID_lops As String = "0"
    End Class
End Namespace

Namespace GarviLin.Entity.Entity
    ''' <summary>What the administration part keeps with a user: his roles, his access scopes (system,
    ''' faculty, cohort, major, classes) and the lists drawn from them.</summary>
    Partial Public Class Users
        Public VaiTro As New VaiTroList
        Public HeAccess As New UsersHeAcessList
        Public dsID_lop_sql As String = ""
        Public ID_phong_ban_access_list As String = ""
    End Class
End Namespace

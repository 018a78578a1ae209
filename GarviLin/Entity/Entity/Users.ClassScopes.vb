Namespace GarviLin.Entity.Entity
    ''' <summary>The marks part's scopes of a user: the classes and curricula he works on (comma
    ''' separated ids; empty means every one).</summary>
    Partial Public Class Users
        Public dsID_lop As String = ""
        Public dsID_dt As String = ""
        Public dsID_dt_sql As String = ""
    End Class
End Namespace

Namespace GarviLin.Entity.Entity
    ''' <summary>A selection of classes: programme, faculty, cohort, years of study and the class and curriculum lists (comma separated).</summary>
    Partial Public Class Lop
        Public ID_he As Integer
        Public ID_khoa As Integer
        Public Khoa_hoc As Integer
        Public Nien_khoa As String = ""
        Public dsID_lop As String = ""
        Public dsID_dt As String = ""
    End Class
End Namespace

Namespace GarviLin.MarkCore.Entity
    Partial Public Class Lop
        Public Property ID_he As Integer
        Public Property ID_khoa As Integer
        Public Property Khoa_hoc As Integer
        Public Property Nien_khoa As String
        ''' <summary>
        ''' dsID_lop and dsID_dt are strings, not Integers like ID_he and ID_khoa.
        ''' </summary>
        Public Property dsID_lop As String
        Public Property dsID_dt As String
    End Class
End Namespace

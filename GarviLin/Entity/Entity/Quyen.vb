Namespace GarviLin.Entity.Entity
    ''' <summary>One right (function) of a subsystem that a user holds, with what it allows.</summary>
    Partial Public Class Quyen
        Public ID_quyen As Integer
        Public Ten_quyen As String = ""
        Public ID_nhom_quyen As Integer
        Public ID_ph As Integer
        Public Them As Integer
        Public Sua As Integer
        Public Xoa As Integer
    End Class
End Namespace

Namespace GarviLin.MarkCore.Entity
    Partial Public Class Diem
        ''' <summary>
        ''' ID_dv and Nam_hoc are strings, unlike the Integer IDs, Hoc_ky and Hoc_lai, which read 0
        ''' until set.
        ''' </summary>
        Public Property ID_diem As Integer
        Public Property ID_sv As Integer
        Public Property ID_mon As Integer
        Public Property ID_dt As Integer
        Public Property ID_dv As String
        Public Property Hoc_ky As Integer
        Public Property Nam_hoc As String
        Public Property Hoc_lai As Integer
        Public Property UserName As String
    End Class
End Namespace

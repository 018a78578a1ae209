Namespace GarviLin.MarkCore.Entity
    Partial Public Class MonHoc
        Public Property ID_mon As Integer
        Public Property Ky_hieu As String
        Public Property Ten_mon As String
        ''' <summary>
        ''' A Double, so fractional values fit. ID_mon is the key that Tim_idx matches on.
        ''' </summary>
        Public Property So_hoc_trinh As Double
    End Class
End Namespace

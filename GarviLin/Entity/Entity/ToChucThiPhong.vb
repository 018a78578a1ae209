Namespace GarviLin.Entity.Entity
    Partial Public Class ToChucThiPhong
        Public Property ID_phong_thi As Integer
        Public Property ID_thi As Integer
        Public Property ID_phong As Integer
        Public Property Ten_phong As String = ""
        Public Property So_sv As Integer
        ''' <summary>
        ''' This is a String, so its format is free.
        ''' </summary>
        Public Property Gio_thi As String = ""
        ''' <summary>
        ''' There are four fixed slots for ID_giam_thi, and an unset slot stays at the Integer
        ''' default of 0.
        ''' </summary>
        Public Property ID_giam_thi1 As Integer
        Public Property ID_giam_thi2 As Integer
        Public Property ID_giam_thi3 As Integer
        Public Property ID_giam_thi4 As Integer
    End Class
End Namespace

Namespace GarviLin.Entity.Entity
    ''' <summary>A lecturer of a department (tkbBoMonGiangVien).</summary>
    Partial Public Class BoMonGiangVien
        Public ID_bm As Integer
        Public ID_cb As Integer
    End Class
End Namespace

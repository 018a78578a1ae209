Namespace GarviLin.Entity.Entity
    ''' <summary>A teaching department (tkbBoMon).</summary>
    Partial Public Class BoMon
        ''' <summary>
        ''' ID_bm has the same name and type as the field in BoMonGiangVien.
        ''' </summary>
        Public ID_bm As Integer
        Public Ma_bo_mon As String = ""
        Public Bo_mon As String = ""
        ''' <summary>
        ''' Defaults to 0 until set.
        ''' </summary>
        Public ID_khoa As Integer
    End Class
End Namespace

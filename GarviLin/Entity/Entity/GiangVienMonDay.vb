Namespace GarviLin.Entity.Entity
    ''' <summary>A subject a teacher teaches, with his subject group.</summary>
    Partial Public Class GiangVienMonDay
        Public ID_cb As Integer
        Public ID_mon As Integer
        Public ID_bm As Integer
    End Class
End Namespace

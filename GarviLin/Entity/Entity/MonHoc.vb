Namespace GarviLin.Entity.Entity
    Partial Public Class MonHoc
        Public Property ID_mon As Integer
        Public Property Ky_hieu As String = ""
        Public Property Ten_mon As String = ""
        Public Property Ten_tieng_anh As String = ""
        Public Property ID_bm As Integer
        Public Property ID_he As Integer
        ''' <summary>
        ''' This is a Double, so fractional values are allowed; it is 0 when unset.
        ''' </summary>
        Public Property So_hoc_trinh As Double
        ''' <summary>
        ''' These are three independent Boolean flags, all False by default. The class does not stop
        ''' more than one being True.
        ''' </summary>
        Public Property Chat_luong_cao As Boolean
        Public Property HP_thuc_hanh As Boolean
        Public Property Mon_chung_chi As Boolean
    End Class
End Namespace

Namespace GarviLin.MarkCore.Entity
    Partial Public Class TongHopXetThoiHoc
        Public Property ID_sv As Integer
        Public Property ID_lop As Integer
        Public Property Hoc_ky As Integer
        Public Property Nam_hoc As String
        ''' <summary>
        ''' Auto-properties have no defaults here, so these String members start as Nothing rather
        ''' than "" unless a caller sets them.
        ''' </summary>
        Public Property Ly_do As String
        Public Property Du_lieu_xet As String
        Public Property CreateUserName As String
    End Class
End Namespace

Namespace GarviLin.MarkCore.Entity
    Partial Public Class DiemThucHanh
        Public Property Lan_thi_thuc_hanh As Integer
        Public Property Lan_hoc_thuc_hanh As Integer
        Public Property Hoc_ky_thuc_hanh As Integer
        Public Property Nam_hoc_thuc_hanh As String
        ''' <summary>
        ''' A Double starting at 0, so an unset mark and a mark of 0 look the same.
        ''' </summary>
        Public Property Diem_thuc_hanh As Double
        Public Property UserName As String
        Public Property Edited As Boolean
    End Class
End Namespace

Namespace GarviLin.MarkCore.Entity
    Partial Public Class DiemThanhPhan
        Public Property ID_thanh_phan As Integer
        Public Property Ty_le As Double
        Public Property Lan_kiem_tra As Integer
        Public Property Lan_hoc_TP As Integer
        Public Property Hoc_ky_TP As Integer
        Public Property Nam_hoc_TP As String
        ''' <summary>
        ''' Inside this class the name Diem refers to this Double property rather than to the Diem
        ''' entity type.
        ''' </summary>
        Public Property Diem As Double
        Public Property Hash_code As Integer
        Public Property Nhom_thanh_phan As Integer
        Public Property Ty_le_nhom As Double
        Public Property UserName As String
        ''' <summary>
        ''' Edited starts False and Hash_code starts at 0. Nothing in this class sets either.
        ''' </summary>
        Public Property Edited As Boolean
    End Class
End Namespace

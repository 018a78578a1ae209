Namespace GarviLin.MarkCore.Entity
    Partial Public Class ThanhPhanDiem
        ''' <summary>
        ''' ThanhPhanDiemList.Tim_idx matches on this value; when two items share an ID, only the
        ''' earlier one in the list is ever found.
        ''' </summary>
        Public Property ID_thanh_phan As Integer
        Public Property Ky_hieu As String
        Public Property Ten_thanh_phan As String
        Public Property Ty_le As Double
        Public Property Nhom_thanh_phan As Integer
        Public Property Ty_le_nhom As Double
        Public Property Chuyen_can As Boolean
        Public Property Thuc_hanh As Boolean
        Public Property STT As Integer
        Public Property Checked As Boolean
        Public Property Edited As Boolean
    End Class
End Namespace

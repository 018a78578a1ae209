Namespace GarviLin.MarkCore.Entity
    Partial Public Class DiemThi
        ''' <summary>
        ''' Lan_thi, Lan_hoc_thi and Hoc_ky_thi are Integers that read 0 until set. Nam_hoc_thi is
        ''' text, like the other Nam_hoc fields.
        ''' </summary>
        Public Property Lan_thi As Integer
        Public Property Lan_hoc_thi As Integer
        Public Property Hoc_ky_thi As Integer
        Public Property Nam_hoc_thi As String
        Public Property Diem_thi As Double
        Public Property Ghi_chu As String
        Public Property Ghi_chu_khac As String
        Public Property Hash_code As Integer
        Public Property UserName As String
        ''' <summary>
        ''' Edited starts False and is never set within this class.
        ''' </summary>
        Public Property Edited As Boolean
    End Class
End Namespace

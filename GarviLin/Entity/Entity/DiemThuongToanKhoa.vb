Namespace GarviLin.Entity.Entity
    Partial Public Class DiemThuongToanKhoa
        ''' <summary>
        ''' These are auto-properties rather than fields, unlike the other classes here; Ly_do
        ''' starts empty and Diem starts at 0.
        ''' </summary>
        Public Property ID_sv As Integer
        Public Property Diem As Double
        Public Property Ly_do As String = ""
    End Class
End Namespace

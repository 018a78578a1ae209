Namespace GarviLin.Entity.Entity
    Partial Public Class DanhSachSinhVien
        ''' <summary>
        ''' This part of the partial class adds Ma_sv to DanhSachSinhVien; it starts empty.
        ''' </summary>
        Public Ma_sv As String = ""
    End Class
End Namespace

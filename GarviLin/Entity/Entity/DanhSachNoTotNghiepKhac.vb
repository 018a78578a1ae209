Namespace GarviLin.Entity.Entity
    ''' <summary>Another debt that keeps a student from graduating (svDanhSachNoTotNghiepKhac), by kind.</summary>
    Partial Public Class DanhSachNoTotNghiepKhac
        Public ID_sv As Integer
        Public ID_loai_no_khac As Integer
        Public Noi_dung As String = ""
        Public Ly_do As String = ""
        Public CreateUserName As String = ""
    End Class
End Namespace

Namespace GarviLin.Entity.Entity
    ''' <summary>Where the paper dossier of one person is kept (hrThongTinLuuTru).</summary>
    Partial Public Class ThongTinLuuTru
        Public Dia_chi_kho As String = ""
        Public ID_can_bo As Integer
        Public ID_thong_tin_luu_tru As Integer
        Public Ten_kho As String = ""
        Public Thong_tin_luu_tru As String = ""
    End Class
End Namespace

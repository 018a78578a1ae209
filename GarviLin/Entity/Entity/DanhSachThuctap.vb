Namespace GarviLin.Entity.Entity
    ''' <summary>A student placed for an internship (svDanhSachThucTap): place, team, lecturer and dates of a round of a year.</summary>
    Partial Public Class DanhSachThuctap
        Public ID_sv As Integer
        Public Ma_sv As String = ""
        Public Ho_ten As String = ""
        Public Ngay_sinh As Date
        Public Ten_lop As String = ""
        Public ID_noi_thuc_tap As Integer
        Public To_thuc_tap As String = ""
        Public Dot_thuc_tap As Integer
        Public Nam_hoc As String = ""
        Public ID_giao_vien As Integer
        Public Tu_ngay_thuc_tap As Date
        Public Den_ngay_thuc_tap As Date
        Public Ghi_chu As String = ""
    End Class
End Namespace

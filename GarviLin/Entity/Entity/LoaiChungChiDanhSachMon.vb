Namespace GarviLin.Entity.Entity
    ''' <summary>A certificate granted to a student (svChungChiSinhVien): the review, its averages and class, and the subjects it covers.</summary>
    Partial Public Class LoaiChungChiDanhSachMon
        Public ID_sv As Integer
        Public ID_dt As Integer
        Public ID_chung_chi As Integer
        Public Lan_xet As Integer
        Public Nam_hoc As String = ""
        Public Tu_ngay As Date
        Public Den_ngay As Date
        Public ID_xep_loai As Integer
        Public TBCHT As Double
        Public TBCHT4 As Double
        Public Ghi_chu As String = ""
        Public Noi_dung_hoc_phan As String = ""
        Public Nganh As Integer
    End Class
End Namespace

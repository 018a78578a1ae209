Namespace GarviLin.Entity.Entity
    ''' <summary>A curriculum (svChuongTrinhDaoTao) of a programme, faculty, cohort and major, with its subjects, constraints and classes once loaded.</summary>
    Partial Public Class ChuongTrinhDaoTao
        Public ID_dt As Integer
        Public ID_he As Integer
        Public ID_khoa As Integer
        Public Khoa_hoc As Integer
        Public ID_chuyen_nganh As Integer
        Public So_tin_chi As Double
        Public So_tin_chi_dinh_muc As Double
        Public So_ky_hoc As Integer
        Public So As Integer
        Public Ten_he As String = ""
        Public Ten_khoa As String = ""
        Public Ten_nganh As String = ""
        Public Chuyen_nganh As String = ""
        Public ChuongTrinhDaoTaoChiTiet As New ChuongTrinhDaoTaoChiTietList
        Public ChuongTrinhDaoTaoRangBuoc As New ChuongTrinhDaoTaoRangBuocList
        Public ChuongTrinhDaoTaoLop As New ChuongTrinhDaoTaoLopList
    End Class
End Namespace

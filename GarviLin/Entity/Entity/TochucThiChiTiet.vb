Namespace GarviLin.Entity.Entity
    Partial Public Class TochucThiChiTiet
        Inherits DanhSachSinhVien
        ''' <summary>
        ''' ID_sv, which TochucThiChiTietList.Tim_sinh_vien matches on, is not declared in this
        ''' class and so comes from the base class DanhSachSinhVien.
        ''' </summary>
        Public Property ID_ds_thi As Integer
        Public Property ID_thi As Integer
        Public Property ID_phong_thi As Integer
        Public Property STT_ds_thi As Integer
        Public Property So_bao_danh As String = ""
        ''' <summary>
        ''' So_bao_danh and So_phach are Strings, so leading zeros and letters are kept.
        ''' </summary>
        Public Property So_phach As String = ""
        Public Property Tui_so As Integer
        Public Property Ky_hieu_thi As String = ""
        Public Property Ghi_chu_thi As String = ""
        Public Property Ghi_chu_danh_phach As String = ""
        Public Property Hoc_ky_thi As Integer
        Public Property Nam_hoc_thi As String = ""
        ''' <summary>
        ''' Ma_sv, Ho_ten, Ngay_sinh and Ten_lop hold student details on the row itself. Nothing
        ''' keeps them in step with other records.
        ''' </summary>
        Public Property Ma_sv As String = ""
        Public Property Ho_ten As String = ""
        Public Property Ngay_sinh As Date
        Public Property Ten_lop As String = ""
        ''' <summary>
        ''' This is free text, empty by default.
        ''' </summary>
        Public Property OrderBy As String = ""
    End Class
End Namespace

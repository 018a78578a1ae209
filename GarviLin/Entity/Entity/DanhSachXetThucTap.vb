Namespace GarviLin.Entity.Entity
    ''' <summary>The review of a student for an internship subject (svDanhSachXetThucTap).</summary>
    Partial Public Class DanhSachXetThucTap
        Public ID_thuc_tap As Integer
        Public ID_sv As Integer
        Public ID_mon As Integer
        Public Hoc_ky As Integer
        Public Nam_hoc As String = ""
        Public Du_dieu_kien_thuc_tap As Boolean
        Public So_tin_chi_tich_luy As Double
        Public Ly_do As String = ""
        Public Ghi_chu As String = ""
    End Class
End Namespace

Namespace GarviLin.Entity.Entity
    ''' <summary>A student listed to retake a subject in a term (svDanhSachHocLai), in a retake class.</summary>
    Partial Public Class DanhSachHocLai
        Public ID_sv As Integer
        Public ID_mon As Integer
        Public Hoc_ky As Integer
        Public Nam_hoc As String = ""
        Public ID_lop As Integer
        Public So_hoc_trinh As Double
        Public Ten_lop_hoc_lai As String = ""
    End Class
End Namespace

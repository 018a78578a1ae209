Namespace GarviLin.Entity.Entity
    ''' <summary>A node of the planned-class tree: programme, faculty, cohort, class and subject, with the subject's credits and room.</summary>
    Partial Public Class LopKeHoach
        Public ID_he As Integer
        Public ID_khoa As Integer
        Public Khoa_hoc As Integer
        Public ID_lop As Integer
        Public ID_mon As Integer
        Public Ten_lop As String = ""
        Public Ten_mon As String = ""
        Public Ten_khoa As String = ""
        Public Ten_phong As String = ""
        Public So_tin_chi As Double
    End Class
End Namespace

Namespace GarviLin.Entity.Entity
    ''' <summary>A student's second major (svDanhSachNganh2): its curriculum and cohort, and the decision admitting him.</summary>
    Partial Public Class DanhSachNganh2
        Public ID_sv As Integer
        Public ID_dt2 As Integer
        Public Khoa_hoc2 As Integer
        Public Hoc_ky As Integer
        Public Nam_hoc As String = ""
        Public So_qd As String = ""
        Public Ngay_qd As Date
        Public Noi_dung As String = ""
        Public Ngung_hoc As Boolean
    End Class
End Namespace

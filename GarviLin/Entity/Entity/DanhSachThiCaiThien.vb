Namespace GarviLin.Entity.Entity
    ''' <summary>A student listed to resit a subject to improve his mark in a term (svDanhSachThiCaiThien).</summary>
    Partial Public Class DanhSachThiCaiThien
        Public ID_sv As Integer
        Public ID_mon As Integer
        Public Hoc_ky As Integer
        Public Nam_hoc As String = ""
        Public So_hoc_trinh As Double
    End Class
End Namespace

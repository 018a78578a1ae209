Namespace GarviLin.Entity.Entity
    ''' <summary>The workdays of one person in one month (hrNgayCongThang).</summary>
    Partial Public Class NgayCongThang
        Public CreateUserName As String = ""
        Public ID_can_bo As Integer
        Public ID_ngay_cong_thang As Integer
        Public Nam As Integer
        Public So_ngay_cong_thang As Integer
        Public So_ngay_cong_thuc_te As Double
        Public Thang As Integer
    End Class
End Namespace

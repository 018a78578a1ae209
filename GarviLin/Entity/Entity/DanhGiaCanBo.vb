Namespace GarviLin.Entity.Entity
    ''' <summary>A yearly evaluation of a staff member (hrDanhGiaCanBo).</summary>
    Partial Public Class DanhGiaCanBo
        ''' <summary>
        ''' CreateDate and ModifyDate default to Date.MinValue.
        ''' </summary>
        Public CreateDate As Date
        Public CreateUserName As String = ""
        Public Ghi_chu_danh_gia As String = ""
        Public ID_can_bo As Integer
        Public ID_danh_gia_can_bo As Integer
        Public ID_ket_qua_danh_gia As Integer
        Public ModifyDate As Date
        Public ModifyUserName As String = ""
        ''' <summary>
        ''' The year is an Integer, and the total is a Double that starts at 0.
        ''' </summary>
        Public Nam_danh_gia As Integer
        Public Tong_diem_danh_gia As Double
    End Class
End Namespace

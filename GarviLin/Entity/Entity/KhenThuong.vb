Namespace GarviLin.Entity.Entity
    ''' <summary>A reward (hrKhenThuong).</summary>
    Partial Public Class KhenThuong
        Inherits HoSoChinh
        Public Co_quan_QD_khen_thuong As String = ""
        Public CreateDate As Date
        Public CreateUserName As String = ""
        Public Ghi_chu_khen_thuong As String = ""
        ''' <summary>
        ''' ID_cap_khen_thuong and ID_hinh_thuc_khen_thuong are Integer keys defaulting to 0;
        ''' ID_khen_thuong is this record's own id.
        ''' </summary>
        Public ID_cap_khen_thuong As Integer
        Public ID_hinh_thuc_khen_thuong As Integer
        Public ID_khen_thuong As Integer
        Public Ly_do_khen_thuong As String = ""
        Public ModifyDate As Date
        Public ModifyUserName As String = ""
        ''' <summary>
        ''' This Date has no initializer, so it is Date.MinValue until a decision date is set.
        ''' </summary>
        Public Ngay_QD_khen_thuong As Date
        Public Nguoi_ky_QD_khen_thuong As String = ""
        Public So_QD_khen_thuong As String = ""
    End Class
End Namespace

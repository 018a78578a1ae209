Namespace GarviLin.Entity.Entity
    ''' <summary>A department (hrPhongBan) of a unit, under its parent department.</summary>
    Partial Public Class PhongBan
        Public Ma_phong_ban As String = ""
        Public Ten_phong_ban As String = ""
        Public Ten_phong_ban_viet_tat As String = ""
        Public ID_don_vi As Integer
        ''' <summary>
        ''' This points to another PhongBan record, forming a parent chain. The default 0 is the
        ''' same as an explicit 0, and the class does not check for cycles.
        ''' </summary>
        Public ID_phong_ban_cha As Integer
        Public Email_phong_ban As String = ""
        Public Fax_phong_ban As String = ""
        Public So_dien_thoai_phong_ban As String = ""
        Public Ghi_chu_phong_ban As String = ""
        ''' <summary>
        ''' This starts True, unlike the Boolean fields elsewhere that start False. A new department
        ''' is therefore shown unless a caller clears it.
        ''' </summary>
        Public Hien_thi As Boolean = True
    End Class
End Namespace

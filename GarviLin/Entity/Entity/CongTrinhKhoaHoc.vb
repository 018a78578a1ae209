Namespace GarviLin.Entity.Entity
    ''' <summary>A published scientific work (hrCongTrinhKhoaHoc).</summary>
    Partial Public Class CongTrinhKhoaHoc
        ''' <summary>
        ''' Participants are held as a single string, not a list of ids.
        ''' </summary>
        Public Can_bo_tham_gia As String = ""
        Public Ghi_chu_ct_khoa_hoc As String = ""
        Public ID_can_bo As Integer
        Public ID_cong_trinh_khoa_hoc As Integer
        Public ModifyDate As Date
        Public ModifyUserName As String = ""
        ''' <summary>
        ''' The year is a String, while the publication date is a Date, so the two are stored
        ''' independently.
        ''' </summary>
        Public Nam_thuc_hien As String = ""
        Public Ngay_cong_bo As Date
        Public Noi_cong_bo As String = ""
        Public Ten_cong_trinh_khoa_hoc As String = ""
    End Class
End Namespace

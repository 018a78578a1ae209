Namespace GarviLin.Entity.Entity
    ''' <summary>A research project (hrDeTaiNghienCuuKhoaHoc).</summary>
    Partial Public Class DeTaiNghienCuuKhoaHoc
        ''' <summary>
        ''' Participants and the head of the project are free strings, not staff ids.
        ''' </summary>
        Public Can_bo_tham_gia As String = ""
        Public Cap_thuc_hien_de_tai As String = ""
        Public Chu_nhiem_de_tai As String = ""
        ''' <summary>
        ''' Period dates are Date.MinValue until set.
        ''' </summary>
        Public Den_ngay_thuc_hien As Date
        Public Ghi_chu_de_tai As String = ""
        Public ID_can_bo As Integer
        Public ID_de_tai As Integer
        Public ModifyDate As Date
        Public ModifyUserName As String = ""
        Public Ten_de_tai As String = ""
        Public Tu_ngay_thuc_hien As Date
        Public Ung_dung_de_tai As String = ""
    End Class
End Namespace

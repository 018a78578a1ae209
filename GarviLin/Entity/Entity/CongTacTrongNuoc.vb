Namespace GarviLin.Entity.Entity
    ''' <summary>A period of work at home (career history) (hrCongTacTrongNuoc).</summary>
    Partial Public Class CongTacTrongNuoc
        ''' <summary>
        ''' Text fields start empty and dates start at Date.MinValue.
        ''' </summary>
        Public Chuc_danh_cong_tac As String = ""
        Public Chuc_vu_cong_tac As String = ""
        Public CreateDate As Date
        Public CreateUserName As String = ""
        Public Den_ngay_cong_tac As Date
        Public Don_vi_cong_tac As String = ""
        Public Ghi_chu_cong_tac As String = ""
        ''' <summary>
        ''' ID_can_bo is an Integer that defaults to 0.
        ''' </summary>
        Public ID_can_bo As Integer
        Public ID_cong_tac As Integer
        Public ModifyDate As Date
        Public ModifyUserName As String = ""
        Public Noi_dung_cong_tac As String = ""
        Public Tu_ngay_cong_tac As Date
    End Class
End Namespace

Namespace GarviLin.Entity.Entity
    ''' <summary>A working stay abroad (hrCongTacNuocNgoai).</summary>
    Partial Public Class CongTacNuocNgoai
        ''' <summary>
        ''' String fields start empty, never Nothing; the two dates start at Date.MinValue until
        ''' filled.
        ''' </summary>
        Public Co_quan_quyet_dinh_cong_tac_NN As String = ""
        Public CreateDate As Date
        Public CreateUserName As String = ""
        Public Den_ngay_cong_tac_NN As Date
        Public Ghi_chu_cong_tac_NN As String = ""
        Public ID_can_bo As Integer
        Public ID_cong_tac_NN As Integer
        ''' <summary>
        ''' The country id defaults to 0 when not set.
        ''' </summary>
        Public ID_quoc_gia_cong_tac_NN As Integer
        Public Ly_do_cong_tac_NN As String = ""
        Public ModifyDate As Date
        Public ModifyUserName As String = ""
        Public Nguon_kinh_phi_cong_tac_NN As String = ""
        Public Tu_ngay_cong_tac_NN As Date
    End Class
End Namespace

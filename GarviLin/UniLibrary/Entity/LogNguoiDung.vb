Namespace GarviLin.UniLibrary.Entity
    ''' <summary>One use of a function by a user, as the programs report it.</summary>
    Partial Public Class LogNguoiDung
        Public Ma_truong As String = ""
        Public Ten_truong As String = ""
        Public Phan_he As String = ""
        Public Ma_chuc_nang As String = ""
        Public Ten_chuc_nang As String = ""
        Public Ten_nguoi_dung As String = ""
        Public Ho_ten_nguoi_dung As String = ""
        Public Ten_don_vi As String = ""
    End Class
End Namespace

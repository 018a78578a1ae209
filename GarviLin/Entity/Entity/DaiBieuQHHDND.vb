Namespace GarviLin.Entity.Entity
    ''' <summary>A term as deputy of the National Assembly or a People's Council (hrDaiBieuQHHDND).</summary>
    Partial Public Class DaiBieuQHHDND
        ''' <summary>
        ''' Dates start at Date.MinValue and strings start empty.
        ''' </summary>
        Public CreateDate As Date
        Public CreateUserName As String = ""
        Public Den_ngay_dai_bieu_QH As Date
        Public Ghi_chu_dai_bieu_QH As String = ""
        Public ID_can_bo As Integer
        Public ID_dai_bieu_QH As Integer
        ''' <summary>
        ''' A Boolean, so it can hold only two kinds of term.
        ''' </summary>
        Public Loai_hinh_dai_bieu As Boolean
        Public ModifyDate As Date
        Public ModifyUserName As String = ""
        ''' <summary>
        ''' Nhiem_ky is free text, not a date range.
        ''' </summary>
        Public Nhiem_ky As String = ""
        Public Thong_tin_chi_tiet_dai_bieu_QH As String = ""
        Public Tu_ngay_dai_bieu_QH As Date
    End Class
End Namespace

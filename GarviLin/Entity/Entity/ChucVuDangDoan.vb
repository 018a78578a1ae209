Namespace GarviLin.Entity.Entity
    ''' <summary>A post held in the Party or a union (hrChucVuDangDoan).</summary>
    Partial Public Class ChucVuDangDoan
        ''' <summary>
        ''' Strings start empty and dates start at Date.MinValue, so a new record has no Nothing
        ''' values.
        ''' </summary>
        Public Co_quan_don_vi_dang_doan As String = ""
        Public CreateDate As Date
        Public CreateUserName As String = ""
        Public Den_ngay_dang_doan As Date
        Public Ghi_chu_dang_doan As String = ""
        Public ID_can_bo As Integer
        ''' <summary>
        ''' ID_chuc_vu_dang and ID_chuc_vu_dang_doan are two separate Integers; both default to 0.
        ''' </summary>
        Public ID_chuc_vu_dang As Integer
        Public ID_chuc_vu_dang_doan As Integer
        ''' <summary>
        ''' As a Boolean, this field can hold only two kinds.
        ''' </summary>
        Public Loai_dam_nhiem_dang_doan As Boolean
        Public ModifyDate As Date
        Public ModifyUserName As String = ""
        Public Tu_ngay_dang_doan As Date
    End Class
End Namespace

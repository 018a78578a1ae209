Namespace GarviLin.Entity.Entity
    Partial Public Class TochucThi
        Public Property ID_thi As Integer
        Public Property ID_he As Integer
        Public Property ID_khoa As Integer
        Public Property Khoa_hoc As Integer
        Public Property ID_chuyen_nganh As Integer
        Public Property ID_mon As Integer
        Public Property Hoc_ky As Integer
        ''' <summary>
        ''' Starts as an empty string rather than Nothing, as Gio_thi does, so string calls on a new
        ''' instance work without a null check.
        ''' </summary>
        Public Property Nam_hoc As String = ""
        ''' <summary>
        ''' Starts at 1 on each new instance, as Dot_thi does, so neither holds 0 unless a caller
        ''' sets it.
        ''' </summary>
        Public Property Lan_thi As Integer = 1
        Public Property Dot_thi As Integer = 1
        Public Property Ngay_thi As Date
        Public Property Ca_thi As Integer
        Public Property Gio_thi As String = ""
        Public Property Tu_tiet As Integer
        Public Property Den_tiet As Integer
        ''' <summary>
        ''' Created with each instance, so a new object holds an empty list unless a caller replaces
        ''' it with Nothing.
        ''' </summary>
        Public Property dsChiTietSinhVien As New TochucThiChiTietList
    End Class
End Namespace

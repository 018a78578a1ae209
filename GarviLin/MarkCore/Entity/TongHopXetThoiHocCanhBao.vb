Namespace GarviLin.MarkCore.Entity
    Partial Public Class TongHopXetThoiHocCanhBao
        ''' <summary>
        ''' Carries the same keys and text fields as TongHopXetThoiHoc, plus Nam_dao_tao and four
        ''' Double figures; an unset Double reads 0, which cannot be told apart from a real zero.
        ''' </summary>
        Public Property ID_sv As Integer
        Public Property ID_lop As Integer
        Public Property Hoc_ky As Integer
        Public Property Nam_hoc As String
        Public Property Nam_dao_tao As Integer
        Public Property TBC_ky_xet As Double
        Public Property TBCTK As Double
        Public Property TBCTL As Double
        Public Property Tong_so_tin_chi_no As Double
        Public Property Ly_do As String
        Public Property Du_lieu_xet As String
        Public Property CreateUserName As String
    End Class
End Namespace

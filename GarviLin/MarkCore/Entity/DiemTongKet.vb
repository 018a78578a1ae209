Namespace GarviLin.MarkCore.Entity
    Partial Public Class DiemTongKet
        Public Property TBCHT10 As Double
        Public Property TBCHT4 As Double
        Public Property TBCHT4_tich_luy As Double
        Public Property TBCHT10_tich_luy As Double
        ''' <summary>
        ''' The three text fields start as empty strings rather than Nothing. This matches the empty
        ''' string that QuyCheDiem.Xep_loai returns when no row fits.
        ''' </summary>
        Public Property Xep_loai10 As String = ""
        Public Property Xep_loai4 As String = ""
        Public Property Xep_hang As String = ""
        Public Property Tong_so_hoc_trinh As Double
        Public Property Tong_so_hoc_trinh_tich_luy As Double
        ''' <summary>
        ''' These counts are Integers, unlike the Double totals above.
        ''' </summary>
        Public Property Tong_so_mon_thi_lai As Integer
        Public Property Tong_so_mon_hoc_lai As Integer
    End Class
End Namespace

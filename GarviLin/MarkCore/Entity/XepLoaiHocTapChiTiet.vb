Namespace GarviLin.MarkCore.Entity
    Partial Public Class XepLoaiHocTapChiTiet
        Public Property Xep_loai As String = ""
        ''' <summary>
        ''' This is the lower bound: XepLoaiHocTapList.Tim_idx returns the first class whose Tu_diem
        ''' is at or below the mark.
        ''' </summary>
        Public Property Tu_diem As Double
    End Class
End Namespace

Namespace GarviLin.MarkCore.Entity
    Partial Public Class DiemDanh
        Public Property Lan_hoc_dd As Integer
        Public Property Hoc_ky_dd As Integer
        Public Property Nam_hoc_dd As String
        ''' <summary>
        ''' So_tiet_nghi and So_tiet_nghi_TH are Doubles, so they may hold fractions.
        ''' </summary>
        Public Property So_tiet_nghi As Double
        Public Property So_tiet_nghi_TH As Double
        Public Property Thieu_bai_thuc_hanh As Boolean
        Public Property Khong_thi_lan As Boolean
        Public Property Ghi_chu As String
        Public Property UserName As String
        ''' <summary>
        ''' Edited starts False. Nothing in this class sets it, so code that changes a row has to
        ''' set it itself.
        ''' </summary>
        Public Property Edited As Boolean
    End Class
End Namespace

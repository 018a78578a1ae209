Namespace GarviLin.Entity.Entity
    ''' <summary>Periods of a staff member's own history (hrLichSuBanThan).</summary>
    Partial Public Class LichSuBanThan_New
        Public ID_can_bo As Integer
        Public ID_lich_su_ban_than As Integer
        ''' <summary>
        ''' Each of the three text entries pairs with the Thoi_gian field of the same number. The
        ''' pairs are fixed slots, not a list.
        ''' </summary>
        Public Lich_su_ban_than1 As String = ""
        Public Lich_su_ban_than2 As String = ""
        Public Lich_su_ban_than3 As String = ""
        Public ModifyDate As Date
        Public ModifyUserName As String = ""
        ''' <summary>
        ''' Thoi_gian values are strings, so no date parsing or ordering is applied to them.
        ''' </summary>
        Public Thoi_gian1 As String = ""
        Public Thoi_gian2 As String = ""
        Public Thoi_gian3 As String = ""
    End Class
End Namespace

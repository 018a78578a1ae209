Namespace GarviLin.Entity.Entity
    ''' <summary>A user of the programs, as the login finds him, with his rights in the subsystem.</summary>
    Partial Public Class Users
        Public UserID As Integer
        Public UserName As String = ""
        Public PassWord As String = ""
        Public FullName As String = ""
        Public Email As String = ""
        Public Active As Integer
        Public Supervisor As Integer
        Public UserGroup As Integer
        Public ID_dv As String = ""
        Public ID_khoa As Integer
        Public ID_Bomon As Integer
        Public ID_phong As Integer
        Public Phong_ban As String = ""
        Public Quyen As New QuyenList
    End Class
End Namespace

Imports System.Data.SqlClient
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    Partial Public Class Users_BLL
        ''' <summary>The users, each with the department of the staff member who holds the login.</summary>
        Public Function Load_Users_List(ByVal UserID As Integer) As DataTable
            Return Load_Users_List(UserID, "")
        End Function

        ''' <summary>The users whose staff member is in ID_phong_ban_list (all when it is empty).</summary>
        Public Function Load_Users_List(ByVal UserID As Integer, ByVal ID_phong_ban_list As String) As DataTable
            Return UDB.SelectTable("SELECT 0 AS Chon, u.UserID, u.UserName, u.FullName, u.Email, u.Active, u.Supervisor, COALESCE(h.ID_phong_ban, 0) AS ID_phong_ban, " & _
                "pb.Ten_phong_ban, h.ID_can_bo, h.Ma_can_bo FROM htUsers u LEFT JOIN hrHoSoChinh h ON h.UserName = u.UserName " & _
                "LEFT JOIN hrPhongBan pb ON pb.ID_phong_ban = h.ID_phong_ban WHERE @List = '' OR h.ID_phong_ban = ANY (hr_id_list(@List)) " & _
                "ORDER BY u.UserName", New SqlParameter("@List", ID_phong_ban_list & ""))
        End Function
        ''' <summary>The departments (comma list of IDs) whose staff the login may see; "" for all.</summary>
        Public Function Load_ID_phong_ban_access_list(ByVal UserName As String) As String
            Return UDB.ExecuteScalar("SELECT COALESCE(ID_phong_ban_access_list, '') FROM htUsers WHERE UserName = @UserName", New SqlParameter("@UserName", UserName)) & ""
        End Function

        Public Function Update_ID_phong_ban_access_list(ByVal UserName As String, ByVal ID_phong_ban_access_list As String) As Integer
            Return UDB.Execute("UPDATE htUsers SET ID_phong_ban_access_list = @List WHERE UserName = @UserName", _
                New SqlParameter("@List", ID_phong_ban_access_list & ""), New SqlParameter("@UserName", UserName))
        End Function
    End Class
End Namespace

Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>
    ''' The administration part's view of the users: the list, a user's roles, rights, classes and
    ''' access scopes, and the deletion of an account.
    ''' </summary>
    Partial Public Class Users_BLL
        ''' <summary>Every user, each with his access scopes. The arguments are the login's units,
        ''' which the callers use to narrow the list they show.</summary>
        Public Sub New(ByVal UserID As Integer, ByVal ID_khoa As Integer, ByVal ID_Bomon As Integer, ByVal ID_phong As Integer, ByVal UserName As String)
            ' Ordered by UserName, so mUsers starts in name order. Each user costs one further
            ' query in Load_HeAccess.
            Dim dt As DataTable = UDB.SelectTable("SELECT * FROM htUsers ORDER BY UserName")
            For Each dr As DataRow In dt.Rows
                Dim obj As Users = FillUser(dr)
                ' Fills the user's HeAccess list and dsID_lop_sql from htUsersHeAccess.
                Load_HeAccess(obj)
                mUsers.Add(obj)
            Next
        End Sub

        ''' <summary>The users as a table; Idx_user is each user's position in this object.</summary>
        Public Function Load_Users() As DataTable
            ' LEFT JOIN keeps users with no matching group, and COALESCE gives them an empty
            ' GroupName.
            Dim dt As DataTable = UDB.SelectTable("SELECT u.UserID, u.UserName, u.Ma_can_bo_user, u.FullName, u.Email, u.Phong_ban, " & _
                "u.Active, u.Supervisor, u.UserGroup, u.ID_khoa, u.ID_Bomon, u.ID_phong, COALESCE(g.GroupName, '') AS GroupName " & _
                "FROM htUsers u LEFT JOIN htNhomNguoiDung g ON g.UserGroup = u.UserGroup ORDER BY u.UserName")
            dt.Columns.Add("Idx_user", GetType(Integer))
            For Each dr As DataRow In dt.Rows
                ' The index comes from matching UserID against mUsers, not from row order. A user
                ' missing from mUsers gets -1. For example, after Remove(1) on A,B,C, C's index is
                ' 1.
                dr("Idx_user") = mUsers.FindIndex(Function(u) u.UserID = CInt(dr("UserID")))
            Next
            ' Marks the rows unchanged, so the filled Idx_user values do not count as edits.
            dt.AcceptChanges()
            Return dt
        End Function

        Public Sub Remove(ByVal idx As Integer)
            ' An index out of range is ignored. Only memory changes, not the database. Later users
            ' shift down one place, so Idx_user values read before this call no longer match.
            If idx >= 0 AndAlso idx < mUsers.Count Then mUsers.RemoveAt(idx)
        End Sub

        Public Function Insert_Users(ByVal obj As Users) As Integer
            ' Stores only HashPassword of the password, while obj.PassWord keeps the typed text in
            ' memory. obj.UserID is set from the RETURNING value.
            obj.UserID = CInt(UDB.ExecuteScalar("INSERT INTO htUsers (UserName, PassWord, FullName, Email, Active, Supervisor, UserGroup, Phong_ban) " & _
                "VALUES (@UserName, @PassWord, @FullName, @Email, @Active, @Supervisor, @UserGroup, @Phong_ban) RETURNING UserID", _
                New SqlParameter("@UserName", obj.UserName), New SqlParameter("@PassWord", HashPassword(obj.PassWord)), _
                New SqlParameter("@FullName", obj.FullName), New SqlParameter("@Email", obj.Email), New SqlParameter("@Active", obj.Active), _
                New SqlParameter("@Supervisor", obj.Supervisor), New SqlParameter("@UserGroup", obj.UserGroup), New SqlParameter("@Phong_ban", obj.Phong_ban)))
            ' Appended at the end, so mUsers is no longer in name order. Load_Users still finds
            ' the user by UserID.
            mUsers.Add(obj)
            Return obj.UserID
        End Function

        Public Function Update_Users(ByVal obj As Users) As Integer
            ' Writes no password; ChangePassword does that. mUsers is not touched.
            Return UDB.Execute("UPDATE htUsers SET UserName = @UserName, FullName = @FullName, Email = @Email, Active = @Active, " & _
                "Supervisor = @Supervisor, UserGroup = @UserGroup, Phong_ban = @Phong_ban WHERE UserID = @UserID", _
                New SqlParameter("@UserName", obj.UserName), New SqlParameter("@FullName", obj.FullName), New SqlParameter("@Email", obj.Email), _
                New SqlParameter("@Active", obj.Active), New SqlParameter("@Supervisor", obj.Supervisor), New SqlParameter("@UserGroup", obj.UserGroup), _
                New SqlParameter("@Phong_ban", obj.Phong_ban), New SqlParameter("@UserID", obj.UserID))
        End Function

        ''' <summary>True when the user has classes in one of his access scopes.</summary>
        Public Function Check_UserLop(ByVal UserID As Integer) As Boolean
            ' Scopes whose ID_lops is empty or "0" do not count. Under SQL comparison rules a NULL
            ' ID_lops is excluded too.
            Return UDB.SelectTable("SELECT 1 FROM htUsersHeAccess WHERE UserID = @UserID AND ID_lops <> '' AND ID_lops <> '0'", _
                New SqlParameter("@UserID", UserID)).Rows.Count > 0
        End Function

        Public Function Check_UserVaiTro(ByVal UserID As Integer) As Boolean
            ' True when the user holds at least one role.
            Return UDB.SelectTable("SELECT 1 FROM htUsersVaiTro WHERE UserID = @UserID", New SqlParameter("@UserID", UserID)).Rows.Count > 0
        End Function

        Public Function Delete_Users(ByVal UserID As Integer) As Integer
            ' The scopes are removed before the account, so none stay keyed to a deleted UserID.
            ' The result returned is that of the second delete. Memory is untouched; Remove drops
            ' the user there.
            UDB.Execute("DELETE FROM htUsersHeAccess WHERE UserID = @UserID", New SqlParameter("@UserID", UserID))
            Return UDB.Execute("DELETE FROM htUsers WHERE UserID = @UserID", New SqlParameter("@UserID", UserID))
        End Function

        ''' <summary>Every right the user's roles give, in every subsystem, the widest of each.</summary>
        Public Function Load_UsersFunction_List(ByVal UserID As Integer) As DataTable
            ' Each right is grouped across the user's roles. MAX(...) = 1 is true when any role
            ' grants the action: with roles giving Them 0 and 1, Them is true. ID_nhom_quyen and
            ' STT are grouped so that the ORDER BY can use them.
            Return UDB.SelectTable("SELECT q.ID_ph, p.Ten_phan_he AS Phan_he, q.ID_quyen, q.Ten_quyen, " & _
                "MAX(vq.Them) = 1 AS Them, MAX(vq.Sua) = 1 AS Sua, MAX(vq.Xoa) = 1 AS Xoa " & _
                "FROM htUsersVaiTro uv JOIN htVaiTroQuyen vq ON vq.ID_vai_tro = uv.ID_vai_tro " & _
                "JOIN htQuyen q ON q.ID_quyen = vq.ID_quyen JOIN htPhanHe p ON p.ID_ph = q.ID_ph " & _
                "WHERE uv.UserID = @UserID GROUP BY q.ID_ph, p.Ten_phan_he, q.ID_quyen, q.Ten_quyen, q.ID_nhom_quyen, q.STT " & _
                "ORDER BY q.ID_ph, q.ID_nhom_quyen, q.STT, q.ID_quyen", New SqlParameter("@UserID", UserID))
        End Function

        ''' <summary>The roles, kept in obj.VaiTro in the order of the table returned.</summary>
        Public Function Load_VaiTro(ByVal obj As Users) As DataTable
            ' Reads every role, not only the user's. Clearing first keeps repeated calls from
            ' doubling obj.VaiTro.
            Dim dt As DataTable = UDB.SelectTable("SELECT ID_vai_tro, Ten_vai_tro, Mo_ta FROM htVaiTro ORDER BY ID_vai_tro")
            obj.VaiTro.Clear()
            For Each dr As DataRow In dt.Rows
                Dim v As New VaiTro
                v.ID_vai_tro = CInt(dr("ID_vai_tro"))
                v.Ten_vai_tro = dr("Ten_vai_tro").ToString
                v.Mo_ta = dr("Mo_ta").ToString
                obj.VaiTro.Add(v)
            Next
            Return dt
        End Function

        Public Function Tim_User_TheoID(ByVal UserID As Integer) As Users
            ' Searches memory only and returns Nothing when the UserID was not loaded.
            Return mUsers.Find(Function(u) u.UserID = UserID)
        End Function

        Public Function Tim_ID_Users(ByVal UserID As Integer) As Users
            Return Tim_User_TheoID(UserID)
        End Function

        ''' <summary>The user's access scopes as held in memory, with the names of their classes.</summary>
        Public Function Load_UsersHeAccessGan_Theo_UserID(ByVal UserID As Integer) As DataTable
            ' The columns are built before the lookup, so an unknown user gets an empty table of
            ' the same shape.
            Dim dt As New DataTable
            For Each c As String In New String() {"ID_he", "ID_khoa", "Khoa_hoc", "ID_nganh", "ID_chuyen_nganh"}
                dt.Columns.Add(c, GetType(Integer))
            Next
            For Each c As String In New String() {"Ten_he", "Ten_khoa", "Ten_nganh", "Chuyen_nganh", "ID_lops", "Ten_lops"}
                dt.Columns.Add(c, GetType(String))
            Next
            Dim obj As Users = Tim_User_TheoID(UserID)
            If obj Is Nothing Then Return dt
            ' All classes are read once, then looked up in memory for each ID.
            Dim dtLop As DataTable = UDB.SelectTable("SELECT ID_lop, Ten_lop FROM svLop")
            For Each a As UsersHeAcess In obj.HeAccess
                Dim names As New List(Of String)
                ' Each item is trimmed and prefixed with "0", so an empty item reads as 0.
                ' "12,,15" gives 12, 0 and 15.
                For Each id As String In a.ID_lops.Split(","c)
                    Dim r() As DataRow = dtLop.Select("ID_lop = " & CInt("0" & id.Trim))
                    ' IDs with no class are skipped, and names keep the order of the list.
                    If r.Length > 0 Then names.Add(r(0)("Ten_lop").ToString)
                Next
                dt.Rows.Add(a.ID_he, a.ID_khoa, a.Khoa_hoc, a.ID_nganh, a.ID_chuyen_nganh, a.Ten_he, a.Ten_khoa, a.Ten_nganh, a.Chuyen_nganh, a.ID_lops, String.Join(", ", names))
            Next
            dt.AcceptChanges()
            Return dt
        End Function

        ''' <summary>True when the user already has a scope with the same five keys.</summary>
        Public Function Check_UserLopAccess_Theo_UserID(ByVal obj As UsersHeAcess, ByVal UserID As Integer) As Boolean
            ' Unknown users give False. ID_lops is not compared, so scopes that differ only in
            ' classes count as the same.
            Dim u As Users = Tim_User_TheoID(UserID)
            If u Is Nothing Then Return False
            Return u.HeAccess.Exists(Function(a) a.ID_he = obj.ID_he AndAlso a.ID_khoa = obj.ID_khoa AndAlso a.Khoa_hoc = obj.Khoa_hoc _
                AndAlso a.ID_nganh = obj.ID_nganh AndAlso a.ID_chuyen_nganh = obj.ID_chuyen_nganh)
        End Function

        Public Function Delete_UsersHeAccess(ByVal UserID As Integer) As Integer
            ' Clears only the stored scopes. HeAccess in memory stays, so calling this before
            ' Insert_UsersHeAccess_Theo_UserID replaces the stored set with the one in memory.
            Return UDB.Execute("DELETE FROM htUsersHeAccess WHERE UserID = @UserID", New SqlParameter("@UserID", UserID))
        End Function

        ''' <summary>Writes the user's scopes held in memory.</summary>
        Public Function Insert_UsersHeAccess_Theo_UserID(ByVal UserID As Integer) As Integer
            ' An unknown user writes nothing and returns 0.
            Dim obj As Users = Tim_User_TheoID(UserID)
            If obj Is Nothing Then Return 0
            For Each a As UsersHeAcess In obj.HeAccess
                ' One insert per scope. Nothing is deleted, so any rows already stored remain
                ' beside the new ones.
                UDB.Execute("INSERT INTO htUsersHeAccess (UserID, ID_he, Ten_he, ID_khoa, Ten_khoa, Khoa_hoc, ID_nganh, Ten_nganh, ID_chuyen_nganh, Chuyen_nganh, ID_lops) " & _
                    "VALUES (@UserID, @ID_he, @Ten_he, @ID_khoa, @Ten_khoa, @Khoa_hoc, @ID_nganh, @Ten_nganh, @ID_chuyen_nganh, @Chuyen_nganh, @ID_lops)", _
                    New SqlParameter("@UserID", UserID), New SqlParameter("@ID_he", a.ID_he), New SqlParameter("@Ten_he", a.Ten_he), _
                    New SqlParameter("@ID_khoa", a.ID_khoa), New SqlParameter("@Ten_khoa", a.Ten_khoa), New SqlParameter("@Khoa_hoc", a.Khoa_hoc), _
                    New SqlParameter("@ID_nganh", a.ID_nganh), New SqlParameter("@Ten_nganh", a.Ten_nganh), _
                    New SqlParameter("@ID_chuyen_nganh", a.ID_chuyen_nganh), New SqlParameter("@Chuyen_nganh", a.Chuyen_nganh), New SqlParameter("@ID_lops", a.ID_lops))
            Next
            ' The count of scopes in memory, not the sum of the Execute results.
            Return obj.HeAccess.Count
        End Function

        Private Shared Sub Load_HeAccess(ByVal obj As Users)
            ' ORDER BY ID keeps HeAccess in stored order.
            Dim dt As DataTable = UDB.SelectTable("SELECT * FROM htUsersHeAccess WHERE UserID = @UserID ORDER BY ID", New SqlParameter("@UserID", obj.UserID))
            Dim lops As New List(Of String)
            For Each dr As DataRow In dt.Rows
                Dim a As New UsersHeAcess
                a.ID_he = CInt(dr("ID_he")) : a.Ten_he = dr("Ten_he").ToString
                a.ID_khoa = CInt(dr("ID_khoa")) : a.Ten_khoa = dr("Ten_khoa").ToString
                a.Khoa_hoc = CInt(dr("Khoa_hoc"))
                a.ID_nganh = CInt(dr("ID_nganh")) : a.Ten_nganh = dr("Ten_nganh").ToString
                a.ID_chuyen_nganh = CInt(dr("ID_chuyen_nganh")) : a.Chuyen_nganh = dr("Chuyen_nganh").ToString
                a.ID_lops = dr("ID_lops").ToString
                obj.HeAccess.Add(a)
                lops.Add(a.ID_lops)
            Next
            ' Joins each scope's class list with ",". Scopes "1,2" and "5" give "1,2,5", and an
            ' empty list adds an empty item, as in "1,2,,5".
            obj.dsID_lop_sql = String.Join(",", lops)
        End Sub
    End Class
End Namespace

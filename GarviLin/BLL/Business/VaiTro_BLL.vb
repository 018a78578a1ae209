Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>Roles (htVaiTro), their rights (htVaiTroQuyen) and the users holding them (htUsersVaiTro).</summary>
    Partial Public Class VaiTro_BLL
        ''' <summary>The subsystems; a user who is not in the administrators' group (UserGroup 1)
        ''' sees those in which his roles give him a right.</summary>
        Public Function Load_PhanHe_List(ByVal UserID As Integer, ByVal UserGroup As Integer) As DataTable
            ' When @UserGroup is 1 the first test is true for every row, so all subsystems come
            ' back. Otherwise a subsystem is kept only if some right of it in htQuyen is linked
            ' through htVaiTroQuyen to a role the user holds in htUsersVaiTro. Because EXISTS is
            ' used, a subsystem reached through several roles or rights still appears once.
            ' Example: user 7 holds role 2, and role 2 has right 15 of subsystem 3, so subsystem 3
            ' is listed.
            Dim dt As DataTable = UDB.SelectTable("SELECT p.ID_ph, p.Ten_phan_he FROM htPhanHe p WHERE @UserGroup = 1 OR EXISTS (SELECT 1 FROM htQuyen q " & _
                "JOIN htVaiTroQuyen vq ON vq.ID_quyen = q.ID_quyen JOIN htUsersVaiTro uv ON uv.ID_vai_tro = vq.ID_vai_tro " & _
                "WHERE q.ID_ph = p.ID_ph AND uv.UserID = @UserID) ORDER BY p.ID_ph", _
                New SqlParameter("@UserGroup", UserGroup), New SqlParameter("@UserID", UserID))
            ' ID_ph is a byte (the callers select a subsystem by a Byte value); the database keeps an integer.
            Dim result As DataTable = dt.Clone()
            ' A column's DataType can be changed only while its table holds no rows, so the empty
            ' clone is retyped rather than dt itself, which is already filled.
            result.Columns("ID_ph").DataType = GetType(Byte)
            ' ImportRow copies each row into the Byte-typed column, keeping the ORDER BY order. An
            ' ID_ph outside 0 to 255 cannot be stored there.
            For Each dr As DataRow In dt.Rows
                result.ImportRow(dr)
            Next
            ' The result has the same columns and rows as dt, with only the type of ID_ph changed.
            Return result
        End Function

        ''' <summary>
        ''' Lists the users linked to one role, sorted by user name. Trang_thai is text built from
        ''' Active: 1 gives 'Hoạt động', and any other value, NULL included, gives 'Khóa'.
        ''' </summary>
        Public Function Load_VaiTroNguoiDung_List(ByVal ID_vai_tro As Integer) As DataTable
            Return UDB.SelectTable("SELECT u.UserID, u.UserName, u.FullName, u.Phong_ban, " & _
                "CASE WHEN u.Active = 1 THEN 'Hoạt động' ELSE 'Khóa' END AS Trang_thai " & _
                "FROM htUsersVaiTro uv JOIN htUsers u ON u.UserID = uv.UserID WHERE uv.ID_vai_tro = @ID_vai_tro ORDER BY u.UserName", _
                New SqlParameter("@ID_vai_tro", ID_vai_tro))
        End Function

        Public Function CheckExist_htVaiTroQuyen(ByVal ID_vai_tro As Integer) As Boolean
            ' All matching rows are fetched and counted. The result is True as soon as the role
            ' has at least one right row.
            Return UDB.SelectTable("SELECT 1 FROM htVaiTroQuyen WHERE ID_vai_tro = @ID_vai_tro", New SqlParameter("@ID_vai_tro", ID_vai_tro)).Rows.Count > 0
        End Function

        ''' <summary>Deletes the role ID_vai_tro and its holders' links to it.</summary>
        Public Function Delete_UsersVaitro(ByVal UserID As Integer, ByVal ID_vai_tro As Integer) As Integer
            ' The links in htUsersVaiTro are removed before the role row, so no link is left
            ' pointing at a deleted role.
            UDB.Execute("DELETE FROM htUsersVaiTro WHERE ID_vai_tro = @ID_vai_tro", New SqlParameter("@ID_vai_tro", ID_vai_tro))
            ' Only the value of this second statement is returned, so it reflects the role rows
            ' deleted, not the links. An unknown ID gives whatever Execute reports for no match.
            Return UDB.Execute("DELETE FROM htVaiTro WHERE ID_vai_tro = @ID_vai_tro", New SqlParameter("@ID_vai_tro", ID_vai_tro))
        End Function

        Public Function Insert_VaiTro(ByVal obj As VaiTro) As Integer
            ' RETURNING hands back the key the database generated. It is written into obj, so
            ' after the call the caller's object carries its new ID.
            obj.ID_vai_tro = CInt(UDB.ExecuteScalar("INSERT INTO htVaiTro (Ten_vai_tro, Mo_ta) VALUES (@Ten_vai_tro, @Mo_ta) RETURNING ID_vai_tro", _
                New SqlParameter("@Ten_vai_tro", obj.Ten_vai_tro), New SqlParameter("@Mo_ta", obj.Mo_ta)))
            ' The ID returned is the same value now stored in obj.ID_vai_tro.
            Return obj.ID_vai_tro
        End Function

        Public Function Update_VaiTro(ByVal obj As VaiTro) As Integer
            ' The row is chosen by obj.ID_vai_tro, so obj must already carry a key, for example
            ' one set by Insert_VaiTro.
            Return UDB.Execute("UPDATE htVaiTro SET Ten_vai_tro = @Ten_vai_tro, Mo_ta = @Mo_ta WHERE ID_vai_tro = @ID_vai_tro", _
                New SqlParameter("@Ten_vai_tro", obj.Ten_vai_tro), New SqlParameter("@Mo_ta", obj.Mo_ta), New SqlParameter("@ID_vai_tro", obj.ID_vai_tro))
        End Function

        ''' <summary>Every right of every subsystem; Chon = 1 and Them/Sua/Xoa where the role has it.</summary>
        Public Function Load_VaiTroQuyen_List(ByVal ID_vai_tro As Integer) As DataTable
            ' The role test sits inside the LEFT JOIN's ON clause, so every right of every
            ' subsystem is returned even where the role lacks it. For those rows vq is NULL, Chon
            ' is false, and COALESCE turns the missing Them/Sua/Xoa into 0, so they compare false.
            ' Example: right 15 not held gives Chon false and Them, Sua, Xoa all false.
            Return UDB.SelectTable("SELECT vq.ID_quyen IS NOT NULL AS Chon, q.ID_quyen, q.ID_ph, p.Ten_phan_he, q.Ten_quyen, " & _
                "COALESCE(vq.Them, 0) = 1 AS Them, COALESCE(vq.Sua, 0) = 1 AS Sua, COALESCE(vq.Xoa, 0) = 1 AS Xoa " & _
                "FROM htQuyen q JOIN htPhanHe p ON p.ID_ph = q.ID_ph " & _
                "LEFT JOIN htVaiTroQuyen vq ON vq.ID_quyen = q.ID_quyen AND vq.ID_vai_tro = @ID_vai_tro " & _
                "ORDER BY q.ID_ph, q.ID_nhom_quyen, q.STT, q.ID_quyen", New SqlParameter("@ID_vai_tro", ID_vai_tro))
        End Function

        ''' <summary>The role's rights become the rows of dt ticked in Chon.</summary>
        Public Function Update_VaiTroQuyen(ByVal ID_vai_tro As Integer, ByVal dt As DataTable) As Integer
            ' n counts only the rights inserted, not the rows of dt.
            Dim n As Integer = 0
            ' All of the role's rights are removed first, so the table ends up holding exactly the
            ' ticked rows. If dt is empty or nothing is ticked, the role is left with no rights
            ' and 0 is returned.
            UDB.Execute("DELETE FROM htVaiTroQuyen WHERE ID_vai_tro = @ID_vai_tro", New SqlParameter("@ID_vai_tro", ID_vai_tro))
            For Each dr As DataRow In dt.Rows
                ' dt must hold the columns Chon, ID_quyen, Them, Sua and Xoa, as
                ' Load_VaiTroQuyen_List gives them. CBool fails on a DBNull in any of the flags it
                ' reads.
                If CBool(dr("Chon")) Then
                    ' Each ticked flag is stored as 1 and each unticked one as 0, matching the
                    ' COALESCE(..., 0) = 1 test used when loading.
                    UDB.Execute("INSERT INTO htVaiTroQuyen (ID_vai_tro, ID_quyen, Them, Sua, Xoa) VALUES (@ID_vai_tro, @ID_quyen, @Them, @Sua, @Xoa)", _
                        New SqlParameter("@ID_vai_tro", ID_vai_tro), New SqlParameter("@ID_quyen", dr("ID_quyen")), _
                        New SqlParameter("@Them", If(CBool(dr("Them")), 1, 0)), New SqlParameter("@Sua", If(CBool(dr("Sua")), 1, 0)), New SqlParameter("@Xoa", If(CBool(dr("Xoa")), 1, 0)))
                    n += 1
                End If
            Next
            ' The count returned is the number of rights the role now holds through this call.
            Return n
        End Function

        ''' <summary>Every role; Chon is True where the user holds it (a Boolean, as Mono's tick boxes need).</summary>
        Public Function Load_UsersVaiTro_List(ByVal UserID As Integer) As DataTable
            ' The user test sits inside the LEFT JOIN's ON clause, so every role is listed. Chon
            ' is true only where a link for this user exists.
            Return UDB.SelectTable("SELECT uv.UserID IS NOT NULL AS Chon, v.ID_vai_tro, v.Ten_vai_tro, v.Mo_ta " & _
                "FROM htVaiTro v LEFT JOIN htUsersVaiTro uv ON uv.ID_vai_tro = v.ID_vai_tro AND uv.UserID = @UserID ORDER BY v.ID_vai_tro", _
                New SqlParameter("@UserID", UserID))
        End Function

        ''' <summary>The user's roles become the rows of dt ticked in Chon.</summary>
        Public Function Update_UsersVaiTro(ByVal UserID As Integer, ByVal dt As DataTable) As Integer
            ' n counts the roles inserted for the user.
            Dim n As Integer = 0
            ' All of the user's role links are removed first, so afterwards he holds exactly the
            ' ticked roles. An empty or unticked dt leaves him with none.
            UDB.Execute("DELETE FROM htUsersVaiTro WHERE UserID = @UserID", New SqlParameter("@UserID", UserID))
            For Each dr As DataRow In dt.Rows
                ' dt needs the columns Chon and ID_vai_tro, as Load_UsersVaiTro_List returns them.
                ' A DBNull in Chon makes CBool fail.
                If CBool(dr("Chon")) Then
                    UDB.Execute("INSERT INTO htUsersVaiTro (UserID, ID_vai_tro) VALUES (@UserID, @ID_vai_tro)", _
                        New SqlParameter("@UserID", UserID), New SqlParameter("@ID_vai_tro", dr("ID_vai_tro")))
                    n += 1
                End If
            Next
            ' The count returned is the number of roles the user now holds.
            Return n
        End Function
    End Class
End Namespace

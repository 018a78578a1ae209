Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>The departments (hrPhongBan) with their unit and parent department.</summary>
    Partial Public Class PhongBan_BLL
        Public Function Load_DonViPhongBan_List() As DataTable
            ' Both joins are LEFT joins. A department with no unit, or a top-level one whose
            ' ID_phong_ban_cha matches no row, still appears, with nulls in those columns.
            ' hrPhongBan is joined to itself as pc to fetch the parent's name.
            Return UDB.SelectTable("SELECT p.*, pc.Ten_phong_ban AS Ten_phong_ban_cha, d.Ma_don_vi, d.Ten_don_vi, d.Dia_chi_don_vi, " & _
                "d.So_dien_thoai_don_vi, d.Fax_don_vi, d.Email_don_vi FROM hrPhongBan p LEFT JOIN hrDonVi d ON d.ID_don_vi = p.ID_don_vi " & _
                "LEFT JOIN hrPhongBan pc ON pc.ID_phong_ban = p.ID_phong_ban_cha ORDER BY p.Ma_phong_ban")
        End Function

        ''' <summary>True when another department than ID_phong_ban has the code Ma_phong_ban.</summary>
        Public Function CheckExist_MaPhongBan(ByVal Ma_phong_ban As String, ByVal ID_phong_ban As Integer) As Boolean
            ' For an edit, pass the department's own ID so its current code does not count against
            ' it. For a new department, pass an ID no row has, such as 0 when no department uses
            ' 0. Example: department 4 coded "KT" gives False for ("KT", 4) and True for ("KT",
            ' 0).
            Return UDB.SelectTable("SELECT 1 FROM hrPhongBan WHERE Ma_phong_ban = @Ma_phong_ban AND ID_phong_ban <> @ID_phong_ban", _
                New SqlParameter("@Ma_phong_ban", Ma_phong_ban), New SqlParameter("@ID_phong_ban", ID_phong_ban)).Rows.Count > 0
        End Function

        ''' <summary>Adds the department and returns its new ID.</summary>
        Public Function Insert_PhongBan(ByVal obj As PhongBan) As Integer
            ' RETURNING hands the generated ID back through ExecuteScalar, so no second query is
            ' needed to learn the new key.
            Return CInt(UDB.ExecuteScalar("INSERT INTO hrPhongBan (Ma_phong_ban, Ten_phong_ban, Ten_phong_ban_viet_tat, ID_don_vi, ID_phong_ban_cha, " & _
                "Email_phong_ban, Fax_phong_ban, So_dien_thoai_phong_ban, Ghi_chu_phong_ban, Hien_thi) VALUES (@Ma_phong_ban, @Ten_phong_ban, " & _
                "@Ten_phong_ban_viet_tat, @ID_don_vi, @ID_phong_ban_cha, @Email_phong_ban, @Fax_phong_ban, @So_dien_thoai_phong_ban, " & _
                "@Ghi_chu_phong_ban, @Hien_thi) RETURNING ID_phong_ban", Params(obj)))
        End Function

        Public Function Update_PhongBan(ByVal obj As PhongBan, ByVal ID_phong_ban As Integer) As Integer
            ' Params builds a fixed array. Copying it into a list lets the key be appended without
            ' changing what Insert_PhongBan sends.
            Dim p As New List(Of SqlParameter)(Params(obj))
            p.Add(New SqlParameter("@ID_phong_ban", ID_phong_ban))
            ' The row is chosen by the ID_phong_ban argument, not by any field of obj.
            Return UDB.Execute("UPDATE hrPhongBan SET Ma_phong_ban = @Ma_phong_ban, Ten_phong_ban = @Ten_phong_ban, Ten_phong_ban_viet_tat = @Ten_phong_ban_viet_tat, " & _
                "ID_don_vi = @ID_don_vi, ID_phong_ban_cha = @ID_phong_ban_cha, Email_phong_ban = @Email_phong_ban, Fax_phong_ban = @Fax_phong_ban, " & _
                "So_dien_thoai_phong_ban = @So_dien_thoai_phong_ban, Ghi_chu_phong_ban = @Ghi_chu_phong_ban, Hien_thi = @Hien_thi " & _
                "WHERE ID_phong_ban = @ID_phong_ban", p.ToArray)
        End Function

        ''' <summary>Deletes a department that has no sub-departments; returns the rows deleted.</summary>
        Public Function Delete_PhongBan(ByVal ID_phong_ban As Integer) As Integer
            ' The child check runs in the same statement as the delete. When the department still
            ' has sub-departments, or does not exist, nothing is deleted and the count is 0.
            Return UDB.Execute("DELETE FROM hrPhongBan WHERE ID_phong_ban = @ID_phong_ban AND NOT EXISTS " & _
                "(SELECT 1 FROM hrPhongBan c WHERE c.ID_phong_ban_cha = @ID_phong_ban)", New SqlParameter("@ID_phong_ban", ID_phong_ban))
        End Function

        Private Shared Function Params(ByVal obj As PhongBan) As SqlParameter()
            ' It is Shared because it reads only obj. The key is left out so that the same array
            ' fits the INSERT.
            Return New SqlParameter() {New SqlParameter("@Ma_phong_ban", obj.Ma_phong_ban), New SqlParameter("@Ten_phong_ban", obj.Ten_phong_ban), _
                New SqlParameter("@Ten_phong_ban_viet_tat", obj.Ten_phong_ban_viet_tat), New SqlParameter("@ID_don_vi", obj.ID_don_vi), _
                New SqlParameter("@ID_phong_ban_cha", obj.ID_phong_ban_cha), New SqlParameter("@Email_phong_ban", obj.Email_phong_ban), _
                New SqlParameter("@Fax_phong_ban", obj.Fax_phong_ban), New SqlParameter("@So_dien_thoai_phong_ban", obj.So_dien_thoai_phong_ban), _
                New SqlParameter("@Ghi_chu_phong_ban", obj.Ghi_chu_phong_ban), New SqlParameter("@Hien_thi", obj.Hien_thi)}
        End Function
    End Class
End Namespace

Imports System.Data.SqlClient
Imports GarviLin.Machine
Imports GarviLin.Entity.Entity

Namespace GarviLin.BLL.Business
    ''' <summary>Bonus points of a term (svDiemThuongHocTap) for the students of a list of classes.</summary>
    Partial Public Class DiemThuongHocTap_BLL
        Public Function Load_DiemThuongHocTap(ByVal dsID_lop As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As DataTable
            ' Lists every student of the classes. The left join keeps those with no bonus in that
            ' term, with Diem null and Ly_do ''. The inner join to svLop drops students whose
            ' class row is missing.
            Return UDB.SelectTable("SELECT s.ID_sv, s.Ma_sv, s.Ho_ten, s.Ngay_sinh, l.Ten_lop, t.Diem, COALESCE(t.Ly_do, '') AS Ly_do FROM svSinhVien s INNER JOIN svLop l ON l.ID_lop = s.ID_lop" &
                " LEFT JOIN svDiemThuongHocTap t ON t.ID_sv = s.ID_sv AND t.Hoc_ky = @Hoc_ky AND t.Nam_hoc = @Nam_hoc" &
                " WHERE s.ID_lop = ANY (string_to_array(@dsID_lop, ',')::int[]) ORDER BY l.Ten_lop, s.Ma_sv",
                New SqlParameter("@dsID_lop", dsID_lop), New SqlParameter("@Hoc_ky", Hoc_ky), New SqlParameter("@Nam_hoc", Nam_hoc))
        End Function

        ''' <summary>Keeps the student's bonus of the term; an empty bonus removes it.</summary>
        Public Function Update_DiemThuongHocTap(ByVal ID_sv As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Diem As Object, ByVal Ly_do As String) As Integer
            ' Nothing, DBNull and empty text all count as "no bonus".
            If Diem Is Nothing OrElse IsDBNull(Diem) OrElse Diem.ToString = "" Then
                ' Deleting a row that does not exist affects nothing and is not an error here.
                Return UDB.Execute("DELETE FROM svDiemThuongHocTap WHERE ID_sv = @ID_sv AND Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc",
                    New SqlParameter("@ID_sv", ID_sv), New SqlParameter("@Hoc_ky", Hoc_ky), New SqlParameter("@Nam_hoc", Nam_hoc))
            End If
            ' Inserts or updates in one statement, and ON CONFLICT requires a unique key on
            ' (ID_sv, Hoc_ky, Nam_hoc). CDbl turns "7.5" into 7.5 but throws on non-numeric text,
            ' and a missing reason is stored as ''.
            Return UDB.Execute("INSERT INTO svDiemThuongHocTap (ID_sv, Hoc_ky, Nam_hoc, Diem, Ly_do) VALUES (@ID_sv, @Hoc_ky, @Nam_hoc, @Diem, @Ly_do)" &
                " ON CONFLICT (ID_sv, Hoc_ky, Nam_hoc) DO UPDATE SET Diem = EXCLUDED.Diem, Ly_do = EXCLUDED.Ly_do",
                New SqlParameter("@ID_sv", ID_sv), New SqlParameter("@Hoc_ky", Hoc_ky), New SqlParameter("@Nam_hoc", Nam_hoc), New SqlParameter("@Diem", CDbl(Diem)), New SqlParameter("@Ly_do", If(Ly_do, "")))
        End Function
    End Class
End Namespace

Imports System.Data.SqlClient
Imports GarviLin.Machine
Imports GarviLin.Entity.Entity

Namespace GarviLin.BLL.Business
    ''' <summary>Other debts that keep students from graduating (svDanhSachNoTotNghiepKhac). A class list is comma separated.</summary>
    Partial Public Class DanhSachNoTotNghiepKhac_BLL
        ''' <summary>
        ''' Shared start of both list queries: the column list, FROM and class join, ending in a
        ''' space so a join on svDanhSachNoTotNghiepKhac aliased n and a WHERE can follow. Chon
        ''' starts every row unticked. The COALESCEs give kind 0 and empty texts when a student has
        ''' no matching debt row.
        ''' </summary>
        Private Const SinhVien As String = "SELECT CAST(0 AS bit) AS Chon, s.ID_sv, s.Ma_sv, s.Ho_ten, s.Ngay_sinh, l.Ten_lop, COALESCE(n.ID_loai_no_khac, 0) AS ID_loai_no_khac," &
            " COALESCE(n.Noi_dung, '') AS Noi_dung, COALESCE(n.Ly_do, '') AS Ly_do FROM svSinhVien s INNER JOIN svLop l ON l.ID_lop = s.ID_lop "

        ''' <summary>Every student of the classes, with his debt of kind 1 when he has one.</summary>
        Public Function Load_DanhSachNoTotNghiepKhac_List_All(ByVal dsID_lop As String) As DataTable
            ' The kind 1 test sits in the LEFT JOIN condition, not in WHERE, so students without a
            ' kind 1 debt stay in the list with ID_loai_no_khac 0. For example, dsID_lop "3,7"
            ' becomes the array {3,7}, and students of class 3 or 7 match.
            Return UDB.SelectTable(SinhVien & "LEFT JOIN svDanhSachNoTotNghiepKhac n ON n.ID_sv = s.ID_sv AND n.ID_loai_no_khac = 1" &
                " WHERE s.ID_lop = ANY (string_to_array(@dsID_lop, ',')::int[]) ORDER BY l.Ten_lop, s.Ma_sv", New SqlParameter("@dsID_lop", dsID_lop))
        End Function

        ''' <summary>The students of the classes who have a debt of the kind.</summary>
        Public Function Load_DanhSachNoTotNghiepKhac_List(ByVal dsID_lop As String, ByVal ID_loai_no_khac As Integer) As DataTable
            ' The INNER JOIN drops every student who has no row of the asked kind, so only debtors
            ' of that kind come back.
            Return UDB.SelectTable(SinhVien & "INNER JOIN svDanhSachNoTotNghiepKhac n ON n.ID_sv = s.ID_sv AND n.ID_loai_no_khac = @ID_loai_no_khac" &
                " WHERE s.ID_lop = ANY (string_to_array(@dsID_lop, ',')::int[]) ORDER BY l.Ten_lop, s.Ma_sv",
                New SqlParameter("@dsID_lop", dsID_lop), New SqlParameter("@ID_loai_no_khac", ID_loai_no_khac))
        End Function

        ''' <summary>
        ''' True when at least one row exists for the student and kind. Update and Delete match rows
        ''' on the same pair.
        ''' </summary>
        Public Function DanhSachNoTotNghiepKhac_CheckExits(ByVal ID_sv As Integer, ByVal ID_loai_no_khac As Integer) As Boolean
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDanhSachNoTotNghiepKhac WHERE ID_sv = @ID_sv AND ID_loai_no_khac = @ID_loai_no_khac",
                New SqlParameter("@ID_sv", ID_sv), New SqlParameter("@ID_loai_no_khac", ID_loai_no_khac))) > 0
        End Function

        Public Function Insert_DanhSachNoTotNghiepKhac(ByVal obj As DanhSachNoTotNghiepKhac) As Integer
            ' CreateDate comes from the database clock, not from obj. No check for an existing
            ' pair is made here; DanhSachNoTotNghiepKhac_CheckExits does that separately.
            Return UDB.Execute("INSERT INTO svDanhSachNoTotNghiepKhac (ID_sv, ID_loai_no_khac, Noi_dung, Ly_do, CreateUserName, CreateDate)" &
                " VALUES (@ID_sv, @ID_loai_no_khac, @Noi_dung, @Ly_do, @CreateUserName, LOCALTIMESTAMP)",
                New SqlParameter("@ID_sv", obj.ID_sv), New SqlParameter("@ID_loai_no_khac", obj.ID_loai_no_khac), New SqlParameter("@Noi_dung", obj.Noi_dung),
                New SqlParameter("@Ly_do", obj.Ly_do), New SqlParameter("@CreateUserName", obj.CreateUserName))
        End Function

        ''' <summary>Changes the reason of the student's debt of the kind.</summary>
        Public Function Update_DanhSachNoTotNghiepKhac(ByVal obj As DanhSachNoTotNghiepKhac) As Integer
            ' Only the reason and user name change. Noi_dung and CreateDate keep their inserted
            ' values, and every row with the pair is changed.
            Return UDB.Execute("UPDATE svDanhSachNoTotNghiepKhac SET Ly_do = @Ly_do, CreateUserName = @CreateUserName WHERE ID_sv = @ID_sv AND ID_loai_no_khac = @ID_loai_no_khac",
                New SqlParameter("@Ly_do", obj.Ly_do), New SqlParameter("@CreateUserName", obj.CreateUserName), New SqlParameter("@ID_sv", obj.ID_sv),
                New SqlParameter("@ID_loai_no_khac", obj.ID_loai_no_khac))
        End Function

        Public Function Delete_DanhSachNoTotNghiepKhac(ByVal ID_sv As Integer, ByVal ID_loai_no_khac As Integer) As Integer
            ' Removes every row of the student with that kind.
            Return UDB.Execute("DELETE FROM svDanhSachNoTotNghiepKhac WHERE ID_sv = @ID_sv AND ID_loai_no_khac = @ID_loai_no_khac",
                New SqlParameter("@ID_sv", ID_sv), New SqlParameter("@ID_loai_no_khac", ID_loai_no_khac))
        End Function
    End Class
End Namespace

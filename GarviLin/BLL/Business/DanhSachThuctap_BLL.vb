Imports System.Data.SqlClient
Imports GarviLin.Machine
Imports GarviLin.Entity.Entity

Namespace GarviLin.BLL.Business
    ''' <summary>Internship placements (svDanhSachThucTap) of a round of a year. A class list is comma separated.</summary>
    Partial Public Class DanhSachThuctap_BLL
        ''' <summary>
        ''' Date.MinValue, the value of an unset Date, becomes DBNull, so an empty start or end date
        ''' is stored as NULL rather than as year 1.
        ''' </summary>
        Private Shared Function Ngay(ByVal d As Date) As Object
            If d = Date.MinValue Then Return DBNull.Value
            Return d
        End Function

        Public Function DanhSachThucTap(ByVal dsID_lop As String, ByVal Dot_thuc_tap As Integer, ByVal Nam_hoc As String) As DataTable
            ' The INNER JOIN keeps only placements whose student exists. The place and teacher are
            ' LEFT JOINed and COALESCEd, so an unassigned place or teacher shows an empty name.
            ' The class list is not defaulted here: an empty list gives an empty array, which
            ' matches no class, so no rows come back.
            Return UDB.SelectTable("SELECT CAST(0 AS bit) AS Chon, t.ID_sv, s.Ma_sv, s.Ho_ten, s.Ngay_sinh, l.Ten_lop, t.ID_noi_thuc_tap, COALESCE(n.Noi_thuc_tap, '') AS Noi_thuc_tap," &
                " t.To_thuc_tap, t.ID_giao_vien, COALESCE(g.Ho_ten, '') AS Giao_vien, t.Tu_ngay_thuc_tap, t.Den_ngay_thuc_tap, t.Ghi_chu" &
                " FROM svDanhSachThucTap t INNER JOIN svSinhVien s ON s.ID_sv = t.ID_sv LEFT JOIN svLop l ON l.ID_lop = s.ID_lop" &
                " LEFT JOIN svNoiThucTap n ON n.ID_noi_thuc_tap = t.ID_noi_thuc_tap LEFT JOIN tkbGiaoVien g ON g.ID_cb = t.ID_giao_vien" &
                " WHERE t.Dot_thuc_tap = @Dot_thuc_tap AND t.Nam_hoc = @Nam_hoc AND s.ID_lop = ANY (string_to_array(@dsID_lop, ',')::int[]) ORDER BY l.Ten_lop, s.Ma_sv",
                New SqlParameter("@Dot_thuc_tap", Dot_thuc_tap), New SqlParameter("@Nam_hoc", Nam_hoc), New SqlParameter("@dsID_lop", dsID_lop))
        End Function

        Public Function Insert_DanhSachThuctap(ByVal obj As DanhSachThuctap) As Integer
            ' A placement is keyed by student, round and year. Both dates pass through Ngay, so an
            ' unset date becomes NULL.
            Return UDB.Execute("INSERT INTO svDanhSachThucTap (ID_sv, Dot_thuc_tap, Nam_hoc, ID_noi_thuc_tap, To_thuc_tap, ID_giao_vien, Tu_ngay_thuc_tap, Den_ngay_thuc_tap, Ghi_chu)" &
                " VALUES (@ID_sv, @Dot_thuc_tap, @Nam_hoc, @ID_noi_thuc_tap, @To_thuc_tap, @ID_giao_vien, @Tu_ngay_thuc_tap, @Den_ngay_thuc_tap, @Ghi_chu)",
                New SqlParameter("@ID_sv", obj.ID_sv), New SqlParameter("@Dot_thuc_tap", obj.Dot_thuc_tap), New SqlParameter("@Nam_hoc", obj.Nam_hoc),
                New SqlParameter("@ID_noi_thuc_tap", obj.ID_noi_thuc_tap), New SqlParameter("@To_thuc_tap", obj.To_thuc_tap), New SqlParameter("@ID_giao_vien", obj.ID_giao_vien),
                New SqlParameter("@Tu_ngay_thuc_tap", Ngay(obj.Tu_ngay_thuc_tap)), New SqlParameter("@Den_ngay_thuc_tap", Ngay(obj.Den_ngay_thuc_tap)), New SqlParameter("@Ghi_chu", obj.Ghi_chu))
        End Function

        Public Function Update_DanhSachThuctap(ByVal obj As DanhSachThuctap, ByVal ID_sv As Integer, ByVal Dot_thuc_tap As Integer, ByVal Nam_hoc As String) As Integer
            ' The key is taken from the arguments, not from obj. Every other column is
            ' overwritten, so an unset date in obj clears the stored date to NULL.
            Return UDB.Execute("UPDATE svDanhSachThucTap SET ID_noi_thuc_tap = @ID_noi_thuc_tap, To_thuc_tap = @To_thuc_tap, ID_giao_vien = @ID_giao_vien," &
                " Tu_ngay_thuc_tap = @Tu_ngay_thuc_tap, Den_ngay_thuc_tap = @Den_ngay_thuc_tap, Ghi_chu = @Ghi_chu WHERE ID_sv = @ID_sv AND Dot_thuc_tap = @Dot_thuc_tap AND Nam_hoc = @Nam_hoc",
                New SqlParameter("@ID_noi_thuc_tap", obj.ID_noi_thuc_tap), New SqlParameter("@To_thuc_tap", obj.To_thuc_tap), New SqlParameter("@ID_giao_vien", obj.ID_giao_vien),
                New SqlParameter("@Tu_ngay_thuc_tap", Ngay(obj.Tu_ngay_thuc_tap)), New SqlParameter("@Den_ngay_thuc_tap", Ngay(obj.Den_ngay_thuc_tap)), New SqlParameter("@Ghi_chu", obj.Ghi_chu),
                New SqlParameter("@ID_sv", ID_sv), New SqlParameter("@Dot_thuc_tap", Dot_thuc_tap), New SqlParameter("@Nam_hoc", Nam_hoc))
        End Function

        Public Function Delete_DanhSachThuctap(ByVal ID_sv As Integer, ByVal Dot_thuc_tap As Integer, ByVal Nam_hoc As String) As Integer
            ' Removes the student's placement of that round and year.
            Return UDB.Execute("DELETE FROM svDanhSachThucTap WHERE ID_sv = @ID_sv AND Dot_thuc_tap = @Dot_thuc_tap AND Nam_hoc = @Nam_hoc",
                New SqlParameter("@ID_sv", ID_sv), New SqlParameter("@Dot_thuc_tap", Dot_thuc_tap), New SqlParameter("@Nam_hoc", Nam_hoc))
        End Function
    End Class
End Namespace

Imports System.Data.SqlClient
Imports GarviLin.Machine
Imports GarviLin.Entity.Entity

Namespace GarviLin.BLL.Business
    ''' <summary>Students reviewed as fit for an internship subject (svDanhSachXetThucTap). A class list is comma separated.</summary>
    Partial Public Class DanhSachXetThuc_BLL
        ''' <summary>The fit students of the classes for the subject (subject 0: for any).</summary>
        Public Function Load_DanhSachXetThucTap(ByVal dsID_lop As String, ByVal ID_mon As Integer) As DataTable
            ' Only rows flagged 1 are returned, and the flag comes back as a boolean through the
            ' comparison. Noi_thuc_tap is the place of the student's placement with the highest
            ' Dot_thuc_tap, or '' when there is none. There is no "all classes" value here: ""
            ' becomes an empty array and matches no class, while "4,9" keeps classes 4 and 9 only.
            ' ID_mon 0 keeps every subject.
            Return UDB.SelectTable("SELECT CAST(0 AS bit) AS Chon, x.ID_thuc_tap, x.ID_sv, s.Ma_sv, s.Ho_ten, s.Ngay_sinh, l.Ten_lop, x.ID_mon, x.Hoc_ky, x.Nam_hoc," &
                " x.So_tin_chi_tich_luy, (x.Du_dieu_kien_thuc_tap = 1) AS Du_dieu_kien_thuc_tap, x.Ly_do, x.Ghi_chu," &
                " COALESCE((SELECT n.Noi_thuc_tap FROM svDanhSachThucTap t INNER JOIN svNoiThucTap n ON n.ID_noi_thuc_tap = t.ID_noi_thuc_tap WHERE t.ID_sv = x.ID_sv ORDER BY t.Dot_thuc_tap DESC LIMIT 1), '') AS Noi_thuc_tap" &
                " FROM svDanhSachXetThucTap x INNER JOIN svSinhVien s ON s.ID_sv = x.ID_sv LEFT JOIN svLop l ON l.ID_lop = s.ID_lop" &
                " WHERE x.Du_dieu_kien_thuc_tap = 1 AND (@ID_mon = 0 OR x.ID_mon = @ID_mon) AND s.ID_lop = ANY (string_to_array(@dsID_lop, ',')::int[]) ORDER BY l.Ten_lop, s.Ma_sv",
                New SqlParameter("@dsID_lop", dsID_lop), New SqlParameter("@ID_mon", ID_mon))
        End Function

        Public Function Insert_DanhSachXetThucTap(ByVal obj As DanhSachXetThucTap) As Integer
            ' The Boolean is written as 1 or 0, the values Load_DanhSachXetThucTap tests. A row
            ' saved with False is therefore stored but never listed by that method.
            Return UDB.Execute("INSERT INTO svDanhSachXetThucTap (ID_sv, ID_mon, Hoc_ky, Nam_hoc, Du_dieu_kien_thuc_tap, So_tin_chi_tich_luy, Ly_do, Ghi_chu)" &
                " VALUES (@ID_sv, @ID_mon, @Hoc_ky, @Nam_hoc, @Du_dieu_kien_thuc_tap, @So_tin_chi_tich_luy, @Ly_do, @Ghi_chu)",
                New SqlParameter("@ID_sv", obj.ID_sv), New SqlParameter("@ID_mon", obj.ID_mon), New SqlParameter("@Hoc_ky", obj.Hoc_ky), New SqlParameter("@Nam_hoc", obj.Nam_hoc),
                New SqlParameter("@Du_dieu_kien_thuc_tap", If(obj.Du_dieu_kien_thuc_tap, 1, 0)), New SqlParameter("@So_tin_chi_tich_luy", obj.So_tin_chi_tich_luy),
                New SqlParameter("@Ly_do", obj.Ly_do), New SqlParameter("@Ghi_chu", obj.Ghi_chu))
        End Function

        Public Function Delete_DanhSachXetThucTap(ByVal obj As DanhSachXetThucTap) As Integer
            ' Only the object's ID_thuc_tap is read; its other fields play no part.
            Return UDB.Execute("DELETE FROM svDanhSachXetThucTap WHERE ID_thuc_tap = @ID_thuc_tap", New SqlParameter("@ID_thuc_tap", obj.ID_thuc_tap))
        End Function
    End Class
End Namespace

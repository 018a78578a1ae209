Imports System.Data.SqlClient
Imports GarviLin.Machine
Imports GarviLin.Entity.Entity

Namespace GarviLin.BLL.Business
    ''' <summary>Student records (svSinhVien) by student code.</summary>
    Partial Public Class HoSo_BLL
        ''' <summary>
        ''' True when at least one svSinhVien row has the trimmed code, so ' SV01 ' and 'SV01' test
        ''' alike. Ma_sv must not be Nothing, because Trim is called on it.
        ''' </summary>
        Public Function CheckExist_MaSinhVien(ByVal Ma_sv As String) As Boolean
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svSinhVien WHERE Ma_sv = @Ma_sv", New SqlParameter("@Ma_sv", Ma_sv.Trim))) > 0
        End Function

        ''' <summary>The ID_sv of the student code, 0 when none.</summary>
        Public Function GetID_SV(ByVal Ma_sv As String) As Integer
            Dim o As Object = UDB.ExecuteScalar("SELECT ID_sv FROM svSinhVien WHERE Ma_sv = @Ma_sv", New SqlParameter("@Ma_sv", Ma_sv.Trim))
            ' No matching row (Nothing) and a NULL ID_sv both give 0, so callers cannot tell them
            ' apart and read 0 as not found.
            If o Is Nothing OrElse IsDBNull(o) Then Return 0
            Return CInt(o)
        End Function

        Public Function Insert_HoSo(ByVal obj As HoSo) As Integer
            ' Anh is stored as Base64 text: bytes {1, 2, 3} become 'AQID'. Nothing or an empty
            ' array writes NULL instead of an empty string. CObj gives both branches of If the
            ' type Object, which DBNull and String do not share.
            Return UDB.Execute("INSERT INTO svSinhVien (Ma_sv, Ho_ten, Ngay_sinh, ID_gioi_tinh, ID_tinh_ns, ID_doi_tuong_TC, Anh)" &
                " VALUES (@Ma_sv, @Ho_ten, @Ngay_sinh, @ID_gioi_tinh, @ID_tinh_ns, @ID_doi_tuong_TC, @Anh)",
                New SqlParameter("@Ma_sv", obj.Ma_sv), New SqlParameter("@Ho_ten", obj.Ho_ten), New SqlParameter("@Ngay_sinh", obj.Ngay_sinh),
                New SqlParameter("@ID_gioi_tinh", obj.ID_gioi_tinh), New SqlParameter("@ID_tinh_ns", obj.ID_tinh_ns), New SqlParameter("@ID_doi_tuong_TC", obj.ID_doi_tuong_TC),
                New SqlParameter("@Anh", If(obj.Anh Is Nothing OrElse obj.Anh.Length = 0, DBNull.Value, CObj(Convert.ToBase64String(obj.Anh)))))
        End Function

        ''' <summary>Students whose code or name holds each given text, of the classes listed (empty: any class) and sex (-1: either).</summary>
        Public Function TimKiem_SinhVien(ByVal Ma_sv As String, ByVal Ho_ten As String, ByVal dsID_lop As String, ByVal ID_gioi_tinh As Integer) As DataTable
            ' A Nothing or empty code or name becomes '', so ILIKE '%%' accepts any non-NULL
            ' value, and matching ignores case. dsID_lop '3,7' becomes the int array {3,7}, and an
            ' entry that is not a number makes the cast fail. When a list is given, students
            ' without a class drop out. Sex 1 shows 'Nữ' and any other value, NULL included, shows
            ' 'Nam'. At most 1000 rows return, sorted by code.
            Return UDB.SelectTable("SELECT s.ID_sv, s.Ma_sv, s.Ho_ten, s.Ngay_sinh, CASE s.ID_gioi_tinh WHEN 1 THEN 'Nữ' ELSE 'Nam' END AS Gioi_tinh, s.ID_lop, l.Ten_lop, k.Ten_khoa, l.Khoa_hoc" &
                " FROM svSinhVien s LEFT JOIN svLop l ON l.ID_lop = s.ID_lop LEFT JOIN svKhoa k ON k.ID_khoa = l.ID_khoa" &
                " WHERE s.Ma_sv ILIKE '%' || @Ma_sv || '%' AND s.Ho_ten ILIKE '%' || @Ho_ten || '%' AND (@ID_gioi_tinh < 0 OR s.ID_gioi_tinh = @ID_gioi_tinh)" &
                " AND (@dsID_lop = '' OR s.ID_lop = ANY (string_to_array(@dsID_lop, ',')::int[])) ORDER BY s.Ma_sv LIMIT 1000",
                New SqlParameter("@Ma_sv", If(Ma_sv, "").Trim), New SqlParameter("@Ho_ten", If(Ho_ten, "").Trim), New SqlParameter("@dsID_lop", If(dsID_lop, "")), New SqlParameter("@ID_gioi_tinh", ID_gioi_tinh))
        End Function

        ''' <summary>The student's record with his class, faculty and cohort.</summary>
        Public Function ThongTin_HoSo(ByVal ID_sv As Integer) As DataTable
            ' Faculty, program and specialization are reached through the student's class, not the
            ' student. The LEFT JOINs keep the student row, with NULLs, when those links are
            ' absent. An unknown ID_sv gives an empty table.
            Return UDB.SelectTable("SELECT s.*, CASE s.ID_gioi_tinh WHEN 1 THEN 'Nữ' ELSE 'Nam' END AS Gioi_tinh, l.Ten_lop, l.Khoa_hoc, l.Nien_khoa, k.Ten_khoa, h.Ten_he, cn.Chuyen_nganh" &
                " FROM svSinhVien s LEFT JOIN svLop l ON l.ID_lop = s.ID_lop LEFT JOIN svKhoa k ON k.ID_khoa = l.ID_khoa LEFT JOIN svHe h ON h.ID_he = l.ID_he" &
                " LEFT JOIN svChuyenNganh cn ON cn.ID_chuyen_nganh = l.ID_chuyen_nganh WHERE s.ID_sv = @ID_sv", New SqlParameter("@ID_sv", ID_sv))
        End Function
    End Class
End Namespace

Imports System.Data.SqlClient
Imports GarviLin.Machine
Imports GarviLin.Entity.Entity

Namespace GarviLin.BLL.Business
    ''' <summary>Second majors: the curricula a student may take as second major, the students admitted (svDanhSachNganh2) and those who applied (svDanhSachNganh2DangKy). Lists of ids are comma separated.</summary>
    Partial Public Class DanhSachNganh2_BLL
        ''' <summary>
        ''' Wraps a value as a parameter and sends Nothing as DBNull, so an unset entity field
        ''' reaches the database as null.
        ''' </summary>
        Private Shared Function P(ByVal Name As String, ByVal Value As Object) As SqlParameter
            Return New SqlParameter(Name, If(Value, DBNull.Value))
        End Function

        ''' <summary>
        ''' Shared SELECT of admitted second-major students, ending before WHERE. In Trang_thai,
        ''' Thoi_hoc takes precedence: Thoi_hoc 1 gives 'Thôi học' even when Ngung_hoc is also 1,
        ''' Ngung_hoc 1 alone gives 'Ngừng học', and anything else gives 'Đang học'. The first major
        ''' comes through the student's class (c1, g1) and the second through curriculum ID_dt2 (d,
        ''' c2, g2), and ID_dt repeats ID_dt2. Every join but the student's is LEFT, so a missing
        ''' class or curriculum leaves nulls rather than dropping the row.
        ''' </summary>
        Private Const SinhVien As String = "SELECT CAST(0 AS bit) AS Chon, n.ID_sv, s.Ma_sv, s.Ho_ten, s.Ngay_sinh, s.ID_lop, l.Ten_lop, n.ID_dt2, n.ID_dt2 AS ID_dt, n.Khoa_hoc2, n.Hoc_ky, n.Nam_hoc," &
            " n.So_qd, n.Ngay_qd, n.Noi_dung AS Ghi_chu, n.Ngung_hoc, n.Thoi_hoc, CASE WHEN n.Thoi_hoc = 1 THEN 'Thôi học' WHEN n.Ngung_hoc = 1 THEN 'Ngừng học' ELSE 'Đang học' END AS Trang_thai," &
            " c1.Chuyen_nganh AS Chuyen_nganh1, c2.Chuyen_nganh AS Chuyen_nganh2, k.Ten_khoa, d.ID_khoa, d.ID_he, d.Khoa_hoc, d.ID_chuyen_nganh, c2.ID_nganh," &
            " g1.Ten_nganh AS Ten_nganh1, g2.Ten_nganh AS Ten_nganh2, n.Ra_truong_nganh2, n.ID_xep_hang" &
            " FROM svDanhSachNganh2 n INNER JOIN svSinhVien s ON s.ID_sv = n.ID_sv LEFT JOIN svLop l ON l.ID_lop = s.ID_lop LEFT JOIN svChuyenNganh c1 ON c1.ID_chuyen_nganh = l.ID_chuyen_nganh" &
            " LEFT JOIN svChuongTrinhDaoTao d ON d.ID_dt = n.ID_dt2 LEFT JOIN svChuyenNganh c2 ON c2.ID_chuyen_nganh = d.ID_chuyen_nganh LEFT JOIN svKhoa k ON k.ID_khoa = d.ID_khoa" &
            " LEFT JOIN svNganh g1 ON g1.ID_nganh = c1.ID_nganh LEFT JOIN svNganh g2 ON g2.ID_nganh = c2.ID_nganh "

#Region "Curricula of second majors"
        ''' <summary>Every curriculum with its programme, faculty, cohort, field and major, sorted by programme, faculty and cohort.</summary>
        Public Function Load_ChuongTrinhNganh2_List() As DataTable
            ' The inner joins drop a curriculum whose programme, faculty or major row is missing.
            ' Ten_khoa_hoc reads 'Khoá 15' for Khoa_hoc 15. The result has the columns that the
            ' Load_*Nganh2 helpers below read.
            Return UDB.SelectTable("SELECT d.ID_dt, d.ID_he, h.Ten_he, d.ID_khoa, k.Ten_khoa, d.Khoa_hoc, 'Khoá ' || d.Khoa_hoc::text AS Ten_khoa_hoc, c.ID_nganh, n.Ten_nganh," &
                " d.ID_chuyen_nganh, c.Chuyen_nganh FROM svChuongTrinhDaoTao d INNER JOIN svHe h ON h.ID_he = d.ID_he INNER JOIN svKhoa k ON k.ID_khoa = d.ID_khoa" &
                " INNER JOIN svChuyenNganh c ON c.ID_chuyen_nganh = d.ID_chuyen_nganh LEFT JOIN svNganh n ON n.ID_nganh = c.ID_nganh ORDER BY d.ID_he, d.ID_khoa, d.Khoa_hoc, c.Chuyen_nganh")
        End Function

        ''' <summary>
        ''' Returns the distinct combinations of Cols among the rows passing Filter, sorted by the
        ''' second column; an empty Filter keeps every row. Cols needs at least two names, or
        ''' Cols(1) throws.
        ''' </summary>
        Private Shared Function Rieng(ByVal dt As DataTable, ByVal Filter As String, ByVal ParamArray Cols() As String) As DataTable
            Dim dv As New DataView(dt, Filter, Cols(1), DataViewRowState.CurrentRows)
            Return dv.ToTable(True, Cols)
        End Function

        Public Function Load_HeDaoTaoNganh2(ByVal dtNganh2 As DataTable) As DataTable
            Return Rieng(dtNganh2, "", "ID_he", "Ten_he")
        End Function

        Public Function Load_KhoaDaoTaoNganh2(ByVal dtNganh2 As DataTable) As DataTable
            Return Rieng(dtNganh2, "", "ID_khoa", "Ten_khoa")
        End Function

        Public Function Load_KhoaHocNganh2(ByVal dtNganh2 As DataTable) As DataTable
            Return Rieng(dtNganh2, "", "Khoa_hoc", "Ten_khoa_hoc")
        End Function

        Public Function Load_NganhDaoTaoNganh2(ByVal dtNganh2 As DataTable, Optional ByVal ID_khoa As Integer = 0) As DataTable
            ' A positive ID_khoa narrows the rows to that faculty through a DataView filter built
            ' from the number, while 0 or less keeps every faculty. Distinct works on the id and
            ' name pair, so one id with two spellings gives two rows.
            Return Rieng(dtNganh2, If(ID_khoa > 0, "ID_khoa = " & ID_khoa.ToString, ""), "ID_nganh", "Ten_nganh")
        End Function

        Public Function Load_ChuyenNganhDaoTaoNganh2(ByVal dtNganh2 As DataTable, Optional ByVal ID_khoa As Integer = 0) As DataTable
            Return Rieng(dtNganh2, If(ID_khoa > 0, "ID_khoa = " & ID_khoa.ToString, ""), "ID_chuyen_nganh", "Chuyen_nganh")
        End Function

        ''' <summary>The curriculum of the major for the cohort and programme, 0 when none.</summary>
        Public Function Get_CTDT(ByVal ID_chuyen_nganh As Integer, ByVal Khoa_hoc As Integer, ByVal ID_he As Integer) As Integer
            ' MIN gives the lowest id when several curricula match and null when none do; null
            ' becomes 0.
            Dim o As Object = UDB.ExecuteScalar("SELECT MIN(ID_dt) FROM svChuongTrinhDaoTao WHERE ID_chuyen_nganh = @ID_chuyen_nganh AND Khoa_hoc = @Khoa_hoc AND ID_he = @ID_he",
                P("@ID_chuyen_nganh", ID_chuyen_nganh), P("@Khoa_hoc", Khoa_hoc), P("@ID_he", ID_he))
            If o Is Nothing OrElse IsDBNull(o) Then Return 0
            Return CInt(o)
        End Function
#End Region

#Region "Students"
        ''' <summary>The students studying one of the curricula as second major (still studying).</summary>
        Public Function Load_DanhSachSinhVienNganh2_List(ByVal dsID_dt As String) As DataTable
            ' dsID_dt is a comma list such as "4,9", and only students with neither Ngung_hoc nor
            ' Thoi_hoc set are kept. An empty list turns into an empty array, so no row matches. A
            ' Nothing list throws on ToString.
            Return UDB.SelectTable(SinhVien & "WHERE n.ID_dt2 = ANY (string_to_array(@dsID_dt, ',')::int[]) AND n.Ngung_hoc = 0 AND n.Thoi_hoc = 0 ORDER BY l.Ten_lop, s.Ma_sv",
                P("@dsID_dt", dsID_dt.ToString))
        End Function

        ''' <summary>
        ''' Returns every admitted student, including those stopped or withdrawn.
        ''' </summary>
        Public Function Load_DanhSachSinhVienNganh2_List_All() As DataTable
            Return UDB.SelectTable(SinhVien & "ORDER BY l.Ten_lop, s.Ma_sv")
        End Function

        ''' <summary>The students of the classes who applied for a second major, with the major they asked for.</summary>
        Public Function Load_DanhSachSinhVienDangKyXetNganh2_List(ByVal dsID_lop As String) As DataTable
            ' Returns applicants in the listed classes who have no svDanhSachNganh2 row under any
            ' curriculum. Their cumulative averages come from the svTongHopDiem row with Loai 'TL'
            ' and are null when there is none.
            Return UDB.SelectTable("SELECT CAST(0 AS bit) AS Chon, r.ID_sv, s.Ma_sv, s.Ho_ten, s.Ngay_sinh, s.ID_lop, l.Ten_lop, l.Khoa_hoc, r.ID_chuyen_nganh2, c.Chuyen_nganh AS Chuyen_nganh2," &
                " n.Ten_nganh AS Ten_nganh2, c.Chuyen_nganh, n.Ten_nganh, l.Nien_khoa, l.ID_dt, r.Ngay_dang_ky, r.Ghi_chu, t.TBCHT4 AS TBCHT4_tich_luy, t.TBCHT10 AS TBCHT10_tich_luy" &
                " FROM svDanhSachNganh2DangKy r INNER JOIN svSinhVien s ON s.ID_sv = r.ID_sv LEFT JOIN svLop l ON l.ID_lop = s.ID_lop" &
                " LEFT JOIN svChuyenNganh c ON c.ID_chuyen_nganh = r.ID_chuyen_nganh2 LEFT JOIN svNganh n ON n.ID_nganh = c.ID_nganh" &
                " LEFT JOIN (SELECT ID_sv, TBCHT4, TBCHT10 FROM svTongHopDiem WHERE Loai = 'TL') t ON t.ID_sv = r.ID_sv" &
                " WHERE s.ID_lop = ANY (string_to_array(@dsID_lop, ',')::int[]) AND NOT EXISTS (SELECT 1 FROM svDanhSachNganh2 x WHERE x.ID_sv = r.ID_sv)" &
                " ORDER BY l.Ten_lop, s.Ma_sv", P("@dsID_lop", dsID_lop))
        End Function

        Public Function Insert_svDanhSachNganh2(ByVal obj As DanhSachNganh2) As Integer
            ' Thoi_hoc is not written here, so a new row takes the table's value for it. Ngung_hoc
            ' is sent as 1 or 0.
            Return UDB.Execute("INSERT INTO svDanhSachNganh2 (ID_sv, ID_dt2, Khoa_hoc2, Hoc_ky, Nam_hoc, So_qd, Ngay_qd, Noi_dung, Ngung_hoc)" &
                " VALUES (@ID_sv, @ID_dt2, @Khoa_hoc2, @Hoc_ky, @Nam_hoc, @So_qd, @Ngay_qd, @Noi_dung, @Ngung_hoc)",
                P("@ID_sv", obj.ID_sv), P("@ID_dt2", obj.ID_dt2), P("@Khoa_hoc2", obj.Khoa_hoc2), P("@Hoc_ky", obj.Hoc_ky), P("@Nam_hoc", obj.Nam_hoc),
                P("@So_qd", obj.So_qd), P("@Ngay_qd", obj.Ngay_qd), P("@Noi_dung", obj.Noi_dung), P("@Ngung_hoc", If(obj.Ngung_hoc, 1, 0)))
        End Function

        Public Function Delete_svDanhSachNganh2(ByVal ID_sv As Integer, ByVal ID_dt2 As Integer) As Integer
            ' A row is keyed by student and second curriculum together.
            Return UDB.Execute("DELETE FROM svDanhSachNganh2 WHERE ID_sv = @ID_sv AND ID_dt2 = @ID_dt2", P("@ID_sv", ID_sv), P("@ID_dt2", ID_dt2))
        End Function

        ''' <summary>The reason kept with the student's application.</summary>
        Public Function Update_DanhSachNganh2DangKy_Lydo(ByVal ID_sv As Integer, ByVal Ghi_chu As String) As Integer
            ' Changes the note on every application row of the student.
            Return UDB.Execute("UPDATE svDanhSachNganh2DangKy SET Ghi_chu = @Ghi_chu WHERE ID_sv = @ID_sv", P("@Ghi_chu", Ghi_chu), P("@ID_sv", ID_sv))
        End Function

        ''' <summary>Moves the student from curriculum ID_dt2 to ID_dt2_moi of cohort Khoa_hoc2.</summary>
        Public Function Update_ID_dt2(ByVal ID_sv As Integer, ByVal ID_dt2 As Integer, ByVal ID_dt2_moi As Integer, ByVal Khoa_hoc2 As Integer) As Integer
            ' The student and the old curriculum locate the row, and then the curriculum and
            ' cohort are replaced. For example, ID_dt2 4 becomes 9 with cohort 15.
            Return UDB.Execute("UPDATE svDanhSachNganh2 SET ID_dt2 = @ID_dt2_moi, Khoa_hoc2 = @Khoa_hoc2 WHERE ID_sv = @ID_sv AND ID_dt2 = @ID_dt2",
                P("@ID_dt2_moi", ID_dt2_moi), P("@Khoa_hoc2", Khoa_hoc2), P("@ID_sv", ID_sv), P("@ID_dt2", ID_dt2))
        End Function

        ''' <summary>
        ''' Setting Ngung_hoc to True writes 1. Load_DanhSachSinhVienNganh2_List then leaves the
        ''' student out, and Trang_thai shows 'Ngừng học' unless Thoi_hoc is also set.
        ''' </summary>
        Public Function Update_svSinhVienNganh2_NgungHoc(ByVal ID_sv As Integer, ByVal ID_dt2 As Integer, ByVal Ngung_hoc As Boolean) As Integer
            Return UDB.Execute("UPDATE svDanhSachNganh2 SET Ngung_hoc = @v WHERE ID_sv = @ID_sv AND ID_dt2 = @ID_dt2", P("@v", If(Ngung_hoc, 1, 0)), P("@ID_sv", ID_sv), P("@ID_dt2", ID_dt2))
        End Function

        ''' <summary>
        ''' Thoi_hoc 1 takes precedence over Ngung_hoc in Trang_thai and also removes the student
        ''' from the list by curricula.
        ''' </summary>
        Public Function Update_svSinhVienNganh2_ThoiHoc(ByVal ID_sv As Integer, ByVal ID_dt2 As Integer, ByVal Thoi_hoc As Boolean) As Integer
            Return UDB.Execute("UPDATE svDanhSachNganh2 SET Thoi_hoc = @v WHERE ID_sv = @ID_sv AND ID_dt2 = @ID_dt2", P("@v", If(Thoi_hoc, 1, 0)), P("@ID_sv", ID_sv), P("@ID_dt2", ID_dt2))
        End Function
#End Region
    End Class
End Namespace

Imports System.Data.SqlClient
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>Subjects taught in a term: by the plan of administrative classes and as credit subjects.</summary>
    Partial Public Class MonTinChi_BLL
        ''' <summary>
        ''' The classes (dsID_lop, "" or "0" all; faculty 0 all) with the subjects their programme
        ''' places in the term: term of the programme = 2 * (year of Nam_hoc - first year of the
        ''' class's Nien_khoa) + Hoc_ky; a department (ID_bm &gt; 0) sees its own subjects.
        ''' </summary>
        Public Function DanhSachMonLopKeHoach(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_khoa As Integer, ByVal ID_bm As Integer, ByVal dsID_lop As String) As DataTable
            Return UDB.SelectTable("SELECT l.ID_he, h.Ten_he, l.ID_khoa, k.Ten_khoa, l.Khoa_hoc, l.ID_lop, l.Ten_lop, l.ID_dt, m.ID_mon, m.Ky_hieu, m.Ten_mon, c.So_hoc_trinh AS So_tin_chi, '' AS Ten_phong " & _
                "FROM svLop l INNER JOIN svChuongTrinhDaoTaoChiTiet c ON c.ID_dt=l.ID_dt INNER JOIN svMonHoc m ON m.ID_mon=c.ID_mon " & _
                "LEFT JOIN svHe h ON h.ID_he=l.ID_he LEFT JOIN svKhoa k ON k.ID_khoa=l.ID_khoa " & _
                "WHERE c.Ky_thu = 2 * (CAST(NULLIF(left(@Nam_hoc, 4), '') AS integer) - CAST(NULLIF(left(l.Nien_khoa, 4), '') AS integer)) + @Hoc_ky " & _
                "AND (l.ID_khoa=@ID_khoa OR @ID_khoa=0) AND (m.ID_bm=@ID_bm OR @ID_bm=0) AND (l.ID_lop = ANY(string_to_array(@dsID_lop, ',')::int[]) OR @dsID_lop IN ('', '0')) " & _
                "ORDER BY l.ID_he, l.ID_khoa, l.Khoa_hoc, l.ID_lop, m.Ten_mon", _
                New SqlParameter("@Nam_hoc", Nam_hoc), New SqlParameter("@Hoc_ky", Hoc_ky), New SqlParameter("@ID_khoa", ID_khoa), New SqlParameter("@ID_bm", ID_bm), New SqlParameter("@dsID_lop", If(dsID_lop, "")))
        End Function

        ''' <summary>The credit subjects of the term for an exam of a system, faculty and cohort (0 all).</summary>
        Public Function Load_DanhSachMonTinChiToChucThi(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal Khoa_hoc As Integer, ByVal ID_nganh As Integer, ByVal ID_chuyen_nganh As Integer, ByVal ID_bm As Integer) As DataTable
            Return UDB.SelectTable("SELECT DISTINCT t.ID_mon, m.Ky_hieu, m.Ten_mon, t.So_tin_chi FROM svMonTinChi t INNER JOIN svMonHoc m ON m.ID_mon=t.ID_mon " & _
                "WHERE t.Hoc_ky=@Hoc_ky AND t.Nam_hoc=@Nam_hoc AND (t.ID_he=@ID_he OR @ID_he=0) AND (t.ID_khoa=@ID_khoa OR @ID_khoa=0) AND (m.ID_bm=@ID_bm OR @ID_bm=0) " & _
                "AND (@Khoa_hoc=0 OR EXISTS (SELECT 1 FROM svLopTinChi c INNER JOIN svDanhSachLopTinChi d ON d.ID_lop_tc=c.ID_lop_tc INNER JOIN svSinhVien s ON s.ID_sv=d.ID_sv " & _
                "INNER JOIN svLop l ON l.ID_lop=s.ID_lop WHERE c.ID_mon_tc=t.ID_mon_tc AND l.Khoa_hoc=@Khoa_hoc AND (l.ID_chuyen_nganh=@ID_chuyen_nganh OR @ID_chuyen_nganh=0))) ORDER BY m.Ten_mon", _
                New SqlParameter("@Hoc_ky", Hoc_ky), New SqlParameter("@Nam_hoc", Nam_hoc), New SqlParameter("@ID_he", ID_he), New SqlParameter("@ID_khoa", ID_khoa), _
                New SqlParameter("@Khoa_hoc", Khoa_hoc), New SqlParameter("@ID_chuyen_nganh", ID_chuyen_nganh), New SqlParameter("@ID_bm", ID_bm))
        End Function
    End Class
End Namespace

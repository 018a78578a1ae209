Imports System.Data.SqlClient
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>
    ''' Credit classes of a term (svMonTinChi: a subject opened in a term; svLopTinChi: its classes)
    ''' and their students (svDanhSachLopTinChi). The constructor with a subject and class gives the
    ''' list Danh_sach_sinh_vien reads, narrowed by the optional filters (False, 0 and "" leave them out).
    ''' </summary>
    Partial Public Class DanhSachLopTinChi_BLL
        Private mID_mon_tc As Integer
        Private mID_lop_tc As Integer
        Private mChi_dang_hoc As Boolean
        Private mID_khoa As Integer
        Private mKhoa_hoc As Integer
        Private mdsID_lop As String = ""
        Private mMa_sv As String = ""

        Private Const SinhVien As String = "SELECT s.ID_sv, s.Ma_sv, s.Ho_ten, s.Ngay_sinh, CASE s.ID_gioi_tinh WHEN 1 THEN 'Nữ' ELSE 'Nam' END AS Gioi_tinh," &
            " s.ID_lop, l.Ten_lop, l.ID_dt, x.ID_lop_tc, x.Ten_lop_tc, reverse(split_part(reverse(s.Ho_ten), ' ', 1)) || ' ' || s.Ho_ten AS Hoten_order" &
            " FROM svDanhSachLopTinChi d INNER JOIN svLopTinChi x ON x.ID_lop_tc = d.ID_lop_tc INNER JOIN svSinhVien s ON s.ID_sv = d.ID_sv" &
            " LEFT JOIN svLop l ON l.ID_lop = s.ID_lop "

        Public Sub New()
        End Sub

        Public Sub New(ByVal ID_mon_tc As Integer, ByVal ID_lop_tc As Integer, ByVal Chi_dang_hoc As Boolean, ByVal ID_khoa As Integer, ByVal Khoa_hoc As Integer, ByVal dsID_lop As String, ByVal Ma_sv As String)
            mID_mon_tc = ID_mon_tc
            mID_lop_tc = ID_lop_tc
            mChi_dang_hoc = Chi_dang_hoc
            mID_khoa = ID_khoa
            mKhoa_hoc = Khoa_hoc
            mdsID_lop = dsID_lop
            mMa_sv = Ma_sv
        End Sub

        Private Shared Function P(ByVal Name As String, ByVal Value As Object) As SqlParameter
            Return New SqlParameter(Name, Value)
        End Function

        ''' <summary>The students of the credit class (or of every class of the subject when ID_lop_tc is 0).</summary>
        Public Function Danh_sach_sinh_vien() As DataTable
            Return UDB.SelectTable(SinhVien & "WHERE x.ID_mon_tc = @ID_mon_tc AND (@ID_lop_tc = 0 OR x.ID_lop_tc = @ID_lop_tc)" &
                " AND (@Chi_dang_hoc = 0 OR COALESCE(l.Ra_truong, 0) = 0) AND (@ID_khoa = 0 OR l.ID_khoa = @ID_khoa) AND (@Khoa_hoc = 0 OR l.Khoa_hoc = @Khoa_hoc)" &
                " AND (@dsID_lop = '' OR s.ID_lop = ANY (string_to_array(@dsID_lop, ',')::int[])) AND (@Ma_sv = '' OR s.Ma_sv = @Ma_sv) ORDER BY Hoten_order",
                P("@ID_mon_tc", mID_mon_tc), P("@ID_lop_tc", mID_lop_tc), P("@Chi_dang_hoc", If(mChi_dang_hoc, 1, 0)), P("@ID_khoa", mID_khoa),
                P("@Khoa_hoc", mKhoa_hoc), P("@dsID_lop", If(mdsID_lop, "")), P("@Ma_sv", If(mMa_sv, "")))
        End Function

        Public Function Danh_sach_sinh_vien_tin_chi(ByVal ID_mon_tc As Integer, ByVal ID_lop_tc As Integer) As DataTable
            Return UDB.SelectTable(SinhVien & "WHERE x.ID_mon_tc = @ID_mon_tc AND (@ID_lop_tc = 0 OR x.ID_lop_tc = @ID_lop_tc) ORDER BY Hoten_order",
                P("@ID_mon_tc", ID_mon_tc), P("@ID_lop_tc", ID_lop_tc))
        End Function

        ''' <summary>The students of the credit class, for an internship or roll-call sheet.</summary>
        Public Function Danh_sach_sinh_vien_thuc_tap(ByVal ID_mon_tc As Integer, ByVal ID_lop_tc As Integer) As DataTable
            Return Danh_sach_sinh_vien_tin_chi(ID_mon_tc, ID_lop_tc)
        End Function

        ''' <summary>The students of the class ID_lop who study the subject in the term (in one of its credit classes).</summary>
        Public Function Danh_sach_sinh_vien_ke_hoach_mon(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_mon As Integer, ByVal ID_lop As Integer) As DataTable
            Return UDB.SelectTable(SinhVien & "INNER JOIN svMonTinChi m ON m.ID_mon_tc = x.ID_mon_tc" &
                " WHERE m.Hoc_ky = @Hoc_ky AND m.Nam_hoc = @Nam_hoc AND m.ID_mon = @ID_mon AND s.ID_lop = @ID_lop ORDER BY Hoten_order",
                P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc), P("@ID_mon", ID_mon), P("@ID_lop", ID_lop))
        End Function

        Public Function DanhSachLopTinChiTheoMon(ByVal ID_mon_tc As Integer) As DataTable
            Return UDB.SelectTable("SELECT x.ID_lop_tc, x.Ten_lop_tc, x.Phong_hoc, (SELECT COUNT(*) FROM svDanhSachLopTinChi d WHERE d.ID_lop_tc = x.ID_lop_tc) AS So_sv" &
                " FROM svLopTinChi x WHERE x.ID_mon_tc = @ID_mon_tc ORDER BY x.Ten_lop_tc", P("@ID_mon_tc", ID_mon_tc))
        End Function

        ''' <summary>The credit class with its subject, term and lecturer.</summary>
        Public Function ThongTnLopTInChi_Select(ByVal ID_lop_tc As Integer) As DataTable
            Return UDB.SelectTable("SELECT x.ID_lop_tc, x.Ten_lop_tc, x.Phong_hoc, m.ID_mon_tc, m.ID_mon, h.Ky_hieu, h.Ten_mon, m.So_tin_chi, m.Hoc_ky, m.Nam_hoc," &
                " COALESCE(g.Ho_ten, '') AS Giang_vien FROM svLopTinChi x INNER JOIN svMonTinChi m ON m.ID_mon_tc = x.ID_mon_tc" &
                " INNER JOIN svMonHoc h ON h.ID_mon = m.ID_mon LEFT JOIN tkbGiaoVien g ON g.ID_cb = x.ID_cb WHERE x.ID_lop_tc = @ID_lop_tc",
                P("@ID_lop_tc", ID_lop_tc))
        End Function

        ''' <summary>The students of the selected classes who study the subject in the term in a credit class, with its name and round (Dot), for an exam.</summary>
        Public Function DanhSachSinhVienMonTinChi_ToChucThi(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_mon As Integer, ByVal objLop As GarviLin.Entity.Entity.Lop) As DataTable
            Return UDB.SelectTable(SinhVien.Replace("SELECT ", "SELECT 1 AS Dot, ") & "INNER JOIN svMonTinChi m ON m.ID_mon_tc = x.ID_mon_tc" &
                " WHERE m.Hoc_ky = @Hoc_ky AND m.Nam_hoc = @Nam_hoc AND m.ID_mon = @ID_mon AND (@dsID_lop = '' OR s.ID_lop = ANY (string_to_array(@dsID_lop, ',')::int[]))" &
                " ORDER BY l.Ten_lop, s.Ma_sv", P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc), P("@ID_mon", ID_mon), P("@dsID_lop", If(objLop.dsID_lop, "")))
        End Function

        ''' <summary>Every credit class of the term, with its programme, faculty and subject (faculty 0: all).</summary>
        Public Function DanhSachLopTinChiHocKy(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_khoa As Integer) As DataTable
            Return UDB.SelectTable("SELECT m.ID_he, h.Ten_he, m.ID_khoa, k.Ten_khoa, m.ID_mon_tc, m.ID_mon, mh.Ten_mon, m.So_tin_chi, x.ID_lop_tc, x.Ten_lop_tc, x.Phong_hoc" &
                " FROM svMonTinChi m INNER JOIN svMonHoc mh ON mh.ID_mon = m.ID_mon LEFT JOIN svHe h ON h.ID_he = m.ID_he LEFT JOIN svKhoa k ON k.ID_khoa = m.ID_khoa" &
                " LEFT JOIN svLopTinChi x ON x.ID_mon_tc = m.ID_mon_tc WHERE m.Hoc_ky = @Hoc_ky AND m.Nam_hoc = @Nam_hoc AND (@ID_khoa = 0 OR m.ID_khoa = @ID_khoa)" &
                " ORDER BY m.ID_he, m.ID_khoa, mh.Ten_mon, m.ID_mon_tc, x.Ten_lop_tc", P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc), P("@ID_khoa", ID_khoa))
        End Function
    End Class
End Namespace

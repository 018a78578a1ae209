Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>Registrations to sit an exam again to improve a passed mark, and their approval: the improvement list (svDanhSachThiCaiThien) that Tổng hợp sv thi lại also registers to and lists.</summary>
    Partial Public Class ToChucThiDangKyCaiThienDiem_BLL
        ''' <summary>
        ''' Turns Nothing into DBNull.Value so the command sends NULL. Boxed value types are never
        ''' Nothing and pass unchanged.
        ''' </summary>
        Protected Shared Function P(ByVal Name As String, ByVal Value As Object) As SqlParameter
            Return New SqlParameter(Name, If(Value, DBNull.Value))
        End Function

        ''' <summary>
        ''' Chon is a constant false for ticking rows in a grid. The LATERAL subquery picks the
        ''' student's best TBCHP record of that subject across all terms, NULL marks last, and takes
        ''' at most one row. ON TRUE keeps registrations that have no mark at all. dsID_lop is a
        ''' comma-separated list of class ids such as "3,7"; "", "0" or Nothing selects every class.
        ''' </summary>
        Public Function Load_DanhsachDangKyCaiThienDiem(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal dsID_lop As String) As DataTable
            Return UDB.SelectTable("SELECT CAST(0 AS bit) AS Chon, r.*, s.Ma_sv, s.Ho_ten, s.Ngay_sinh, s.ID_lop, l.Ten_lop, l.ID_khoa, k.Ten_khoa, m.Ky_hieu, m.Ten_mon, d.TBCHP, d.Diem_chu " & _
                "FROM svDanhSachThiCaiThien r INNER JOIN svSinhVien s ON s.ID_sv=r.ID_sv INNER JOIN svLop l ON l.ID_lop=s.ID_lop LEFT JOIN svKhoa k ON k.ID_khoa=l.ID_khoa " & _
                "INNER JOIN svMonHoc m ON m.ID_mon=r.ID_mon " & _
                "LEFT JOIN LATERAL (SELECT x.TBCHP, x.Diem_chu FROM svDiem x WHERE x.ID_sv=r.ID_sv AND x.ID_mon=r.ID_mon ORDER BY x.TBCHP DESC NULLS LAST LIMIT 1) d ON TRUE " & _
                "WHERE r.Hoc_ky=@Hoc_ky AND r.Nam_hoc=@Nam_hoc AND (s.ID_lop = ANY(string_to_array(@dsID_lop, ',')::int[]) OR @dsID_lop IN ('', '0')) ORDER BY m.Ten_mon, s.Ma_sv", _
                P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc), P("@dsID_lop", If(dsID_lop, "")))
        End Function

        ''' <summary>
        ''' True when the student already has a registration for the subject in that term, approved
        ''' or not. Callers check this before inserting, to avoid a duplicate.
        ''' </summary>
        Public Function CheckExist_ToChucThiDangKyCaiThienDiem(ByVal ID_sv As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_mon As Integer) As Boolean
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDanhSachThiCaiThien WHERE ID_sv=@ID_sv AND Hoc_ky=@Hoc_ky AND Nam_hoc=@Nam_hoc AND ID_mon=@ID_mon", _
                P("@ID_sv", ID_sv), P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc), P("@ID_mon", ID_mon))) > 0
        End Function

        ''' <summary>
        ''' Nam_hoc_thi Nothing is stored as "". Duyet goes in as 1 or 0.
        ''' </summary>
        Public Function Insert_ToChucThiDangKyCaiThienDiem(ByVal o As ToChucThiDangKyCaiThienDiem) As Integer
            Return UDB.Execute("INSERT INTO svDanhSachThiCaiThien (ID_sv, ID_mon, Hoc_ky, Nam_hoc, Hoc_ky_thi, Nam_hoc_thi, Duyet) VALUES (@ID_sv, @ID_mon, @Hoc_ky, @Nam_hoc, @Hoc_ky_thi, @Nam_hoc_thi, @Duyet)", _
                P("@ID_sv", o.ID_sv), P("@ID_mon", o.ID_mon), P("@Hoc_ky", o.Hoc_ky), P("@Nam_hoc", o.Nam_hoc), P("@Hoc_ky_thi", o.Hoc_ky_thi), P("@Nam_hoc_thi", If(o.Nam_hoc_thi, "")), P("@Duyet", If(o.Duyet, 1, 0)))
        End Function

        ''' <summary>
        ''' Only unapproved rows (Duyet=0) are deleted, so for an approved registration this affects
        ''' nothing.
        ''' </summary>
        Public Function Delete_ToChucThiDangKyCaiThienDiem(ByVal ID_sv As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_mon As Integer) As Integer
            Return UDB.Execute("DELETE FROM svDanhSachThiCaiThien WHERE ID_sv=@ID_sv AND Hoc_ky=@Hoc_ky AND Nam_hoc=@Nam_hoc AND ID_mon=@ID_mon AND Duyet=0", _
                P("@ID_sv", ID_sv), P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc), P("@ID_mon", ID_mon))
        End Function

        ''' <summary>
        ''' The same call approves (True to 1) or withdraws approval (False to 0). Either way it
        ''' records the user and the current database time as the approver and date.
        ''' </summary>
        Public Function Duyet_ToChucThiDangKyCaiThienDiem(ByVal ID_sv As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_mon As Integer, ByVal UserName As String, ByVal Duyet As Boolean) As Integer
            Return UDB.Execute("UPDATE svDanhSachThiCaiThien SET Duyet=@Duyet, Nguoi_duyet=@UserName, Ngay_duyet=now() WHERE ID_sv=@ID_sv AND Hoc_ky=@Hoc_ky AND Nam_hoc=@Nam_hoc AND ID_mon=@ID_mon", _
                P("@Duyet", If(Duyet, 1, 0)), P("@UserName", UserName), P("@ID_sv", ID_sv), P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc), P("@ID_mon", ID_mon))
        End Function
    End Class
End Namespace

Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine
Imports GarviLin.MarkCore.Business

Namespace GarviLin.BLL.Business
    ''' <summary>Thesis topics of the thesis list (svDanhSachLuanVan) and the defence committees (svHoiDongBaoVeLuanVanTotNghiep).</summary>
    Partial Public Class QuanLyDeTaiTotNghiepCaoHoc_BLL
        ''' <summary>
        ''' Nothing becomes DBNull.Value, so the column receives SQL NULL. A boxed value type is
        ''' never Nothing and passes through as is.
        ''' </summary>
        Protected Shared Function P(ByVal Name As String, ByVal Value As Object) As SqlParameter
            Return New SqlParameter(Name, If(Value, DBNull.Value))
        End Function

        ''' <summary>
        ''' Turns any date-like input into a Date or Nothing, and P then turns Nothing into NULL. A
        ''' string CDate cannot read throws here.
        ''' </summary>
        Protected Shared Function Ngay(ByVal d As Object) As Object
            ' Nothing, DBNull and "" all mean "no date".
            If d Is Nothing OrElse IsDBNull(d) OrElse d.ToString() = "" Then Return Nothing
            Dim v As Date = CDate(d)
            ' Date.MinValue, an unset Date, is also stored as NULL rather than as year 1.
            If v = Date.MinValue Then Return Nothing
            Return v
        End Function

#Region "Topics"
        ''' <summary>
        ''' The thesis row is keyed by student, attempt (Lan_xet) and year together. Both approval
        ''' flags go in as 1 or 0, and both dates pass through Ngay. The committee is left
        ''' untouched.
        ''' </summary>
        Public Function DanhSachLuanVan_CapNhatDeTai(ByVal ID_sv As Integer, ByVal Lan_xet As Integer, ByVal Nam_hoc As String, ByVal Ten_de_tai As String, ByVal Don_vi_cong_tac As String, ByVal Ho_ten_huong_dan1 As String, _
                ByVal Duyet_huong_dan As Boolean, ByVal Duyet_phan_bien As Boolean, ByVal Ghi_chu As String, ByVal ID_cb_huong_dan1 As Integer, ByVal Ngay_bao_ve As Object, ByVal Ngay_giao_de_tai As Object, ByVal Hoc_ham_huong_dan1 As String) As Integer
            Return UDB.Execute("UPDATE svDanhSachLuanVan SET Ten_de_tai=@Ten_de_tai, Don_vi_cong_tac=@Don_vi, Ho_ten_huong_dan1=@Huong_dan, Duyet_huong_dan=@DHD, Duyet_phan_bien=@DPB, Ghi_chu=@Ghi_chu, " & _
                "ID_cb_huong_dan1=@ID_cb, Ngay_bao_ve=@Ngay_bao_ve, Ngay_giao_de_tai=@Ngay_giao, Hoc_ham_huong_dan1=@Hoc_ham WHERE ID_sv=@ID_sv AND Lan_xet=@Lan_xet AND Nam_hoc=@Nam_hoc", _
                P("@Ten_de_tai", Ten_de_tai), P("@Don_vi", Don_vi_cong_tac), P("@Huong_dan", Ho_ten_huong_dan1), P("@DHD", If(Duyet_huong_dan, 1, 0)), P("@DPB", If(Duyet_phan_bien, 1, 0)), _
                P("@Ghi_chu", Ghi_chu), P("@ID_cb", ID_cb_huong_dan1), P("@Ngay_bao_ve", Ngay(Ngay_bao_ve)), P("@Ngay_giao", Ngay(Ngay_giao_de_tai)), P("@Hoc_ham", Hoc_ham_huong_dan1), _
                P("@ID_sv", ID_sv), P("@Lan_xet", Lan_xet), P("@Nam_hoc", Nam_hoc))
        End Function

        ''' <summary>
        ''' Assigns one thesis, found by the same three-part key, to a committee.
        ''' </summary>
        Public Function DanhSachLuanVan_CapNhatHoiDong(ByVal ID_sv As Integer, ByVal Lan_xet As Integer, ByVal Nam_hoc As String, ByVal ID_hoi_dong As Integer) As Integer
            Return UDB.Execute("UPDATE svDanhSachLuanVan SET ID_hoi_dong=@ID_hoi_dong WHERE ID_sv=@ID_sv AND Lan_xet=@Lan_xet AND Nam_hoc=@Nam_hoc", _
                P("@ID_hoi_dong", ID_hoi_dong), P("@ID_sv", ID_sv), P("@Lan_xet", Lan_xet), P("@Nam_hoc", Nam_hoc))
        End Function

        ''' <summary>
        ''' Matches on ID_sv alone, so every thesis row of that student, over all attempts and
        ''' years, gets the same value.
        ''' </summary>
        Public Function DanhSachLuanVan_CapNhatSuaChuaLuanVan(ByVal ID_sv As Integer, ByVal Hoan_thanh_sua_chua As Integer) As Integer
            Return UDB.Execute("UPDATE svDanhSachLuanVan SET Hoan_thanh_sua_chua=@H WHERE ID_sv=@ID_sv", P("@H", Hoan_thanh_sua_chua), P("@ID_sv", ID_sv))
        End Function

        ''' <summary>
        ''' Dieu_kien is spliced into WHERE as SQL text. It may use the aliases x, s, l and h, and
        ''' every parameter it names must be in Ps. The INNER JOIN drops theses with no student row.
        ''' </summary>
        Protected Function Luan_van(ByVal Dieu_kien As String, ByVal ParamArray Ps() As SqlParameter) As DataTable
            Return UDB.SelectTable("SELECT CAST(0 AS bit) AS Chon, x.*, s.Ma_sv, s.Ho_ten, s.Ngay_sinh, l.Ten_lop, h.Ten_hoi_dong FROM svDanhSachLuanVan x INNER JOIN svSinhVien s ON s.ID_sv=x.ID_sv " & _
                "LEFT JOIN svLop l ON l.ID_lop=s.ID_lop LEFT JOIN svHoiDongBaoVeLuanVanTotNghiep h ON h.ID_hoi_dong=x.ID_hoi_dong WHERE " & Dieu_kien & " ORDER BY s.Ma_sv", Ps)
        End Function

        Public Function DanhSachLuanVan_DeTai_Load_List(ByVal Nam_hoc As String, ByVal objLop As Object) As DataTable
            Dim l As New List(Of SqlParameter)(DiemMonHoc.P_Lop(DiemMonHoc.Lop_chon(objLop)))
            l.Add(P("@Nam_hoc", Nam_hoc))
            Return Luan_van("x.Nam_hoc=@Nam_hoc AND x.ID_sv IN (SELECT sv.ID_sv FROM (" & DiemMonHoc.SQL_SinhVienLop & ") sv)", l.ToArray())
        End Function

        ''' <summary>
        ''' A thesis counts as unassigned when ID_hoi_dong is NULL or 0. A deleted committee leaves
        ''' its theses at 0.
        ''' </summary>
        Public Function DanhSachLuanVan_ChuaPhanHoiDong_Load_List(ByVal Nam_hoc As String, ByVal objLop As Object) As DataTable
            Dim l As New List(Of SqlParameter)(DiemMonHoc.P_Lop(DiemMonHoc.Lop_chon(objLop)))
            l.Add(P("@Nam_hoc", Nam_hoc))
            Return Luan_van("x.Nam_hoc=@Nam_hoc AND COALESCE(x.ID_hoi_dong,0)=0 AND x.ID_sv IN (SELECT sv.ID_sv FROM (" & DiemMonHoc.SQL_SinhVienLop & ") sv)", l.ToArray())
        End Function

        ''' <summary>
        ''' Filters only by committee, with no year condition.
        ''' </summary>
        Public Function DanhSachLuanVan_DaPhanHoiDong_Load_List(ByVal ID_hoi_dong As Integer) As DataTable
            Return Luan_van("x.ID_hoi_dong=@ID_hoi_dong", P("@ID_hoi_dong", ID_hoi_dong))
        End Function
#End Region

#Region "Committees"
        ''' <summary>
        ''' So_hoc_vien is a correlated count, so a committee with no theses shows 0 rather than
        ''' being dropped.
        ''' </summary>
        Public Function DanhSachLuanVan_HoiDong_Load_List(ByVal Nam_hoc As String) As DataTable
            Return UDB.SelectTable("SELECT CAST(0 AS bit) AS Chon, h.*, (SELECT COUNT(*) FROM svDanhSachLuanVan x WHERE x.ID_hoi_dong=h.ID_hoi_dong) AS So_hoc_vien FROM svHoiDongBaoVeLuanVanTotNghiep h WHERE h.Nam_hoc=@Nam_hoc ORDER BY h.Ten_hoi_dong", P("@Nam_hoc", Nam_hoc))
        End Function

        ''' <summary>
        ''' Returns an empty table when the ID does not exist.
        ''' </summary>
        Public Function Load_HoiDongBaoVeLuanVanTotNghiep(ByVal ID_hoi_dong As Integer) As DataTable
            Return UDB.SelectTable("SELECT * FROM svHoiDongBaoVeLuanVanTotNghiep WHERE ID_hoi_dong=@ID", P("@ID", ID_hoi_dong))
        End Function

        ''' <summary>The committee of that name in the year, 0 if none.</summary>
        Public Function CheckExist_svHoiDongBaoVeLuanVanTotNghiep(ByVal Nam_hoc As String, ByVal Ten_hoi_dong As String) As Integer
            ' LIMIT 1 yields a single ID even if the name is repeated within the year.
            Dim o As Object = UDB.ExecuteScalar("SELECT ID_hoi_dong FROM svHoiDongBaoVeLuanVanTotNghiep WHERE Nam_hoc=@Nam_hoc AND Ten_hoi_dong=@Ten LIMIT 1", P("@Nam_hoc", Nam_hoc), P("@Ten", Ten_hoi_dong))
            ' No row or a NULL result gives 0.
            If o Is Nothing OrElse IsDBNull(o) Then Return 0
            Return CInt(o)
        End Function

        ''' <summary>Whether a thesis is assigned to the committee.</summary>
        Public Function CheckUsed_svHoiDongBaoVeLuanVanTotNghiep(ByVal ID_hoi_dong As Integer) As Boolean
            ' Counts every thesis of every year that points at the committee.
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDanhSachLuanVan WHERE ID_hoi_dong=@ID", P("@ID", ID_hoi_dong))) > 0
        End Function

        Protected Shared Function Tham_so(ByVal o As HoiDongBaoVeLuanVanTotNghiep) As List(Of SqlParameter)
            Dim l As New List(Of SqlParameter)
            ' Both dates pass through Ngay, so an empty or MinValue date becomes NULL.
            l.Add(P("@Ten_hoi_dong", o.Ten_hoi_dong)) : l.Add(P("@Nam_hoc", o.Nam_hoc)) : l.Add(P("@SoQD", o.SoQD_hoi_dong)) : l.Add(P("@NgayQD", Ngay(o.NgayQD_hoi_dong)))
            l.Add(P("@Ngay_bao_ve", Ngay(o.Ngay_bao_ve))) : l.Add(P("@Dia_diem", o.Dia_diem_bao_ve))
            ' The three arrays are in seat order, so index i holds seat i + 1.
            Dim tv() As String = {o.Ho_ten_thanh_vien1, o.Ho_ten_thanh_vien2, o.Ho_ten_thanh_vien3, o.Ho_ten_thanh_vien4, o.Ho_ten_thanh_vien5}
            Dim vt() As String = {o.Vai_tro_thanh_vien1, o.Vai_tro_thanh_vien2, o.Vai_tro_thanh_vien3, o.Vai_tro_thanh_vien4, o.Vai_tro_thanh_vien5}
            Dim dv() As String = {o.Don_vi_cong_tac1, o.Don_vi_cong_tac2, o.Don_vi_cong_tac3, o.Don_vi_cong_tac4, o.Don_vi_cong_tac5}
            For i As Integer = 0 To 4
                ' Seat i = 0 yields @H1, @V1 and @D1. A Nothing name, role or unit is stored as ""
                ' rather than NULL.
                l.Add(P("@H" & (i + 1), If(tv(i), ""))) : l.Add(P("@V" & (i + 1), If(vt(i), ""))) : l.Add(P("@D" & (i + 1), If(dv(i), "")))
            Next
            Return l
        End Function

        ''' <summary>
        ''' RETURNING makes the scalar the new committee's ID.
        ''' </summary>
        Public Function Insert_HoiDongBaoVeLuanVanTotNghiep(ByVal o As HoiDongBaoVeLuanVanTotNghiep) As Integer
            Return CInt(UDB.ExecuteScalar("INSERT INTO svHoiDongBaoVeLuanVanTotNghiep (Ten_hoi_dong, Nam_hoc, SoQD_hoi_dong, NgayQD_hoi_dong, Ngay_bao_ve, Dia_diem_bao_ve, " & _
                "Ho_ten_thanh_vien1, Vai_tro_thanh_vien1, Don_vi_cong_tac1, Ho_ten_thanh_vien2, Vai_tro_thanh_vien2, Don_vi_cong_tac2, Ho_ten_thanh_vien3, Vai_tro_thanh_vien3, Don_vi_cong_tac3, " & _
                "Ho_ten_thanh_vien4, Vai_tro_thanh_vien4, Don_vi_cong_tac4, Ho_ten_thanh_vien5, Vai_tro_thanh_vien5, Don_vi_cong_tac5) VALUES (@Ten_hoi_dong, @Nam_hoc, @SoQD, @NgayQD, @Ngay_bao_ve, @Dia_diem, " & _
                "@H1, @V1, @D1, @H2, @V2, @D2, @H3, @V3, @D3, @H4, @V4, @D4, @H5, @V5, @D5) RETURNING ID_hoi_dong", Tham_so(o).ToArray()))
        End Function

        Public Function Update_HoiDongBaoVeLuanVanTotNghiep(ByVal o As HoiDongBaoVeLuanVanTotNghiep, ByVal ID_hoi_dong As Integer) As Integer
            Dim l As List(Of SqlParameter) = Tham_so(o)
            ' Tham_so does not produce @ID, so it is added here for the WHERE.
            l.Add(P("@ID", ID_hoi_dong))
            Return UDB.Execute("UPDATE svHoiDongBaoVeLuanVanTotNghiep SET Ten_hoi_dong=@Ten_hoi_dong, Nam_hoc=@Nam_hoc, SoQD_hoi_dong=@SoQD, NgayQD_hoi_dong=@NgayQD, Ngay_bao_ve=@Ngay_bao_ve, Dia_diem_bao_ve=@Dia_diem, " & _
                "Ho_ten_thanh_vien1=@H1, Vai_tro_thanh_vien1=@V1, Don_vi_cong_tac1=@D1, Ho_ten_thanh_vien2=@H2, Vai_tro_thanh_vien2=@V2, Don_vi_cong_tac2=@D2, Ho_ten_thanh_vien3=@H3, Vai_tro_thanh_vien3=@V3, " & _
                "Don_vi_cong_tac3=@D3, Ho_ten_thanh_vien4=@H4, Vai_tro_thanh_vien4=@V4, Don_vi_cong_tac4=@D4, Ho_ten_thanh_vien5=@H5, Vai_tro_thanh_vien5=@V5, Don_vi_cong_tac5=@D5 WHERE ID_hoi_dong=@ID", l.ToArray())
        End Function

        ''' <summary>Puts a member in seat Loai_cv (1 chair, 2-3 reviewers, 4 member, 5 secretary).</summary>
        Public Function Update_HoiDongBaoVeLuanVanTotNghiep_ThanhVien(ByVal ID_hoi_dong As Integer, ByVal Loai_cv As Integer, ByVal Ho_ten As String, ByVal Vai_tro As String, ByVal Don_vi_cong_tac As String) As Integer
            ' Any seat outside 1 to 5 returns 0 without touching the database. The number becomes
            ' part of a column name.
            If Loai_cv < 1 OrElse Loai_cv > 5 Then Return 0
            ' Loai_cv = 3, for example, writes Ho_ten_thanh_vien3, Vai_tro_thanh_vien3 and
            ' Don_vi_cong_tac3. Nothing values become "".
            Return UDB.Execute("UPDATE svHoiDongBaoVeLuanVanTotNghiep SET Ho_ten_thanh_vien" & Loai_cv & "=@H, Vai_tro_thanh_vien" & Loai_cv & "=@V, Don_vi_cong_tac" & Loai_cv & "=@D WHERE ID_hoi_dong=@ID", _
                P("@H", If(Ho_ten, "")), P("@V", If(Vai_tro, "")), P("@D", If(Don_vi_cong_tac, "")), P("@ID", ID_hoi_dong))
        End Function

        Public Function Delete_HoiDongBaoVeLuanVanTotNghiep(ByVal ID_hoi_dong As Integer) As Integer
            ' The theses are released first, set to 0, which makes them show as unassigned and
            ' leaves none pointing at the removed ID.
            UDB.Execute("UPDATE svDanhSachLuanVan SET ID_hoi_dong=0 WHERE ID_hoi_dong=@ID", P("@ID", ID_hoi_dong))
            ' Only this second statement's result is returned.
            Return UDB.Execute("DELETE FROM svHoiDongBaoVeLuanVanTotNghiep WHERE ID_hoi_dong=@ID", P("@ID", ID_hoi_dong))
        End Function
#End Region
    End Class
End Namespace

Imports System.Data.SqlClient
Imports GarviLin.Machine
Imports GarviLin.Entity.Entity

Namespace GarviLin.BLL.Business
    ''' <summary>
    ''' Curricula (svChuongTrinhDaoTao) and their subjects (svChuongTrinhDaoTaoChiTiet), subject
    ''' constraints, mapped subjects and classes. Load_ChuongTrinhDaoTao_List keeps the listed
    ''' curricula; Load_CTDTChiTiet fills one of them with its subjects, constraints and classes.
    ''' A list of ids (dsID_dt, dsID_lop) is comma separated; an empty list means every one.
    ''' </summary>
    Partial Public Class ChuongTrinhDaoTao_BLL
        ''' <summary>
        ''' Holds the curricula from the last Load_ChuongTrinhDaoTao_List, in the query's order.
        ''' Count, ChuongTrinhDaoTao, get_ChuongTrinhDaoTao, Tim_idx, Remove and Load_CTDTChiTiet
        ''' all work on it by position. A position holds only until the next load or Remove.
        ''' </summary>
        Private mList As New List(Of ChuongTrinhDaoTao)

        ''' <summary>
        ''' A parameter whose Value is Nothing counts in ADO.NET as unset rather than as NULL, so
        ''' Nothing is swapped for DBNull.Value. Value types are never Nothing, so only reference
        ''' values such as strings reach that branch.
        ''' </summary>
        Private Shared Function P(ByVal Name As String, ByVal Value As Object) As SqlParameter
            Return New SqlParameter(Name, If(Value, DBNull.Value))
        End Function

        ''' <summary>
        ''' Template for a comma-list filter: {0} is the parameter name without "@" and {1} is the
        ''' column. An empty string matches every row. Otherwise the text is split on commas and
        ''' cast to an int array, and the column must be one of the entries. Example: with "dsID_dt"
        ''' and "d.ID_dt", the value "3,7" keeps ID_dt 3 and 7. An entry that is not an integer
        ''' makes the cast, and so the whole query, fail.
        ''' </summary>
        Private Const InList As String = "(@{0} = '' OR {1} = ANY (string_to_array(@{0}, ',')::int[]))"

#Region "Curricula"
        Public Function Load_ChuongTrinhDaoTao_List(ByVal dsID_dt As String) As DataTable
            ' Nothing is passed as "", so it lists every curriculum. The LEFT JOINs keep curricula
            ' whose programme, faculty, major or field row is missing. Ordering is programme name,
            ' faculty name, newest cohort first, major, then number.
            Dim dt As DataTable = UDB.SelectTable("SELECT d.ID_dt, d.ID_he, h.Ten_he, d.ID_khoa, k.Ten_khoa, d.Khoa_hoc, d.ID_chuyen_nganh," &
                " c.Chuyen_nganh, c.Chuyen_nganh AS Ten_chuyen_nganh, n.Ten_nganh, d.So_tin_chi, d.So_tin_chi_dinh_muc, d.So_ky_hoc, d.So" &
                " FROM svChuongTrinhDaoTao d LEFT JOIN svHe h ON h.ID_he = d.ID_he LEFT JOIN svKhoa k ON k.ID_khoa = d.ID_khoa" &
                " LEFT JOIN svChuyenNganh c ON c.ID_chuyen_nganh = d.ID_chuyen_nganh LEFT JOIN svNganh n ON n.ID_nganh = c.ID_nganh" &
                " WHERE " & String.Format(InList, "dsID_dt", "d.ID_dt") & " ORDER BY h.Ten_he, k.Ten_khoa, d.Khoa_hoc DESC, c.Chuyen_nganh, d.So",
                P("@dsID_dt", If(dsID_dt, "")))
            ' The list is cleared before refilling, so it mirrors only this result. Any position
            ' kept from an earlier load becomes stale here.
            mList.Clear()
            For Each dr As DataRow In dt.Rows
                Dim obj As New ChuongTrinhDaoTao
                ' Non-text columns are assigned straight from the cell, while the names go through
                ' ToString so NULLs from the LEFT JOINs become "".
                obj.ID_dt = dr("ID_dt") : obj.ID_he = dr("ID_he") : obj.ID_khoa = dr("ID_khoa")
                obj.Khoa_hoc = dr("Khoa_hoc") : obj.ID_chuyen_nganh = dr("ID_chuyen_nganh")
                obj.So_tin_chi = dr("So_tin_chi") : obj.So_tin_chi_dinh_muc = dr("So_tin_chi_dinh_muc")
                obj.So_ky_hoc = dr("So_ky_hoc") : obj.So = dr("So")
                obj.Ten_he = dr("Ten_he").ToString : obj.Ten_khoa = dr("Ten_khoa").ToString
                obj.Ten_nganh = dr("Ten_nganh").ToString : obj.Chuyen_nganh = dr("Chuyen_nganh").ToString
                mList.Add(obj)
            Next
            ' The same table that filled mList is returned, so row i of dt.Rows is mList(i).
            Return dt
        End Function

        Public ReadOnly Property Count() As Integer
            Get
                ' Counts the loaded curricula, including any Remove calls since the load.
                Return mList.Count
            End Get
        End Property

        Public Function ChuongTrinhDaoTao(ByVal idx As Integer) As ChuongTrinhDaoTao
            ' Indexes mList directly, so a position outside 0 to Count - 1 throws
            ' ArgumentOutOfRangeException.
            Return mList(idx)
        End Function

        Public Function get_ChuongTrinhDaoTao(ByVal idx As Integer) As ChuongTrinhDaoTao
            ' Same lookup as ChuongTrinhDaoTao, under a second name.
            Return mList(idx)
        End Function

        ''' <summary>Position of the curriculum ID_dt among the loaded ones, or -1.</summary>
        Public Function Tim_idx(ByVal ID_dt As Integer) As Integer
            ' Linear search that returns the first match. It only sees curricula loaded by the
            ' last Load_ChuongTrinhDaoTao_List.
            Return mList.FindIndex(Function(x) x.ID_dt = ID_dt)
        End Function

        Public Sub Remove(ByVal idx As Integer)
            ' Drops the entry from memory only; the database row stays. Every later position
            ' shifts down by one.
            mList.RemoveAt(idx)
        End Sub

        ''' <summary>Adds the curriculum and returns its new ID_dt.</summary>
        Public Function Insert_ChuongTrinhDaoTao(ByVal obj As ChuongTrinhDaoTao) As Integer
            ' RETURNING ID_dt makes the new key the scalar result. The curriculum is not added to
            ' mList, so Tim_idx returns -1 for it until the list is reloaded.
            Return CInt(UDB.ExecuteScalar("INSERT INTO svChuongTrinhDaoTao (ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh, So_ky_hoc, So_tin_chi, So_tin_chi_dinh_muc, So)" &
                " VALUES (@ID_he, @ID_khoa, @Khoa_hoc, @ID_chuyen_nganh, @So_ky_hoc, @So_tin_chi, @So_tin_chi_dinh_muc, @So) RETURNING ID_dt",
                P("@ID_he", obj.ID_he), P("@ID_khoa", obj.ID_khoa), P("@Khoa_hoc", obj.Khoa_hoc), P("@ID_chuyen_nganh", obj.ID_chuyen_nganh),
                P("@So_ky_hoc", obj.So_ky_hoc), P("@So_tin_chi", obj.So_tin_chi), P("@So_tin_chi_dinh_muc", obj.So_tin_chi_dinh_muc), P("@So", obj.So)))
        End Function

        ''' <summary>True when the programme, faculty, cohort and major already have a curriculum numbered So.</summary>
        Public Function CheckExist_ChuongTrinhDaoTao(ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal Khoa_hoc As Integer, ByVal ID_chuyen_nganh As Integer, ByVal So As Integer) As Boolean
            ' Compares all five fields. For a curriculum being edited, its own row also matches,
            ' so a True then cannot be told apart from a clash with another row.
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svChuongTrinhDaoTao WHERE ID_he = @ID_he AND ID_khoa = @ID_khoa AND Khoa_hoc = @Khoa_hoc AND ID_chuyen_nganh = @ID_chuyen_nganh AND So = @So",
                P("@ID_he", ID_he), P("@ID_khoa", ID_khoa), P("@Khoa_hoc", Khoa_hoc), P("@ID_chuyen_nganh", ID_chuyen_nganh), P("@So", So))) > 0
        End Function

        Public Function Update_ChuongTrinhDaoTao(ByVal obj As ChuongTrinhDaoTao, ByVal ID_dt As Integer) As Integer
            ' So_tin_chi_dinh_muc is not in SET, so it survives edits and changes only through
            ' Update_ChuongTrinhDaoTao_SoTinChiDinhMuc. The in-memory entry in mList is not
            ' updated.
            Return UDB.Execute("UPDATE svChuongTrinhDaoTao SET ID_he = @ID_he, ID_khoa = @ID_khoa, Khoa_hoc = @Khoa_hoc, ID_chuyen_nganh = @ID_chuyen_nganh," &
                " So_ky_hoc = @So_ky_hoc, So_tin_chi = @So_tin_chi, So = @So WHERE ID_dt = @ID_dt",
                P("@ID_he", obj.ID_he), P("@ID_khoa", obj.ID_khoa), P("@Khoa_hoc", obj.Khoa_hoc), P("@ID_chuyen_nganh", obj.ID_chuyen_nganh),
                P("@So_ky_hoc", obj.So_ky_hoc), P("@So_tin_chi", obj.So_tin_chi), P("@So", obj.So), P("@ID_dt", ID_dt))
        End Function

        Public Function Update_ChuongTrinhDaoTao_SoTinChiDinhMuc(ByVal ID_dt As Integer, ByVal So_tin_chi_dinh_muc As Double) As Integer
            ' Writes only So_tin_chi_dinh_muc and leaves every other field as it was.
            Return UDB.Execute("UPDATE svChuongTrinhDaoTao SET So_tin_chi_dinh_muc = @So_tin_chi_dinh_muc WHERE ID_dt = @ID_dt",
                P("@So_tin_chi_dinh_muc", So_tin_chi_dinh_muc), P("@ID_dt", ID_dt))
        End Function

        Public Function Delete_ChuongTrinhDaoTao(ByVal ID_dt As Integer) As Integer
            ' Order matters: classes are first set to ID_dt 0, the same "none" value
            ' Update_ChuongTrinhDaoTao_Lop can write, so they stop pointing at the curriculum.
            UDB.Execute("UPDATE svLop SET ID_dt = 0 WHERE ID_dt = @ID_dt", P("@ID_dt", ID_dt))
            ' Mappings are removed whichever side, ID_dt1 or ID_dt2, names the curriculum.
            UDB.Execute("DELETE FROM svChuongTrinhDaoTaoMonAnhXa WHERE ID_dt1 = @ID_dt OR ID_dt2 = @ID_dt", P("@ID_dt", ID_dt))
            ' The method's result is only what this final delete returns; the two earlier counts
            ' are discarded.
            Return UDB.Execute("DELETE FROM svChuongTrinhDaoTao WHERE ID_dt = @ID_dt", P("@ID_dt", ID_dt))
        End Function

        ''' <summary>Marks already kept under the curriculum, of subject ID_mon (0: of any subject).</summary>
        Public Function CheckExist_ChuongTrinhDaoTao_Diem(ByVal ID_dt As Integer, ByVal ID_mon As Integer) As Integer
            ' ID_mon 0 acts as a wildcard through "@ID_mon = 0 OR". The result is a count, not a
            ' Boolean, so callers compare it with 0.
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDiem WHERE ID_dt = @ID_dt AND (@ID_mon = 0 OR ID_mon = @ID_mon)",
                P("@ID_dt", ID_dt), P("@ID_mon", ID_mon)))
        End Function

        ''' <summary>The class follows the curriculum.</summary>
        Public Function Update_ChuongTrinhDaoTao_Lop(ByVal ID_lop As Integer, ByVal ID_dt As Integer) As Integer
            ' Points one class at the curriculum. Its students' marks are moved separately by
            ' Update_ChuongTrinhDaoTao_Diem.
            Return UDB.Execute("UPDATE svLop SET ID_dt = @ID_dt WHERE ID_lop = @ID_lop", P("@ID_dt", ID_dt), P("@ID_lop", ID_lop))
        End Function

        ''' <summary>The marks of the class's students are kept under the curriculum.</summary>
        Public Function Update_ChuongTrinhDaoTao_Diem(ByVal ID_lop As Integer, ByVal ID_dt As Integer) As Integer
            ' Moves every mark, of any subject, of each student whose current svSinhVien.ID_lop is
            ' the class. Former members of the class are not moved, and students who joined later
            ' are.
            Return UDB.Execute("UPDATE svDiem SET ID_dt = @ID_dt WHERE ID_sv IN (SELECT ID_sv FROM svSinhVien WHERE ID_lop = @ID_lop)",
                P("@ID_dt", ID_dt), P("@ID_lop", ID_lop))
        End Function
#End Region

#Region "Subjects of a curriculum"
        ''' <summary>Fills the loaded curriculum ID_dt with its subjects, constraints and classes.</summary>
        Public Sub Load_CTDTChiTiet(ByVal ID_dt As Integer)
            ' Works only on a curriculum already loaded by Load_ChuongTrinhDaoTao_List. An ID_dt
            ' that is not loaded returns silently with nothing filled.
            Dim idx As Integer = Tim_idx(ID_dt)
            If idx < 0 Then Exit Sub
            Dim obj As ChuongTrinhDaoTao = mList(idx)
            ' Each of the three collections is cleared before it is filled, so calling again
            ' refreshes instead of duplicating.
            obj.ChuongTrinhDaoTaoChiTiet.Clear()
            ' Rows arrive ordered by term, position and name from
            ' DanhSachChuongTrinhDaoTaoChiTiet. Its Tong_so_tiet column is not copied.
            For Each dr As DataRow In DanhSachChuongTrinhDaoTaoChiTiet(ID_dt).Rows
                Dim ct As New ChuongTrinhDaoTaoChiTiet
                ' Non-text cells are assigned raw; only Ky_hieu, Ten_mon and Ma_khoa_phu_trach go
                ' through ToString.
                ct.ID_dt_mon = dr("ID_dt_mon") : ct.ID_dt = dr("ID_dt") : ct.ID_mon = dr("ID_mon")
                ct.Ky_hieu = dr("Ky_hieu").ToString : ct.Ten_mon = dr("Ten_mon").ToString
                ct.Ky_thu = dr("Ky_thu") : ct.STT_mon = dr("STT_mon") : ct.So_hoc_trinh = dr("So_hoc_trinh")
                ct.So_hoc_trinh_thuc_hanh = dr("So_hoc_trinh_thuc_hanh") : ct.He_so = dr("He_so")
                ct.Ly_thuyet = dr("Ly_thuyet") : ct.Thuc_hanh = dr("Thuc_hanh") : ct.Bai_tap = dr("Bai_tap")
                ct.Bai_tap_lon = dr("Bai_tap_lon") : ct.Tu_hoc = dr("Tu_hoc") : ct.Thuc_tap = dr("Thuc_tap")
                ct.Kien_thuc = dr("Kien_thuc") : ct.Tu_chon = dr("Tu_chon") : ct.Nhom_tu_chon = dr("Nhom_tu_chon")
                ct.Khong_tinh_TBCHT = dr("Khong_tinh_TBCHT") : ct.Mon_thuc_hanh = dr("Mon_thuc_hanh")
                ct.Mon_ly_thuyet_thuc_hanh = dr("Mon_ly_thuyet_thuc_hanh") : ct.Mon_tot_nghiep = dr("Mon_tot_nghiep")
                ct.Mon_dk_tn = dr("Mon_dk_tn") : ct.Mon_khoa_luan = dr("Mon_khoa_luan")
                ct.Ma_khoa_phu_trach = dr("Ma_khoa_phu_trach").ToString : ct.So_tin_chi_tien_quyet = dr("So_tin_chi_tien_quyet")
                ct.Mien_hoc_phi = dr("Mien_hoc_phi") : ct.Thang_nhap_diem = dr("Thang_nhap_diem")
                obj.ChuongTrinhDaoTaoChiTiet.Add(ct)
            Next
            obj.ChuongTrinhDaoTaoRangBuoc.Clear()
            ' SELECT * is read by column name, so extra columns in the table are ignored.
            For Each dr As DataRow In UDB.SelectTable("SELECT * FROM svChuongTrinhDaoTaoRangBuoc WHERE ID_dt = @ID_dt", P("@ID_dt", ID_dt)).Rows
                Dim rb As New ChuongTrinhDaoTaoMonHocRangBuoc
                rb.ID_dt = dr("ID_dt") : rb.ID_mon = dr("ID_mon") : rb.ID_mon_rb = dr("ID_mon_rb") : rb.Loai_rang_buoc = dr("Loai_rang_buoc")
                obj.ChuongTrinhDaoTaoRangBuoc.Add(rb)
            Next
            obj.ChuongTrinhDaoTaoLop.Clear()
            ' The classes are those whose svLop.ID_dt currently names this curriculum.
            For Each dr As DataRow In UDB.SelectTable("SELECT ID_lop, ID_dt FROM svLop WHERE ID_dt = @ID_dt", P("@ID_dt", ID_dt)).Rows
                Dim l As New ChuongTrinhDaoTaoLop
                l.ID_lop = dr("ID_lop") : l.ID_dt = dr("ID_dt")
                obj.ChuongTrinhDaoTaoLop.Add(l)
            Next
        End Sub

        Public Function DanhSachChuongTrinhDaoTaoChiTiet(ByVal ID_dt As Integer) As DataTable
            ' The inner join drops detail rows whose subject is missing from svMonHoc.
            ' Tong_so_tiet adds the six period columns, for example 30 + 15 + 0 + 0 + 45 + 0 = 90.
            ' A NULL in any of them makes the whole sum NULL.
            Return UDB.SelectTable("SELECT c.*, m.Ky_hieu, m.Ten_mon, c.Ly_thuyet + c.Thuc_hanh + c.Bai_tap + c.Bai_tap_lon + c.Tu_hoc + c.Thuc_tap AS Tong_so_tiet" &
                " FROM svChuongTrinhDaoTaoChiTiet c INNER JOIN svMonHoc m ON m.ID_mon = c.ID_mon WHERE c.ID_dt = @ID_dt ORDER BY c.Ky_thu, c.STT_mon, m.Ten_mon",
                P("@ID_dt", ID_dt))
        End Function

        ''' <summary>Adds the subject to the curriculum and returns its new ID_dt_mon.</summary>
        Public Function Insert_ChuongTrinhDaoTaoChiTiet(ByVal obj As ChuongTrinhDaoTaoChiTiet) As Integer
            ' The two key parameters are passed ahead of ChiTietParams' shared fields.
            ' ModifyUserName comes from obj.UserName, and RETURNING gives the new ID_dt_mon.
            Return CInt(UDB.ExecuteScalar("INSERT INTO svChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu, STT_mon, So_hoc_trinh, So_hoc_trinh_thuc_hanh, He_so, Ly_thuyet, Thuc_hanh," &
                " Bai_tap, Bai_tap_lon, Tu_hoc, Thuc_tap, Kien_thuc, Tu_chon, Nhom_tu_chon, Khong_tinh_TBCHT, Mon_thuc_hanh, Mon_ly_thuyet_thuc_hanh, Mon_tot_nghiep," &
                " Mon_dk_tn, Mon_khoa_luan, Ma_khoa_phu_trach, So_tin_chi_tien_quyet, Mien_hoc_phi, Thang_nhap_diem, ModifyUserName, ModifyDate)" &
                " VALUES (@ID_dt, @ID_mon, @Ky_thu, @STT_mon, @So_hoc_trinh, @So_hoc_trinh_thuc_hanh, @He_so, @Ly_thuyet, @Thuc_hanh, @Bai_tap, @Bai_tap_lon, @Tu_hoc," &
                " @Thuc_tap, @Kien_thuc, @Tu_chon, @Nhom_tu_chon, @Khong_tinh_TBCHT, @Mon_thuc_hanh, @Mon_ly_thuyet_thuc_hanh, @Mon_tot_nghiep, @Mon_dk_tn, @Mon_khoa_luan," &
                " @Ma_khoa_phu_trach, @So_tin_chi_tien_quyet, @Mien_hoc_phi, @Thang_nhap_diem, @UserName, LOCALTIMESTAMP) RETURNING ID_dt_mon",
                ChiTietParams(obj, P("@ID_dt", obj.ID_dt), P("@ID_mon", obj.ID_mon))))
        End Function

        Public Function Update_ChuongTrinhDaoTaoChiTiet(ByVal obj As ChuongTrinhDaoTaoChiTiet, ByVal ID_dt_mon As Integer) As Integer
            ' ID_dt, ID_mon and ID_chung_chi are not in SET, so an edit cannot move the row to
            ' another curriculum or subject. The row is found only by ID_dt_mon.
            Return UDB.Execute("UPDATE svChuongTrinhDaoTaoChiTiet SET Ky_thu = @Ky_thu, STT_mon = @STT_mon, So_hoc_trinh = @So_hoc_trinh," &
                " So_hoc_trinh_thuc_hanh = @So_hoc_trinh_thuc_hanh, He_so = @He_so, Ly_thuyet = @Ly_thuyet, Thuc_hanh = @Thuc_hanh, Bai_tap = @Bai_tap," &
                " Bai_tap_lon = @Bai_tap_lon, Tu_hoc = @Tu_hoc, Thuc_tap = @Thuc_tap, Kien_thuc = @Kien_thuc, Tu_chon = @Tu_chon, Nhom_tu_chon = @Nhom_tu_chon," &
                " Khong_tinh_TBCHT = @Khong_tinh_TBCHT, Mon_thuc_hanh = @Mon_thuc_hanh, Mon_ly_thuyet_thuc_hanh = @Mon_ly_thuyet_thuc_hanh," &
                " Mon_tot_nghiep = @Mon_tot_nghiep, Mon_dk_tn = @Mon_dk_tn, Mon_khoa_luan = @Mon_khoa_luan, Ma_khoa_phu_trach = @Ma_khoa_phu_trach," &
                " So_tin_chi_tien_quyet = @So_tin_chi_tien_quyet, Mien_hoc_phi = @Mien_hoc_phi, Thang_nhap_diem = @Thang_nhap_diem," &
                " ModifyUserName = @UserName, ModifyDate = LOCALTIMESTAMP WHERE ID_dt_mon = @ID_dt_mon",
                ChiTietParams(obj, P("@ID_dt_mon", ID_dt_mon)))
        End Function

        Private Shared Function ChiTietParams(ByVal obj As ChuongTrinhDaoTaoChiTiet, ByVal ParamArray Keys() As SqlParameter) As SqlParameter()
            ' The key parameters come first, then 25 shared fields, giving 27 parameters for the
            ' insert and 26 for the update. The array is new per call, so no SqlParameter is
            ' reused across commands.
            Dim l As New List(Of SqlParameter)(Keys)
            l.AddRange(New SqlParameter() {P("@Ky_thu", obj.Ky_thu), P("@STT_mon", obj.STT_mon), P("@So_hoc_trinh", obj.So_hoc_trinh),
                P("@So_hoc_trinh_thuc_hanh", obj.So_hoc_trinh_thuc_hanh), P("@He_so", obj.He_so), P("@Ly_thuyet", obj.Ly_thuyet),
                P("@Thuc_hanh", obj.Thuc_hanh), P("@Bai_tap", obj.Bai_tap), P("@Bai_tap_lon", obj.Bai_tap_lon), P("@Tu_hoc", obj.Tu_hoc),
                P("@Thuc_tap", obj.Thuc_tap), P("@Kien_thuc", obj.Kien_thuc), P("@Tu_chon", obj.Tu_chon), P("@Nhom_tu_chon", obj.Nhom_tu_chon),
                P("@Khong_tinh_TBCHT", obj.Khong_tinh_TBCHT), P("@Mon_thuc_hanh", obj.Mon_thuc_hanh), P("@Mon_ly_thuyet_thuc_hanh", obj.Mon_ly_thuyet_thuc_hanh),
                P("@Mon_tot_nghiep", obj.Mon_tot_nghiep), P("@Mon_dk_tn", obj.Mon_dk_tn), P("@Mon_khoa_luan", obj.Mon_khoa_luan),
                P("@Ma_khoa_phu_trach", obj.Ma_khoa_phu_trach), P("@So_tin_chi_tien_quyet", obj.So_tin_chi_tien_quyet),
                P("@Mien_hoc_phi", obj.Mien_hoc_phi), P("@Thang_nhap_diem", obj.Thang_nhap_diem), P("@UserName", obj.UserName)})
            Return l.ToArray()
        End Function

        Public Function Update_svChuongTrinhDaoTaoChiTiet_ThangNhapDiem(ByVal Thang_nhap_diem As Integer, ByVal ID_dt_mon As Integer) As Integer
            ' Changes only Thang_nhap_diem of one detail row.
            Return UDB.Execute("UPDATE svChuongTrinhDaoTaoChiTiet SET Thang_nhap_diem = @Thang_nhap_diem WHERE ID_dt_mon = @ID_dt_mon",
                P("@Thang_nhap_diem", Thang_nhap_diem), P("@ID_dt_mon", ID_dt_mon))
        End Function

        Public Function Delete_ChuongTrinhDaoTaoChiTiet(ByVal ID_dt_mon As Integer) As Integer
            ' Removes the subject from the curriculum by row key; marks in svDiem are not touched.
            Return UDB.Execute("DELETE FROM svChuongTrinhDaoTaoChiTiet WHERE ID_dt_mon = @ID_dt_mon", P("@ID_dt_mon", ID_dt_mon))
        End Function

        Public Function CheckExist_ChuongTrinhDaoTao_Mon(ByVal ID_dt As Integer, ByVal ID_mon As Integer) As Boolean
            ' Counts detail rows for the pair, so a duplicate pair still reports True.
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svChuongTrinhDaoTaoChiTiet WHERE ID_dt = @ID_dt AND ID_mon = @ID_mon",
                P("@ID_dt", ID_dt), P("@ID_mon", ID_mon))) > 0
        End Function

        ''' <summary>The subject counts for the certificate ID_chung_chi and no longer in the average.</summary>
        Public Function Update_ChuongTrinhDaoTao_MonChungChi(ByVal ID_dt As Integer, ByVal ID_mon As Integer, ByVal ID_chung_chi As Integer) As Integer
            ' The WHERE NOT EXISTS makes the insert a no-op when the row is already there, without
            ' relying on a unique key. A repeated call adds nothing.
            UDB.Execute("INSERT INTO svLoaiChungChiDanhSachMon (ID_chung_chi, ID_mon, ID_dt) SELECT @ID_chung_chi, @ID_mon, @ID_dt" &
                " WHERE NOT EXISTS (SELECT 1 FROM svLoaiChungChiDanhSachMon WHERE ID_chung_chi = @ID_chung_chi AND ID_mon = @ID_mon AND ID_dt = @ID_dt)",
                P("@ID_chung_chi", ID_chung_chi), P("@ID_dt", ID_dt), P("@ID_mon", ID_mon))
            ' Every detail row of the pair gets the certificate and Khong_tinh_TBCHT = 1. The
            ' method returns this update's result; the insert's count is discarded.
            Return UDB.Execute("UPDATE svChuongTrinhDaoTaoChiTiet SET ID_chung_chi = @ID_chung_chi, Khong_tinh_TBCHT = 1 WHERE ID_dt = @ID_dt AND ID_mon = @ID_mon",
                P("@ID_chung_chi", ID_chung_chi), P("@ID_dt", ID_dt), P("@ID_mon", ID_mon))
        End Function

        ''' <summary>The distinct subjects of the curricula, of department ID_bm (0: any) and term Ky_thu (0: any).</summary>
        Public Function Load_MonHocTrongCTDT(ByVal dsID_dt As String, Optional ByVal ID_bm As Integer = 0, Optional ByVal Ky_thu As Integer = 0) As DataTable
            ' Grouping merges a subject that appears in several curricula into one row, with its
            ' largest So_hoc_trinh and smallest Ky_thu. Example: term 3 with 3 credits in one
            ' curriculum and term 2 with 4 in another gives Ky_thu 2 and So_hoc_trinh 4. The
            ' Ky_thu filter runs before grouping, so a nonzero filter is also the reported term.
            Return UDB.SelectTable("SELECT m.ID_mon, m.Ky_hieu, m.Ten_mon, MAX(c.So_hoc_trinh) AS So_hoc_trinh, MIN(c.Ky_thu) AS Ky_thu" &
                " FROM svChuongTrinhDaoTaoChiTiet c INNER JOIN svMonHoc m ON m.ID_mon = c.ID_mon" &
                " WHERE " & String.Format(InList, "dsID_dt", "c.ID_dt") & " AND (@ID_bm = 0 OR m.ID_bm = @ID_bm) AND (@Ky_thu = 0 OR c.Ky_thu = @Ky_thu)" &
                " GROUP BY m.ID_mon, m.Ky_hieu, m.Ten_mon ORDER BY m.Ten_mon",
                P("@dsID_dt", If(dsID_dt, "")), P("@ID_bm", ID_bm), P("@Ky_thu", Ky_thu))
        End Function

        Public Function Load_MonHocTrongCTDT_KyThu(ByVal dsID_dt As String, ByVal Ky_thu As Integer, ByVal ID_bm As Integer) As DataTable
            ' This method takes Ky_thu before ID_bm, while Load_MonHocTrongCTDT takes ID_bm before
            ' Ky_thu, so the arguments are swapped when forwarded.
            Return Load_MonHocTrongCTDT(dsID_dt, ID_bm, Ky_thu)
        End Function

        ''' <summary>The text of the subject's mark formulas (TBCBP, TBCHP) in the curriculum of the cohort and major, which name the components it uses; "" when it has none.</summary>
        Public Function Load_ChuongTrinhDaoTaoChiTiet_MonCongThuc(ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal Khoa_hoc As Integer, ByVal ID_chuyen_nganh As Integer, ByVal ID_mon As Integer) As String
            ' Curricula are matched by programme, faculty, cohort and major, whatever their So.
            ' MAX reduces every matching row to one text, the largest in sort order.
            Dim o As Object = UDB.ExecuteScalar("SELECT MAX(f.Cong_thuc_tinh_diem_TBCBP + ' ' + f.Cong_thuc_tinh_diem_TBCHP) FROM svChuongTrinhDaoTaoChiTiet c INNER JOIN svChuongTrinhDaoTao d ON d.ID_dt = c.ID_dt" &
                " INNER JOIN svDiemCongThuc f ON f.ID_cong_thuc = c.ID_cong_thuc WHERE d.ID_he = @ID_he AND d.ID_khoa = @ID_khoa AND d.Khoa_hoc = @Khoa_hoc AND d.ID_chuyen_nganh = @ID_chuyen_nganh AND c.ID_mon = @ID_mon",
                P("@ID_he", ID_he), P("@ID_khoa", ID_khoa), P("@Khoa_hoc", Khoa_hoc), P("@ID_chuyen_nganh", ID_chuyen_nganh), P("@ID_mon", ID_mon))
            ' Nothing covers a result with no row, and DBNull covers the aggregate's NULL when no
            ' curriculum matches. Both give "".
            If o Is Nothing OrElse IsDBNull(o) Then Return ""
            ' Trim removes outer spaces, such as the joining space left when the second formula is
            ' empty.
            Return o.ToString.Trim
        End Function
#End Region

        ''' <summary>Subjects of the programme (or of none) not yet in the curriculum, to be chosen with a term and credits.</summary>
        Public Function DanhSachMonHocChuaChon(ByVal ID_dt As Integer, ByVal ID_he As Integer) As DataTable
            ' Subjects with ID_he 0 belong to no programme and are offered for every programme.
            ' Each row starts with Ky_thu 1 and the subject's own So_hoc_trinh as values to edit
            ' before adding.
            Return UDB.SelectTable("SELECT CAST(0 AS bit) AS Chon, m.ID_mon, m.Ky_hieu, m.Ten_mon, 1 AS Ky_thu, m.So_hoc_trinh FROM svMonHoc m" &
                " WHERE (m.ID_he = @ID_he OR m.ID_he = 0) AND NOT EXISTS (SELECT 1 FROM svChuongTrinhDaoTaoChiTiet c WHERE c.ID_dt = @ID_dt AND c.ID_mon = m.ID_mon)" &
                " ORDER BY m.Ten_mon", P("@ID_dt", ID_dt), P("@ID_he", ID_he))
        End Function

        ''' <summary>Whether the subject is elective, and its group of electives.</summary>
        Public Function Update_ChuongTrinhDaoTaoChiTiet_TuChon(ByVal ID_dt_mon As Integer, ByVal Tu_chon As Integer, ByVal Nhom_tu_chon As Integer) As Integer
            ' Changes only the two elective fields of one detail row.
            Return UDB.Execute("UPDATE svChuongTrinhDaoTaoChiTiet SET Tu_chon = @Tu_chon, Nhom_tu_chon = @Nhom_tu_chon WHERE ID_dt_mon = @ID_dt_mon",
                P("@Tu_chon", Tu_chon), P("@Nhom_tu_chon", Nhom_tu_chon), P("@ID_dt_mon", ID_dt_mon))
        End Function

        ''' <summary>Copies the subjects and constraints of curriculum ID_dt into curriculum ID_dt_moi; returns the subjects copied.</summary>
        Public Function SaoChep_ChuongTrinhDaoTao(ByVal ID_dt As Integer, ByVal ID_dt_moi As Integer) As Integer
            ' Copies each detail column except the row key, ID_chung_chi and the modify stamps,
            ' giving the copies new ID_dt_mon keys. ON CONFLICT DO NOTHING skips rows that would
            ' collide with a unique key, so a target that already holds some subjects keeps its
            ' own rows. n is what UDB.Execute returns for this insert.
            Dim n As Integer = UDB.Execute("INSERT INTO svChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu, STT_mon, So_hoc_trinh, So_hoc_trinh_thuc_hanh, He_so, Ly_thuyet, Thuc_hanh," &
                " Bai_tap, Bai_tap_lon, Tu_hoc, Thuc_tap, Kien_thuc, Tu_chon, Nhom_tu_chon, Khong_tinh_TBCHT, Mon_thuc_hanh, Mon_ly_thuyet_thuc_hanh, Mon_tot_nghiep," &
                " Mon_dk_tn, Mon_khoa_luan, Ma_khoa_phu_trach, So_tin_chi_tien_quyet, Mien_hoc_phi, Thang_nhap_diem)" &
                " SELECT @ID_dt_moi, ID_mon, Ky_thu, STT_mon, So_hoc_trinh, So_hoc_trinh_thuc_hanh, He_so, Ly_thuyet, Thuc_hanh, Bai_tap, Bai_tap_lon, Tu_hoc, Thuc_tap," &
                " Kien_thuc, Tu_chon, Nhom_tu_chon, Khong_tinh_TBCHT, Mon_thuc_hanh, Mon_ly_thuyet_thuc_hanh, Mon_tot_nghiep, Mon_dk_tn, Mon_khoa_luan, Ma_khoa_phu_trach," &
                " So_tin_chi_tien_quyet, Mien_hoc_phi, Thang_nhap_diem FROM svChuongTrinhDaoTaoChiTiet WHERE ID_dt = @ID_dt ON CONFLICT DO NOTHING",
                P("@ID_dt", ID_dt), P("@ID_dt_moi", ID_dt_moi))
            ' Constraints are copied the same way, but their count is not reported. Classes and
            ' mapped subjects are not copied.
            UDB.Execute("INSERT INTO svChuongTrinhDaoTaoRangBuoc (ID_dt, ID_mon, ID_mon_rb, Loai_rang_buoc) SELECT @ID_dt_moi, ID_mon, ID_mon_rb, Loai_rang_buoc" &
                " FROM svChuongTrinhDaoTaoRangBuoc WHERE ID_dt = @ID_dt ON CONFLICT DO NOTHING", P("@ID_dt", ID_dt), P("@ID_dt_moi", ID_dt_moi))
            Return n
        End Function

        ''' <summary>The constraints of the curriculum with both subjects' names and the kind's name.</summary>
        Public Function DanhSachMonRangBuoc(ByVal ID_dt As Integer) As DataTable
            ' The inner joins drop constraints whose subject or constrained subject is missing.
            ' The LEFT JOIN keeps a constraint of unknown kind, with Ten_rang_buoc NULL.
            Return UDB.SelectTable("SELECT r.ID_dt, r.ID_mon, m.Ky_hieu, m.Ten_mon, r.ID_mon_rb, b.Ky_hieu AS Ky_hieu_rb, b.Ten_mon AS Ten_mon_rb, r.Loai_rang_buoc, l.Ten_rang_buoc" &
                " FROM svChuongTrinhDaoTaoRangBuoc r INNER JOIN svMonHoc m ON m.ID_mon = r.ID_mon INNER JOIN svMonHoc b ON b.ID_mon = r.ID_mon_rb" &
                " LEFT JOIN svLoaiRangBuoc l ON l.Loai_rang_buoc = r.Loai_rang_buoc WHERE r.ID_dt = @ID_dt ORDER BY m.Ten_mon, b.Ten_mon", P("@ID_dt", ID_dt))
        End Function

        ''' <summary>Adds the subject of code Ky_hieu to the curriculum; 0 when no subject has the code or it is already there.</summary>
        Public Function Import_ChuongTrinhDaoTaoChiTiet(ByVal ID_dt As Integer, ByVal Ky_hieu As String, ByVal Ky_thu As Integer, ByVal So_hoc_trinh As Double, ByVal UserName As String) As Integer
            ' The code is trimmed before matching. When several subjects share it, ORDER BY ID_mon
            ' LIMIT 1 picks the lowest ID_mon, and no match inserts nothing. The detail columns
            ' not listed take their table defaults.
            Return UDB.Execute("INSERT INTO svChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu, So_hoc_trinh, ModifyUserName, ModifyDate)" &
                " SELECT @ID_dt, ID_mon, @Ky_thu, @So_hoc_trinh, @UserName, LOCALTIMESTAMP FROM svMonHoc WHERE Ky_hieu = @Ky_hieu ORDER BY ID_mon LIMIT 1 ON CONFLICT DO NOTHING",
                P("@ID_dt", ID_dt), P("@Ky_thu", Ky_thu), P("@So_hoc_trinh", So_hoc_trinh), P("@UserName", UserName), P("@Ky_hieu", Ky_hieu.Trim))
        End Function

#Region "Constraints and mapped subjects"
        Public Function Insert_MonRangBuoc(ByVal obj As ChuongTrinhDaoTaoMonHocRangBuoc) As Integer
            ' A constraint is found for deletion by ID_dt, ID_mon and ID_mon_rb, and
            ' Loai_rang_buoc is stored but is not part of that lookup.
            Return UDB.Execute("INSERT INTO svChuongTrinhDaoTaoRangBuoc (ID_dt, ID_mon, ID_mon_rb, Loai_rang_buoc) VALUES (@ID_dt, @ID_mon, @ID_mon_rb, @Loai_rang_buoc) ON CONFLICT DO NOTHING",
                P("@ID_dt", obj.ID_dt), P("@ID_mon", obj.ID_mon), P("@ID_mon_rb", obj.ID_mon_rb), P("@Loai_rang_buoc", obj.Loai_rang_buoc))
        End Function

        Public Function XoaMonRangBuoc(ByVal ID_dt As Integer, ByVal ID_mon As Integer, ByVal ID_mon_rb As Integer) As Integer
            ' Loai_rang_buoc is not in the WHERE, so rows of every kind for this pair are removed.
            Return UDB.Execute("DELETE FROM svChuongTrinhDaoTaoRangBuoc WHERE ID_dt = @ID_dt AND ID_mon = @ID_mon AND ID_mon_rb = @ID_mon_rb",
                P("@ID_dt", ID_dt), P("@ID_mon", ID_mon), P("@ID_mon_rb", ID_mon_rb))
        End Function

        ''' <summary>Subject pairs of two curricula that stand for each other.</summary>
        Public Function Load_ChuongTrinhDaoTaoMonAnhXa_List(ByVal ID_dt1 As Integer, ByVal ID_dt2 As Integer) As DataTable
            ' Direction matters: only pairs stored with ID_dt1 as the first argument come back,
            ' and pairs stored the other way round do not. The inner joins drop pairs whose
            ' subject is missing.
            Return UDB.SelectTable("SELECT a.ID_dt1, a.ID_mon1, m1.Ky_hieu AS Ky_hieu1, m1.Ten_mon AS Ten_mon1, a.ID_dt2, a.ID_mon2, m2.Ky_hieu AS Ky_hieu2, m2.Ten_mon AS Ten_mon2" &
                " FROM svChuongTrinhDaoTaoMonAnhXa a INNER JOIN svMonHoc m1 ON m1.ID_mon = a.ID_mon1 INNER JOIN svMonHoc m2 ON m2.ID_mon = a.ID_mon2" &
                " WHERE a.ID_dt1 = @ID_dt1 AND a.ID_dt2 = @ID_dt2 ORDER BY m1.Ten_mon", P("@ID_dt1", ID_dt1), P("@ID_dt2", ID_dt2))
        End Function

        Public Function Insert_ChuongTrinhDaoTaoMonAnhXa(ByVal ID_dt1 As Integer, ByVal ID_mon1 As Integer, ByVal ID_dt2 As Integer, ByVal ID_mon2 As Integer) As Integer
            ' Stores the pair in the given direction only; the reverse pair is a separate row.
            Return UDB.Execute("INSERT INTO svChuongTrinhDaoTaoMonAnhXa (ID_dt1, ID_mon1, ID_dt2, ID_mon2) VALUES (@ID_dt1, @ID_mon1, @ID_dt2, @ID_mon2) ON CONFLICT DO NOTHING",
                P("@ID_dt1", ID_dt1), P("@ID_mon1", ID_mon1), P("@ID_dt2", ID_dt2), P("@ID_mon2", ID_mon2))
        End Function

        Public Function Delete_ChuongTrinhDaoTaoMonAnhXa(ByVal ID_dt1 As Integer, ByVal ID_mon1 As Integer, ByVal ID_dt2 As Integer, ByVal ID_mon2 As Integer) As Integer
            ' All four keys must match, so a pair stored in the reverse direction is not removed.
            Return UDB.Execute("DELETE FROM svChuongTrinhDaoTaoMonAnhXa WHERE ID_dt1 = @ID_dt1 AND ID_mon1 = @ID_mon1 AND ID_dt2 = @ID_dt2 AND ID_mon2 = @ID_mon2",
                P("@ID_dt1", ID_dt1), P("@ID_mon1", ID_mon1), P("@ID_dt2", ID_dt2), P("@ID_mon2", ID_mon2))
        End Function
#End Region

#Region "Marks under a subject"
        ''' <summary>Each component mark (Hoc_ky_tp, Nam_hoc_tp, Diem_tp) and exam mark (Hoc_ky_thi, Nam_hoc_thi, Lan_thi, Diem_thi) of a subject mark d, one a row.</summary>
        Private Const Diem_TP_Thi As String = " LEFT JOIN (SELECT ID_diem, Hoc_ky AS Hoc_ky_tp, Nam_hoc AS Nam_hoc_tp, Diem AS Diem_tp, CAST(NULL AS integer) AS Hoc_ky_thi, CAST(NULL AS varchar) AS Nam_hoc_thi, CAST(NULL AS integer) AS Lan_thi, CAST(NULL AS numeric) AS Diem_thi FROM svDiemThanhPhan" & _
            " UNION ALL SELECT ID_diem, NULL, NULL, NULL, Hoc_ky, Nam_hoc, Lan_thi, Diem_thi FROM svDiemThi) x ON x.ID_diem = d.ID_diem"

        ''' <summary>Students of the curriculum with a mark in the subject.</summary>
        Public Function Diem_SinhVien_MonHoc_CTDT(ByVal ID_dt As Integer, ByVal ID_mon As Integer) As DataTable
            ' Diem_TP_Thi joins a union of component and exam marks, giving one row per component
            ' or exam mark. A subject mark with two components and one exam gives three rows, and
            ' one with neither gives one row with the x columns NULL. The component columns are
            ' NULL on exam rows and the other way round.
            Return UDB.SelectTable("SELECT s.Ma_sv, s.Ho_ten, l.Ten_lop, d.ID_mon, m.Ky_hieu, m.Ten_mon, d.Hoc_ky, d.Nam_hoc, d.TBCHP, d.Diem_chu, x.*" &
                " FROM svDiem d INNER JOIN svSinhVien s ON s.ID_sv = d.ID_sv LEFT JOIN svLop l ON l.ID_lop = s.ID_lop INNER JOIN svMonHoc m ON m.ID_mon = d.ID_mon" & Diem_TP_Thi &
                " WHERE d.ID_dt = @ID_dt AND d.ID_mon = @ID_mon ORDER BY l.Ten_lop, s.Ma_sv", P("@ID_dt", ID_dt), P("@ID_mon", ID_mon))
        End Function

        ''' <summary>Students with marks in both subjects, the old and the new.</summary>
        Public Function Diem_SinhVien_TrungMonHoc(ByVal ID_mon_moi As Integer, ByVal ID_mon_cu As Integer) As DataTable
            ' The INTERSECT keeps only students holding marks in both subjects, and their rows for
            ' both are returned. Ordering by class, student and subject name keeps each student's
            ' pair together.
            Return UDB.SelectTable("SELECT s.Ma_sv, s.Ho_ten, l.Ten_lop, d.ID_mon, m.Ky_hieu, m.Ten_mon, d.Hoc_ky, d.Nam_hoc, d.TBCHP, d.Diem_chu, x.*" &
                " FROM svDiem d INNER JOIN svSinhVien s ON s.ID_sv = d.ID_sv LEFT JOIN svLop l ON l.ID_lop = s.ID_lop INNER JOIN svMonHoc m ON m.ID_mon = d.ID_mon" & Diem_TP_Thi &
                " WHERE d.ID_mon IN (@ID_mon_moi, @ID_mon_cu) AND d.ID_sv IN (SELECT ID_sv FROM svDiem WHERE ID_mon = @ID_mon_moi INTERSECT SELECT ID_sv FROM svDiem WHERE ID_mon = @ID_mon_cu)" &
                " ORDER BY l.Ten_lop, s.Ma_sv, m.Ten_mon", P("@ID_mon_moi", ID_mon_moi), P("@ID_mon_cu", ID_mon_cu))
        End Function

        ''' <summary>Marks of the new subject that the students of the classes already have.</summary>
        Public Function CheckExist_ChuongTrinhDaoTao_ThayThe_Mon_Diem(ByVal ID_mon_moi As Integer, ByVal dsID_lop As String) As Integer
            ' The list is not an InList filter: an empty dsID_lop splits into no entries and
            ' matches no class, so the count is 0. Classes are read from svSinhVien.ID_lop as it
            ' stands now.
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDiem d INNER JOIN svSinhVien s ON s.ID_sv = d.ID_sv WHERE d.ID_mon = @ID_mon" &
                " AND s.ID_lop = ANY (string_to_array(@dsID_lop, ',')::int[])", P("@ID_mon", ID_mon_moi), P("@dsID_lop", dsID_lop)))
        End Function

        ''' <summary>The marks of the old subject of the students of the classes move to the new subject.</summary>
        Public Function Update_ChuongTrinhDaoTao_ThayThe_Mon_Diem(ByVal ID_mon_cu As Integer, ByVal ID_mon_moi As Integer, ByVal dsID_lop As String) As Integer
            ' Students are chosen by their current class, and ID_dt is left unchanged.
            ' CheckExist_ChuongTrinhDaoTao_ThayThe_Mon_Diem counts, for the same classes, the
            ' marks already held in the new subject that this move would add to.
            Return UDB.Execute("UPDATE svDiem SET ID_mon = @ID_mon_moi WHERE ID_mon = @ID_mon_cu" &
                " AND ID_sv IN (SELECT ID_sv FROM svSinhVien WHERE ID_lop = ANY (string_to_array(@dsID_lop, ',')::int[]))",
                P("@ID_mon_moi", ID_mon_moi), P("@ID_mon_cu", ID_mon_cu), P("@dsID_lop", dsID_lop))
        End Function
#End Region
    End Class
End Namespace

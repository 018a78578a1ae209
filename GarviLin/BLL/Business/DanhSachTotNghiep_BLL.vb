Imports System.Data.SqlClient
Imports GarviLin.Machine
Imports GarviLin.Entity.Entity

Namespace GarviLin.BLL.Business
    ''' <summary>Graduates (svDanhSachTotNghiep) and the others of a review (svDanhSachChuaTotNghiep), registrations for the review (svDanhSachTotNghiepDangKy), and the diploma's numbers and papers. Nganh is 1 for the first major, 2 for the second.</summary>
    Partial Public Class DanhSachTotNghiep_BLL
        ''' <summary>
        ''' A Nothing value, such as a null string, is sent as DBNull. Boxed integers and dates are
        ''' never Nothing and pass unchanged.
        ''' </summary>
        Private Shared Function P(ByVal Name As String, ByVal Value As Object) As SqlParameter
            Return New SqlParameter(Name, If(Value, DBNull.Value))
        End Function

        ''' <summary>
        ''' This is a format string. {0} is replaced with svDanhSachTotNghiep or
        ''' svDanhSachChuaTotNghiep, aliased d. It opens with a space after the caller's trailing
        ''' comma and closes with a space before WHERE. Ten is the last word of Ho_ten: the name is
        ''' reversed, cut at the first space and reversed back, so "Tran Van An" gives "An".
        ''' </summary>
        Private Const SinhVien As String = " s.Ma_sv, s.Ho_ten, s.Ngay_sinh, CASE s.ID_gioi_tinh WHEN 1 THEN 'Nữ' ELSE 'Nam' END AS Gioi_tinh, l.Ten_lop, c.Chuyen_nganh," &
            " reverse(split_part(reverse(s.Ho_ten), ' ', 1)) AS Ten FROM {0} d INNER JOIN svSinhVien s ON s.ID_sv = d.ID_sv LEFT JOIN svLop l ON l.ID_lop = s.ID_lop" &
            " LEFT JOIN svChuyenNganh c ON c.ID_chuyen_nganh = l.ID_chuyen_nganh "
        ''' <summary>
        ''' The spaces on both sides let this be spliced between "WHERE" or "AND" and the next
        ''' keyword.
        ''' </summary>
        Private Const TrongLop As String = " s.ID_lop = ANY (string_to_array(@dsID_lop, ',')::int[]) "
        ''' <summary>In the classes, or for a second major (Nganh 2) in its programmes (dsID_dt).</summary>
        Private Const TrongLopNganh As String = " (" & TrongLop & "OR (@Nganh = 2 AND d.ID_dt = ANY (string_to_array(@dsID_dt, ',')::int[]))) "

#Region "Registrations"
        ''' <summary>
        ''' Lists every student of the classes, registered or not. Trang_thai is 1 when a
        ''' registration for the year exists and 2 otherwise. Dot_xet is not in the join, so a
        ''' student registered in two rounds of one year appears twice. Ten_mon and So_hoc_trinh are
        ''' constant empty columns.
        ''' </summary>
        Public Function DanhSachSinhVienDangKyXetTotNghiep(ByVal Nam_hoc As String, ByVal objLop As Lop) As DataTable
            Return UDB.SelectTable("SELECT CAST(0 AS bit) AS Chon, s.ID_sv, CASE WHEN d.ID_sv IS NULL THEN 2 ELSE 1 END AS Trang_thai, '' AS Ten_mon, 0 AS So_hoc_trinh, d.Dot_xet, d.Nam_hoc, d.Ngay_dang_ky, d.Ly_do," &
                " t.TBCHT4, t.TBCHT10, t.Xep_loai AS Xep_loai_hoc_tap, t.Tong_so_tin_chi_no, s.Ma_sv, s.Ho_ten, s.Ngay_sinh, CASE s.ID_gioi_tinh WHEN 1 THEN 'Nữ' ELSE 'Nam' END AS Gioi_tinh," &
                " l.Ten_lop, c.Chuyen_nganh, reverse(split_part(reverse(s.Ho_ten), ' ', 1)) AS Ten FROM svSinhVien s LEFT JOIN svLop l ON l.ID_lop = s.ID_lop" &
                " LEFT JOIN svChuyenNganh c ON c.ID_chuyen_nganh = l.ID_chuyen_nganh LEFT JOIN svDanhSachTotNghiepDangKy d ON d.ID_sv = s.ID_sv AND d.Nam_hoc = @Nam_hoc" &
                " LEFT JOIN (SELECT ID_sv, TBCHT4, TBCHT10, Xep_loai4 AS Xep_loai, So_tin_chi_no AS Tong_so_tin_chi_no FROM svTongHopDiem WHERE Loai = 'TK') t ON t.ID_sv = s.ID_sv" &
                " WHERE" & TrongLop & "ORDER BY l.Ten_lop, s.Ma_sv", P("@Nam_hoc", Nam_hoc), P("@dsID_lop", If(objLop.dsID_lop, "")))
        End Function

        Public Function CheckExist_DanhSachTotNghiepDangKy(ByVal ID_sv As Integer, ByVal Dot_xet As Integer, ByVal Nam_hoc As String) As Boolean
            ' True when the student already has a registration for that round and year.
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDanhSachTotNghiepDangKy WHERE ID_sv = @ID_sv AND Dot_xet = @Dot_xet AND Nam_hoc = @Nam_hoc",
                P("@ID_sv", ID_sv), P("@Dot_xet", Dot_xet), P("@Nam_hoc", Nam_hoc))) > 0
        End Function

        Public Function Insert_DanhSachTotNghiepDangKy(ByVal ID_sv As Integer, ByVal Dot_xet As Integer, ByVal Nam_hoc As String) As Integer
            ' ON CONFLICT DO NOTHING skips a row that clashes with a unique constraint on the
            ' table instead of raising an error. Ngay_dang_ky is set by the database clock.
            Return UDB.Execute("INSERT INTO svDanhSachTotNghiepDangKy (ID_sv, Dot_xet, Nam_hoc, Ngay_dang_ky) VALUES (@ID_sv, @Dot_xet, @Nam_hoc, LOCALTIMESTAMP) ON CONFLICT DO NOTHING",
                P("@ID_sv", ID_sv), P("@Dot_xet", Dot_xet), P("@Nam_hoc", Nam_hoc))
        End Function

        Public Function Delete_DanhSachTotNghiepDangKy(ByVal ID_sv As Integer, ByVal Dot_xet As Integer, ByVal Nam_hoc As String) As Integer
            ' Removes the registration of that round and year only.
            Return UDB.Execute("DELETE FROM svDanhSachTotNghiepDangKy WHERE ID_sv = @ID_sv AND Dot_xet = @Dot_xet AND Nam_hoc = @Nam_hoc",
                P("@ID_sv", ID_sv), P("@Dot_xet", Dot_xet), P("@Nam_hoc", Nam_hoc))
        End Function
#End Region

#Region "Lists"
        ''' <summary>The graduates of the round and year among the classes, of the major; Thang_diem (4 or 10) says which average ranks them.</summary>
        Public Function DanhSachTotNghiep(ByVal Lan_xet As Integer, ByVal Nam_hoc As String, ByVal objLop As Lop, ByVal Nganh As Integer, ByVal Thang_diem As Integer) As DataTable
            ' TBCHT_Tot_nghiep is TBCHT10 when Thang_diem is 10, and TBCHT4 for any other value.
            ' Ma_xep_loai codes the five known grade names, and any other text gives NULL. For
            ' Nganh 2, a row also matches when its ID_dt is in dsID_dt. So with dsID_lop "4" and
            ' dsID_dt "11", second-major rows of class 4 and rows with ID_dt 11 both come back.
            Return UDB.SelectTable("SELECT CAST(0 AS bit) AS Chon, d.*, CASE WHEN @Thang_diem = 10 THEN d.TBCHT10 ELSE d.TBCHT4 END AS TBCHT_Tot_nghiep," &
                " CASE d.Xep_loai WHEN 'Xuất sắc' THEN 'XS' WHEN 'Giỏi' THEN 'GI' WHEN 'Khá' THEN 'K' WHEN 'Trung bình khá' THEN 'TBK' WHEN 'Trung bình' THEN 'TB' END AS Ma_xep_loai," & String.Format(SinhVien, "svDanhSachTotNghiep") &
                "WHERE d.Lan_xet = @Lan_xet AND d.Nam_hoc = @Nam_hoc AND d.Nganh = @Nganh AND" & TrongLopNganh & "ORDER BY l.Ten_lop, s.Ma_sv",
                P("@Thang_diem", Thang_diem), P("@Lan_xet", Lan_xet), P("@Nam_hoc", Nam_hoc), P("@Nganh", Nganh), P("@dsID_lop", If(objLop.dsID_lop, "")), P("@dsID_dt", If(objLop.dsID_dt, "")))
        End Function

        Public Function DanhSachSinhVienChuaTotNghiep(ByVal Nam_hoc As String, ByVal objLop As Lop, ByVal Nganh As Integer) As DataTable
            ' Unlike the graduate list, there is no round filter, so every round of the year
            ' appears.
            Return UDB.SelectTable("SELECT CAST(0 AS bit) AS Chon, d.*," & String.Format(SinhVien, "svDanhSachChuaTotNghiep") &
                "WHERE d.Nam_hoc = @Nam_hoc AND d.Nganh = @Nganh AND" & TrongLopNganh & "ORDER BY l.Ten_lop, s.Ma_sv",
                P("@Nam_hoc", Nam_hoc), P("@Nganh", Nganh), P("@dsID_lop", If(objLop.dsID_lop, "")), P("@dsID_dt", If(objLop.dsID_dt, "")))
        End Function

        ''' <summary>The graduates of a cohort, best first, for the commendation list.</summary>
        Public Function Load_DanhSachTotNghiep_KhenThuong(ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal Khoa_hoc As Integer) As DataTable
            ' ID_khoa 0 means every faculty. Only first-major rows count. Rows without a TBCHT4
            ' sort last, and ties are broken by student code.
            Return UDB.SelectTable("SELECT d.*," & String.Format(SinhVien, "svDanhSachTotNghiep") &
                "WHERE l.ID_he = @ID_he AND (@ID_khoa = 0 OR l.ID_khoa = @ID_khoa) AND l.Khoa_hoc = @Khoa_hoc AND d.Nganh = 1 ORDER BY d.TBCHT4 DESC NULLS LAST, s.Ma_sv",
                P("@ID_he", ID_he), P("@ID_khoa", ID_khoa), P("@Khoa_hoc", Khoa_hoc))
        End Function

        ''' <summary>The student's graduation: averages, class of degree and diploma numbers, of his first major.</summary>
        Public Function ThongTin_TotNghiep(ByVal ID_sv As Integer, ByVal Quy_che As Integer) As DataTable
            ' Quy_che is only echoed back as a column; it does not filter the rows.
            Return UDB.SelectTable("SELECT d.*, @Quy_che AS Quy_che FROM svDanhSachTotNghiep d WHERE d.ID_sv = @ID_sv AND d.Nganh = 1", P("@ID_sv", ID_sv), P("@Quy_che", Quy_che))
        End Function
#End Region

#Region "Moving, locking, leaving"
        ''' <summary>Moves the student to the graduates (Trang_thai 1) or to the others (0) with the reason.</summary>
        Public Function Update_DanhSachTotNghiep_TrangThai(ByVal ID_sv As Integer, ByVal Trang_thai As Integer, ByVal Ly_do As String, ByVal Nam_hoc As String, ByVal Lan_xet As Integer) As Integer
            ' Trang_thai 1 moves rows from the others to the graduates; any other value moves them
            ' the other way.
            If Trang_thai = 1 Then
                ' Every row of the student for the year is copied, with the new Lan_xet and a
                ' fresh Ngay_xet. Ly_do is not carried over.
                UDB.Execute("INSERT INTO svDanhSachTotNghiep (ID_sv, ID_dt, Nganh, Lan_xet, Nam_hoc, TBCHT10, TBCHT4, Ngay_xet)" &
                    " SELECT ID_sv, ID_dt, Nganh, @Lan_xet, @Nam_hoc, TBCHT10, TBCHT4, LOCALTIMESTAMP FROM svDanhSachChuaTotNghiep WHERE ID_sv = @ID_sv AND Nam_hoc = @Nam_hoc",
                    P("@ID_sv", ID_sv), P("@Nam_hoc", Nam_hoc), P("@Lan_xet", Lan_xet))
                ' The delete must follow the copy, or there would be nothing left to copy. The
                ' method returns the DELETE's result, not the INSERT's.
                Return UDB.Execute("DELETE FROM svDanhSachChuaTotNghiep WHERE ID_sv = @ID_sv AND Nam_hoc = @Nam_hoc", P("@ID_sv", ID_sv), P("@Nam_hoc", Nam_hoc))
            End If
            ' Only unlocked graduate rows are copied, and each keeps its own Lan_xet. A locked
            ' graduate is neither copied nor removed.
            UDB.Execute("INSERT INTO svDanhSachChuaTotNghiep (ID_sv, ID_dt, Nganh, Lan_xet, Nam_hoc, TBCHT10, TBCHT4, Ly_do)" &
                " SELECT ID_sv, ID_dt, Nganh, Lan_xet, Nam_hoc, TBCHT10, TBCHT4, @Ly_do FROM svDanhSachTotNghiep WHERE ID_sv = @ID_sv AND Nam_hoc = @Nam_hoc AND Locked = 0",
                P("@ID_sv", ID_sv), P("@Nam_hoc", Nam_hoc), P("@Ly_do", Ly_do))
            ' This uses the same Locked = 0 condition as the copy, so exactly the copied rows are
            ' removed.
            Return UDB.Execute("DELETE FROM svDanhSachTotNghiep WHERE ID_sv = @ID_sv AND Nam_hoc = @Nam_hoc AND Locked = 0", P("@ID_sv", ID_sv), P("@Nam_hoc", Nam_hoc))
        End Function

        Public Function Update_DanhSachTotNghiep_Locked(ByVal obj As DanhSachTotNghiep, ByVal ID_sv As Integer, ByVal Nganh As Integer) As Integer
            ' The Boolean is stored as 1 or 0 on the student's row for that major.
            Return UDB.Execute("UPDATE svDanhSachTotNghiep SET Locked = @Locked WHERE ID_sv = @ID_sv AND Nganh = @Nganh",
                P("@Locked", If(obj.Locked, 1, 0)), P("@ID_sv", ID_sv), P("@Nganh", Nganh))
        End Function

        Public Function Delete_DanhSachTotNghiep(ByVal ID_sv As Integer, ByVal Nganh As Integer) As Integer
            ' Locked rows survive this delete.
            Return UDB.Execute("DELETE FROM svDanhSachTotNghiep WHERE ID_sv = @ID_sv AND Nganh = @Nganh AND Locked = 0", P("@ID_sv", ID_sv), P("@Nganh", Nganh))
        End Function

        Public Function Delete_DanhSachChuaTotNghiep(ByVal ID_sv As Integer, ByVal Nganh As Integer) As Integer
            ' The others list has no lock, so the student's row for the major is always removed.
            Return UDB.Execute("DELETE FROM svDanhSachChuaTotNghiep WHERE ID_sv = @ID_sv AND Nganh = @Nganh", P("@ID_sv", ID_sv), P("@Nganh", Nganh))
        End Function

        ''' <summary>The graduate has left the school (Ra_truong 1).</summary>
        Public Function Update_DanhSachTotNghiepRaTruong(ByVal ID_sv As Integer) As Integer
            ' Marks every row of the student, both majors included.
            Return UDB.Execute("UPDATE svDanhSachTotNghiep SET Ra_truong = 1 WHERE ID_sv = @ID_sv", P("@ID_sv", ID_sv))
        End Function

        Public Function Update_DanhSachTotNghiepChuaRaTruong(ByVal ID_sv As Integer) As Integer
            ' Clears the mark on every row of the student.
            Return UDB.Execute("UPDATE svDanhSachTotNghiep SET Ra_truong = 0 WHERE ID_sv = @ID_sv", P("@ID_sv", ID_sv))
        End Function
#End Region

#Region "Diplomas"
        ''' <summary>
        ''' The number is padded with zeros to So_ky_tu digits, then the prefix and suffix are
        ''' added: 12, "A", "/TN", 4 gives "A0012/TN". PadLeft never cuts, so 12345 gives
        ''' "A12345/TN".
        ''' </summary>
        Private Shared Function So(ByVal n As Integer, ByVal Dau As String, ByVal Duoi As String, ByVal So_ky_tu As Integer) As String
            Return Dau & n.ToString.PadLeft(So_ky_tu, "0"c) & Duoi
        End Function

        ''' <summary>Numbers the diplomas of the ticked, unlocked graduates in list order from Tu_so (e.g. "A" 0012 "/TN"), with the decision.</summary>
        Public Function UpdateSoHieuVanBang_DanhSachTotNghiep(ByVal dv As DataView, ByVal Tu_so As Integer, ByVal Dau_so As String, ByVal Duoi_so As String, ByVal So_ky_tu As Integer, ByVal So_quyet_dinh As String, ByVal Ngay_quyet_dinh As Date, ByVal Nganh As Integer) As Integer
            ' n holds the next number to hand out.
            Dim n As Integer = Tu_so
            For i As Integer = 0 To dv.Count - 1
                ' An empty Chon is skipped, and the lock is read from the view, not from the
                ' database. Numbers follow the view's current order.
                If dv(i)("Chon").ToString = "" OrElse Not CBool(dv(i)("Chon")) OrElse CBool(dv(i)("Locked")) Then Continue For
                ' The row is matched by ID_sv and the given Nganh, not by the row's own Nganh.
                UDB.Execute("UPDATE svDanhSachTotNghiep SET So_hieu_bang = @So, So_quyet_dinh = @So_quyet_dinh, Ngay_quyet_dinh = @Ngay WHERE ID_sv = @ID_sv AND Nganh = @Nganh",
                    P("@So", So(n, Dau_so, Duoi_so, So_ky_tu)), P("@So_quyet_dinh", So_quyet_dinh), P("@Ngay", Ngay_quyet_dinh), P("@ID_sv", dv(i)("ID_sv")), P("@Nganh", Nganh))
                n += 1
            Next
            ' This is the count of rows numbered. With Tu_so 12 and three ticked rows, the rows
            ' get 12, 13 and 14, n ends at 15, and 3 is returned.
            Return n - Tu_so
        End Function

        ''' <summary>Numbers the register entries of the ticked, unlocked graduates in list order from Tu_so.</summary>
        Public Function UpdateSoVaoSo_DanhSachTotNghiep(ByVal dv As DataView, ByVal Tu_so As Integer, ByVal Dau_so As String, ByVal Duoi_so As String, ByVal So_ky_tu As Integer, ByVal Ngay_vao_so As Date, ByVal Nganh As Integer) As Integer
            Dim n As Integer = Tu_so
            For i As Integer = 0 To dv.Count - 1
                ' Uses the same skipping rules as the diploma numbering, so ticked locked rows
                ' keep their old entries.
                If dv(i)("Chon").ToString = "" OrElse Not CBool(dv(i)("Chon")) OrElse CBool(dv(i)("Locked")) Then Continue For
                UDB.Execute("UPDATE svDanhSachTotNghiep SET So_vao_so = @So, Ngay_vao_so = @Ngay WHERE ID_sv = @ID_sv AND Nganh = @Nganh",
                    P("@So", So(n, Dau_so, Duoi_so, So_ky_tu)), P("@Ngay", Ngay_vao_so), P("@ID_sv", dv(i)("ID_sv")), P("@Nganh", Nganh))
                n += 1
            Next
            ' The count of entries numbered, worked out as in the diploma numbering.
            Return n - Tu_so
        End Function

        Public Function Update_ThongTin_CapPhatVanBang_SoHieuBang(ByVal ID_sv As Integer, ByVal So_hieu_bang As String, ByVal So_quyet_dinh As String, ByVal Ngay_quyet_dinh As String, ByVal Nganh As Integer, ByVal So_vao_so As String) As Integer
            ' The decision date arrives as text. When IsDate rejects it, for example on "", NULL
            ' is stored. All four columns are overwritten, and an empty number is stored as empty
            ' text.
            Return UDB.Execute("UPDATE svDanhSachTotNghiep SET So_hieu_bang = @So_hieu_bang, So_quyet_dinh = @So_quyet_dinh, Ngay_quyet_dinh = @Ngay, So_vao_so = @So_vao_so WHERE ID_sv = @ID_sv AND Nganh = @Nganh",
                P("@So_hieu_bang", So_hieu_bang), P("@So_quyet_dinh", So_quyet_dinh), P("@Ngay", If(IsDate(Ngay_quyet_dinh), CObj(CDate(Ngay_quyet_dinh)), DBNull.Value)),
                P("@So_vao_so", So_vao_so), P("@ID_sv", ID_sv), P("@Nganh", Nganh))
        End Function

        Public Function Update_ThongTin_CapPhatVanBang_SoVaoSo_BanSao(ByVal ID_sv As Integer, ByVal So_hieu_bang_ban_sao As String, ByVal So_vao_so_ban_sao As String, ByVal Nganh As Integer) As Integer
            ' Overwrites both copy numbers on the row of that major.
            Return UDB.Execute("UPDATE svDanhSachTotNghiep SET So_hieu_bang_ban_sao = @So_hieu_bang_ban_sao, So_vao_so_ban_sao = @So_vao_so_ban_sao WHERE ID_sv = @ID_sv AND Nganh = @Nganh",
                P("@So_hieu_bang_ban_sao", So_hieu_bang_ban_sao), P("@So_vao_so_ban_sao", So_vao_so_ban_sao), P("@ID_sv", ID_sv), P("@Nganh", Nganh))
        End Function

        Public Function Update_ThongTin_CapPhatVanBang_Ngay_nhap_hoc(ByVal ID_sv As Integer, ByVal Ngay_nhap_hoc As Date) As Integer
            ' Sets the date on every row of the student, whatever the major.
            Return UDB.Execute("UPDATE svDanhSachTotNghiep SET Ngay_nhap_hoc = @Ngay WHERE ID_sv = @ID_sv", P("@Ngay", Ngay_nhap_hoc), P("@ID_sv", ID_sv))
        End Function

        Public Function Update_ThongTin_CapPhatVanBang_Quoc_tich(ByVal ID_sv As Integer, ByVal ID_quoc_tich As Object) As Integer
            ' A Nothing nationality becomes 0 before P sees it. DBNull.Value is not Nothing, so it
            ' is stored as NULL.
            Return UDB.Execute("UPDATE svDanhSachTotNghiep SET ID_quoc_tich = @ID_quoc_tich WHERE ID_sv = @ID_sv", P("@ID_quoc_tich", If(ID_quoc_tich, 0)), P("@ID_sv", ID_sv))
        End Function

        ''' <summary>Which papers the graduate has been handed (transcript, diploma, copy) and when.</summary>
        Public Function UpdateTraGiayTo_DanhSachTotNghiep(ByVal ID_sv As Integer, ByVal Bang_diem As Boolean, ByVal Bang_TN As Boolean, ByVal Ban_sao_BTN As Boolean, ByVal Ngay_bang_diem As Date, ByVal Ngay_bang_TN As Date, ByVal Ngay_ban_sao As Date) As Integer
            ' Each Boolean becomes 1 or 0. A date is stored only while its flag is 1, so clearing
            ' a flag also clears its date to NULL.
            Return UDB.Execute("UPDATE svDanhSachTotNghiep SET Bang_diem_TN_da_tra = @a, Bang_TN_da_tra = @b, Ban_sao_BTN_da_tra = @c," &
                " Bang_diem_TN_ngay_tra = CASE WHEN @a = 1 THEN @da ELSE NULL END, Bang_TN_ngay_tra = CASE WHEN @b = 1 THEN @db ELSE NULL END," &
                " Ban_sao_BTN_ngay_tra = CASE WHEN @c = 1 THEN @dc ELSE NULL END WHERE ID_sv = @ID_sv",
                P("@a", If(Bang_diem, 1, 0)), P("@b", If(Bang_TN, 1, 0)), P("@c", If(Ban_sao_BTN, 1, 0)), P("@da", Ngay_bang_diem), P("@db", Ngay_bang_TN), P("@dc", Ngay_ban_sao), P("@ID_sv", ID_sv))
        End Function
#End Region
    End Class
End Namespace

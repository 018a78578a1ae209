Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>
    ''' Counts behind the staff reports (frmBaoCaoThongKe): per department, over the staff still
    ''' working (ID_trang_thai_lam_viec 1), one row per department with the counts as columns.
    ''' </summary>
    Partial Public Class BaoCaoThongKe_BLL
        ''' <summary>
        ''' Shared FROM and WHERE tail for the per-department counts. The LEFT JOIN keeps staff who
        ''' have no hrHoSoChinhTri row; their ct columns are null. COALESCE treats a null working
        ''' status as 1, so such staff count as working. The text ends inside the WHERE clause and
        ''' has spaces at both ends, so callers can append either "AND ..." or "GROUP BY ..."
        ''' directly.
        ''' </summary>
        Private Const FromHS As String = " FROM hrHoSoChinh h LEFT JOIN hrHoSoChinhTri ct ON ct.ID_can_bo = h.ID_can_bo WHERE COALESCE(h.ID_trang_thai_lam_viec, 1) = 1 "

        ''' <summary>
        ''' Builds "SELECT h.ID_phong_ban, &lt;Cols&gt; FROM ... GROUP BY h.ID_phong_ban". Cols must
        ''' hold only aggregate expressions, because ID_phong_ban is the only grouped column.
        ''' Departments with no working staff get no row. Staff with a null department are counted
        ''' together in a row whose ID_phong_ban is null.
        ''' </summary>
        Private Function PerDept(ByVal Cols As String) As DataTable
            Return UDB.SelectTable("SELECT h.ID_phong_ban, " & Cols & FromHS & "GROUP BY h.ID_phong_ban")
        End Function

        ''' <summary>
        ''' Builds a conditional count. For example, Cnt("h.ID_gioi_tinh = 1", "So_luong_nu") gives
        ''' "SUM(CASE WHEN h.ID_gioi_tinh = 1 THEN 1 ELSE 0 END) AS So_luong_nu". A condition that
        ''' is null (because a column is null) falls to ELSE 0, so the row is not counted. Both
        ''' arguments are pasted into the SQL text.
        ''' </summary>
        Private Shared Function Cnt(ByVal Cond As String, ByVal Name As String) As String
            Return "SUM(CASE WHEN " & Cond & " THEN 1 ELSE 0 END) AS " & Name
        End Function

        ''' <summary>
        ''' Starts from hrPhongBan so that every department is listed, including those with no
        ''' staff. The working-status test sits in the ON clause rather than WHERE, so empty
        ''' departments survive the LEFT JOIN. COUNT(h.ID_can_bo) then gives them 0, where COUNT(*)
        ''' would give 1.
        ''' </summary>
        Public Function BaoCao_DanhSach_PhongBan_SoLuong_ChatLuong_CongChuc_Load_list() As DataTable
            Return UDB.SelectTable("SELECT pb.ID_phong_ban, pb.Ten_phong_ban, COUNT(h.ID_can_bo) AS Tong_so FROM hrPhongBan pb " & _
                "LEFT JOIN hrHoSoChinh h ON h.ID_phong_ban = pb.ID_phong_ban AND COALESCE(h.ID_trang_thai_lam_viec, 1) = 1 " & _
                "GROUP BY pb.ID_phong_ban, pb.Ten_phong_ban ORDER BY pb.ID_phong_ban")
        End Function

        Public Function BaoCao_PhongBan_SoLuong_TheoGioiTinh_Load_list() As DataTable
            ' Counts only staff whose ID_gioi_tinh is exactly 1; a null gender counts 0.
            Return PerDept(Cnt("h.ID_gioi_tinh = 1", "So_luong_nu"))
        End Function

        Public Function BaoCao_PhongBan_SoLuong_TheoDangVien_Load_list() As DataTable
            ' Staff with no hrHoSoChinhTri row have a null Dang_vien, so they count 0 here.
            Return PerDept(Cnt("ct.Dang_vien = 1", "So_luong_dang_vien"))
        End Function

        Public Function BaoCao_PhongBan_SoLuong_TheoDanToc_Load_list() As DataTable
            ' A null ethnicity is read as 1 and is not counted; any other value is counted.
            Return PerDept(Cnt("COALESCE(h.ID_dan_toc, 1) <> 1", "So_luong_dan_toc_thieu_so"))
        End Function

        Public Function BaoCao_PhongBan_SoLuong_TheoTonGiao_Load_list() As DataTable
            ' A null religion is read as 0. Only values above 1 are counted, so 0, 1 and null all
            ' count 0.
            Return PerDept(Cnt("COALESCE(h.ID_ton_giao, 0) > 1", "So_luong_ton_giao"))
        End Function

        Public Function BaoCao_PhongBan_SoLuong_TheoDoTuoi_Load_list() As DataTable
            ' Whole years of age as of today, using PostgreSQL age() and date_part. A null birth
            ' date gives a null age, so that person falls in none of the bands below.
            Dim Tuoi As String = "date_part('year', age(h.Ngay_sinh))"
            ' The ages are integers, so the BETWEEN bands leave no gaps: for example, 30 falls in
            ' the first band, 31 in the second and 61 in the last. The 51–55 women's band and the
            ' 56–60 men's band lie inside the 51–60 band. A 53-year-old with gender 1 is therefore
            ' counted in both So_luong_tuoi_51_60 and So_luong_tuoi_nu_51_55. The men's band takes
            ' every gender other than 1, including null.
            Return PerDept(Cnt(Tuoi & " <= 30", "So_luong_tuoi_duoi_30") & ", " & Cnt(Tuoi & " BETWEEN 31 AND 40", "So_luong_tuoi_31_40") & ", " & _
                Cnt(Tuoi & " BETWEEN 41 AND 50", "So_luong_tuoi_41_50") & ", " & Cnt(Tuoi & " BETWEEN 51 AND 60", "So_luong_tuoi_51_60") & ", " & _
                Cnt("h.ID_gioi_tinh = 1 AND " & Tuoi & " BETWEEN 51 AND 55", "So_luong_tuoi_nu_51_55") & ", " & _
                Cnt("COALESCE(h.ID_gioi_tinh, 0) <> 1 AND " & Tuoi & " BETWEEN 56 AND 60", "So_luong_tuoi_nam_56_60") & ", " & _
                Cnt(Tuoi & " > 60", "Do_tuoi_tren_nghi_huu"))
        End Function

        Public Function BaoCao_PhongBan_SoLuong_HocVi_Load_list() As DataTable
            ' Returns one row per department and degree pair rather than one column per degree.
            ' "AND" continues the WHERE clause left open by FromHS. Staff with a null degree are
            ' dropped, so a department with none gets no row.
            Return UDB.SelectTable("SELECT h.ID_phong_ban, ct.ID_hoc_vi, COUNT(*) AS So_luong_hoc_vi" & FromHS & "AND ct.ID_hoc_vi IS NOT NULL GROUP BY h.ID_phong_ban, ct.ID_hoc_vi")
        End Function

        Public Function BaoCao_PhongBan_SoLuong_HocHam_Load_list() As DataTable
            ' Same shape as the degree query, keyed by ct.ID_hoc_ham.
            Return UDB.SelectTable("SELECT h.ID_phong_ban, ct.ID_hoc_ham, COUNT(*) AS So_luong_hoc_ham" & FromHS & "AND ct.ID_hoc_ham IS NOT NULL GROUP BY h.ID_phong_ban, ct.ID_hoc_ham")
        End Function

        Public Function BaoCao_PhongBan_SoLuong_LinhVuc_Load_list() As DataTable
            ' Lowercases the field text and turns null into an empty string, so every LIKE test
            ' below is false for a missing field.
            Dim LV As String = "lower(COALESCE(ct.Linh_vuc_cong_tac, ''))"
            ' The field tests match substrings and are not exclusive: a text naming two fields is
            ' counted in both. Linh_vuc_khac counts only non-empty texts that match none of the
            ' five substrings.
            Return PerDept(Cnt(LV & " LIKE '%giáo dục%'", "Linh_vuc_giao_duc") & ", " & Cnt(LV & " LIKE '%y tế%'", "Linh_vuc_yte") & ", " & _
                Cnt(LV & " LIKE '%khoa học công nghệ%'", "Linh_vuc_khcn") & ", " & Cnt(LV & " LIKE '%xã hội%'", "Linh_vuc_khxh") & ", " & _
                Cnt(LV & " LIKE '%văn hóa%'", "Linh_vuc_vhttdl") & ", " & _
                Cnt(LV & " <> '' AND " & LV & " NOT SIMILAR TO '%(giáo dục|y tế|khoa học công nghệ|xã hội|văn hóa)%'", "Linh_vuc_khac"))
        End Function

        Public Function BaoCao_PhongBan_SoLuong_LLCT_Load_list() As DataTable
            Dim T As String = "lower(COALESCE(ct.Trinh_do_ly_luan_chinh_tri, ''))"
            ' Same scheme as the fields of work. LLCT_khac takes the non-empty texts that name
            ' none of the four levels.
            Return PerDept(Cnt(T & " LIKE '%cử nhân%'", "LLCT_cu_nhan") & ", " & Cnt(T & " LIKE '%cao cấp%'", "LLCT_cao_cap") & ", " & _
                Cnt(T & " LIKE '%trung cấp%'", "LLCT_trung_cap") & ", " & Cnt(T & " LIKE '%sơ cấp%'", "LLCT_so_cap") & ", " & _
                Cnt(T & " <> '' AND " & T & " NOT SIMILAR TO '%(cử nhân|cao cấp|trung cấp|sơ cấp)%'", "LLCT_khac"))
        End Function

        Public Function BaoCao_PhongBan_SoLuong_TinHoc_Load_list() As DataTable
            Dim T As String = "lower(COALESCE(ct.Trinh_do_tin_hoc, ''))"
            ' The two columns are disjoint and together cover every non-empty value. For example,
            ' "đại học" counts in Tin_hoc_trung_cap, while "chứng chỉ a" counts in
            ' Tin_hoc_chung_chi.
            Return PerDept(Cnt(T & " SIMILAR TO '%(trung cấp|cao đẳng|đại học)%'", "Tin_hoc_trung_cap") & ", " & _
                Cnt(T & " <> '' AND " & T & " NOT SIMILAR TO '%(trung cấp|cao đẳng|đại học)%'", "Tin_hoc_chung_chi"))
        End Function

        Public Function BaoCao_PhongBan_SoLuong_NgoaiNgu_Load_list() As DataTable
            Dim T As String = "lower(COALESCE(ct.Trinh_do_ngoai_ngu, ''))"
            ' Every non-empty value falls in exactly one of the four columns: it either contains
            ' "anh" or not, and either names a degree or not. For example, "tiếng anh đại học"
            ' counts in Tieng_anh_dai_hoc, and "tiếng pháp b" counts in khac_chung_chi.
            Return PerDept(Cnt(T & " LIKE '%anh%' AND " & T & " SIMILAR TO '%(đại học|thạc sĩ|tiến sĩ)%'", "Tieng_anh_dai_hoc") & ", " & _
                Cnt(T & " LIKE '%anh%' AND " & T & " NOT SIMILAR TO '%(đại học|thạc sĩ|tiến sĩ)%'", "Tieng_anh_chung_chi") & ", " & _
                Cnt(T & " <> '' AND " & T & " NOT LIKE '%anh%' AND " & T & " SIMILAR TO '%(đại học|thạc sĩ|tiến sĩ)%'", "khac_dai_hoc") & ", " & _
                Cnt(T & " <> '' AND " & T & " NOT LIKE '%anh%' AND " & T & " NOT SIMILAR TO '%(đại học|thạc sĩ|tiến sĩ)%'", "khac_chung_chi"))
        End Function

        Public Function BaoCao_PhongBan_SoLuong_TiengDanToc_Load_list() As DataTable
            Dim T As String = "lower(COALESCE(ct.Tieng_dan_toc, ''))"
            ' The total counts any non-empty text. The other two columns can overlap, and they
            ' need not add up to the total.
            Return PerDept(Cnt(T & " <> ''", "Tieng_dan_toc_tong_so") & ", " & Cnt(T & " LIKE '%giao tiếp%'", "Tieng_dan_toc_giao_tiep") & ", " & _
                Cnt(T & " LIKE '%chứng chỉ%'", "Tieng_dan_toc_chung_chi"))
        End Function

        Public Function BaoCao_PhongBan_SoLuong_HangVienChuc_Load_list() As DataTable
            ' The staff tab stores "Hạng III và tương đương", the import may store "Hạng III" or "III".
            Dim T As String = "regexp_replace(lower(trim(COALESCE(ct.Hang_vien_chuc, ''))), '^hạng\s+(\S+).*$', '\1')"
            ' T lowercases and trims the text. For "Hạng III và tương đương" the regex keeps the
            ' word after "hạng", giving "iii". Plain "III" does not match the regex and stays
            ' "iii". The tests are exact equalities, so "iii" is never counted as "i" or "ii". Any
            ' other wording, such as "hạng 3", counts in no column.
            Return PerDept(Cnt(T & " = 'i'", "Hang_vien_chuc_I") & ", " & Cnt(T & " = 'ii'", "Hang_vien_chuc_II") & ", " & _
                Cnt(T & " = 'iii'", "Hang_vien_chuc_III") & ", " & Cnt(T & " = 'iv'", "Hang_vien_chuc_IV"))
        End Function

        ''' <summary>Each working staff member with his unit, post and current salary.</summary>
        Public Function BaoCao_DanhSach_Va_TienLuong_CongChuc_Load_list() As DataTable
            ' Every join is a LEFT JOIN, so staff with no salary or post still appear, with those
            ' columns null. A staff member gets one row per matching hrLuong row and per
            ' appointment with Trang_thai_hieu_luc 1. Rows are sorted by department id, then by
            ' name.
            Return UDB.SelectTable("SELECT h.ID_can_bo, h.Ma_can_bo, h.Ho_ten, h.Ngay_sinh, h.ID_gioi_tinh, h.ID_phong_ban, pb.Ten_phong_ban, cv.Ten_chuc_vu, " & _
                "n.Ma_ngach_luong, n.Ten_ngach_luong, l.Bac_luong, l.He_so_luong, l.Phan_tram_vuot_khung, l.Ngay_huong_luong, l.So_tien_luong " & _
                "FROM hrHoSoChinh h LEFT JOIN hrPhongBan pb ON pb.ID_phong_ban = h.ID_phong_ban LEFT JOIN hrLuong l ON l.ID_can_bo = h.ID_can_bo " & _
                "LEFT JOIN hrNgachLuong n ON n.ID_ngach_luong = l.ID_ngach_luong " & _
                "LEFT JOIN hrBoNhiemChucVu bn ON bn.ID_can_bo = h.ID_can_bo AND bn.Trang_thai_hieu_luc = 1 LEFT JOIN hrChucVu cv ON cv.ID_chuc_vu = bn.ID_chuc_vu " & _
                "WHERE COALESCE(h.ID_trang_thai_lam_viec, 1) = 1 ORDER BY h.ID_phong_ban, h.Ho_ten")
        End Function

        ''' <summary>The allowances in force (no end date) of every staff member.</summary>
        Public Function BaoCao_DanhSach_PhuCap_CongChuc_Load_list() As DataTable
            ' There is no working-status filter, and each allowance is its own row. The alias
            ' renames the rate column to He_so_phu_cap.
            Return UDB.SelectTable("SELECT ID_can_bo, ID_loai_phu_cap, He_so_phu_cap_qua_trinh AS He_so_phu_cap FROM hrPhuCapQuaTrinh WHERE Den_ngay_phu_cap_qua_trinh IS NULL")
        End Function
    End Class
End Namespace

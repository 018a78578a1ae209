Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>A monthly pay sheet rows (hrLuongThang): list, add, change, remove.</summary>
    Partial Public Class LuongThang_BLL
        ''' <summary>
        ''' Lists the pay-sheet rows already saved for one month and year, each with the staff code
        ''' and name and the working-day counts of the attendance record the row points to. It is
        ''' the counterpart of Load_LuongVaPhuCap_ChuaXet_TheoThang_List: for a given month, a staff
        ''' member with a salary appears in one list or the other, depending on whether an
        ''' hrLuongThang row exists.
        ''' </summary>
        Public Function Load_LuongThang_DaXet_List(ByVal ID_phong_ban_list As String, ByVal Thang_tinh_luong As Integer, ByVal Nam_tinh_luong As Integer) As DataTable
            ' Every row gets Chon = false. The inner join to hrHoSoChinh drops pay rows whose
            ' staff record is gone. The left join keeps rows with no attendance record and gives
            ' them null day counts. Only the empty string means all departments here; otherwise
            ' the department must be among the ids that hr_id_list yields from the text.
            Return UDB.SelectTable("SELECT false AS Chon, t.*, h.Ma_can_bo, h.Ho_ten, nc.So_ngay_cong_thang, nc.So_ngay_cong_thuc_te FROM hrLuongThang t JOIN hrHoSoChinh h ON h.ID_can_bo = t.ID_can_bo LEFT JOIN hrNgayCongThang nc ON nc.ID_ngay_cong_thang = t.ID_ngay_cong_thang WHERE t.Thang_tinh_luong = @Thang_tinh_luong AND t.Nam_tinh_luong = @Nam_tinh_luong AND (@ID_phong_ban_list = '' OR h.ID_phong_ban = ANY (hr_id_list(@ID_phong_ban_list))) ORDER BY h.Ho_ten", hrPar("@ID_phong_ban_list", ID_phong_ban_list), hrPar("@Thang_tinh_luong", Thang_tinh_luong), hrPar("@Nam_tinh_luong", Nam_tinh_luong))
        End Function

        ''' <summary>
        ''' No duplicate check is made here. CheckExist_hrLuongThang tests the same staff, month and
        ''' year key that Update_LuongThang matches on, so callers decide between insert and update
        ''' with it. The result of UDB.Execute is returned unchanged.
        ''' </summary>
        Public Function Insert_LuongThang(ByVal obj As LuongThang) As Integer
            ' The placeholders are filled from the shared Params array. The ID_ngay_cong_thang
            ' saved here is the id that Load_LuongThang_DaXet_List later joins back to
            ' hrNgayCongThang.
            Return UDB.Execute("INSERT INTO hrLuongThang (Bac_luong_thang, Bhtn_thang, Bhxh_thang, Bhyt_thang, Ghi_chu_luong_thang, Hang_vien_chuc_thang, He_so_chenh_lech_luong_thang, He_so_luong_thang, He_so_phu_cap_uu_dai_thang, He_so_tham_nien_nha_giao_thang, He_so_vuot_khung_thang, ID_can_bo, ID_ngach_luong_thang, ID_ngay_cong_thang, ID_phong_ban_luong_thang, Luong_co_so_thang, Ma_ngach_luong_thang, Nam_tinh_luong, Pham_tram_phu_cap_uu_dai_thang, Phan_tram_huong_luong_thang, Phan_tram_phu_cap_tham_nien_thang, Phan_tram_vuot_khung_thang, Phi_cong_doan_thang, Phu_cap_chuc_vu_thang, Phu_cap_trach_nhiem_thang, Ten_phu_cap_khac_thang, Thang_tinh_luong, Thanh_tien_phu_cap_chuc_vu_thang, Thanh_tien_phu_cap_tham_nien_thang, Thanh_tien_phu_cap_trach_nhiem_thang, Thanh_tien_phu_cap_uu_dai_thang, Thoi_gian_huong_luong_thang, Thoi_gian_huong_tham_nien_thang, Tong_he_so_phu_cap_khac_thang, Tong_he_so_thang, Tong_khoan_khau_tru_thang, Tong_luong_thang, Tong_luong_thuc_linh_thang, CreateUserName) " & _
                "VALUES (@Bac_luong_thang, @Bhtn_thang, @Bhxh_thang, @Bhyt_thang, @Ghi_chu_luong_thang, @Hang_vien_chuc_thang, @He_so_chenh_lech_luong_thang, @He_so_luong_thang, @He_so_phu_cap_uu_dai_thang, @He_so_tham_nien_nha_giao_thang, @He_so_vuot_khung_thang, @ID_can_bo, @ID_ngach_luong_thang, @ID_ngay_cong_thang, @ID_phong_ban_luong_thang, @Luong_co_so_thang, @Ma_ngach_luong_thang, @Nam_tinh_luong, @Pham_tram_phu_cap_uu_dai_thang, @Phan_tram_huong_luong_thang, @Phan_tram_phu_cap_tham_nien_thang, @Phan_tram_vuot_khung_thang, @Phi_cong_doan_thang, @Phu_cap_chuc_vu_thang, @Phu_cap_trach_nhiem_thang, @Ten_phu_cap_khac_thang, @Thang_tinh_luong, @Thanh_tien_phu_cap_chuc_vu_thang, @Thanh_tien_phu_cap_tham_nien_thang, @Thanh_tien_phu_cap_trach_nhiem_thang, @Thanh_tien_phu_cap_uu_dai_thang, @Thoi_gian_huong_luong_thang, @Thoi_gian_huong_tham_nien_thang, @Tong_he_so_phu_cap_khac_thang, @Tong_he_so_thang, @Tong_khoan_khau_tru_thang, @Tong_luong_thang, @Tong_luong_thuc_linh_thang, @CreateUserName)", Params(obj))
        End Function

        ''' <summary>
        ''' The row is found by staff, month and year rather than by ID_luong_thang. If no row has
        ''' that key, nothing changes.
        ''' </summary>
        Public Function Update_LuongThang(ByVal obj As LuongThang) As Integer
            ' ID_can_bo, Thang_tinh_luong and Nam_tinh_luong are set from the same parameters the
            ' WHERE matches on, so they keep their values and a row cannot be moved to another
            ' month this way. ModifyDate comes from the database clock.
            Return UDB.Execute("UPDATE hrLuongThang SET Bac_luong_thang = @Bac_luong_thang, Bhtn_thang = @Bhtn_thang, Bhxh_thang = @Bhxh_thang, Bhyt_thang = @Bhyt_thang, Ghi_chu_luong_thang = @Ghi_chu_luong_thang, Hang_vien_chuc_thang = @Hang_vien_chuc_thang, He_so_chenh_lech_luong_thang = @He_so_chenh_lech_luong_thang, He_so_luong_thang = @He_so_luong_thang, He_so_phu_cap_uu_dai_thang = @He_so_phu_cap_uu_dai_thang, He_so_tham_nien_nha_giao_thang = @He_so_tham_nien_nha_giao_thang, He_so_vuot_khung_thang = @He_so_vuot_khung_thang, ID_can_bo = @ID_can_bo, ID_ngach_luong_thang = @ID_ngach_luong_thang, ID_ngay_cong_thang = @ID_ngay_cong_thang, ID_phong_ban_luong_thang = @ID_phong_ban_luong_thang, Luong_co_so_thang = @Luong_co_so_thang, Ma_ngach_luong_thang = @Ma_ngach_luong_thang, Nam_tinh_luong = @Nam_tinh_luong, Pham_tram_phu_cap_uu_dai_thang = @Pham_tram_phu_cap_uu_dai_thang, Phan_tram_huong_luong_thang = @Phan_tram_huong_luong_thang, Phan_tram_phu_cap_tham_nien_thang = @Phan_tram_phu_cap_tham_nien_thang, Phan_tram_vuot_khung_thang = @Phan_tram_vuot_khung_thang, Phi_cong_doan_thang = @Phi_cong_doan_thang, Phu_cap_chuc_vu_thang = @Phu_cap_chuc_vu_thang, Phu_cap_trach_nhiem_thang = @Phu_cap_trach_nhiem_thang, Ten_phu_cap_khac_thang = @Ten_phu_cap_khac_thang, Thang_tinh_luong = @Thang_tinh_luong, Thanh_tien_phu_cap_chuc_vu_thang = @Thanh_tien_phu_cap_chuc_vu_thang, Thanh_tien_phu_cap_tham_nien_thang = @Thanh_tien_phu_cap_tham_nien_thang, Thanh_tien_phu_cap_trach_nhiem_thang = @Thanh_tien_phu_cap_trach_nhiem_thang, Thanh_tien_phu_cap_uu_dai_thang = @Thanh_tien_phu_cap_uu_dai_thang, Thoi_gian_huong_luong_thang = @Thoi_gian_huong_luong_thang, Thoi_gian_huong_tham_nien_thang = @Thoi_gian_huong_tham_nien_thang, Tong_he_so_phu_cap_khac_thang = @Tong_he_so_phu_cap_khac_thang, Tong_he_so_thang = @Tong_he_so_thang, Tong_khoan_khau_tru_thang = @Tong_khoan_khau_tru_thang, Tong_luong_thang = @Tong_luong_thang, Tong_luong_thuc_linh_thang = @Tong_luong_thuc_linh_thang, ModifyUserName = @ModifyUserName, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE ID_can_bo = @ID_can_bo AND Thang_tinh_luong = @Thang_tinh_luong AND Nam_tinh_luong = @Nam_tinh_luong", Params(obj))
        End Function

        ''' <summary>
        ''' Returns True when at least one pay-sheet row exists for the staff member in that month
        ''' and year. For example, staff 12 with a row for month 3 of a year gives True for (12, 3,
        ''' that year) and False for month 4.
        ''' </summary>
        Public Function CheckExist_hrLuongThang(ByVal ID_can_bo As Integer, ByVal Thang_tinh_luong As Integer, ByVal Nam_tinh_luong As Integer) As Boolean
            Return UDB.SelectTable("SELECT 1 FROM hrLuongThang WHERE ID_can_bo = @ID_can_bo AND Thang_tinh_luong = @Thang_tinh_luong AND Nam_tinh_luong = @Nam_tinh_luong", hrPar("@ID_can_bo", ID_can_bo), hrPar("@Thang_tinh_luong", Thang_tinh_luong), hrPar("@Nam_tinh_luong", Nam_tinh_luong)).Rows.Count > 0
        End Function

        ''' <summary>
        ''' Lists staff who have a current salary row in hrLuong but no pay-sheet row yet for the
        ''' month and year, with the values needed to build one. Staff without an hrLuong row never
        ''' appear, because that join is inner.
        ''' </summary>
        Public Function Load_LuongVaPhuCap_ChuaXet_TheoThang_List(ByVal ID_phong_ban_list As String, ByVal Thang_tinh_luong As Integer, ByVal Nam_tinh_luong As Integer) As DataTable
            ' Several columns are aliased to hrLuongThang names (Ma_ngach_luong_thang,
            ' Bac_luong_thang, He_so_luong_thang) so that a row can fill a LuongThang directly.
            ' The attendance join matches staff, month and year, which yields the
            ' ID_ngay_cong_thang to save. NOT EXISTS excludes anyone already on the sheet, so
            ' saving a row moves that person to Load_LuongThang_DaXet_List. Here both '' and '0'
            ' mean all departments.
            Return UDB.SelectTable("SELECT false AS Chon, h.ID_can_bo, h.Ma_can_bo, h.Ho_ten, h.ID_phong_ban, l.*, n.Ma_ngach_luong, n.Ten_ngach_luong, n.Ma_ngach_luong AS Ma_ngach_luong_thang, l.Bac_luong AS Bac_luong_thang, l.He_so_luong AS He_so_luong_thang, nc.ID_ngay_cong_thang, nc.So_ngay_cong_thang, nc.So_ngay_cong_thuc_te, ct.Hang_vien_chuc FROM hrHoSoChinh h JOIN hrLuong l ON l.ID_can_bo = h.ID_can_bo LEFT JOIN hrHoSoChinhTri ct ON ct.ID_can_bo = h.ID_can_bo LEFT JOIN hrNgachLuong n ON n.ID_ngach_luong = l.ID_ngach_luong LEFT JOIN hrNgayCongThang nc ON nc.ID_can_bo = h.ID_can_bo AND nc.Thang = @Thang_tinh_luong AND nc.Nam = @Nam_tinh_luong WHERE NOT EXISTS (SELECT 1 FROM hrLuongThang t WHERE t.ID_can_bo = h.ID_can_bo AND t.Thang_tinh_luong = @Thang_tinh_luong AND t.Nam_tinh_luong = @Nam_tinh_luong) AND (@ID_phong_ban_list IN ('', '0') OR h.ID_phong_ban = ANY (hr_id_list(@ID_phong_ban_list))) ORDER BY h.Ho_ten", hrPar("@ID_phong_ban_list", ID_phong_ban_list), hrPar("@Thang_tinh_luong", Thang_tinh_luong), hrPar("@Nam_tinh_luong", Nam_tinh_luong))
        End Function

        ''' <summary>
        ''' Builds one parameter array for both Insert_LuongThang and Update_LuongThang, so it
        ''' carries every placeholder of both statements. A new column needs an entry here whose
        ''' name matches its placeholder exactly.
        ''' </summary>
        Private Function Params(ByVal obj As LuongThang) As SqlParameter()
            ' CreateUserName is used only by the insert, and ModifyUserName only by the update.
            Return New SqlParameter() {hrPar("@Bac_luong_thang", obj.Bac_luong_thang), _
                hrPar("@Bhtn_thang", obj.Bhtn_thang), _
                hrPar("@Bhxh_thang", obj.Bhxh_thang), _
                hrPar("@Bhyt_thang", obj.Bhyt_thang), _
                hrPar("@Ghi_chu_luong_thang", obj.Ghi_chu_luong_thang), _
                hrPar("@Hang_vien_chuc_thang", obj.Hang_vien_chuc_thang), _
                hrPar("@He_so_chenh_lech_luong_thang", obj.He_so_chenh_lech_luong_thang), _
                hrPar("@He_so_luong_thang", obj.He_so_luong_thang), _
                hrPar("@He_so_phu_cap_uu_dai_thang", obj.He_so_phu_cap_uu_dai_thang), _
                hrPar("@He_so_tham_nien_nha_giao_thang", obj.He_so_tham_nien_nha_giao_thang), _
                hrPar("@He_so_vuot_khung_thang", obj.He_so_vuot_khung_thang), _
                hrPar("@ID_can_bo", obj.ID_can_bo), _
                hrPar("@ID_ngach_luong_thang", obj.ID_ngach_luong_thang), _
                hrPar("@ID_ngay_cong_thang", obj.ID_ngay_cong_thang), _
                hrPar("@ID_phong_ban_luong_thang", obj.ID_phong_ban_luong_thang), _
                hrPar("@Luong_co_so_thang", obj.Luong_co_so_thang), _
                hrPar("@Ma_ngach_luong_thang", obj.Ma_ngach_luong_thang), _
                hrPar("@Nam_tinh_luong", obj.Nam_tinh_luong), _
                hrPar("@Pham_tram_phu_cap_uu_dai_thang", obj.Pham_tram_phu_cap_uu_dai_thang), _
                hrPar("@Phan_tram_huong_luong_thang", obj.Phan_tram_huong_luong_thang), _
                hrPar("@Phan_tram_phu_cap_tham_nien_thang", obj.Phan_tram_phu_cap_tham_nien_thang), _
                hrPar("@Phan_tram_vuot_khung_thang", obj.Phan_tram_vuot_khung_thang), _
                hrPar("@Phi_cong_doan_thang", obj.Phi_cong_doan_thang), _
                hrPar("@Phu_cap_chuc_vu_thang", obj.Phu_cap_chuc_vu_thang), _
                hrPar("@Phu_cap_trach_nhiem_thang", obj.Phu_cap_trach_nhiem_thang), _
                hrPar("@Ten_phu_cap_khac_thang", obj.Ten_phu_cap_khac_thang), _
                hrPar("@Thang_tinh_luong", obj.Thang_tinh_luong), _
                hrPar("@Thanh_tien_phu_cap_chuc_vu_thang", obj.Thanh_tien_phu_cap_chuc_vu_thang), _
                hrPar("@Thanh_tien_phu_cap_tham_nien_thang", obj.Thanh_tien_phu_cap_tham_nien_thang), _
                hrPar("@Thanh_tien_phu_cap_trach_nhiem_thang", obj.Thanh_tien_phu_cap_trach_nhiem_thang), _
                hrPar("@Thanh_tien_phu_cap_uu_dai_thang", obj.Thanh_tien_phu_cap_uu_dai_thang), _
                hrPar("@Thoi_gian_huong_luong_thang", obj.Thoi_gian_huong_luong_thang), _
                hrPar("@Thoi_gian_huong_tham_nien_thang", obj.Thoi_gian_huong_tham_nien_thang), _
                hrPar("@Tong_he_so_phu_cap_khac_thang", obj.Tong_he_so_phu_cap_khac_thang), _
                hrPar("@Tong_he_so_thang", obj.Tong_he_so_thang), _
                hrPar("@Tong_khoan_khau_tru_thang", obj.Tong_khoan_khau_tru_thang), _
                hrPar("@Tong_luong_thang", obj.Tong_luong_thang), _
                hrPar("@Tong_luong_thuc_linh_thang", obj.Tong_luong_thuc_linh_thang), _
                hrPar("@ID_luong_thang", obj.ID_luong_thang), _
                hrPar("@CreateUserName", obj.CreateUserName), _
                hrPar("@ModifyUserName", obj.ModifyUserName)}
        End Function
    End Class
End Namespace

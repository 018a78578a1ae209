Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>The current salary of a staff members (hrLuong): list, add, change, remove.</summary>
    Partial Public Class Luong_BLL
        ''' <summary>
        ''' Returns the salary rows of one staff member, with the scale code and name. The left join
        ''' keeps a row whose ID_ngach_luong matches no scale and gives it null scale fields. The
        ''' ORDER BY has no effect, because every row shares the filtered ID_can_bo.
        ''' </summary>
        Public Function Load_Luong(ByVal ID_can_bo As Integer) As DataTable
            Return UDB.SelectTable("SELECT t.*, n.Ma_ngach_luong, n.Ten_ngach_luong FROM hrLuong t LEFT JOIN hrNgachLuong n ON n.ID_ngach_luong = t.ID_ngach_luong WHERE t.ID_can_bo = @ID_can_bo ORDER BY t.ID_can_bo", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        ''' <summary>
        ''' Lists every staff member with a salary row, optionally limited to departments, where
        ''' only '' means all. Two values are computed per row by subqueries.
        ''' </summary>
        Public Function Load_Luong_List(ByVal ID_phong_ban_list As String) As DataTable
            ' ID_loai_hop_dong is the contract type of the contract with Hieu_luc_hop_dong = 1
            ' that starts latest, and is null when there is none. So_thang_khong_nang_luong sums
            ' the months on disciplinary records decided on or after Ngay_huong_luong, counts all
            ' records when that date is null, and is 0 when there are none. For example, records
            ' of 6 months before the date and 12 months after give 12, or 18 with no date.
            Return UDB.SelectTable("SELECT false AS Chon, t.*, h.Ma_can_bo, h.Ho_ten, h.Ngay_sinh, h.ID_gioi_tinh, gt.Gioi_tinh, h.ID_phong_ban, h.ID_trang_thai_lam_viec, pb.Ten_phong_ban, n.Ma_ngach_luong, n.Ten_ngach_luong, (SELECT hd.ID_loai_hop_dong FROM hrBienCheHopDong hd WHERE hd.ID_can_bo = t.ID_can_bo AND hd.Hieu_luc_hop_dong = 1 ORDER BY hd.Ngay_bat_dau_hop_dong DESC LIMIT 1) AS ID_loai_hop_dong, (SELECT COALESCE(SUM(k.So_thang_khong_nang_luong), 0) FROM hrKyLuat k WHERE k.ID_can_bo = t.ID_can_bo AND (t.Ngay_huong_luong IS NULL OR k.Ngay_QD_ky_luat >= t.Ngay_huong_luong)) AS So_thang_khong_nang_luong FROM hrLuong t JOIN hrHoSoChinh h ON h.ID_can_bo = t.ID_can_bo LEFT JOIN hrGioiTinh gt ON gt.ID_gioi_tinh = h.ID_gioi_tinh LEFT JOIN hrPhongBan pb ON pb.ID_phong_ban = h.ID_phong_ban LEFT JOIN hrNgachLuong n ON n.ID_ngach_luong = t.ID_ngach_luong WHERE (@ID_phong_ban_list = '' OR h.ID_phong_ban = ANY (hr_id_list(@ID_phong_ban_list))) ORDER BY h.Ho_ten", hrPar("@ID_phong_ban_list", ID_phong_ban_list))
        End Function

        ''' <summary>
        ''' CreateDate is taken from the database clock, not from obj. No existence check is made;
        ''' CheckExist_hrLuong tests the key that Update_Luong matches on.
        ''' </summary>
        Public Function Insert_Luong(ByVal obj As Luong) As Integer
            Return UDB.Execute("INSERT INTO hrLuong (Bac_luong, CreateUserName, Ghi_chu_luong_hien_tai, He_so_chenh_lech_luong, He_so_luong, ID_can_bo, ID_ngach_luong, Ngay_huong_luong, Ngay_xet_luong_lan_sau, Phan_tram_huong_luong, Phan_tram_vuot_khung, Phu_cap_uu_dai, So_tien_luong, CreateDate) " & _
                "VALUES (@Bac_luong, @CreateUserName, @Ghi_chu_luong_hien_tai, @He_so_chenh_lech_luong, @He_so_luong, @ID_can_bo, @ID_ngach_luong, @Ngay_huong_luong, @Ngay_xet_luong_lan_sau, @Phan_tram_huong_luong, @Phan_tram_vuot_khung, @Phu_cap_uu_dai, @So_tien_luong, LOCALTIMESTAMP)", Params(obj))
        End Function

        ''' <summary>
        ''' The key is the staff id alone, so every hrLuong row of that staff member receives the
        ''' new values.
        ''' </summary>
        Public Function Update_Luong(ByVal obj As Luong, ByVal ID_can_bo As Integer) As Integer
            ' This is set before Params runs so that @ID_can_bo carries the argument rather than
            ' what obj held. It also changes the caller's object.
            obj.ID_can_bo = ID_can_bo
            Return UDB.Execute("UPDATE hrLuong SET Bac_luong = @Bac_luong, Ghi_chu_luong_hien_tai = @Ghi_chu_luong_hien_tai, He_so_chenh_lech_luong = @He_so_chenh_lech_luong, He_so_luong = @He_so_luong, ID_ngach_luong = @ID_ngach_luong, ModifyUserName = @ModifyUserName, Ngay_huong_luong = @Ngay_huong_luong, Ngay_xet_luong_lan_sau = @Ngay_xet_luong_lan_sau, Phan_tram_huong_luong = @Phan_tram_huong_luong, Phan_tram_vuot_khung = @Phan_tram_vuot_khung, Phu_cap_uu_dai = @Phu_cap_uu_dai, So_tien_luong = @So_tien_luong, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE ID_can_bo = @ID_can_bo", Params(obj))
        End Function

        ''' <summary>
        ''' Returns True when the staff member has at least one hrLuong row. Callers use it to
        ''' choose between Insert_Luong and Update_Luong.
        ''' </summary>
        Public Function CheckExist_hrLuong(ByVal ID_can_bo As Integer) As Boolean
            Return UDB.SelectTable("SELECT 1 FROM hrLuong WHERE ID_can_bo = @ID_can_bo", hrPar("@ID_can_bo", ID_can_bo)).Rows.Count > 0
        End Function

        ''' <summary>
        ''' Shared by the insert and the update. CreateUserName is read only by the insert, and
        ''' ModifyUserName only by the update.
        ''' </summary>
        Private Function Params(ByVal obj As Luong) As SqlParameter()
            Return New SqlParameter() {hrPar("@Bac_luong", obj.Bac_luong), _
                hrPar("@CreateUserName", obj.CreateUserName), _
                hrPar("@Ghi_chu_luong_hien_tai", obj.Ghi_chu_luong_hien_tai), _
                hrPar("@He_so_chenh_lech_luong", obj.He_so_chenh_lech_luong), _
                hrPar("@He_so_luong", obj.He_so_luong), _
                hrPar("@ID_can_bo", obj.ID_can_bo), _
                hrPar("@ID_ngach_luong", obj.ID_ngach_luong), _
                hrPar("@ModifyUserName", obj.ModifyUserName), _
                hrPar("@Ngay_huong_luong", obj.Ngay_huong_luong), _
                hrPar("@Ngay_xet_luong_lan_sau", obj.Ngay_xet_luong_lan_sau), _
                hrPar("@Phan_tram_huong_luong", obj.Phan_tram_huong_luong), _
                hrPar("@Phan_tram_vuot_khung", obj.Phan_tram_vuot_khung), _
                hrPar("@Phu_cap_uu_dai", obj.Phu_cap_uu_dai), _
                hrPar("@So_tien_luong", obj.So_tien_luong)}
        End Function
    End Class
End Namespace

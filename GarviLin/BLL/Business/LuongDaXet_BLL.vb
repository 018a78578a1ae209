Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>A pay raise reviewed and decideds (hrLuongDaXet): list, add, change, remove.</summary>
    Partial Public Class LuongDaXet_BLL
        ''' <summary>
        ''' Lists, adds, changes and checks reviewed pay raises. A raise is identified by its staff
        ''' member, year and month of review. Update and the existence check both match on that
        ''' triple, so a caller can check first and then choose between insert and update. All three
        ''' statements draw their values from one shared parameter array.
        ''' </summary>
        Public Function Load_LuongDaXet_List(ByVal ID_phong_ban_list As String) As DataTable
            ' An empty department list matches all staff. Rows are ordered by year and month of
            ' review, then by name. The decision's number, date and signer come from hrQuyetDinh
            ' under names ending in _len_luong.
            Return UDB.SelectTable("SELECT false AS Chon, t.*, h.Ma_can_bo, h.Ho_ten, h.Ngay_sinh, h.ID_gioi_tinh, gt.Gioi_tinh, pb.Ten_phong_ban, n.Ma_ngach_luong, n.Ten_ngach_luong, q.So_quyet_dinh AS So_quyet_dinh_len_luong, q.Ngay_quyet_dinh AS Ngay_quyet_dinh_len_luong, q.Nguoi_ky_quyet_dinh AS Nguoi_ky_quyet_dinh_len_luong FROM hrLuongDaXet t JOIN hrHoSoChinh h ON h.ID_can_bo = t.ID_can_bo LEFT JOIN hrGioiTinh gt ON gt.ID_gioi_tinh = h.ID_gioi_tinh LEFT JOIN hrPhongBan pb ON pb.ID_phong_ban = h.ID_phong_ban LEFT JOIN hrNgachLuong n ON n.ID_ngach_luong = t.ID_ngach_luong LEFT JOIN hrQuyetDinh q ON q.ID_quyet_dinh = t.ID_quyet_dinh WHERE (@ID_phong_ban_list = '' OR h.ID_phong_ban = ANY (hr_id_list(@ID_phong_ban_list))) ORDER BY t.Nam_xet, t.Thang_xet, h.Ho_ten", hrPar("@ID_phong_ban_list", ID_phong_ban_list))
        End Function

        Public Function Insert_LuongDaXet(ByVal obj As LuongDaXet) As Integer
            ' CreateDate is taken from the database clock.
            Return UDB.Execute("INSERT INTO hrLuongDaXet (Bac_luong_cu, Bac_luong_moi, CreateUserName, Dot_xet, Ghi_chu_len_luong, He_so_luong_cu, He_so_luong_moi, ID_can_bo, ID_ngach_luong, ID_quyet_dinh, Ly_do_len_luong, Nam_xet, Ngay_huong_luong_cu, Ngay_huong_luong_moi, Ngay_quyet_dinh, Ngay_xet_len_luong_moi, Nguoi_ky_quyet_dinh, Phan_tram_huong_luong_cu, Phan_tram_huong_luong_moi, Phan_tram_vuot_khung_moi, So_quyet_dinh, So_tien_luong_cu, So_tien_luong_moi, Thang_xet, CreateDate) " & _
                "VALUES (@Bac_luong_cu, @Bac_luong_moi, @CreateUserName, @Dot_xet, @Ghi_chu_len_luong, @He_so_luong_cu, @He_so_luong_moi, @ID_can_bo, @ID_ngach_luong, @ID_quyet_dinh, @Ly_do_len_luong, @Nam_xet, @Ngay_huong_luong_cu, @Ngay_huong_luong_moi, @Ngay_quyet_dinh, @Ngay_xet_len_luong_moi, @Nguoi_ky_quyet_dinh, @Phan_tram_huong_luong_cu, @Phan_tram_huong_luong_moi, @Phan_tram_vuot_khung_moi, @So_quyet_dinh, @So_tien_luong_cu, @So_tien_luong_moi, @Thang_xet, LOCALTIMESTAMP)", Params(obj))
        End Function

        Public Function Update_LuongDaXet(ByVal obj As LuongDaXet) As Integer
            ' The staff member, year and month both choose the row and are written back unchanged.
            ' Changing any of them in obj aims at another record rather than moving this one.
            ' ID_luong_da_xet plays no part.
            Return UDB.Execute("UPDATE hrLuongDaXet SET Bac_luong_cu = @Bac_luong_cu, Bac_luong_moi = @Bac_luong_moi, Dot_xet = @Dot_xet, Ghi_chu_len_luong = @Ghi_chu_len_luong, He_so_luong_cu = @He_so_luong_cu, He_so_luong_moi = @He_so_luong_moi, ID_can_bo = @ID_can_bo, ID_ngach_luong = @ID_ngach_luong, ID_quyet_dinh = @ID_quyet_dinh, Ly_do_len_luong = @Ly_do_len_luong, ModifyUserName = @ModifyUserName, Nam_xet = @Nam_xet, Ngay_huong_luong_cu = @Ngay_huong_luong_cu, Ngay_huong_luong_moi = @Ngay_huong_luong_moi, Ngay_quyet_dinh = @Ngay_quyet_dinh, Ngay_xet_len_luong_moi = @Ngay_xet_len_luong_moi, Nguoi_ky_quyet_dinh = @Nguoi_ky_quyet_dinh, Phan_tram_huong_luong_cu = @Phan_tram_huong_luong_cu, Phan_tram_huong_luong_moi = @Phan_tram_huong_luong_moi, Phan_tram_vuot_khung_moi = @Phan_tram_vuot_khung_moi, So_quyet_dinh = @So_quyet_dinh, So_tien_luong_cu = @So_tien_luong_cu, So_tien_luong_moi = @So_tien_luong_moi, Thang_xet = @Thang_xet, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE ID_can_bo = @ID_can_bo AND Nam_xet = @Nam_xet AND Thang_xet = @Thang_xet", Params(obj))
        End Function

        Public Function CheckExist_hrLuongDaXet(ByVal obj As LuongDaXet) As Boolean
            ' True when a record already exists for the same staff member, year and month, the
            ' triple Update matches on. Only those three values of the array are read.
            Return UDB.SelectTable("SELECT 1 FROM hrLuongDaXet WHERE ID_can_bo = @ID_can_bo AND Nam_xet = @Nam_xet AND Thang_xet = @Thang_xet", Params(obj)).Rows.Count > 0
        End Function

        Private Function Params(ByVal obj As LuongDaXet) As SqlParameter()
            ' Shared by insert, update and the check, so it carries every name any of them uses.
            ' Each statement reads only the names it mentions.
            Return New SqlParameter() {hrPar("@Bac_luong_cu", obj.Bac_luong_cu), _
                hrPar("@Bac_luong_moi", obj.Bac_luong_moi), _
                hrPar("@CreateUserName", obj.CreateUserName), _
                hrPar("@Dot_xet", obj.Dot_xet), _
                hrPar("@Ghi_chu_len_luong", obj.Ghi_chu_len_luong), _
                hrPar("@He_so_luong_cu", obj.He_so_luong_cu), _
                hrPar("@He_so_luong_moi", obj.He_so_luong_moi), _
                hrPar("@ID_can_bo", obj.ID_can_bo), _
                hrPar("@ID_ngach_luong", obj.ID_ngach_luong), _
                hrPar("@ID_quyet_dinh", obj.ID_quyet_dinh), _
                hrPar("@Ly_do_len_luong", obj.Ly_do_len_luong), _
                hrPar("@ModifyUserName", obj.ModifyUserName), _
                hrPar("@Nam_xet", obj.Nam_xet), _
                hrPar("@Ngay_huong_luong_cu", obj.Ngay_huong_luong_cu), _
                hrPar("@Ngay_huong_luong_moi", obj.Ngay_huong_luong_moi), _
                hrPar("@Ngay_quyet_dinh", obj.Ngay_quyet_dinh), _
                hrPar("@Ngay_xet_len_luong_moi", obj.Ngay_xet_len_luong_moi), _
                hrPar("@Nguoi_ky_quyet_dinh", obj.Nguoi_ky_quyet_dinh), _
                hrPar("@Phan_tram_huong_luong_cu", obj.Phan_tram_huong_luong_cu), _
                hrPar("@Phan_tram_huong_luong_moi", obj.Phan_tram_huong_luong_moi), _
                hrPar("@Phan_tram_vuot_khung_moi", obj.Phan_tram_vuot_khung_moi), _
                hrPar("@So_quyet_dinh", obj.So_quyet_dinh), _
                hrPar("@So_tien_luong_cu", obj.So_tien_luong_cu), _
                hrPar("@So_tien_luong_moi", obj.So_tien_luong_moi), _
                hrPar("@Thang_xet", obj.Thang_xet), _
                hrPar("@ID_luong_da_xet", obj.ID_luong_da_xet)}
        End Function
    End Class
End Namespace

Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>The political data of a staff members (hrHoSoChinhTri): list, add, change, remove.</summary>
    Partial Public Class HoSoChinhTri_BLL
        Public Function Load_HoSoChinhTri(ByVal ID_can_bo As Integer) As DataTable
            ' Chon is a boolean column, false on each row, for the caller to set. Every political
            ' row of the staff member comes back.
            Return UDB.SelectTable("SELECT false AS Chon, t.* FROM hrHoSoChinhTri t WHERE t.ID_can_bo = @ID_can_bo ORDER BY t.ID_can_bo", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        ''' <summary>
        ''' Adds a full record: every column Params supplies except ModifyUserName, plus the
        ''' creation stamp.
        ''' </summary>
        Public Function Insert_HoSoChinhTri(ByVal obj As HoSoChinhTri) As Integer
            ' CreateDate is taken from LOCALTIMESTAMP, the database's local time, not from obj.
            ' The result is the number of rows inserted, not a new key, because ID_can_bo is
            ' supplied from obj. The column list and the VALUES list must stay in the same order.
            Return UDB.Execute("INSERT INTO hrHoSoChinhTri (Can_nang, Cap_bac, Chieu_cao, Chuc_vu_quan_doi, CreateUserName, Dang_vien, Danh_hieu_phong_tang, Doan_vien, Gia_dinh_liet_si, Hang_vien_chuc, Huan_huy_chuong, ID_can_bo, ID_chuc_danh, ID_hoc_ham, ID_hoc_vi, Kien_thuc_an_ninh_quoc_phong, Lich_su_ban_than1, Lich_su_ban_than2, Lich_su_ban_than3, Linh_vuc_cong_tac, Ly_do_xuat_ngu, Muc_do_thuong_tat, Nam_phong_tang_hoc_ham, Ngay_bo_nhiem_chuc_danh, Ngay_nhap_ngu, Ngay_tham_gia_CM, Ngay_vao_dang, Ngay_vao_dang_chinh_thuc, Ngay_vao_doan, Ngay_xuat_ngu, Nhom_mau, Noi_ket_nap_dang, Noi_vao_doan, Phan_tram_thuong_tat, So_the_dang_vien, So_truong_cong_tac, Tham_gia_quan_doi, Tham_gia_to_chuc_chinh_tri_xa_hoi, Thuong_tat, Tieng_dan_toc, Tinh_trang_suc_khoe, Trinh_do_giao_duc_pho_thong, Trinh_do_ly_luan_chinh_tri, Trinh_do_ngoai_ngu, Trinh_do_quan_ly_nha_nuoc, Trinh_do_tin_hoc, CreateDate) " & _
                "VALUES (@Can_nang, @Cap_bac, @Chieu_cao, @Chuc_vu_quan_doi, @CreateUserName, @Dang_vien, @Danh_hieu_phong_tang, @Doan_vien, @Gia_dinh_liet_si, @Hang_vien_chuc, @Huan_huy_chuong, @ID_can_bo, @ID_chuc_danh, @ID_hoc_ham, @ID_hoc_vi, @Kien_thuc_an_ninh_quoc_phong, @Lich_su_ban_than1, @Lich_su_ban_than2, @Lich_su_ban_than3, @Linh_vuc_cong_tac, @Ly_do_xuat_ngu, @Muc_do_thuong_tat, @Nam_phong_tang_hoc_ham, @Ngay_bo_nhiem_chuc_danh, @Ngay_nhap_ngu, @Ngay_tham_gia_CM, @Ngay_vao_dang, @Ngay_vao_dang_chinh_thuc, @Ngay_vao_doan, @Ngay_xuat_ngu, @Nhom_mau, @Noi_ket_nap_dang, @Noi_vao_doan, @Phan_tram_thuong_tat, @So_the_dang_vien, @So_truong_cong_tac, @Tham_gia_quan_doi, @Tham_gia_to_chuc_chinh_tri_xa_hoi, @Thuong_tat, @Tieng_dan_toc, @Tinh_trang_suc_khoe, @Trinh_do_giao_duc_pho_thong, @Trinh_do_ly_luan_chinh_tri, @Trinh_do_ngoai_ngu, @Trinh_do_quan_ly_nha_nuoc, @Trinh_do_tin_hoc, LOCALTIMESTAMP)", Params(obj))
        End Function

        ''' <summary>
        ''' Rewrites all political columns of staff member ID_can_bo from obj, so values that obj
        ''' leaves empty replace what is stored.
        ''' </summary>
        Public Function Update_HoSoChinhTri(ByVal obj As HoSoChinhTri, ByVal ID_can_bo As Integer) As Integer
            ' Set before Params reads obj, so @ID_can_bo in the WHERE clause is this argument
            ' whatever obj held.
            obj.ID_can_bo = ID_can_bo
            ' CreateUserName and CreateDate keep their values; ModifyUserName comes from obj and
            ' ModifyDate from LOCALTIMESTAMP. Every row with the ID is rewritten, and 0 rows come
            ' back when the staff member has no record yet.
            Return UDB.Execute("UPDATE hrHoSoChinhTri SET Can_nang = @Can_nang, Cap_bac = @Cap_bac, Chieu_cao = @Chieu_cao, Chuc_vu_quan_doi = @Chuc_vu_quan_doi, Dang_vien = @Dang_vien, Danh_hieu_phong_tang = @Danh_hieu_phong_tang, Doan_vien = @Doan_vien, Gia_dinh_liet_si = @Gia_dinh_liet_si, Hang_vien_chuc = @Hang_vien_chuc, Huan_huy_chuong = @Huan_huy_chuong, ID_chuc_danh = @ID_chuc_danh, ID_hoc_ham = @ID_hoc_ham, ID_hoc_vi = @ID_hoc_vi, Kien_thuc_an_ninh_quoc_phong = @Kien_thuc_an_ninh_quoc_phong, Lich_su_ban_than1 = @Lich_su_ban_than1, Lich_su_ban_than2 = @Lich_su_ban_than2, Lich_su_ban_than3 = @Lich_su_ban_than3, Linh_vuc_cong_tac = @Linh_vuc_cong_tac, Ly_do_xuat_ngu = @Ly_do_xuat_ngu, ModifyUserName = @ModifyUserName, Muc_do_thuong_tat = @Muc_do_thuong_tat, Nam_phong_tang_hoc_ham = @Nam_phong_tang_hoc_ham, Ngay_bo_nhiem_chuc_danh = @Ngay_bo_nhiem_chuc_danh, Ngay_nhap_ngu = @Ngay_nhap_ngu, Ngay_tham_gia_CM = @Ngay_tham_gia_CM, Ngay_vao_dang = @Ngay_vao_dang, Ngay_vao_dang_chinh_thuc = @Ngay_vao_dang_chinh_thuc, Ngay_vao_doan = @Ngay_vao_doan, Ngay_xuat_ngu = @Ngay_xuat_ngu, Nhom_mau = @Nhom_mau, Noi_ket_nap_dang = @Noi_ket_nap_dang, Noi_vao_doan = @Noi_vao_doan, Phan_tram_thuong_tat = @Phan_tram_thuong_tat, So_the_dang_vien = @So_the_dang_vien, So_truong_cong_tac = @So_truong_cong_tac, Tham_gia_quan_doi = @Tham_gia_quan_doi, Tham_gia_to_chuc_chinh_tri_xa_hoi = @Tham_gia_to_chuc_chinh_tri_xa_hoi, Thuong_tat = @Thuong_tat, Tieng_dan_toc = @Tieng_dan_toc, Tinh_trang_suc_khoe = @Tinh_trang_suc_khoe, Trinh_do_giao_duc_pho_thong = @Trinh_do_giao_duc_pho_thong, Trinh_do_ly_luan_chinh_tri = @Trinh_do_ly_luan_chinh_tri, Trinh_do_ngoai_ngu = @Trinh_do_ngoai_ngu, Trinh_do_quan_ly_nha_nuoc = @Trinh_do_quan_ly_nha_nuoc, Trinh_do_tin_hoc = @Trinh_do_tin_hoc, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE ID_can_bo = @ID_can_bo", Params(obj))
        End Function

        Public Function CheckExist_hrHoSoChinhTri(ByVal ID_can_bo As Integer) As Boolean
            ' True when the staff member has a political record. The caller can choose the Insert_
            ' or Update_ method from it, since an update of a missing record changes nothing.
            Return UDB.SelectTable("SELECT 1 FROM hrHoSoChinhTri WHERE ID_can_bo = @ID_can_bo", hrPar("@ID_can_bo", ID_can_bo)).Rows.Count > 0
        End Function

        ''' <summary>
        ''' Creates a record that holds only the self-history. It is the counterpart of
        ''' Insert_HoSoChinhTri for when only those fields are known.
        ''' </summary>
        Public Function Insert_HoSoChinhTri_LichSuBanThan(ByVal obj As HoSoChinhTri) As Integer
            ' Writes only the key, the three self-history texts and the creator. Every other
            ' column is left for the database to fill with its default or NULL.
            Return UDB.Execute("INSERT INTO hrHoSoChinhTri (ID_can_bo, Lich_su_ban_than1, Lich_su_ban_than2, Lich_su_ban_than3, CreateUserName, CreateDate) VALUES (@ID_can_bo, @Lich_su_ban_than1, @Lich_su_ban_than2, @Lich_su_ban_than3, @CreateUserName, LOCALTIMESTAMP)", Params(obj))
        End Function

        Public Function Update_HoSoChinhTri_LichSuBanThan(ByVal obj As HoSoChinhTri, ByVal ID_can_bo As Integer) As Integer
            obj.ID_can_bo = ID_can_bo
            ' Touches only the three history texts and the modification stamp, so the other
            ' political data in the row stays as it is.
            Return UDB.Execute("UPDATE hrHoSoChinhTri SET Lich_su_ban_than1 = @Lich_su_ban_than1, Lich_su_ban_than2 = @Lich_su_ban_than2, Lich_su_ban_than3 = @Lich_su_ban_than3, ModifyUserName = @ModifyUserName, ModifyDate = LOCALTIMESTAMP WHERE ID_can_bo = @ID_can_bo", Params(obj))
        End Function

        Private Function Params(ByVal obj As HoSoChinhTri) As SqlParameter()
            ' One array serves every statement above, and each statement uses the names it
            ' references. A new column needs a property entry here with the same @name as in the
            ' SQL.
            Return New SqlParameter() {hrPar("@Can_nang", obj.Can_nang), _
                hrPar("@Cap_bac", obj.Cap_bac), _
                hrPar("@Chieu_cao", obj.Chieu_cao), _
                hrPar("@Chuc_vu_quan_doi", obj.Chuc_vu_quan_doi), _
                hrPar("@CreateUserName", obj.CreateUserName), _
                hrPar("@Dang_vien", obj.Dang_vien), _
                hrPar("@Danh_hieu_phong_tang", obj.Danh_hieu_phong_tang), _
                hrPar("@Doan_vien", obj.Doan_vien), _
                hrPar("@Gia_dinh_liet_si", obj.Gia_dinh_liet_si), _
                hrPar("@Hang_vien_chuc", obj.Hang_vien_chuc), _
                hrPar("@Huan_huy_chuong", obj.Huan_huy_chuong), _
                hrPar("@ID_can_bo", obj.ID_can_bo), _
                hrPar("@ID_chuc_danh", obj.ID_chuc_danh), _
                hrPar("@ID_hoc_ham", obj.ID_hoc_ham), _
                hrPar("@ID_hoc_vi", obj.ID_hoc_vi), _
                hrPar("@Kien_thuc_an_ninh_quoc_phong", obj.Kien_thuc_an_ninh_quoc_phong), _
                hrPar("@Lich_su_ban_than1", obj.Lich_su_ban_than1), _
                hrPar("@Lich_su_ban_than2", obj.Lich_su_ban_than2), _
                hrPar("@Lich_su_ban_than3", obj.Lich_su_ban_than3), _
                hrPar("@Linh_vuc_cong_tac", obj.Linh_vuc_cong_tac), _
                hrPar("@Ly_do_xuat_ngu", obj.Ly_do_xuat_ngu), _
                hrPar("@ModifyUserName", obj.ModifyUserName), _
                hrPar("@Muc_do_thuong_tat", obj.Muc_do_thuong_tat), _
                hrPar("@Nam_phong_tang_hoc_ham", obj.Nam_phong_tang_hoc_ham), _
                hrPar("@Ngay_bo_nhiem_chuc_danh", obj.Ngay_bo_nhiem_chuc_danh), _
                hrPar("@Ngay_nhap_ngu", obj.Ngay_nhap_ngu), _
                hrPar("@Ngay_tham_gia_CM", obj.Ngay_tham_gia_CM), _
                hrPar("@Ngay_vao_dang", obj.Ngay_vao_dang), _
                hrPar("@Ngay_vao_dang_chinh_thuc", obj.Ngay_vao_dang_chinh_thuc), _
                hrPar("@Ngay_vao_doan", obj.Ngay_vao_doan), _
                hrPar("@Ngay_xuat_ngu", obj.Ngay_xuat_ngu), _
                hrPar("@Nhom_mau", obj.Nhom_mau), _
                hrPar("@Noi_ket_nap_dang", obj.Noi_ket_nap_dang), _
                hrPar("@Noi_vao_doan", obj.Noi_vao_doan), _
                hrPar("@Phan_tram_thuong_tat", obj.Phan_tram_thuong_tat), _
                hrPar("@So_the_dang_vien", obj.So_the_dang_vien), _
                hrPar("@So_truong_cong_tac", obj.So_truong_cong_tac), _
                hrPar("@Tham_gia_quan_doi", obj.Tham_gia_quan_doi), _
                hrPar("@Tham_gia_to_chuc_chinh_tri_xa_hoi", obj.Tham_gia_to_chuc_chinh_tri_xa_hoi), _
                hrPar("@Thuong_tat", obj.Thuong_tat), _
                hrPar("@Tieng_dan_toc", obj.Tieng_dan_toc), _
                hrPar("@Tinh_trang_suc_khoe", obj.Tinh_trang_suc_khoe), _
                hrPar("@Trinh_do_giao_duc_pho_thong", obj.Trinh_do_giao_duc_pho_thong), _
                hrPar("@Trinh_do_ly_luan_chinh_tri", obj.Trinh_do_ly_luan_chinh_tri), _
                hrPar("@Trinh_do_ngoai_ngu", obj.Trinh_do_ngoai_ngu), _
                hrPar("@Trinh_do_quan_ly_nha_nuoc", obj.Trinh_do_quan_ly_nha_nuoc), _
                hrPar("@Trinh_do_tin_hoc", obj.Trinh_do_tin_hoc)}
        End Function
    End Class
End Namespace

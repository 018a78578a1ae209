Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>The main dossier of a staff members (hrHoSoChinh): list, add, change, remove.</summary>
    Partial Public Class HoSoChinh_BLL
        Public Function Load_HoSoChinh(ByVal ID_can_bo As Integer) As DataTable
            ' The LEFT JOINs keep the dossier when its department or gender has no matching row;
            ' Ten_phong_ban or Gioi_tinh is then null. Chon is a boolean column, false on each
            ' row, for the grid to set.
            Return UDB.SelectTable("SELECT false AS Chon, h.*, pb.Ten_phong_ban, gt.Gioi_tinh FROM hrHoSoChinh h LEFT JOIN hrPhongBan pb ON pb.ID_phong_ban = h.ID_phong_ban LEFT JOIN hrGioiTinh gt ON gt.ID_gioi_tinh = h.ID_gioi_tinh WHERE h.ID_can_bo = @ID_can_bo ORDER BY h.ID_can_bo", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        Public Function Load_HoSoChinh_List(ByVal ID_phong_ban_list As String) As DataTable
            ' An empty list or '0' returns every dossier. Any other text goes to hr_id_list, and a
            ' dossier is kept when its ID_phong_ban is among the IDs that call gives. Results are
            ' ordered by name.
            Return UDB.SelectTable("SELECT false AS Chon, h.*, pb.Ten_phong_ban, gt.Gioi_tinh FROM hrHoSoChinh h LEFT JOIN hrPhongBan pb ON pb.ID_phong_ban = h.ID_phong_ban LEFT JOIN hrGioiTinh gt ON gt.ID_gioi_tinh = h.ID_gioi_tinh WHERE (@ID_phong_ban_list IN ('', '0') OR h.ID_phong_ban = ANY (hr_id_list(@ID_phong_ban_list))) ORDER BY h.Ho_ten", hrPar("@ID_phong_ban_list", ID_phong_ban_list))
        End Function

        Public Function Load_HoSoChinh_TheoMa(ByVal Ma_can_bo As String) As DataTable
            ' Looks up by staff code instead of ID. Every dossier with that code is returned, with
            ' the same joins as Load_HoSoChinh.
            Return UDB.SelectTable("SELECT false AS Chon, h.*, pb.Ten_phong_ban, gt.Gioi_tinh FROM hrHoSoChinh h LEFT JOIN hrPhongBan pb ON pb.ID_phong_ban = h.ID_phong_ban LEFT JOIN hrGioiTinh gt ON gt.ID_gioi_tinh = h.ID_gioi_tinh WHERE h.Ma_can_bo = @Ma_can_bo ORDER BY h.ID_can_bo", hrPar("@Ma_can_bo", Ma_can_bo))
        End Function

        Public Function Load_HoSoChinh_Print_Mau2C(ByVal ID_can_bo As Integer) As DataTable
            ' to_char formats Ngay_sinh as DD/MM/YYYY text, so in this table it is a string,
            ' unlike in the other loads. The political data comes from hrHoSoChinhTri by LEFT
            ' JOIN: without a political record those columns are null, except Gia_dinh_liet_si,
            ' which COALESCE turns into 0.
            Return UDB.SelectTable("SELECT h.Bi_danh, h.Chi_nhanh_ngan_hang, h.Co_so_BHXH_khong, h.Dia_chi_noi_o, h.Dia_chi_que_quan, h.Dien_thoai_co_quan, h.Dien_thoai_nha_rieng, h.Don_vi_quan_ly_tcn, h.Email, h.Ghi_chu_BHXH, h.Ho_ten, h.ID_can_bo, h.ID_dan_toc, h.ID_gioi_tinh, h.ID_huyen_noi_o, h.ID_huyen_noi_sinh, h.ID_huyen_que_quan, h.ID_huyen_thuong_tru, h.ID_phong_ban, h.ID_quoc_tich, h.ID_thanh_phan_ban_than, h.ID_thanh_phan_gia_dinh, h.ID_tinh_noi_o, h.ID_tinh_noi_sinh, h.ID_tinh_que_quan, h.ID_tinh_thuong_tru, h.ID_tinh_trang_hon_nhan, h.ID_ton_giao, h.ID_trang_thai_lam_viec, h.Ma_can_bo, h.Ma_so_tcn, h.Ngay_cap_so_BHXH, h.Ngay_cap_tcn, h.Ngay_tham_gia_BHXH, h.Noi_cap_CMND, h.Noi_cap_so_BHXH, h.So_CMND, h.So_so_BHXH, h.So_tai_khoan_ngan_hang, h.Ten_ngan_hang, h.Tham_gia_BHXH, h.Trang_thai_lam_viec, h.url_anh, h.Ke_khai_tai_san, h.Ghi_chu_ke_khai_tai_san, to_char(h.Ngay_sinh, 'DD/MM/YYYY') AS Ngay_sinh, pb.Ten_phong_ban, gt.Gioi_tinh, ct.Chuc_vu_quan_doi, ct.Dang_vien, ct.Doan_vien, COALESCE(ct.Gia_dinh_liet_si, 0) AS Gia_dinh_liet_si, ct.Hang_vien_chuc, ct.Huan_huy_chuong, ct.ID_chuc_danh, ct.ID_hoc_ham, ct.ID_hoc_vi, ct.Kien_thuc_an_ninh_quoc_phong, ct.Lich_su_ban_than1, ct.Lich_su_ban_than2, ct.Lich_su_ban_than3, ct.Linh_vuc_cong_tac, ct.Ly_do_xuat_ngu, ct.Nam_phong_tang_hoc_ham, ct.Ngay_bo_nhiem_chuc_danh, ct.Ngay_vao_doan, ct.Noi_ket_nap_dang, ct.Noi_vao_doan, ct.Phan_tram_thuong_tat, ct.So_the_dang_vien, ct.Tham_gia_quan_doi, ct.Thuong_tat, ct.Tieng_dan_toc FROM hrHoSoChinh h LEFT JOIN hrPhongBan pb ON pb.ID_phong_ban = h.ID_phong_ban LEFT JOIN hrGioiTinh gt ON gt.ID_gioi_tinh = h.ID_gioi_tinh LEFT JOIN hrHoSoChinhTri ct ON ct.ID_can_bo = h.ID_can_bo WHERE h.ID_can_bo = @ID_can_bo ORDER BY h.ID_can_bo", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        ''' <summary>
        ''' Staff list that also carries, for each person, one position and one contract.
        ''' </summary>
        Public Function Load_HoSoChinh_BoNhiemChucVu_List(ByVal ID_phong_ban_list As String) As DataTable
            ' Each LATERAL subquery runs per dossier. One takes the effective contract
            ' (Hieu_luc_hop_dong = 1) with the latest start; the other takes the effective
            ' appointment (Trang_thai_hieu_luc = 1) with the latest Tu_ngay_bo_nhiem. LIMIT 1
            ' keeps one row per staff member, so of two effective contracts the one that started
            ' later is shown. LEFT JOIN ... ON true keeps staff with neither, with those columns
            ' null. The department filter is the same as in Load_HoSoChinh_List.
            Return UDB.SelectTable("SELECT false AS Chon, h.*, pb.Ten_phong_ban, gt.Gioi_tinh, bn.ID_chuc_vu, cv.Ten_chuc_vu, hd.ID_loai_hop_dong, hd.Ngay_bat_dau_hop_dong, hd.Hieu_luc_hop_dong FROM hrHoSoChinh h LEFT JOIN hrPhongBan pb ON pb.ID_phong_ban = h.ID_phong_ban LEFT JOIN hrGioiTinh gt ON gt.ID_gioi_tinh = h.ID_gioi_tinh LEFT JOIN LATERAL (SELECT b.ID_loai_hop_dong, b.Ngay_bat_dau_hop_dong, b.Hieu_luc_hop_dong FROM hrBienCheHopDong b WHERE b.ID_can_bo = h.ID_can_bo AND b.Hieu_luc_hop_dong = 1 ORDER BY b.Ngay_bat_dau_hop_dong DESC LIMIT 1) hd ON true LEFT JOIN LATERAL (SELECT b.ID_chuc_vu FROM hrBoNhiemChucVu b WHERE b.ID_can_bo = h.ID_can_bo AND b.Trang_thai_hieu_luc = 1 ORDER BY b.Tu_ngay_bo_nhiem DESC LIMIT 1) bn ON true LEFT JOIN hrChucVu cv ON cv.ID_chuc_vu = bn.ID_chuc_vu WHERE (@ID_phong_ban_list IN ('', '0') OR h.ID_phong_ban = ANY (hr_id_list(@ID_phong_ban_list))) ORDER BY h.Ho_ten", hrPar("@ID_phong_ban_list", ID_phong_ban_list))
        End Function

        Public Function CheckExist_MaCanBo(ByVal Ma_can_bo As String, ByVal ID_can_bo As Integer) As Boolean
            ' The dossier's own row is skipped, so saving staff member 12 with an unchanged code
            ' gives false. The result is true only when another dossier already has the code; for
            ' a new dossier, pass an ID that no dossier has.
            Return UDB.SelectTable("SELECT 1 FROM hrHoSoChinh WHERE Ma_can_bo = @Ma_can_bo AND ID_can_bo <> @ID_can_bo", hrPar("@Ma_can_bo", Ma_can_bo), hrPar("@ID_can_bo", ID_can_bo)).Rows.Count > 0
        End Function

        Public Function Import_CheckExist_MaCanBo(ByVal Ma_can_bo As String) As Boolean
            ' No row is excluded here: during an import any dossier with the code counts. That
            ' lets the caller choose between Update_HoSoChinh_TheoMa and Insert_HoSoChinh.
            Return UDB.SelectTable("SELECT 1 FROM hrHoSoChinh WHERE Ma_can_bo = @Ma_can_bo", hrPar("@Ma_can_bo", Ma_can_bo)).Rows.Count > 0
        End Function

        Public Function Insert_HoSoChinh(ByVal obj As HoSoChinh) As Integer
            ' RETURNING ID_can_bo hands the new key to ExecuteScalar, and CInt returns it.
            ' CreateDate comes from LOCALTIMESTAMP, and UserName and PassWord are stored as obj
            ' holds them.
            Return CInt(UDB.ExecuteScalar("INSERT INTO hrHoSoChinh (Bi_danh, Chi_nhanh_ngan_hang, Co_so_BHXH_khong, CreateUserName, Dia_chi_noi_o, Dia_chi_noi_sinh, Dia_chi_que_quan, Dia_chi_thuong_tru, Dien_thoai_co_quan, Dien_thoai_di_dong, Dien_thoai_nha_rieng, Don_vi_quan_ly_tcn, Email, Ghi_chu_BHXH, Ho_ten, ID_dan_toc, ID_gioi_tinh, ID_huyen_noi_o, ID_huyen_noi_sinh, ID_huyen_que_quan, ID_huyen_thuong_tru, ID_phong_ban, ID_quoc_tich, ID_thanh_phan_ban_than, ID_thanh_phan_gia_dinh, ID_tinh_noi_o, ID_tinh_noi_sinh, ID_tinh_que_quan, ID_tinh_thuong_tru, ID_tinh_trang_hon_nhan, ID_ton_giao, ID_trang_thai_lam_viec, Ma_can_bo, Ma_so_tcn, Ngay_cap_CMND, Ngay_cap_so_BHXH, Ngay_cap_tcn, Ngay_sinh, Ngay_tham_gia_BHXH, Noi_cap_CMND, Noi_cap_so_BHXH, So_CMND, So_so_BHXH, So_tai_khoan_ngan_hang, Ten_goi_khac, Ten_ngan_hang, Tham_gia_BHXH, Trang_thai_lam_viec, url_anh, Ke_khai_tai_san, Ghi_chu_ke_khai_tai_san, UserName, PassWord, CreateDate) " & _
                "VALUES (@Bi_danh, @Chi_nhanh_ngan_hang, @Co_so_BHXH_khong, @CreateUserName, @Dia_chi_noi_o, @Dia_chi_noi_sinh, @Dia_chi_que_quan, @Dia_chi_thuong_tru, @Dien_thoai_co_quan, @Dien_thoai_di_dong, @Dien_thoai_nha_rieng, @Don_vi_quan_ly_tcn, @Email, @Ghi_chu_BHXH, @Ho_ten, @ID_dan_toc, @ID_gioi_tinh, @ID_huyen_noi_o, @ID_huyen_noi_sinh, @ID_huyen_que_quan, @ID_huyen_thuong_tru, @ID_phong_ban, @ID_quoc_tich, @ID_thanh_phan_ban_than, @ID_thanh_phan_gia_dinh, @ID_tinh_noi_o, @ID_tinh_noi_sinh, @ID_tinh_que_quan, @ID_tinh_thuong_tru, @ID_tinh_trang_hon_nhan, @ID_ton_giao, @ID_trang_thai_lam_viec, @Ma_can_bo, @Ma_so_tcn, @Ngay_cap_CMND, @Ngay_cap_so_BHXH, @Ngay_cap_tcn, @Ngay_sinh, @Ngay_tham_gia_BHXH, @Noi_cap_CMND, @Noi_cap_so_BHXH, @So_CMND, @So_so_BHXH, @So_tai_khoan_ngan_hang, @Ten_goi_khac, @Ten_ngan_hang, @Tham_gia_BHXH, @Trang_thai_lam_viec, @url_anh, @Ke_khai_tai_san, @Ghi_chu_ke_khai_tai_san, @UserName, @PassWord, LOCALTIMESTAMP) RETURNING ID_can_bo", Params(obj)))
        End Function

        Public Function Update_HoSoChinh(ByVal obj As HoSoChinh, ByVal ID_can_bo As Integer) As Integer
            ' Set before Params reads obj, so the WHERE clause targets this argument whatever obj
            ' held.
            obj.ID_can_bo = ID_can_bo
            ' Every column except the creation fields is rewritten, login name and password
            ' included. obj must therefore carry current values for the fields the form does not
            ' edit, or they are overwritten.
            Return UDB.Execute("UPDATE hrHoSoChinh SET Bi_danh = @Bi_danh, Chi_nhanh_ngan_hang = @Chi_nhanh_ngan_hang, Co_so_BHXH_khong = @Co_so_BHXH_khong, Dia_chi_noi_o = @Dia_chi_noi_o, Dia_chi_noi_sinh = @Dia_chi_noi_sinh, Dia_chi_que_quan = @Dia_chi_que_quan, Dia_chi_thuong_tru = @Dia_chi_thuong_tru, Dien_thoai_co_quan = @Dien_thoai_co_quan, Dien_thoai_di_dong = @Dien_thoai_di_dong, Dien_thoai_nha_rieng = @Dien_thoai_nha_rieng, Don_vi_quan_ly_tcn = @Don_vi_quan_ly_tcn, Email = @Email, Ghi_chu_BHXH = @Ghi_chu_BHXH, Ho_ten = @Ho_ten, ID_dan_toc = @ID_dan_toc, ID_gioi_tinh = @ID_gioi_tinh, ID_huyen_noi_o = @ID_huyen_noi_o, ID_huyen_noi_sinh = @ID_huyen_noi_sinh, ID_huyen_que_quan = @ID_huyen_que_quan, ID_huyen_thuong_tru = @ID_huyen_thuong_tru, ID_phong_ban = @ID_phong_ban, ID_quoc_tich = @ID_quoc_tich, ID_thanh_phan_ban_than = @ID_thanh_phan_ban_than, ID_thanh_phan_gia_dinh = @ID_thanh_phan_gia_dinh, ID_tinh_noi_o = @ID_tinh_noi_o, ID_tinh_noi_sinh = @ID_tinh_noi_sinh, ID_tinh_que_quan = @ID_tinh_que_quan, ID_tinh_thuong_tru = @ID_tinh_thuong_tru, ID_tinh_trang_hon_nhan = @ID_tinh_trang_hon_nhan, ID_ton_giao = @ID_ton_giao, ID_trang_thai_lam_viec = @ID_trang_thai_lam_viec, Ma_can_bo = @Ma_can_bo, Ma_so_tcn = @Ma_so_tcn, ModifyUserName = @ModifyUserName, Ngay_cap_CMND = @Ngay_cap_CMND, Ngay_cap_so_BHXH = @Ngay_cap_so_BHXH, Ngay_cap_tcn = @Ngay_cap_tcn, Ngay_sinh = @Ngay_sinh, Ngay_tham_gia_BHXH = @Ngay_tham_gia_BHXH, Noi_cap_CMND = @Noi_cap_CMND, Noi_cap_so_BHXH = @Noi_cap_so_BHXH, So_CMND = @So_CMND, So_so_BHXH = @So_so_BHXH, So_tai_khoan_ngan_hang = @So_tai_khoan_ngan_hang, Ten_goi_khac = @Ten_goi_khac, Ten_ngan_hang = @Ten_ngan_hang, Tham_gia_BHXH = @Tham_gia_BHXH, Trang_thai_lam_viec = @Trang_thai_lam_viec, url_anh = @url_anh, Ke_khai_tai_san = @Ke_khai_tai_san, Ghi_chu_ke_khai_tai_san = @Ghi_chu_ke_khai_tai_san, UserName = @UserName, PassWord = @PassWord, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE ID_can_bo = @ID_can_bo", Params(obj))
        End Function

        Public Function Delete_HoSoChinh(ByVal ID_can_bo As Integer) As Integer
            ' Deletes only the hrHoSoChinh row; this statement does not touch other tables keyed
            ' on ID_can_bo, such as hrHoSoChinhTri.
            Return UDB.Execute("DELETE FROM hrHoSoChinh WHERE ID_can_bo = @ID_can_bo", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        ''' <summary>Changes, by the staff code, the columns that an imported sheet holds (Columns).</summary>
        Public Function Update_HoSoChinh_TheoMa(ByVal obj As HoSoChinh, ByVal Columns As DataColumnCollection) As Integer
            ' The SET text is split at each comma into pieces such as " Email = @Email". A piece
            ' is kept when the name before '=' is a column of Columns, and the ModifyUserName
            ' piece is always kept. For Columns Ma_can_bo, Ho_ten and Email, the result is the
            ' Email, Ho_ten, Ma_can_bo and ModifyUserName pieces, in the order of the text. With
            ' no matching column, only ModifyUserName remains.
            Dim sets = "Bi_danh = @Bi_danh, Chi_nhanh_ngan_hang = @Chi_nhanh_ngan_hang, Co_so_BHXH_khong = @Co_so_BHXH_khong, Dia_chi_noi_o = @Dia_chi_noi_o, Dia_chi_noi_sinh = @Dia_chi_noi_sinh, Dia_chi_que_quan = @Dia_chi_que_quan, Dia_chi_thuong_tru = @Dia_chi_thuong_tru, Dien_thoai_co_quan = @Dien_thoai_co_quan, Dien_thoai_di_dong = @Dien_thoai_di_dong, Dien_thoai_nha_rieng = @Dien_thoai_nha_rieng, Don_vi_quan_ly_tcn = @Don_vi_quan_ly_tcn, Email = @Email, Ghi_chu_BHXH = @Ghi_chu_BHXH, Ho_ten = @Ho_ten, ID_dan_toc = @ID_dan_toc, ID_gioi_tinh = @ID_gioi_tinh, ID_huyen_noi_o = @ID_huyen_noi_o, ID_huyen_noi_sinh = @ID_huyen_noi_sinh, ID_huyen_que_quan = @ID_huyen_que_quan, ID_huyen_thuong_tru = @ID_huyen_thuong_tru, ID_phong_ban = @ID_phong_ban, ID_quoc_tich = @ID_quoc_tich, ID_thanh_phan_ban_than = @ID_thanh_phan_ban_than, ID_thanh_phan_gia_dinh = @ID_thanh_phan_gia_dinh, ID_tinh_noi_o = @ID_tinh_noi_o, ID_tinh_noi_sinh = @ID_tinh_noi_sinh, ID_tinh_que_quan = @ID_tinh_que_quan, ID_tinh_thuong_tru = @ID_tinh_thuong_tru, ID_tinh_trang_hon_nhan = @ID_tinh_trang_hon_nhan, ID_ton_giao = @ID_ton_giao, ID_trang_thai_lam_viec = @ID_trang_thai_lam_viec, Ma_can_bo = @Ma_can_bo, Ma_so_tcn = @Ma_so_tcn, ModifyUserName = @ModifyUserName, Ngay_cap_CMND = @Ngay_cap_CMND, Ngay_cap_so_BHXH = @Ngay_cap_so_BHXH, Ngay_cap_tcn = @Ngay_cap_tcn, Ngay_sinh = @Ngay_sinh, Ngay_tham_gia_BHXH = @Ngay_tham_gia_BHXH, Noi_cap_CMND = @Noi_cap_CMND, Noi_cap_so_BHXH = @Noi_cap_so_BHXH, So_CMND = @So_CMND, So_so_BHXH = @So_so_BHXH, So_tai_khoan_ngan_hang = @So_tai_khoan_ngan_hang, Ten_goi_khac = @Ten_goi_khac, Ten_ngan_hang = @Ten_ngan_hang, Tham_gia_BHXH = @Tham_gia_BHXH, Trang_thai_lam_viec = @Trang_thai_lam_viec, url_anh = @url_anh, Ke_khai_tai_san = @Ke_khai_tai_san, Ghi_chu_ke_khai_tai_san = @Ghi_chu_ke_khai_tai_san, UserName = @UserName, PassWord = @PassWord".Split(","c).Where(Function(x) Columns.Contains(x.Split("="c)(0).Trim) OrElse x.Contains("ModifyUserName"))
            ' Rows are found by Ma_can_bo, not by ID, and @Ma_can_bo comes from obj even when
            ' Columns lacks it. Every dossier with the code changes, and 0 comes back when none
            ' has it. Params supplies all values, so every kept piece finds its parameter.
            Return UDB.Execute("UPDATE hrHoSoChinh SET " & String.Join(",", sets) & ", ModifyDate = LOCALTIMESTAMP WHERE Ma_can_bo = @Ma_can_bo", Params(obj))
        End Function

        Public Function Update_HoSoChinh_KeKhaiTaiSan(ByVal ID_can_bo As Integer, ByVal Ke_khai_tai_san As Boolean, ByVal Ghi_chu_ke_khai_tai_san As String) As Integer
            ' Only the asset-declaration flag and its note change; no modification stamp is
            ' written.
            Return UDB.Execute("UPDATE hrHoSoChinh SET Ke_khai_tai_san = @Ke_khai_tai_san, Ghi_chu_ke_khai_tai_san = @Ghi_chu_ke_khai_tai_san WHERE ID_can_bo = @ID_can_bo", hrPar("@ID_can_bo", ID_can_bo), hrPar("@Ke_khai_tai_san", Ke_khai_tai_san), hrPar("@Ghi_chu_ke_khai_tai_san", Ghi_chu_ke_khai_tai_san))
        End Function

        Public Function Update_HoSoChinh_ThuyenChuyen(ByVal obj As QuyetDinh) As Integer
            ' Moves the staff member to the decision's new department (ID_phong_ban_moi) and
            ' stamps who made the change and when.
            Return UDB.Execute("UPDATE hrHoSoChinh SET ID_phong_ban = @ID_phong_ban_moi, ModifyUserName = @ModifyUserName, ModifyDate = LOCALTIMESTAMP WHERE ID_can_bo = @ID_can_bo", hrPar("@ID_phong_ban_moi", obj.ID_phong_ban_moi), hrPar("@ModifyUserName", obj.ModifyUserName), hrPar("@ID_can_bo", obj.ID_can_bo))
        End Function

        Public Function Update_HoSoChinh_TrangThaiLamViec(ByVal obj As QuyetDinh) As Integer
            ' Writes the decision's new working-status ID together with the modification stamp; no
            ' other column changes.
            Return UDB.Execute("UPDATE hrHoSoChinh SET ID_trang_thai_lam_viec = @ID_trang_thai_lam_viec_moi, ModifyUserName = @ModifyUserName, ModifyDate = LOCALTIMESTAMP WHERE ID_can_bo = @ID_can_bo", hrPar("@ID_trang_thai_lam_viec_moi", obj.ID_trang_thai_lam_viec_moi), hrPar("@ModifyUserName", obj.ModifyUserName), hrPar("@ID_can_bo", obj.ID_can_bo))
        End Function

        Public Function Update_TaiKhoanDangNhap(ByVal ID_can_bo As Integer, ByVal UserName As String, ByVal PassWord As String) As Integer
            ' The login name and password are written as passed, with no modification stamp; the
            ' result is 0 rows when no dossier has the ID.
            Return UDB.Execute("UPDATE hrHoSoChinh SET UserName = @UserName, PassWord = @PassWord WHERE ID_can_bo = @ID_can_bo", hrPar("@ID_can_bo", ID_can_bo), hrPar("@UserName", UserName), hrPar("@PassWord", PassWord))
        End Function

        Private Function Params(ByVal obj As HoSoChinh) As SqlParameter()
            ' One array serves the insert, the full update and the by-code update, so each SET
            ' piece that Update_HoSoChinh_TheoMa may keep has its parameter here. A new column
            ' needs an entry here with the same @name as in every statement that uses it.
            Return New SqlParameter() {hrPar("@Bi_danh", obj.Bi_danh), _
                hrPar("@Chi_nhanh_ngan_hang", obj.Chi_nhanh_ngan_hang), _
                hrPar("@Co_so_BHXH_khong", obj.Co_so_BHXH_khong), _
                hrPar("@CreateUserName", obj.CreateUserName), _
                hrPar("@Dia_chi_noi_o", obj.Dia_chi_noi_o), _
                hrPar("@Dia_chi_noi_sinh", obj.Dia_chi_noi_sinh), _
                hrPar("@Dia_chi_que_quan", obj.Dia_chi_que_quan), _
                hrPar("@Dia_chi_thuong_tru", obj.Dia_chi_thuong_tru), _
                hrPar("@Dien_thoai_co_quan", obj.Dien_thoai_co_quan), _
                hrPar("@Dien_thoai_di_dong", obj.Dien_thoai_di_dong), _
                hrPar("@Dien_thoai_nha_rieng", obj.Dien_thoai_nha_rieng), _
                hrPar("@Don_vi_quan_ly_tcn", obj.Don_vi_quan_ly_tcn), _
                hrPar("@Email", obj.Email), _
                hrPar("@Ghi_chu_BHXH", obj.Ghi_chu_BHXH), _
                hrPar("@Ho_ten", obj.Ho_ten), _
                hrPar("@ID_can_bo", obj.ID_can_bo), _
                hrPar("@ID_dan_toc", obj.ID_dan_toc), _
                hrPar("@ID_gioi_tinh", obj.ID_gioi_tinh), _
                hrPar("@ID_huyen_noi_o", obj.ID_huyen_noi_o), _
                hrPar("@ID_huyen_noi_sinh", obj.ID_huyen_noi_sinh), _
                hrPar("@ID_huyen_que_quan", obj.ID_huyen_que_quan), _
                hrPar("@ID_huyen_thuong_tru", obj.ID_huyen_thuong_tru), _
                hrPar("@ID_phong_ban", obj.ID_phong_ban), _
                hrPar("@ID_quoc_tich", obj.ID_quoc_tich), _
                hrPar("@ID_thanh_phan_ban_than", obj.ID_thanh_phan_ban_than), _
                hrPar("@ID_thanh_phan_gia_dinh", obj.ID_thanh_phan_gia_dinh), _
                hrPar("@ID_tinh_noi_o", obj.ID_tinh_noi_o), _
                hrPar("@ID_tinh_noi_sinh", obj.ID_tinh_noi_sinh), _
                hrPar("@ID_tinh_que_quan", obj.ID_tinh_que_quan), _
                hrPar("@ID_tinh_thuong_tru", obj.ID_tinh_thuong_tru), _
                hrPar("@ID_tinh_trang_hon_nhan", obj.ID_tinh_trang_hon_nhan), _
                hrPar("@ID_ton_giao", obj.ID_ton_giao), _
                hrPar("@ID_trang_thai_lam_viec", obj.ID_trang_thai_lam_viec), _
                hrPar("@Ma_can_bo", obj.Ma_can_bo), _
                hrPar("@Ma_so_tcn", obj.Ma_so_tcn), _
                hrPar("@ModifyUserName", obj.ModifyUserName), _
                hrPar("@Ngay_cap_CMND", obj.Ngay_cap_CMND), _
                hrPar("@Ngay_cap_so_BHXH", obj.Ngay_cap_so_BHXH), _
                hrPar("@Ngay_cap_tcn", obj.Ngay_cap_tcn), _
                hrPar("@Ngay_sinh", obj.Ngay_sinh), _
                hrPar("@Ngay_tham_gia_BHXH", obj.Ngay_tham_gia_BHXH), _
                hrPar("@Noi_cap_CMND", obj.Noi_cap_CMND), _
                hrPar("@Noi_cap_so_BHXH", obj.Noi_cap_so_BHXH), _
                hrPar("@So_CMND", obj.So_CMND), _
                hrPar("@So_so_BHXH", obj.So_so_BHXH), _
                hrPar("@So_tai_khoan_ngan_hang", obj.So_tai_khoan_ngan_hang), _
                hrPar("@Ten_goi_khac", obj.Ten_goi_khac), _
                hrPar("@Ten_ngan_hang", obj.Ten_ngan_hang), _
                hrPar("@Tham_gia_BHXH", obj.Tham_gia_BHXH), _
                hrPar("@Trang_thai_lam_viec", obj.Trang_thai_lam_viec), _
                hrPar("@url_anh", obj.url_anh), _
                hrPar("@Ke_khai_tai_san", obj.Ke_khai_tai_san), _
                hrPar("@Ghi_chu_ke_khai_tai_san", obj.Ghi_chu_ke_khai_tai_san), _
                hrPar("@UserName", obj.UserName), _
                hrPar("@PassWord", obj.PassWord)}
        End Function
    End Class
End Namespace

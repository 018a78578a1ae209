-- 006_CYRITOR (personnel), part A: the tables of the staff dossier's records, contracts, posts,
-- training, rewards, discipline and salary; the field chooser; the rights that build CYRITOR's menus.
-- Tables another file may also create are made with CREATE TABLE IF NOT EXISTS + ADD COLUMN IF NOT EXISTS.

CREATE TABLE IF NOT EXISTS hrBaoHiemQuanTrinh (ID_bao_hiem serial PRIMARY KEY);
ALTER TABLE hrBaoHiemQuanTrinh ADD COLUMN IF NOT EXISTS CreateDate timestamp, ADD COLUMN IF NOT EXISTS CreateUserName varchar(500), ADD COLUMN IF NOT EXISTS Den_ngay_bao_hiem timestamp, ADD COLUMN IF NOT EXISTS Dien_giai_bao_hiem varchar(500), ADD COLUMN IF NOT EXISTS Dong_tai_don_vi bit_ NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS He_so_luong_dong_bhxh numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS ID_can_bo integer, ADD COLUMN IF NOT EXISTS ID_loai_phat_sinh integer, ADD COLUMN IF NOT EXISTS ModifyDate timestamp, ADD COLUMN IF NOT EXISTS ModifyUserName varchar(500), ADD COLUMN IF NOT EXISTS So_thang_dong_bao_hiem integer, ADD COLUMN IF NOT EXISTS So_tien_dong_bao_hiem numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS Tu_ngay_bao_hiem timestamp, ADD COLUMN IF NOT EXISTS Ty_le_dong_BHXH numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS Ty_le_dong_BHYT numeric DEFAULT 0;

CREATE TABLE IF NOT EXISTS hrBienCheHopDong (ID_bien_che_hop_dong serial PRIMARY KEY);
ALTER TABLE hrBienCheHopDong ADD COLUMN IF NOT EXISTS Co_quan_quyet_dinh_hop_dong varchar(500), ADD COLUMN IF NOT EXISTS Ghi_chu_hop_dong varchar(500), ADD COLUMN IF NOT EXISTS Hieu_luc_hop_dong bit_ NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS ID_can_bo integer, ADD COLUMN IF NOT EXISTS ID_loai_hop_dong integer, ADD COLUMN IF NOT EXISTS Ngay_bat_dau_hop_dong timestamp, ADD COLUMN IF NOT EXISTS Ngay_ket_thuc_hop_dong timestamp, ADD COLUMN IF NOT EXISTS Ngay_quyet_dinh_hop_dong timestamp, ADD COLUMN IF NOT EXISTS So_quyet_dinh_hop_dong varchar(500), ADD COLUMN IF NOT EXISTS Thoi_han_hop_dong integer, ADD COLUMN IF NOT EXISTS CreateUserName varchar(500), ADD COLUMN IF NOT EXISTS ModifyUserName varchar(500), ADD COLUMN IF NOT EXISTS ModifyDate timestamp, ADD COLUMN IF NOT EXISTS CreateDate timestamp;

CREATE TABLE IF NOT EXISTS hrBoNhiemChucVu (ID_bo_nhiem_chuc_vu serial PRIMARY KEY);
ALTER TABLE hrBoNhiemChucVu ADD COLUMN IF NOT EXISTS Co_quan_quyet_dinh_bo_nhiem varchar(500), ADD COLUMN IF NOT EXISTS CreateDate timestamp, ADD COLUMN IF NOT EXISTS CreateUserName varchar(500), ADD COLUMN IF NOT EXISTS Den_ngay_bo_nhiem timestamp, ADD COLUMN IF NOT EXISTS Ghi_chu_chuc_vu varchar(500), ADD COLUMN IF NOT EXISTS He_so_phu_cap_chuc_vu numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS ID_can_bo integer, ADD COLUMN IF NOT EXISTS ID_chuc_vu integer, ADD COLUMN IF NOT EXISTS ID_hinh_thuc_bo_nhiem integer, ADD COLUMN IF NOT EXISTS ID_phong_ban_chuc_vu integer, ADD COLUMN IF NOT EXISTS Kiem_nhiem bit_ NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS ModifyDate timestamp, ADD COLUMN IF NOT EXISTS ModifyUserName varchar(500), ADD COLUMN IF NOT EXISTS Ngay_quyet_dinh_bo_nhiem timestamp, ADD COLUMN IF NOT EXISTS Nguoi_quyet_dinh_bo_nhiem varchar(500), ADD COLUMN IF NOT EXISTS So_quyet_dinh_bo_nhiem varchar(500), ADD COLUMN IF NOT EXISTS Trang_thai_hieu_luc bit_ NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS Tu_ngay_bo_nhiem timestamp;

CREATE TABLE IF NOT EXISTS hrChucVuDangDoan (ID_chuc_vu_dang_doan serial PRIMARY KEY);
ALTER TABLE hrChucVuDangDoan ADD COLUMN IF NOT EXISTS Co_quan_don_vi_dang_doan varchar(500), ADD COLUMN IF NOT EXISTS CreateUserName varchar(500), ADD COLUMN IF NOT EXISTS Den_ngay_dang_doan timestamp, ADD COLUMN IF NOT EXISTS Ghi_chu_dang_doan varchar(500), ADD COLUMN IF NOT EXISTS ID_can_bo integer, ADD COLUMN IF NOT EXISTS ID_chuc_vu_dang integer, ADD COLUMN IF NOT EXISTS Loai_dam_nhiem_dang_doan bit_ NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS ModifyUserName varchar(500), ADD COLUMN IF NOT EXISTS Tu_ngay_dang_doan timestamp, ADD COLUMN IF NOT EXISTS ModifyDate timestamp, ADD COLUMN IF NOT EXISTS CreateDate timestamp;

CREATE TABLE IF NOT EXISTS hrCongTacNuocNgoai (ID_cong_tac_NN serial PRIMARY KEY);
ALTER TABLE hrCongTacNuocNgoai ADD COLUMN IF NOT EXISTS Co_quan_quyet_dinh_cong_tac_NN varchar(500), ADD COLUMN IF NOT EXISTS CreateDate timestamp, ADD COLUMN IF NOT EXISTS CreateUserName varchar(500), ADD COLUMN IF NOT EXISTS Den_ngay_cong_tac_NN timestamp, ADD COLUMN IF NOT EXISTS Ghi_chu_cong_tac_NN varchar(500), ADD COLUMN IF NOT EXISTS ID_can_bo integer, ADD COLUMN IF NOT EXISTS ID_quoc_gia_cong_tac_NN integer, ADD COLUMN IF NOT EXISTS Ly_do_cong_tac_NN varchar(500), ADD COLUMN IF NOT EXISTS ModifyDate timestamp, ADD COLUMN IF NOT EXISTS ModifyUserName varchar(500), ADD COLUMN IF NOT EXISTS Nguon_kinh_phi_cong_tac_NN varchar(500), ADD COLUMN IF NOT EXISTS Tu_ngay_cong_tac_NN timestamp;

CREATE TABLE IF NOT EXISTS hrCongTacSauDaiHoc (ID_cong_tac_SDH serial PRIMARY KEY);
ALTER TABLE hrCongTacSauDaiHoc ADD COLUMN IF NOT EXISTS Bac_dao_tao_hoc_vien varchar(500), ADD COLUMN IF NOT EXISTS Chuc_danh_huong_dan varchar(500), ADD COLUMN IF NOT EXISTS Chuyen_nganh_hoc_vien varchar(500), ADD COLUMN IF NOT EXISTS Co_so_dao_tao_SDH varchar(500), ADD COLUMN IF NOT EXISTS CreateUserName varchar(500), ADD COLUMN IF NOT EXISTS Den_ngay_cong_tac_SDH timestamp, ADD COLUMN IF NOT EXISTS Ghi_chu_cong_tac_SDH varchar(500), ADD COLUMN IF NOT EXISTS ID_can_bo integer, ADD COLUMN IF NOT EXISTS ModifyUserName varchar(500), ADD COLUMN IF NOT EXISTS Ngay_bao_ve_hoc_vien timestamp, ADD COLUMN IF NOT EXISTS Ten_de_tai_hoc_vien varchar(500), ADD COLUMN IF NOT EXISTS Ten_hoc_vien varchar(500), ADD COLUMN IF NOT EXISTS Tu_ngay_cong_tac_SDH timestamp, ADD COLUMN IF NOT EXISTS ModifyDate timestamp, ADD COLUMN IF NOT EXISTS CreateDate timestamp;

CREATE TABLE IF NOT EXISTS hrCongTacTrongNuoc (ID_cong_tac serial PRIMARY KEY);
ALTER TABLE hrCongTacTrongNuoc ADD COLUMN IF NOT EXISTS Chuc_danh_cong_tac varchar(500), ADD COLUMN IF NOT EXISTS Chuc_vu_cong_tac varchar(500), ADD COLUMN IF NOT EXISTS CreateDate timestamp, ADD COLUMN IF NOT EXISTS CreateUserName varchar(500), ADD COLUMN IF NOT EXISTS Den_ngay_cong_tac timestamp, ADD COLUMN IF NOT EXISTS Don_vi_cong_tac varchar(500), ADD COLUMN IF NOT EXISTS Ghi_chu_cong_tac varchar(500), ADD COLUMN IF NOT EXISTS ID_can_bo integer, ADD COLUMN IF NOT EXISTS ModifyDate timestamp, ADD COLUMN IF NOT EXISTS ModifyUserName varchar(500), ADD COLUMN IF NOT EXISTS Noi_dung_cong_tac varchar(500), ADD COLUMN IF NOT EXISTS Tu_ngay_cong_tac timestamp;

CREATE TABLE IF NOT EXISTS hrCongTrinhKhoaHoc (ID_cong_trinh_khoa_hoc serial PRIMARY KEY);
ALTER TABLE hrCongTrinhKhoaHoc ADD COLUMN IF NOT EXISTS Can_bo_tham_gia varchar(500), ADD COLUMN IF NOT EXISTS Ghi_chu_ct_khoa_hoc varchar(500), ADD COLUMN IF NOT EXISTS ID_can_bo integer, ADD COLUMN IF NOT EXISTS Nam_thuc_hien varchar(500), ADD COLUMN IF NOT EXISTS Ngay_cong_bo timestamp, ADD COLUMN IF NOT EXISTS Noi_cong_bo varchar(500), ADD COLUMN IF NOT EXISTS Ten_cong_trinh_khoa_hoc varchar(500), ADD COLUMN IF NOT EXISTS ModifyUserName varchar(500), ADD COLUMN IF NOT EXISTS ModifyDate timestamp, ADD COLUMN IF NOT EXISTS CreateUserName varchar(50), ADD COLUMN IF NOT EXISTS CreateDate timestamp;

CREATE TABLE IF NOT EXISTS hrDaiBieuQHHDND (ID_dai_bieu_QH serial PRIMARY KEY);
ALTER TABLE hrDaiBieuQHHDND ADD COLUMN IF NOT EXISTS CreateDate timestamp, ADD COLUMN IF NOT EXISTS CreateUserName varchar(500), ADD COLUMN IF NOT EXISTS Den_ngay_dai_bieu_QH timestamp, ADD COLUMN IF NOT EXISTS Ghi_chu_dai_bieu_QH varchar(500), ADD COLUMN IF NOT EXISTS ID_can_bo integer, ADD COLUMN IF NOT EXISTS Loai_hinh_dai_bieu bit_ NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS ModifyDate timestamp, ADD COLUMN IF NOT EXISTS ModifyUserName varchar(500), ADD COLUMN IF NOT EXISTS Nhiem_ky varchar(500), ADD COLUMN IF NOT EXISTS Thong_tin_chi_tiet_dai_bieu_QH varchar(500), ADD COLUMN IF NOT EXISTS Tu_ngay_dai_bieu_QH timestamp;

CREATE TABLE IF NOT EXISTS hrDanhGiaCanBo (ID_danh_gia_can_bo serial PRIMARY KEY);
ALTER TABLE hrDanhGiaCanBo ADD COLUMN IF NOT EXISTS CreateDate timestamp, ADD COLUMN IF NOT EXISTS CreateUserName varchar(500), ADD COLUMN IF NOT EXISTS Ghi_chu_danh_gia varchar(500), ADD COLUMN IF NOT EXISTS ID_can_bo integer, ADD COLUMN IF NOT EXISTS ID_ket_qua_danh_gia integer, ADD COLUMN IF NOT EXISTS ModifyDate timestamp, ADD COLUMN IF NOT EXISTS ModifyUserName varchar(500), ADD COLUMN IF NOT EXISTS Nam_danh_gia integer, ADD COLUMN IF NOT EXISTS Tong_diem_danh_gia numeric DEFAULT 0;

CREATE TABLE IF NOT EXISTS hrDaoTaoBoiDuong (ID_dao_tao_boi_duong serial PRIMARY KEY);
ALTER TABLE hrDaoTaoBoiDuong ADD COLUMN IF NOT EXISTS Den_thang_nam_boi_duong varchar(500), ADD COLUMN IF NOT EXISTS Ghi_chu_boi_duong varchar(500), ADD COLUMN IF NOT EXISTS ID_can_bo integer, ADD COLUMN IF NOT EXISTS ID_loai_boi_duong integer, ADD COLUMN IF NOT EXISTS ID_loai_van_bang_boi_duong integer, ADD COLUMN IF NOT EXISTS Nguon_kinh_phi_boi_duong varchar(500), ADD COLUMN IF NOT EXISTS Ten_don_vi_boi_duong varchar(500), ADD COLUMN IF NOT EXISTS Tu_thang_nam_boi_duong varchar(500), ADD COLUMN IF NOT EXISTS CreateUserName varchar(500), ADD COLUMN IF NOT EXISTS ModifyUserName varchar(500), ADD COLUMN IF NOT EXISTS CreateDate timestamp, ADD COLUMN IF NOT EXISTS ModifyDate timestamp;

CREATE TABLE IF NOT EXISTS hrDaoTaoChuyenMon (ID_dao_tao_chuyen_mon serial PRIMARY KEY);
ALTER TABLE hrDaoTaoChuyenMon ADD COLUMN IF NOT EXISTS Chuyen_nganh_dao_tao varchar(500), ADD COLUMN IF NOT EXISTS CreateDate timestamp, ADD COLUMN IF NOT EXISTS CreateUserName varchar(500), ADD COLUMN IF NOT EXISTS Den_thang_nam_dao_tao varchar(500), ADD COLUMN IF NOT EXISTS Ghi_chu_dao_tao varchar(500), ADD COLUMN IF NOT EXISTS Hinh_thuc_dao_tao varchar(500), ADD COLUMN IF NOT EXISTS ID_can_bo integer, ADD COLUMN IF NOT EXISTS ID_quoc_gia_dao_tao integer, ADD COLUMN IF NOT EXISTS ID_trinh_do_dao_tao integer, ADD COLUMN IF NOT EXISTS ModifyDate timestamp, ADD COLUMN IF NOT EXISTS ModifyUserName varchar(500), ADD COLUMN IF NOT EXISTS Ten_truong_dao_tao varchar(500), ADD COLUMN IF NOT EXISTS Tu_thang_nam_dao_tao varchar(500), ADD COLUMN IF NOT EXISTS Xep_loai_dao_tao varchar(500);

CREATE TABLE IF NOT EXISTS hrDeTaiNghienCuuKhoaHoc (ID_de_tai serial PRIMARY KEY);
ALTER TABLE hrDeTaiNghienCuuKhoaHoc ADD COLUMN IF NOT EXISTS Can_bo_tham_gia varchar(500), ADD COLUMN IF NOT EXISTS Cap_thuc_hien_de_tai varchar(500), ADD COLUMN IF NOT EXISTS Chu_nhiem_de_tai varchar(500), ADD COLUMN IF NOT EXISTS Den_ngay_thuc_hien timestamp, ADD COLUMN IF NOT EXISTS Ghi_chu_de_tai varchar(500), ADD COLUMN IF NOT EXISTS ID_can_bo integer, ADD COLUMN IF NOT EXISTS Ten_de_tai varchar(500), ADD COLUMN IF NOT EXISTS Tu_ngay_thuc_hien timestamp, ADD COLUMN IF NOT EXISTS Ung_dung_de_tai varchar(500), ADD COLUMN IF NOT EXISTS ModifyUserName varchar(500), ADD COLUMN IF NOT EXISTS ModifyDate timestamp, ADD COLUMN IF NOT EXISTS CreateUserName varchar(50), ADD COLUMN IF NOT EXISTS CreateDate timestamp;

CREATE TABLE IF NOT EXISTS hrHoSoChinh (ID_can_bo serial PRIMARY KEY);
ALTER TABLE hrHoSoChinh ADD COLUMN IF NOT EXISTS Bi_danh varchar(500), ADD COLUMN IF NOT EXISTS Chi_nhanh_ngan_hang varchar(500), ADD COLUMN IF NOT EXISTS Co_so_BHXH_khong integer NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS CreateDate timestamp, ADD COLUMN IF NOT EXISTS CreateUserName varchar(500), ADD COLUMN IF NOT EXISTS Dia_chi_noi_o varchar(500), ADD COLUMN IF NOT EXISTS Dia_chi_noi_sinh varchar(500), ADD COLUMN IF NOT EXISTS Dia_chi_que_quan varchar(500), ADD COLUMN IF NOT EXISTS Dia_chi_thuong_tru varchar(500), ADD COLUMN IF NOT EXISTS Dien_thoai_co_quan varchar(500), ADD COLUMN IF NOT EXISTS Dien_thoai_di_dong varchar(500), ADD COLUMN IF NOT EXISTS Dien_thoai_nha_rieng varchar(500), ADD COLUMN IF NOT EXISTS Don_vi_quan_ly_tcn varchar(500), ADD COLUMN IF NOT EXISTS email varchar(500), ADD COLUMN IF NOT EXISTS Ghi_chu_BHXH varchar(500), ADD COLUMN IF NOT EXISTS Ho_ten varchar(500), ADD COLUMN IF NOT EXISTS ID_dan_toc integer, ADD COLUMN IF NOT EXISTS ID_gioi_tinh integer, ADD COLUMN IF NOT EXISTS ID_huyen_noi_o integer, ADD COLUMN IF NOT EXISTS ID_huyen_noi_sinh integer, ADD COLUMN IF NOT EXISTS ID_huyen_que_quan integer, ADD COLUMN IF NOT EXISTS ID_huyen_thuong_tru integer, ADD COLUMN IF NOT EXISTS ID_phong_ban integer, ADD COLUMN IF NOT EXISTS ID_quoc_tich integer, ADD COLUMN IF NOT EXISTS ID_thanh_phan_ban_than integer, ADD COLUMN IF NOT EXISTS ID_thanh_phan_gia_dinh integer, ADD COLUMN IF NOT EXISTS ID_tinh_noi_o integer, ADD COLUMN IF NOT EXISTS ID_tinh_noi_sinh integer, ADD COLUMN IF NOT EXISTS ID_tinh_que_quan integer, ADD COLUMN IF NOT EXISTS ID_tinh_thuong_tru integer, ADD COLUMN IF NOT EXISTS ID_tinh_trang_hon_nhan integer, ADD COLUMN IF NOT EXISTS ID_ton_giao integer, ADD COLUMN IF NOT EXISTS ID_trang_thai_lam_viec integer, ADD COLUMN IF NOT EXISTS Ma_can_bo varchar(500), ADD COLUMN IF NOT EXISTS Ma_so_tcn varchar(500), ADD COLUMN IF NOT EXISTS ModifyDate timestamp, ADD COLUMN IF NOT EXISTS ModifyUserName varchar(500), ADD COLUMN IF NOT EXISTS Ngay_cap_CMND timestamp, ADD COLUMN IF NOT EXISTS Ngay_cap_so_BHXH timestamp, ADD COLUMN IF NOT EXISTS Ngay_cap_tcn timestamp, ADD COLUMN IF NOT EXISTS Ngay_sinh timestamp, ADD COLUMN IF NOT EXISTS Ngay_tham_gia_BHXH timestamp, ADD COLUMN IF NOT EXISTS Noi_cap_CMND varchar(500), ADD COLUMN IF NOT EXISTS Noi_cap_so_BHXH varchar(500), ADD COLUMN IF NOT EXISTS So_CMND varchar(500), ADD COLUMN IF NOT EXISTS So_so_BHXH varchar(500), ADD COLUMN IF NOT EXISTS So_tai_khoan_ngan_hang varchar(500), ADD COLUMN IF NOT EXISTS Ten_goi_khac varchar(500), ADD COLUMN IF NOT EXISTS Ten_ngan_hang varchar(500), ADD COLUMN IF NOT EXISTS Tham_gia_BHXH integer NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS Trang_thai_lam_viec varchar(500), ADD COLUMN IF NOT EXISTS url_anh varchar(500), ADD COLUMN IF NOT EXISTS Ke_khai_tai_san bit_ NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS Ghi_chu_ke_khai_tai_san varchar(500), ADD COLUMN IF NOT EXISTS UserName varchar(500), ADD COLUMN IF NOT EXISTS PassWord varchar(500);

CREATE TABLE IF NOT EXISTS hrHoSoChinhTri (ID_can_bo integer PRIMARY KEY);
ALTER TABLE hrHoSoChinhTri ADD COLUMN IF NOT EXISTS Can_nang varchar(500), ADD COLUMN IF NOT EXISTS Cap_bac varchar(500), ADD COLUMN IF NOT EXISTS Chieu_cao varchar(500), ADD COLUMN IF NOT EXISTS Chuc_vu_quan_doi varchar(500), ADD COLUMN IF NOT EXISTS CreateDate timestamp, ADD COLUMN IF NOT EXISTS CreateUserName varchar(500), ADD COLUMN IF NOT EXISTS Dang_vien integer NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS Danh_hieu_phong_tang varchar(500), ADD COLUMN IF NOT EXISTS Doan_vien integer NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS Gia_dinh_liet_si integer NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS Hang_vien_chuc varchar(500), ADD COLUMN IF NOT EXISTS Huan_huy_chuong varchar(500), ADD COLUMN IF NOT EXISTS ID_chuc_danh integer, ADD COLUMN IF NOT EXISTS ID_hoc_ham integer, ADD COLUMN IF NOT EXISTS ID_hoc_vi integer, ADD COLUMN IF NOT EXISTS Kien_thuc_an_ninh_quoc_phong varchar(500), ADD COLUMN IF NOT EXISTS Lich_su_ban_than1 varchar(500), ADD COLUMN IF NOT EXISTS Lich_su_ban_than2 varchar(500), ADD COLUMN IF NOT EXISTS Lich_su_ban_than3 varchar(500), ADD COLUMN IF NOT EXISTS Linh_vuc_cong_tac varchar(500), ADD COLUMN IF NOT EXISTS Ly_do_xuat_ngu varchar(500), ADD COLUMN IF NOT EXISTS ModifyDate timestamp, ADD COLUMN IF NOT EXISTS ModifyUserName varchar(500), ADD COLUMN IF NOT EXISTS Muc_do_thuong_tat varchar(500), ADD COLUMN IF NOT EXISTS Nam_phong_tang_hoc_ham integer, ADD COLUMN IF NOT EXISTS Ngay_bo_nhiem_chuc_danh timestamp, ADD COLUMN IF NOT EXISTS Ngay_nhap_ngu timestamp, ADD COLUMN IF NOT EXISTS Ngay_tham_gia_CM timestamp, ADD COLUMN IF NOT EXISTS Ngay_vao_dang timestamp, ADD COLUMN IF NOT EXISTS Ngay_vao_dang_chinh_thuc timestamp, ADD COLUMN IF NOT EXISTS Ngay_vao_doan timestamp, ADD COLUMN IF NOT EXISTS Ngay_xuat_ngu timestamp, ADD COLUMN IF NOT EXISTS Nhom_mau varchar(500), ADD COLUMN IF NOT EXISTS Noi_ket_nap_dang varchar(500), ADD COLUMN IF NOT EXISTS Noi_vao_doan varchar(500), ADD COLUMN IF NOT EXISTS Phan_tram_thuong_tat numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS So_the_dang_vien varchar(500), ADD COLUMN IF NOT EXISTS So_truong_cong_tac varchar(500), ADD COLUMN IF NOT EXISTS Tham_gia_quan_doi integer NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS Tham_gia_to_chuc_chinh_tri_xa_hoi varchar(500), ADD COLUMN IF NOT EXISTS Thuong_tat integer NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS Tieng_dan_toc varchar(500), ADD COLUMN IF NOT EXISTS Tinh_trang_suc_khoe varchar(500), ADD COLUMN IF NOT EXISTS Trinh_do_giao_duc_pho_thong varchar(500), ADD COLUMN IF NOT EXISTS Trinh_do_ly_luan_chinh_tri varchar(500), ADD COLUMN IF NOT EXISTS Trinh_do_ngoai_ngu varchar(500), ADD COLUMN IF NOT EXISTS Trinh_do_quan_ly_nha_nuoc varchar(500), ADD COLUMN IF NOT EXISTS Trinh_do_tin_hoc varchar(500);

CREATE TABLE IF NOT EXISTS hrKhenThuong (ID_khen_thuong serial PRIMARY KEY);
ALTER TABLE hrKhenThuong ADD COLUMN IF NOT EXISTS Co_quan_QD_khen_thuong varchar(500), ADD COLUMN IF NOT EXISTS CreateDate timestamp, ADD COLUMN IF NOT EXISTS CreateUserName varchar(500), ADD COLUMN IF NOT EXISTS Ghi_chu_khen_thuong varchar(500), ADD COLUMN IF NOT EXISTS ID_can_bo integer, ADD COLUMN IF NOT EXISTS ID_cap_khen_thuong integer, ADD COLUMN IF NOT EXISTS ID_hinh_thuc_khen_thuong integer, ADD COLUMN IF NOT EXISTS Ly_do_khen_thuong varchar(500), ADD COLUMN IF NOT EXISTS ModifyDate timestamp, ADD COLUMN IF NOT EXISTS ModifyUserName varchar(500), ADD COLUMN IF NOT EXISTS Ngay_QD_khen_thuong timestamp, ADD COLUMN IF NOT EXISTS Nguoi_ky_QD_khen_thuong varchar(500), ADD COLUMN IF NOT EXISTS So_QD_khen_thuong varchar(500);

CREATE TABLE IF NOT EXISTS hrKyLuat (ID_ky_luat serial PRIMARY KEY);
ALTER TABLE hrKyLuat ADD COLUMN IF NOT EXISTS Co_quan_QD_ky_luat varchar(500), ADD COLUMN IF NOT EXISTS CreateDate timestamp, ADD COLUMN IF NOT EXISTS CreateUserName varchar(500), ADD COLUMN IF NOT EXISTS Ghi_chu_ky_luat varchar(500), ADD COLUMN IF NOT EXISTS ID_can_bo integer, ADD COLUMN IF NOT EXISTS ID_cap_ky_luat integer, ADD COLUMN IF NOT EXISTS ID_hinh_thuc_ky_luat integer, ADD COLUMN IF NOT EXISTS Ly_do_ky_luat varchar(500), ADD COLUMN IF NOT EXISTS ModifyDate timestamp, ADD COLUMN IF NOT EXISTS ModifyUserName varchar(500), ADD COLUMN IF NOT EXISTS Ngay_QD_ky_luat timestamp, ADD COLUMN IF NOT EXISTS Nguoi_ky_QD_ky_luat varchar(500), ADD COLUMN IF NOT EXISTS So_QD_ky_luat varchar(500), ADD COLUMN IF NOT EXISTS So_thang_khong_nang_luong integer;

CREATE TABLE IF NOT EXISTS hrLichSuBanThan (ID_lich_su_ban_than serial PRIMARY KEY);
ALTER TABLE hrLichSuBanThan ADD COLUMN IF NOT EXISTS ID_can_bo integer, ADD COLUMN IF NOT EXISTS Lich_su_ban_than1 varchar(500), ADD COLUMN IF NOT EXISTS Lich_su_ban_than2 varchar(500), ADD COLUMN IF NOT EXISTS Lich_su_ban_than3 varchar(500), ADD COLUMN IF NOT EXISTS Thoi_gian1 varchar(500), ADD COLUMN IF NOT EXISTS Thoi_gian2 varchar(500), ADD COLUMN IF NOT EXISTS Thoi_gian3 varchar(500), ADD COLUMN IF NOT EXISTS ModifyUserName varchar(500), ADD COLUMN IF NOT EXISTS ModifyDate timestamp, ADD COLUMN IF NOT EXISTS CreateUserName varchar(50), ADD COLUMN IF NOT EXISTS CreateDate timestamp;

CREATE TABLE IF NOT EXISTS hrLuong (ID_can_bo integer PRIMARY KEY);
ALTER TABLE hrLuong ADD COLUMN IF NOT EXISTS Bac_luong integer, ADD COLUMN IF NOT EXISTS CreateUserName varchar(500), ADD COLUMN IF NOT EXISTS Ghi_chu_luong_hien_tai varchar(500), ADD COLUMN IF NOT EXISTS He_so_chenh_lech_luong numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS He_so_luong numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS ID_ngach_luong integer, ADD COLUMN IF NOT EXISTS ModifyUserName varchar(500), ADD COLUMN IF NOT EXISTS Ngay_huong_luong timestamp, ADD COLUMN IF NOT EXISTS Ngay_xet_luong_lan_sau timestamp, ADD COLUMN IF NOT EXISTS Phan_tram_huong_luong numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS Phan_tram_vuot_khung numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS Phu_cap_uu_dai integer NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS So_tien_luong numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS ModifyDate timestamp, ADD COLUMN IF NOT EXISTS CreateDate timestamp;

CREATE TABLE IF NOT EXISTS hrLuongDaXet (ID_luong_da_xet serial PRIMARY KEY);
ALTER TABLE hrLuongDaXet ADD COLUMN IF NOT EXISTS Bac_luong_cu integer, ADD COLUMN IF NOT EXISTS Bac_luong_moi integer, ADD COLUMN IF NOT EXISTS CreateDate timestamp, ADD COLUMN IF NOT EXISTS CreateUserName varchar(500), ADD COLUMN IF NOT EXISTS Dot_xet integer, ADD COLUMN IF NOT EXISTS Ghi_chu_len_luong varchar(500), ADD COLUMN IF NOT EXISTS He_so_luong_cu numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS He_so_luong_moi numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS ID_can_bo integer, ADD COLUMN IF NOT EXISTS ID_ngach_luong integer, ADD COLUMN IF NOT EXISTS ID_quyet_dinh integer, ADD COLUMN IF NOT EXISTS Ly_do_len_luong varchar(500), ADD COLUMN IF NOT EXISTS ModifyDate timestamp, ADD COLUMN IF NOT EXISTS ModifyUserName varchar(500), ADD COLUMN IF NOT EXISTS Nam_xet integer, ADD COLUMN IF NOT EXISTS Ngay_huong_luong_cu timestamp, ADD COLUMN IF NOT EXISTS Ngay_huong_luong_moi timestamp, ADD COLUMN IF NOT EXISTS Ngay_quyet_dinh timestamp, ADD COLUMN IF NOT EXISTS Ngay_xet_len_luong_moi timestamp, ADD COLUMN IF NOT EXISTS Nguoi_ky_quyet_dinh varchar(500), ADD COLUMN IF NOT EXISTS Phan_tram_huong_luong_cu numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS Phan_tram_huong_luong_moi numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS Phan_tram_vuot_khung_moi numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS So_quyet_dinh varchar(500), ADD COLUMN IF NOT EXISTS So_tien_luong_cu numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS So_tien_luong_moi numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS Thang_xet integer;

CREATE TABLE IF NOT EXISTS hrLuongQuaTrinh (ID_luong_qua_trinh serial PRIMARY KEY);
ALTER TABLE hrLuongQuaTrinh ADD COLUMN IF NOT EXISTS Bac_luong_qua_trinh integer, ADD COLUMN IF NOT EXISTS CreateUserName varchar(500), ADD COLUMN IF NOT EXISTS Den_ngay_luong_qua_trinh timestamp, ADD COLUMN IF NOT EXISTS Ghi_chu_luong_qua_trinh varchar(500), ADD COLUMN IF NOT EXISTS He_so_luong_qua_trinh numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS ID_can_bo integer, ADD COLUMN IF NOT EXISTS ID_ngach_luong_qua_trinh integer, ADD COLUMN IF NOT EXISTS ModifyUserName varchar(500), ADD COLUMN IF NOT EXISTS Phan_tram_huong_luong_qua_trinh numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS Phan_tram_vuot_khung_qua_trinh numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS So_tien_luong_qua_trinh numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS Tu_ngay_luong_qua_trinh timestamp, ADD COLUMN IF NOT EXISTS ModifyDate timestamp, ADD COLUMN IF NOT EXISTS CreateDate timestamp;

CREATE TABLE IF NOT EXISTS hrLuongThang (ID_luong_thang serial PRIMARY KEY);
ALTER TABLE hrLuongThang ADD COLUMN IF NOT EXISTS Bac_luong_thang integer, ADD COLUMN IF NOT EXISTS Bhtn_thang numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS Bhxh_thang numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS Bhyt_thang numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS Ghi_chu_luong_thang varchar(500), ADD COLUMN IF NOT EXISTS Hang_vien_chuc_thang varchar(500), ADD COLUMN IF NOT EXISTS He_so_chenh_lech_luong_thang numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS He_so_luong_thang numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS He_so_phu_cap_uu_dai_thang numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS He_so_tham_nien_nha_giao_thang numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS He_so_vuot_khung_thang numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS ID_can_bo integer, ADD COLUMN IF NOT EXISTS ID_ngach_luong_thang integer, ADD COLUMN IF NOT EXISTS ID_ngay_cong_thang integer, ADD COLUMN IF NOT EXISTS ID_phong_ban_luong_thang integer, ADD COLUMN IF NOT EXISTS Luong_co_so_thang numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS Ma_ngach_luong_thang varchar(500), ADD COLUMN IF NOT EXISTS Nam_tinh_luong integer, ADD COLUMN IF NOT EXISTS Pham_tram_phu_cap_uu_dai_thang numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS Phan_tram_huong_luong_thang numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS Phan_tram_phu_cap_tham_nien_thang numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS Phan_tram_vuot_khung_thang numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS Phi_cong_doan_thang numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS Phu_cap_chuc_vu_thang numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS Phu_cap_trach_nhiem_thang numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS Ten_phu_cap_khac_thang varchar(500), ADD COLUMN IF NOT EXISTS Thang_tinh_luong integer, ADD COLUMN IF NOT EXISTS Thanh_tien_phu_cap_chuc_vu_thang numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS Thanh_tien_phu_cap_tham_nien_thang numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS Thanh_tien_phu_cap_trach_nhiem_thang numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS Thanh_tien_phu_cap_uu_dai_thang numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS Thoi_gian_huong_luong_thang timestamp, ADD COLUMN IF NOT EXISTS Thoi_gian_huong_tham_nien_thang timestamp, ADD COLUMN IF NOT EXISTS Tong_he_so_phu_cap_khac_thang numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS Tong_he_so_thang numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS Tong_khoan_khau_tru_thang numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS Tong_luong_thang numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS Tong_luong_thuc_linh_thang numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS CreateUserName varchar(500), ADD COLUMN IF NOT EXISTS ModifyUserName varchar(500), ADD COLUMN IF NOT EXISTS ModifyDate timestamp, ADD COLUMN IF NOT EXISTS CreateDate timestamp;


-- Field chooser: the fields of a group (htHienThiTruong), chosen by default or by a user.
CREATE TABLE IF NOT EXISTS htHienThiTruong (FieldID varchar(100) PRIMARY KEY);
ALTER TABLE htHienThiTruong ADD COLUMN IF NOT EXISTS FieldGroup integer, ADD COLUMN IF NOT EXISTS FieldName varchar(200),
    ADD COLUMN IF NOT EXISTS FieldSize integer, ADD COLUMN IF NOT EXISTS FieldType integer, ADD COLUMN IF NOT EXISTS STT integer,
    ADD COLUMN IF NOT EXISTS Align integer, ADD COLUMN IF NOT EXISTS DTable varchar(100);
ALTER TABLE htNhomTruong ADD COLUMN IF NOT EXISTS ID_ph integer;
CREATE TABLE IF NOT EXISTS htHienThiTruongMacDinh (FieldGroup integer, FieldID varchar(100), STT integer);
CREATE TABLE IF NOT EXISTS htHienThiTruongNguoiDung (UserID integer, FieldGroup integer, FieldID varchar(100), STT integer);
INSERT INTO htNhomTruong (FieldGroup, GroupName, ID_ph) VALUES (101, 'Thông tin chung', 4), (102, 'Kê khai tài sản', 4), (103, 'Lương', 4)
ON CONFLICT DO NOTHING;
INSERT INTO htHienThiTruong (FieldID, FieldGroup, FieldName, FieldSize, FieldType, STT, Align) VALUES
    ('Ma_can_bo', 101, 'Mã cán bộ', 3, 1, 1, 16), ('Ho_ten', 101, 'Họ và tên', 5, 1, 2, 16), ('Ngay_sinh', 101, 'Ngày sinh', 3, 2, 3, 32),
    ('Ten_phong_ban', 101, 'Phòng ban', 5, 1, 4, 16), ('Ke_khai_tai_san', 102, 'Đã kê khai', 2, 5, 1, 32),
    ('Ghi_chu_ke_khai_tai_san', 102, 'Ghi chú kê khai', 6, 1, 2, 16), ('He_so_luong', 103, 'Hệ số lương', 2, 3, 1, 64)
ON CONFLICT DO NOTHING;
INSERT INTO htHienThiTruongMacDinh (FieldGroup, FieldID, STT)
SELECT 102, f, n FROM (VALUES ('Ma_can_bo', 1), ('Ho_ten', 2), ('Ten_phong_ban', 3), ('Ke_khai_tai_san', 4), ('Ghi_chu_ke_khai_tai_san', 5)) v(f, n)
WHERE NOT EXISTS (SELECT 1 FROM htHienThiTruongMacDinh WHERE FieldGroup = 102);
-- The payroll's fields (group 103): both its lists (pay computed, pay stored) hold these columns.
INSERT INTO htHienThiTruong (FieldID, FieldGroup, FieldName, FieldSize, FieldType, STT, Align) VALUES
    ('Ma_ngach_luong_thang', 103, 'Mã ngạch', 2, 1, 2, 32), ('Bac_luong_thang', 103, 'Bậc', 1, 3, 3, 32),
    ('He_so_luong_thang', 103, 'Hệ số lương tháng', 2, 3, 4, 64), ('So_ngay_cong_thuc_te', 103, 'Ngày công', 2, 3, 5, 64),
    ('Phu_cap_chuc_vu_thang', 103, 'PC chức vụ', 2, 3, 6, 64), ('Phu_cap_trach_nhiem_thang', 103, 'PC trách nhiệm', 2, 3, 7, 64),
    ('Thanh_tien_phu_cap_tham_nien_thang', 103, 'Tiền thâm niên', 3, 3, 8, 64), ('Tong_he_so_thang', 103, 'Tổng hệ số', 2, 3, 9, 64),
    ('Tong_luong_thang', 103, 'Lương tháng', 3, 3, 10, 64), ('Bhxh_thang', 103, 'BHXH', 3, 3, 11, 64), ('Bhyt_thang', 103, 'BHYT', 3, 3, 12, 64),
    ('Bhtn_thang', 103, 'BHTN', 3, 3, 13, 64), ('Phi_cong_doan_thang', 103, 'Công đoàn', 3, 3, 14, 64),
    ('Tong_khoan_khau_tru_thang', 103, 'Khấu trừ', 3, 3, 15, 64), ('Tong_luong_thuc_linh_thang', 103, 'Thực lĩnh', 3, 3, 16, 64)
ON CONFLICT DO NOTHING;
INSERT INTO htHienThiTruongMacDinh (FieldGroup, FieldID, STT)
SELECT 103, f, n FROM (VALUES ('Ma_can_bo', 1), ('Ho_ten', 2), ('Ma_ngach_luong_thang', 3), ('Bac_luong_thang', 4), ('He_so_luong_thang', 5),
    ('So_ngay_cong_thuc_te', 6), ('Tong_he_so_thang', 7), ('Tong_luong_thang', 8), ('Tong_khoan_khau_tru_thang', 9), ('Tong_luong_thuc_linh_thang', 10)) v(f, n)
WHERE NOT EXISTS (SELECT 1 FROM htHienThiTruongMacDinh WHERE FieldGroup = 103);

-- CYRITOR's menus (ID_ph 4): 42xx staff records, 43xx salary, 46xx search and reports, 47xx system, 48xx catalogues.
INSERT INTO htQuyen (ID_quyen, Ten_quyen, ID_nhom_quyen, ID_ph, STT) VALUES
    (4201, 'Danh sách phòng ban', 2, 4, 1),
    (4202, 'Nhập khẩu dữ liệu từ Excel', 2, 4, 2),
    (4203, 'Danh sách nhân sự', 2, 4, 3),
    (4204, 'Hồ sơ nhân sự', 2, 4, 4),
    (4205, 'Tuyển dụng - hợp đồng', 2, 4, 5),
    (4206, 'Quá trình bảo hiểm', 2, 4, 6),
    (4207, 'Bổ nhiệm chức vụ', 2, 4, 7),
    (4208, 'Đào tạo chuyên môn', 2, 4, 8),
    (4209, 'Bồi dưỡng', 2, 4, 9),
    (4210, 'Công tác nước ngoài', 2, 4, 10),
    (4211, 'Khen thưởng', 2, 4, 11),
    (4212, 'Kỷ luật', 2, 4, 12),
    (4213, 'Nghỉ hưu', 2, 4, 13),
    (4214, 'Đảng viên', 2, 4, 14),
    (4215, 'Quyết định', 2, 4, 15),
    (4216, 'Kết quả đánh giá', 2, 4, 16),
    (4217, 'Kê khai tài sản', 2, 4, 17),
    (4218, 'Thời gian gián đoạn', 2, 4, 18),
    (4301, 'Lương và phụ cấp', 3, 4, 19),
    (4302, 'Xét lên lương', 3, 4, 20),
    (4303, 'Xét phụ cấp thâm niên nghề', 3, 4, 21),
    (4304, 'Ngày công tháng', 3, 4, 22),
    (4305, 'Lương tháng', 3, 4, 23),
    (4601, 'Tìm kiếm đơn giản', 6, 4, 24),
    (4602, 'Tìm kiếm nâng cao', 6, 4, 25),
    (4603, 'Thống kê số liệu', 6, 4, 26),
    (4604, 'Báo cáo thống kê', 6, 4, 27),
    (4701, 'Mẫu báo cáo Word', 7, 4, 28),
    (4702, 'Quản lý trường dữ liệu', 7, 4, 29),
    (4703, 'Vai trò', 7, 4, 30),
    (4704, 'Người dùng', 7, 4, 31),
    (4705, 'Tra cứu nhật ký', 7, 4, 32),
    (4706, 'Tham số hệ thống', 7, 4, 33),
    (4707, 'Đổi mật khẩu', 7, 4, 34),
    (4708, 'Tiêu đề báo cáo', 7, 4, 35),
    (4709, 'Sao lưu dữ liệu', 7, 4, 36),
    (4801, 'Dân tộc', 8, 4, 37),
    (4802, 'Tôn giáo', 8, 4, 38),
    (4803, 'Quốc gia', 8, 4, 39),
    (4804, 'Tỉnh', 8, 4, 40),
    (4805, 'Huyện', 8, 4, 41),
    (4806, 'Học hàm', 8, 4, 42),
    (4807, 'Học vị', 8, 4, 43),
    (4808, 'Trình độ đào tạo', 8, 4, 44),
    (4809, 'Chức danh', 8, 4, 45),
    (4810, 'Chức vụ', 8, 4, 46),
    (4811, 'Chức vụ Đảng', 8, 4, 47),
    (4812, 'Thành phần bản thân', 8, 4, 48),
    (4813, 'Thành phần gia đình', 8, 4, 49),
    (4814, 'Tình trạng hôn nhân', 8, 4, 50),
    (4815, 'Cấp khen thưởng kỷ luật', 8, 4, 51),
    (4816, 'Hình thức khen thưởng', 8, 4, 52),
    (4817, 'Hình thức kỷ luật', 8, 4, 53),
    (4818, 'Hình thức bổ nhiệm', 8, 4, 54),
    (4819, 'Hình thức tuyển dụng', 8, 4, 55),
    (4820, 'Loại bồi dưỡng', 8, 4, 56),
    (4821, 'Loại văn bằng', 8, 4, 57),
    (4822, 'Loại phụ cấp', 8, 4, 58),
    (4823, 'Quan hệ gia đình', 8, 4, 59),
    (4824, 'Trạng thái làm việc', 8, 4, 60),
    (4825, 'Loại hợp đồng', 8, 4, 61),
    (4826, 'Loại ngạch lương', 8, 4, 62),
    (4827, 'Ngạch lương', 8, 4, 63),
    (4828, 'Loại phát sinh bảo hiểm', 8, 4, 64),
    (4829, 'Kết quả đánh giá', 8, 4, 65)
ON CONFLICT DO NOTHING;

-- The departments a login may see (frmUsersGanPhongBan); empty for all.
ALTER TABLE htUsers ADD COLUMN IF NOT EXISTS ID_phong_ban_access_list varchar(1000) NOT NULL DEFAULT '';

-- The order of the degrees in the staff report (frmBaoCaoThongKe).
ALTER TABLE hrHocVi ADD COLUMN IF NOT EXISTS So_thu_tu integer;

-- The CV template the dossier prints: 1 the Ministry of Home Affairs' form 2C, else the Party's.
INSERT INTO htThamSoHeThong (ID_tham_so, Gia_tri, Mo_ta, ID_ph) VALUES ('In_mau_ho_so_2c_Bo_noi_vu', '0', 'In sơ yếu lý lịch theo mẫu 2C của Bộ Nội vụ (1) hay của Ban Tổ chức Trung ương (0)', 4)
ON CONFLICT DO NOTHING;

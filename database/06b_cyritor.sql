-- 006 CYRITOR (personnel), part B: retirement, pay-raise review, allowances and seniority allowance,
-- workdays, decisions, family, other personal data, recruitment, messages.

-- The IDs of a comma-separated list such as '1,2,3' (empty parts skipped), for "x = ANY(...)".
CREATE OR REPLACE FUNCTION hr_id_list(text) RETURNS integer[]
    LANGUAGE sql IMMUTABLE AS
    $$SELECT COALESCE(array_agg(trim(x)::integer), '{}') FROM unnest(string_to_array(COALESCE($1, ''), ',')) x WHERE trim(x) <> ''$$;

-- Tables of other parts that these lists read: created here only where missing, with the columns read.
CREATE TABLE IF NOT EXISTS hrHoSoChinh (ID_can_bo serial PRIMARY KEY);
ALTER TABLE hrHoSoChinh ADD COLUMN IF NOT EXISTS Ma_can_bo varchar(50), ADD COLUMN IF NOT EXISTS Ho_ten varchar(200),
    ADD COLUMN IF NOT EXISTS Ngay_sinh timestamp, ADD COLUMN IF NOT EXISTS ID_gioi_tinh integer,
    ADD COLUMN IF NOT EXISTS ID_phong_ban integer, ADD COLUMN IF NOT EXISTS ID_trang_thai_lam_viec integer;
CREATE TABLE IF NOT EXISTS hrBienCheHopDong (ID_bien_che_hop_dong serial PRIMARY KEY);
ALTER TABLE hrBienCheHopDong ADD COLUMN IF NOT EXISTS ID_can_bo integer, ADD COLUMN IF NOT EXISTS ID_loai_hop_dong integer,
    ADD COLUMN IF NOT EXISTS Hieu_luc_hop_dong bit_, ADD COLUMN IF NOT EXISTS Ngay_bat_dau_hop_dong timestamp;
CREATE TABLE IF NOT EXISTS hrBoNhiemChucVu (ID_bo_nhiem_chuc_vu serial PRIMARY KEY);
ALTER TABLE hrBoNhiemChucVu ADD COLUMN IF NOT EXISTS ID_can_bo integer, ADD COLUMN IF NOT EXISTS ID_chuc_vu integer,
    ADD COLUMN IF NOT EXISTS Trang_thai_hieu_luc bit_, ADD COLUMN IF NOT EXISTS Tu_ngay_bo_nhiem timestamp;
CREATE TABLE IF NOT EXISTS hrBaoHiemQuanTrinh (ID_bao_hiem serial PRIMARY KEY);
ALTER TABLE hrBaoHiemQuanTrinh ADD COLUMN IF NOT EXISTS ID_can_bo integer, ADD COLUMN IF NOT EXISTS So_thang_dong_bao_hiem integer;
CREATE TABLE IF NOT EXISTS hrLuong (ID_can_bo integer PRIMARY KEY);
ALTER TABLE hrLuong ADD COLUMN IF NOT EXISTS So_tien_luong numeric;
CREATE TABLE IF NOT EXISTS hrChucVu (ID_chuc_vu serial PRIMARY KEY);
ALTER TABLE hrChucVu ADD COLUMN IF NOT EXISTS Ten_chuc_vu varchar(200);
CREATE TABLE IF NOT EXISTS hrChucDanh (ID_chuc_danh serial PRIMARY KEY);
ALTER TABLE hrChucDanh ADD COLUMN IF NOT EXISTS Ten_chuc_danh varchar(200), ADD COLUMN IF NOT EXISTS Huong_phu_cap_tham_nien integer;
CREATE TABLE IF NOT EXISTS hrGioiTinh (ID_gioi_tinh integer PRIMARY KEY);
ALTER TABLE hrGioiTinh ADD COLUMN IF NOT EXISTS Gioi_tinh varchar(50);
INSERT INTO hrGioiTinh (ID_gioi_tinh, Gioi_tinh) VALUES (0, 'Nam'), (1, 'Nữ') ON CONFLICT DO NOTHING;
CREATE TABLE IF NOT EXISTS hrPhongBan (ID_phong_ban serial PRIMARY KEY);
ALTER TABLE hrPhongBan ADD COLUMN IF NOT EXISTS Ten_phong_ban varchar(200);
CREATE TABLE IF NOT EXISTS hrTrangThaiLamViec (ID_trang_thai_lam_viec serial PRIMARY KEY);
ALTER TABLE hrTrangThaiLamViec ADD COLUMN IF NOT EXISTS Trang_thai_lam_viec varchar(200);
CREATE TABLE IF NOT EXISTS hrNgachLuong (ID_ngach_luong serial PRIMARY KEY);
ALTER TABLE hrNgachLuong ADD COLUMN IF NOT EXISTS Ma_ngach_luong varchar(50), ADD COLUMN IF NOT EXISTS Ten_ngach_luong varchar(200),
    ADD COLUMN IF NOT EXISTS So_nam_nang_bac integer, ADD COLUMN IF NOT EXISTS So_bac_luong integer;
CREATE TABLE IF NOT EXISTS hrBacLuong (ID_ngach_luong integer NOT NULL, Bac_luong integer NOT NULL, PRIMARY KEY (ID_ngach_luong, Bac_luong));
ALTER TABLE hrBacLuong ADD COLUMN IF NOT EXISTS He_so_luong numeric;
-- Chuc_vu, Trach_nhiem, Uu_dai (0/1): the type is for a post, for a responsibility, a preference.
CREATE TABLE IF NOT EXISTS hrLoaiPhuCap (ID_loai_phu_cap serial PRIMARY KEY);
ALTER TABLE hrLoaiPhuCap ADD COLUMN IF NOT EXISTS Ma_phu_cap varchar(50), ADD COLUMN IF NOT EXISTS Ten_phu_cap varchar(200),
    ADD COLUMN IF NOT EXISTS Chuc_vu bit_ DEFAULT 0, ADD COLUMN IF NOT EXISTS Trach_nhiem bit_ DEFAULT 0,
    ADD COLUMN IF NOT EXISTS Uu_dai bit_ DEFAULT 0, ADD COLUMN IF NOT EXISTS He_so_phu_cap numeric DEFAULT 0;
-- Ben_vo_chong 1: a relation on the spouse's side (for the CV's two family lists).
CREATE TABLE IF NOT EXISTS hrQuanHe (ID_quan_he serial PRIMARY KEY);
ALTER TABLE hrQuanHe ADD COLUMN IF NOT EXISTS Quan_he varchar(100), ADD COLUMN IF NOT EXISTS Ben_vo_chong integer DEFAULT 0;

-- The kinds of staff a person is recruited as (the recruitment form's list).
CREATE TABLE IF NOT EXISTS hrDoiTuongCanBo (ID_doi_tuong_can_bo serial PRIMARY KEY);
ALTER TABLE hrDoiTuongCanBo ADD COLUMN IF NOT EXISTS Ten_doi_tuong varchar(200);
INSERT INTO hrDoiTuongCanBo (ID_doi_tuong_can_bo, Ten_doi_tuong) VALUES (1, 'Công chức'), (2, 'Viên chức'), (3, 'Người lao động hợp đồng')
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('hrdoituongcanbo', 'id_doi_tuong_can_bo'), (SELECT max(ID_doi_tuong_can_bo) FROM hrDoiTuongCanBo));

-- This part's tables.
CREATE TABLE IF NOT EXISTS htMessage (
    ID_message serial PRIMARY KEY,
    Title varchar(500) NOT NULL DEFAULT '',
    Content text NOT NULL DEFAULT '',
    FromUser varchar(50) NOT NULL DEFAULT '',
    ToUser varchar(50) NOT NULL DEFAULT '',
    SendDate timestamp
);
CREATE TABLE IF NOT EXISTS hrMienNhiemChucVu (
    ID_mien_nhiem_chuc_vu serial PRIMARY KEY,
    ID_can_bo integer NOT NULL,
    ID_bo_nhiem_chuc_vu integer,
    Hinh_thuc_mien_nhiem varchar(10),
    So_quyet_dinh_mien_nhiem varchar(100),
    Ngay_quyet_dinh_mien_nhiem timestamp,
    Nguoi_quyet_dinh_mien_nhiem varchar(200),
    Co_quan_quyet_dinh_mien_nhiem varchar(300),
    Ly_do_mien_nhiem varchar(1000),
    Ghi_chu_mien_nhiem varchar(1000),
    CreateUserName varchar(50), CreateDate timestamp, ModifyUserName varchar(50), ModifyDate timestamp
);
CREATE TABLE IF NOT EXISTS hrNgayCongThang (
    ID_ngay_cong_thang serial PRIMARY KEY,
    ID_can_bo integer NOT NULL,
    Thang integer NOT NULL,
    Nam integer NOT NULL,
    So_ngay_cong_thang integer,
    So_ngay_cong_thuc_te numeric,
    CreateUserName varchar(50), CreateDate timestamp, ModifyUserName varchar(50), ModifyDate timestamp,
    UNIQUE (ID_can_bo, Thang, Nam)
);
CREATE TABLE IF NOT EXISTS hrXetNghiHuu (
    ID_xet_nghi_huu serial PRIMARY KEY,
    ID_can_bo integer NOT NULL,
    Nam_xet_nghi_huu integer,
    Thang_xet_nghi_huu integer,
    Dot_xet_nghi_huu integer,
    Ly_do_xet_nghi_huu varchar(1000),
    Tuoi_xet_nghi_huu integer,
    Ngay_du_kien_nghi_huu timestamp,
    ID_chuc_vu_truoc_khi_xet_nghi_huu integer,
    ID_phong_ban_xet_nghi_huu integer,
    Ngay_xet_nghi_huu timestamp,
    So_nam_dong_BHXH varchar(50),
    CreateUserName varchar(50), CreateDate timestamp, ModifyUserName varchar(50), ModifyDate timestamp
);
CREATE TABLE IF NOT EXISTS hrNghiHuu (
    ID_nghi_huu serial PRIMARY KEY,
    ID_can_bo integer NOT NULL UNIQUE,
    ID_quyet_dinh_nghi_huu integer,
    Nam_nghi_huu integer,
    Thang_nghi_huu integer,
    Dot_nghi_huu integer,
    Ngay_nghi_huu timestamp,
    ID_phong_ban_nghi_huu integer,
    ID_chuc_vu_truoc_khi_huu integer,
    Ly_do_nghi_huu varchar(1000),
    So_nam_dong_BHXH varchar(50),
    CreateUserName varchar(50), CreateDate timestamp, ModifyUserName varchar(50), ModifyDate timestamp
);
CREATE TABLE IF NOT EXISTS hrPhuCap (
    ID_phu_cap serial PRIMARY KEY,
    ID_can_bo integer NOT NULL,
    ID_loai_phu_cap integer NOT NULL,
    He_so_phu_cap numeric,
    Phan_tram_huong_phu_cap numeric,
    So_tien_phu_cap numeric,
    Ngay_huong_phu_cap timestamp,
    UNIQUE (ID_can_bo, ID_loai_phu_cap)
);
CREATE TABLE IF NOT EXISTS hrPhuCapQuaTrinh (
    ID_phu_cap_qua_trinh serial PRIMARY KEY,
    ID_can_bo integer NOT NULL,
    ID_loai_phu_cap integer,
    He_so_phu_cap_qua_trinh numeric,
    Phan_tram_huong_phu_cap_qua_trinh numeric,
    Thanh_tien_phu_cap_qua_trinh numeric,
    Tu_ngay_phu_cap_qua_trinh timestamp,
    Den_ngay_phu_cap_qua_trinh timestamp,
    Ghi_chu_phu_cap_qua_trinh varchar(1000),
    CreateUserName varchar(50), CreateDate timestamp, ModifyUserName varchar(50), ModifyDate timestamp
);
CREATE TABLE IF NOT EXISTS hrPhuCapThamNien (
    ID_phu_cap_tham_nien serial PRIMARY KEY,
    ID_can_bo integer NOT NULL,
    ID_chuc_danh integer,
    He_so_phu_cap_tham_nien numeric,
    So_tien_phu_cap_tham_nien numeric,
    Ngay_huong_phu_cap_tham_nien timestamp,
    CreateUserName varchar(50), CreateDate timestamp, ModifyUserName varchar(50), ModifyDate timestamp
);
CREATE TABLE IF NOT EXISTS hrPhuCapThamNienQuaTrinh (
    ID_phu_cap_tham_nien_qua_trinh serial PRIMARY KEY,
    ID_can_bo integer NOT NULL,
    ID_chuc_danh integer,
    He_so_phu_cap_tham_nien_qua_trinh numeric,
    So_tien_phu_cap_tham_nien_qua_trinh numeric,
    Tu_ngay_phu_cap_tham_nien_qua_trinh timestamp,
    Den_ngay_phu_cap_tham_nien_qua_trinh timestamp,
    CreateUserName varchar(50), CreateDate timestamp, ModifyUserName varchar(50), ModifyDate timestamp
);
CREATE TABLE IF NOT EXISTS hrQuanHeGiaDinh (
    ID_quan_he_gia_dinh serial PRIMARY KEY,
    ID_can_bo integer NOT NULL,
    ID_quan_he integer,
    Ho_ten_gia_dinh varchar(200),
    Nam_sinh_gia_dinh varchar(20),
    ID_gioi_tinh_gia_dinh integer,
    Nghe_nghiep_gia_dinh varchar(300),
    Noi_lam_viec_gia_dinh varchar(300),
    Noi_o_hien_nay_gia_dinh varchar(300),
    La_nguoi_phu_thuoc bit_ NOT NULL DEFAULT 0,
    Ghi_chu_gia_dinh varchar(1000),
    CreateUserName varchar(50), CreateDate timestamp, ModifyUserName varchar(50), ModifyDate timestamp
);
-- Loai_quyet_dinh: the index in the forms' list of kinds (0 retirement, 1 leaving, 2 maternity leave,
-- 3 leave for a time, 4 transfer, 5 pay raise, 6 return to work, 7 seniority allowance).
CREATE TABLE IF NOT EXISTS hrQuyetDinh (
    ID_quyet_dinh serial PRIMARY KEY,
    ID_can_bo integer NOT NULL,
    Loai_quyet_dinh integer,
    So_quyet_dinh varchar(100),
    Ngay_quyet_dinh timestamp,
    Nguoi_ky_quyet_dinh varchar(200),
    Don_vi_quyet_dinh varchar(300),
    Noi_dung_quyet_dinh varchar(2000),
    Tu_ngay timestamp,
    Den_ngay timestamp,
    ID_phong_ban_cu integer,
    ID_phong_ban_moi integer,
    ID_trang_thai_lam_viec_cu integer,
    ID_trang_thai_lam_viec_moi integer,
    Ghi_chu varchar(1000),
    CreateUserName varchar(50), CreateDate timestamp, ModifyUserName varchar(50), ModifyDate timestamp
);
CREATE TABLE IF NOT EXISTS hrSachXuatBan (
    ID_sach_xuat_ban serial PRIMARY KEY,
    ID_can_bo integer NOT NULL,
    Ten_sach varchar(500),
    Nha_xuat_ban varchar(300),
    Nam_xuat_ban integer,
    So_trang integer,
    Ghi_chu_sach_xuat_ban varchar(1000)
);
-- Khong_xet_len_luong 1: the break delays the next pay raise.
CREATE TABLE IF NOT EXISTS hrThoiGianGianDoan (
    ID_thoi_gian_gian_doan serial PRIMARY KEY,
    ID_can_bo integer NOT NULL,
    Tu_ngay timestamp,
    Den_ngay timestamp,
    Noi_dung_gian_doan varchar(1000),
    Khong_xet_len_luong bit_ NOT NULL DEFAULT 0
);
CREATE TABLE IF NOT EXISTS hrThongTinKhac (
    id_thong_tin_khac serial PRIMARY KEY,
    ID_can_bo integer NOT NULL,
    cap_uy_hien_tai varchar(300), cap_uy_kiem varchar(300), cong_viec_da_lam_lau_nhat varchar(500),
    Cac_nguon_thu_khac varchar(500), Nha_duoc_cap varchar(300), Dien_tich_nha_duoc_cap varchar(50),
    Dien_tich_dat_duoc_cap varchar(50), Nha_mua varchar(300), Dien_tich_nha_mua varchar(50),
    Dien_tich_dat_mua varchar(50), Dat_san_xuat_kinh_doanh varchar(300), Luong_gia_dinh varchar(300)
);
CREATE TABLE IF NOT EXISTS hrThongTinLuuTru (
    ID_thong_tin_luu_tru serial PRIMARY KEY,
    ID_can_bo integer NOT NULL UNIQUE,
    Ten_kho varchar(200),
    Dia_chi_kho varchar(300),
    Thong_tin_luu_tru varchar(1000)
);
CREATE TABLE IF NOT EXISTS hrThuNhapKhac (
    id_thu_nhap_khac serial PRIMARY KEY,
    ID_can_bo integer NOT NULL,
    cac_nguon_khac varchar(500), nha_duoc_cap varchar(300), nha_duoc_cap_dien_tich varchar(50),
    nha_mua varchar(300), nha_mua_dien_tich varchar(50), dat_duoc_cap_dien_tich varchar(50),
    dat_mua_dien_tich varchar(50), dat_san_xuat_kinh_doanh varchar(300), luong_gia_dinh varchar(300)
);
CREATE TABLE IF NOT EXISTS hrTuyenDung (
    ID_tuyen_dung serial PRIMARY KEY,
    ID_can_bo integer NOT NULL,
    Ngay_tuyen_dung timestamp,
    Ngay_bat_dau_lam_viec timestamp,
    Ngay_vao_nganh timestamp,
    ID_hinh_thuc_tuyen_dung integer,
    ID_doi_tuong_can_bo integer,
    ID_phong_ban_tuyen_dung integer,
    ID_chuc_vu_tuyen_dung integer,
    Don_vi_tuyen_dung varchar(300),
    Nghe_nghiep_tuyen_dung varchar(300),
    Cong_viec_duoc_giao varchar(500),
    Linh_vuc_theo_doi varchar(300),
    CreateUserName varchar(50), CreateDate timestamp, ModifyUserName varchar(50), ModifyDate timestamp
);
CREATE TABLE IF NOT EXISTS hrXetLenLuong (
    ID_xet_len_luong serial PRIMARY KEY,
    ID_can_bo integer NOT NULL,
    ID_ngach_luong integer,
    Nam_xet integer,
    Thang_xet integer,
    Dot_xet integer,
    Bac_luong_cu integer,
    He_so_luong_cu numeric,
    Phan_tram_huong_luong_cu numeric,
    So_tien_luong_cu numeric,
    Ngay_huong_luong_cu timestamp,
    Bac_luong_moi integer,
    He_so_luong_moi numeric,
    Phan_tram_huong_luong_moi numeric,
    So_tien_luong_moi numeric,
    Ngay_huong_luong_moi timestamp,
    Ngay_xet_len_luong_moi timestamp,
    Phan_tram_vuot_khung_moi integer
);

-- The base pay (lương cơ sở) that coefficients multiply; the one in force has Active 1.
CREATE TABLE IF NOT EXISTS hrLuongCoBan (ID_luong_co_ban serial PRIMARY KEY);
ALTER TABLE hrLuongCoBan ADD COLUMN IF NOT EXISTS Luong_co_ban numeric, ADD COLUMN IF NOT EXISTS Ngay_ap_dung timestamp,
    ADD COLUMN IF NOT EXISTS Active integer DEFAULT 0;
INSERT INTO hrLuongCoBan (Luong_co_ban, Ngay_ap_dung, Active)
SELECT 2340000, '2024-07-01', 1 WHERE NOT EXISTS (SELECT 1 FROM hrLuongCoBan);
-- The period each base pay covers (an allowance period's amount takes the one covering it); the one in
-- force runs until a later one replaces it.
ALTER TABLE hrLuongCoBan ADD COLUMN IF NOT EXISTS Tu_ngay timestamp, ADD COLUMN IF NOT EXISTS Den_ngay timestamp;
UPDATE hrLuongCoBan SET Tu_ngay = Ngay_ap_dung, Den_ngay = '2099-12-31' WHERE Tu_ngay IS NULL AND Active = 1;

-- The seniority allowance rule: it starts at He_so_bat_dau_huong_tham_nien percent after
-- Sau_x_nam_huong_tham_nien years in the title.
INSERT INTO htThamSoHeThong (ID_tham_so, Gia_tri, Mo_ta, ID_ph) VALUES
    ('He_so_bat_dau_huong_tham_nien', '5', 'Phần trăm phụ cấp thâm niên nghề khi bắt đầu hưởng', 4),
    ('Sau_x_nam_huong_tham_nien', '5', 'Số năm giữ chức danh để được hưởng phụ cấp thâm niên nghề', 4)
ON CONFLICT DO NOTHING;

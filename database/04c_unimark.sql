-- 004 UniMark: graduation review, diploma numbering and verification, theses and their committees,
-- internship, certificates (what 04a/04b leave out). Thesis topics and committees are in 04b.

-- ===== Graduates: diploma numbers, register, decision, verification, documents handed back =====
CREATE TABLE IF NOT EXISTS svDanhSachTotNghiep (ID_sv integer NOT NULL);
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Ly_do varchar(500) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS So_hieu_bang varchar(50) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS So_quyet_dinh varchar(100) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Ngay_quyet_dinh timestamp;
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS So_vao_so varchar(50) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Ngay_vao_so timestamp;
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS So_hieu_bang_ban_sao varchar(50) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS So_vao_so_ban_sao varchar(50) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Ngay_nhap_hoc timestamp;
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS ID_quoc_tich integer NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Bang_diem_TN integer NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Bang_diem_TN_ngay_tra timestamp;
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Bang_TN integer NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Bang_TN_ngay_tra timestamp;
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Ban_sao_BTN integer NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Ban_sao_BTN_ngay_tra timestamp;
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Ngay_tham_tra varchar(30) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS So_QD_tham_tra varchar(100) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Noi_dung_tham_tra varchar(1000) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Ket_qua_tham_tra varchar(500) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Ra_truong integer NOT NULL DEFAULT 0;
CREATE TABLE IF NOT EXISTS svDanhSachChuaTotNghiep (ID_sv integer NOT NULL);
ALTER TABLE svDanhSachChuaTotNghiep ADD COLUMN IF NOT EXISTS Xep_loai varchar(50) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachChuaTotNghiep ADD COLUMN IF NOT EXISTS Tong_so_tin_chi numeric NOT NULL DEFAULT 0;
-- Students who registered for a graduation round
CREATE TABLE IF NOT EXISTS svDanhSachTotNghiepDangKy (
    ID_sv integer NOT NULL, Dot_xet integer NOT NULL, Nam_hoc varchar(20) NOT NULL,
    CreateUserName varchar(50) NOT NULL DEFAULT '', CreateDate timestamp NOT NULL DEFAULT now(), PRIMARY KEY (ID_sv, Dot_xet, Nam_hoc)
);

-- ===== Certificates awarded to students =====
CREATE TABLE IF NOT EXISTS svChungChiSinhVien (
    ID_sv integer NOT NULL, ID_dt integer NOT NULL DEFAULT 0, ID_chung_chi integer NOT NULL, Lan_xet integer NOT NULL DEFAULT 1,
    Nam_hoc varchar(20) NOT NULL DEFAULT '', Tu_ngay timestamp, Den_ngay timestamp, ID_xep_loai integer NOT NULL DEFAULT 0,
    TBCHT numeric, TBCHT4 numeric, Ghi_chu varchar(500) NOT NULL DEFAULT '', Noi_dung_hoc_phan varchar(2000) NOT NULL DEFAULT '',
    Nganh integer NOT NULL DEFAULT 1, CreateUserName varchar(50) NOT NULL DEFAULT '', CreateDate timestamp NOT NULL DEFAULT now()
);

-- ===== Nationalities the diploma details pick from =====
CREATE TABLE IF NOT EXISTS svQuocTich (ID_quoc_tich serial PRIMARY KEY, Quoc_tich varchar(100) NOT NULL DEFAULT '');
INSERT INTO svQuocTich (ID_quoc_tich, Quoc_tich) VALUES (1, 'Việt Nam') ON CONFLICT DO NOTHING;

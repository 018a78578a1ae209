-- 004 UniMark: graduation review, diploma numbering and verification, theses and their committees,
-- internship, certificates: what 04a/04b leave out.

-- ===== Graduates: the verification of a diploma (frmThamTraVanBang), the reason a student was moved =====
CREATE TABLE IF NOT EXISTS svDanhSachTotNghiep (ID_sv integer NOT NULL);
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Ly_do varchar(500) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Ngay_tham_tra varchar(30) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS So_QD_tham_tra varchar(100) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Noi_dung_tham_tra varchar(1000) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Ket_qua_tham_tra varchar(500) NOT NULL DEFAULT '';

-- ===== Nationalities the diploma details pick from =====
CREATE TABLE IF NOT EXISTS svQuocTich (ID_quoc_tich serial PRIMARY KEY, Quoc_tich varchar(100) NOT NULL DEFAULT '');
INSERT INTO svQuocTich (ID_quoc_tich, Quoc_tich) VALUES (1, 'Việt Nam') ON CONFLICT DO NOTHING;

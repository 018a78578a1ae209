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

-- ===== Graduates as the review's grid reads them =====
-- Its own names for the round, averages, class of degree and who reviewed, kept equal to the stored ones.
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Lan_thu integer GENERATED ALWAYS AS (Lan_xet) STORED;
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS TBCHT_Toan_khoa numeric GENERATED ALWAYS AS (TBCHT10) STORED;
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS TBCHT_Tot_nghiep10 numeric GENERATED ALWAYS AS (TBCHT10) STORED;
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Xep_loai_tot_nghiep varchar(50) GENERATED ALWAYS AS (Xep_loai) STORED;
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS CreateUserName varchar(50) GENERATED ALWAYS AS (UserName) STORED;
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS CreateDate timestamp GENERATED ALWAYS AS (Ngay_xet) STORED;
-- The papers handed back, under the names the documents tab reads.
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Bang_diem_TN bit_ GENERATED ALWAYS AS (Bang_diem_TN_da_tra) STORED;
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Bang_TN bit_ GENERATED ALWAYS AS (Bang_TN_da_tra) STORED;
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Ban_sao_BTN bit_ GENERATED ALWAYS AS (Ban_sao_BTN_da_tra) STORED;
-- The thesis subject and up to three condition (DK) and graduation exam (TN) subjects with their marks (blank: none).
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Ten_mon_khoa_luan varchar(300) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS TBCHP_Mon_khoa_luan numeric;
DO $$ BEGIN
  FOR i IN 1..3 LOOP
    EXECUTE format('ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Ten_Mon_DK%s varchar(300) NOT NULL DEFAULT ''''', i);
    EXECUTE format('ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS TBCHP_Mon_DK%s numeric', i);
    EXECUTE format('ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Ten_Mon_TN%s varchar(300) NOT NULL DEFAULT ''''', i);
    EXECUTE format('ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS TBCHP_Mon_TN%s numeric', i);
  END LOOP;
END $$;
-- The others of a review, under the names of the not-graduated tab.
ALTER TABLE svDanhSachChuaTotNghiep ADD COLUMN IF NOT EXISTS TBCHT_Tot_nghiep numeric GENERATED ALWAYS AS (TBCHT4) STORED;
ALTER TABLE svDanhSachChuaTotNghiep ADD COLUMN IF NOT EXISTS TBCHT_Tot_nghiep10 numeric GENERATED ALWAYS AS (TBCHT10) STORED;
ALTER TABLE svDanhSachChuaTotNghiep ADD COLUMN IF NOT EXISTS Tong_so_tin_chi_no numeric GENERATED ALWAYS AS (So_tin_chi_no) STORED;

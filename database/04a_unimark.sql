-- 004 UniMark, part A: curriculum (programmes, subjects, departments, lecturers), exam organisation,
-- class and student lists it reads, and the rights of subsystem 3.

-- Programmes of study, faculties, majors
CREATE TABLE IF NOT EXISTS svHe (ID_he serial PRIMARY KEY);
ALTER TABLE svHe ADD COLUMN IF NOT EXISTS Ma_he varchar(20) NOT NULL DEFAULT '';
ALTER TABLE svHe ADD COLUMN IF NOT EXISTS Ten_he varchar(200) NOT NULL DEFAULT '';
CREATE TABLE IF NOT EXISTS svKhoa (ID_khoa serial PRIMARY KEY);
ALTER TABLE svKhoa ADD COLUMN IF NOT EXISTS Ma_khoa varchar(20) NOT NULL DEFAULT '';
ALTER TABLE svKhoa ADD COLUMN IF NOT EXISTS Ten_khoa varchar(200) NOT NULL DEFAULT '';
CREATE TABLE IF NOT EXISTS svNganh (ID_nganh serial PRIMARY KEY);
ALTER TABLE svNganh ADD COLUMN IF NOT EXISTS Ma_nganh varchar(20) NOT NULL DEFAULT '';
ALTER TABLE svNganh ADD COLUMN IF NOT EXISTS Ten_nganh varchar(200) NOT NULL DEFAULT '';
ALTER TABLE svNganh ADD COLUMN IF NOT EXISTS ID_khoa integer NOT NULL DEFAULT 0;
CREATE TABLE IF NOT EXISTS svChuyenNganh (ID_chuyen_nganh serial PRIMARY KEY);
ALTER TABLE svChuyenNganh ADD COLUMN IF NOT EXISTS Ma_chuyen_nganh varchar(20) NOT NULL DEFAULT '';
ALTER TABLE svChuyenNganh ADD COLUMN IF NOT EXISTS Chuyen_nganh varchar(200) NOT NULL DEFAULT '';
ALTER TABLE svChuyenNganh ADD COLUMN IF NOT EXISTS ID_nganh integer NOT NULL DEFAULT 0;

-- Curricula: one per programme, faculty, cohort and major; its subjects by term
CREATE TABLE IF NOT EXISTS svChuongTrinhDaoTao (ID_dt serial PRIMARY KEY);
ALTER TABLE svChuongTrinhDaoTao ADD COLUMN IF NOT EXISTS ID_he integer NOT NULL;
ALTER TABLE svChuongTrinhDaoTao ADD COLUMN IF NOT EXISTS ID_khoa integer NOT NULL;
ALTER TABLE svChuongTrinhDaoTao ADD COLUMN IF NOT EXISTS Khoa_hoc integer NOT NULL;
ALTER TABLE svChuongTrinhDaoTao ADD COLUMN IF NOT EXISTS ID_chuyen_nganh integer NOT NULL;
ALTER TABLE svChuongTrinhDaoTao ADD COLUMN IF NOT EXISTS So_ky_hoc integer NOT NULL DEFAULT 8;
ALTER TABLE svChuongTrinhDaoTao ADD COLUMN IF NOT EXISTS So_tin_chi integer NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTao ADD COLUMN IF NOT EXISTS So_tin_chi_dinh_muc integer NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTao ADD COLUMN IF NOT EXISTS So integer NOT NULL DEFAULT 1;
ALTER TABLE svChuongTrinhDaoTao ADD COLUMN IF NOT EXISTS Ghi_chu varchar(500) NOT NULL DEFAULT '';
CREATE TABLE IF NOT EXISTS svMonHoc (ID_mon serial PRIMARY KEY);
ALTER TABLE svMonHoc ADD COLUMN IF NOT EXISTS Ky_hieu varchar(20) NOT NULL DEFAULT '';
ALTER TABLE svMonHoc ADD COLUMN IF NOT EXISTS Ten_mon varchar(200) NOT NULL DEFAULT '';
ALTER TABLE svMonHoc ADD COLUMN IF NOT EXISTS Ten_tieng_anh varchar(200) NOT NULL DEFAULT '';
ALTER TABLE svMonHoc ADD COLUMN IF NOT EXISTS ID_bm integer NOT NULL DEFAULT 0;
ALTER TABLE svMonHoc ADD COLUMN IF NOT EXISTS ID_he integer NOT NULL DEFAULT 0;
ALTER TABLE svMonHoc ADD COLUMN IF NOT EXISTS Chat_luong_cao bit_ NOT NULL DEFAULT 0;
ALTER TABLE svMonHoc ADD COLUMN IF NOT EXISTS HP_thuc_hanh bit_ NOT NULL DEFAULT 0;
ALTER TABLE svMonHoc ADD COLUMN IF NOT EXISTS Mon_chung_chi bit_ NOT NULL DEFAULT 0;
CREATE TABLE IF NOT EXISTS svChuongTrinhDaoTaoChiTiet (ID_dt_mon serial PRIMARY KEY, ID_dt integer NOT NULL, ID_mon integer NOT NULL, UNIQUE (ID_dt, ID_mon));
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS Ky_thu integer NOT NULL DEFAULT 1;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS STT_mon integer NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS So_hoc_trinh numeric NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS Ly_thuyet integer NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS Thuc_hanh bit_ NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS Bai_tap integer NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS Bai_tap_lon integer NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS Tu_hoc integer NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS Thuc_tap integer NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS So_hoc_trinh_thuc_hanh numeric NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS Kien_thuc integer NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS Tu_chon bit_ NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS Nhom_tu_chon integer NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS He_so numeric NOT NULL DEFAULT 1;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS Khong_tinh_TBCHT bit_ NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS Mon_thuc_hanh bit_ NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS Mon_ly_thuyet_thuc_hanh bit_ NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS Mon_tot_nghiep bit_ NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS Mon_dk_tn bit_ NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS Mon_khoa_luan bit_ NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS Ma_khoa_phu_trach varchar(20) NOT NULL DEFAULT '';
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS So_tin_chi_tien_quyet integer NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS Mien_hoc_phi integer NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS Thang_nhap_diem integer NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS Mon_chung_chi bit_ NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS ID_chung_chi integer NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS ModifyUserName varchar(50) NOT NULL DEFAULT '';
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS ModifyDate timestamp NULL;
CREATE TABLE IF NOT EXISTS svLoaiRangBuoc (Loai_rang_buoc integer PRIMARY KEY);
ALTER TABLE svLoaiRangBuoc ADD COLUMN IF NOT EXISTS Ten_rang_buoc varchar(100) NOT NULL DEFAULT '';
INSERT INTO svLoaiRangBuoc VALUES (1, 'TIÊN QUYẾT'), (2, 'HỌC TRƯỚC'), (3, 'SONG HÀNH') ON CONFLICT DO NOTHING;
CREATE TABLE IF NOT EXISTS svChuongTrinhDaoTaoRangBuoc (ID_dt integer NOT NULL, ID_mon integer NOT NULL, ID_mon_rb integer NOT NULL, PRIMARY KEY (ID_dt, ID_mon, ID_mon_rb));
ALTER TABLE svChuongTrinhDaoTaoRangBuoc ADD COLUMN IF NOT EXISTS Loai_rang_buoc integer NOT NULL DEFAULT 1;
CREATE TABLE IF NOT EXISTS svChuongTrinhDaoTaoMonAnhXa (ID_dt1 integer NOT NULL, ID_mon1 integer NOT NULL, ID_dt2 integer NOT NULL, ID_mon2 integer NOT NULL, PRIMARY KEY (ID_dt1, ID_mon1, ID_dt2, ID_mon2));

-- Departments and lecturers
CREATE TABLE IF NOT EXISTS tkbBoMon (ID_bm serial PRIMARY KEY);
ALTER TABLE tkbBoMon ADD COLUMN IF NOT EXISTS Ma_bo_mon varchar(20) NOT NULL DEFAULT '';
ALTER TABLE tkbBoMon ADD COLUMN IF NOT EXISTS Bo_mon varchar(200) NOT NULL DEFAULT '';
ALTER TABLE tkbBoMon ADD COLUMN IF NOT EXISTS ID_khoa integer NOT NULL DEFAULT 0;
CREATE TABLE IF NOT EXISTS tkbGiaoVien (ID_cb serial PRIMARY KEY);
ALTER TABLE tkbGiaoVien ADD COLUMN IF NOT EXISTS Ma_cb varchar(20) NOT NULL DEFAULT '';
ALTER TABLE tkbGiaoVien ADD COLUMN IF NOT EXISTS Ho_ten varchar(200) NOT NULL DEFAULT '';
ALTER TABLE tkbGiaoVien ADD COLUMN IF NOT EXISTS Ten varchar(50) NOT NULL DEFAULT '';
ALTER TABLE tkbGiaoVien ADD COLUMN IF NOT EXISTS Ngay_sinh timestamp NULL;
ALTER TABLE tkbGiaoVien ADD COLUMN IF NOT EXISTS ID_gioi_tinh integer NOT NULL DEFAULT 0;
ALTER TABLE tkbGiaoVien ADD COLUMN IF NOT EXISTS ID_khoa integer NOT NULL DEFAULT 0;
ALTER TABLE tkbGiaoVien ADD COLUMN IF NOT EXISTS ID_hoc_ham integer NOT NULL DEFAULT 0;
ALTER TABLE tkbGiaoVien ADD COLUMN IF NOT EXISTS ID_hoc_vi integer NOT NULL DEFAULT 0;
ALTER TABLE tkbGiaoVien ADD COLUMN IF NOT EXISTS ID_chuc_danh integer NOT NULL DEFAULT 0;
ALTER TABLE tkbGiaoVien ADD COLUMN IF NOT EXISTS ID_chuc_vu integer NOT NULL DEFAULT 0;
ALTER TABLE tkbGiaoVien ADD COLUMN IF NOT EXISTS Co_huu bit_ NOT NULL DEFAULT 0;
ALTER TABLE tkbGiaoVien ADD COLUMN IF NOT EXISTS Thinh_giang bit_ NOT NULL DEFAULT 0;
ALTER TABLE tkbGiaoVien ADD COLUMN IF NOT EXISTS Kiem_giang bit_ NOT NULL DEFAULT 0;
ALTER TABLE tkbGiaoVien ADD COLUMN IF NOT EXISTS Not_active bit_ NOT NULL DEFAULT 0;
ALTER TABLE tkbGiaoVien ADD COLUMN IF NOT EXISTS Dia_chi_lien_he varchar(500) NOT NULL DEFAULT '';
ALTER TABLE tkbGiaoVien ADD COLUMN IF NOT EXISTS So_dien_thoai varchar(50) NOT NULL DEFAULT '';
ALTER TABLE tkbGiaoVien ADD COLUMN IF NOT EXISTS Email varchar(200) NOT NULL DEFAULT '';
CREATE TABLE IF NOT EXISTS tkbBoMonGiangVien (ID_bm integer NOT NULL, ID_cb integer NOT NULL, PRIMARY KEY (ID_bm, ID_cb));
CREATE TABLE IF NOT EXISTS svHocHam (ID_hoc_ham serial PRIMARY KEY);
ALTER TABLE svHocHam ADD COLUMN IF NOT EXISTS Hoc_ham varchar(100) NOT NULL DEFAULT '';
CREATE TABLE IF NOT EXISTS svHocVi (ID_hoc_vi serial PRIMARY KEY);
ALTER TABLE svHocVi ADD COLUMN IF NOT EXISTS Hoc_vi varchar(100) NOT NULL DEFAULT '';
CREATE TABLE IF NOT EXISTS svChucVu (ID_chuc_vu serial PRIMARY KEY);
ALTER TABLE svChucVu ADD COLUMN IF NOT EXISTS Chuc_vu varchar(100) NOT NULL DEFAULT '';
CREATE TABLE IF NOT EXISTS svChucDanh (ID_chuc_danh serial PRIMARY KEY);
ALTER TABLE svChucDanh ADD COLUMN IF NOT EXISTS Chuc_danh varchar(100) NOT NULL DEFAULT '';

-- Classes and students
CREATE TABLE IF NOT EXISTS svLop (ID_lop serial PRIMARY KEY);
ALTER TABLE svLop ADD COLUMN IF NOT EXISTS Ten_lop varchar(100) NOT NULL DEFAULT '';
ALTER TABLE svLop ADD COLUMN IF NOT EXISTS ID_he integer NOT NULL DEFAULT 0;
ALTER TABLE svLop ADD COLUMN IF NOT EXISTS ID_khoa integer NOT NULL DEFAULT 0;
ALTER TABLE svLop ADD COLUMN IF NOT EXISTS Khoa_hoc integer NOT NULL DEFAULT 0;
ALTER TABLE svLop ADD COLUMN IF NOT EXISTS ID_chuyen_nganh integer NOT NULL DEFAULT 0;
ALTER TABLE svLop ADD COLUMN IF NOT EXISTS ID_dt integer NOT NULL DEFAULT 0;
ALTER TABLE svLop ADD COLUMN IF NOT EXISTS Nien_khoa varchar(20) NOT NULL DEFAULT '';
ALTER TABLE svLop ADD COLUMN IF NOT EXISTS Ra_truong bit_ NOT NULL DEFAULT 0;
CREATE TABLE IF NOT EXISTS svSinhVien (ID_sv serial PRIMARY KEY);
ALTER TABLE svSinhVien ADD COLUMN IF NOT EXISTS Ma_sv varchar(20) NOT NULL DEFAULT '';
ALTER TABLE svSinhVien ADD COLUMN IF NOT EXISTS Ho_ten varchar(200) NOT NULL DEFAULT '';
ALTER TABLE svSinhVien ADD COLUMN IF NOT EXISTS Ngay_sinh timestamp NULL;
ALTER TABLE svSinhVien ADD COLUMN IF NOT EXISTS ID_gioi_tinh integer NOT NULL DEFAULT 0;
ALTER TABLE svSinhVien ADD COLUMN IF NOT EXISTS ID_lop integer NOT NULL DEFAULT 0;
ALTER TABLE svSinhVien ADD COLUMN IF NOT EXISTS Mat_khau varchar(100) NOT NULL DEFAULT '';
ALTER TABLE svSinhVien ADD COLUMN IF NOT EXISTS Active bit_ NOT NULL DEFAULT 1;
ALTER TABLE svSinhVien ADD COLUMN IF NOT EXISTS ID_tinh_ns varchar(20) NOT NULL DEFAULT '';
ALTER TABLE svSinhVien ADD COLUMN IF NOT EXISTS ID_doi_tuong_TC integer NOT NULL DEFAULT 0;
ALTER TABLE svSinhVien ADD COLUMN IF NOT EXISTS Anh text NULL;

-- Disciplinary records
CREATE TABLE IF NOT EXISTS svKyLuat (ID_ky_luat serial PRIMARY KEY);
ALTER TABLE svKyLuat ADD COLUMN IF NOT EXISTS ID_sv integer NOT NULL;
ALTER TABLE svKyLuat ADD COLUMN IF NOT EXISTS Muc_xu_ly integer NOT NULL DEFAULT 1;
ALTER TABLE svKyLuat ADD COLUMN IF NOT EXISTS Noi_dung varchar(500) NOT NULL DEFAULT '';
ALTER TABLE svKyLuat ADD COLUMN IF NOT EXISTS So_quyet_dinh varchar(50) NOT NULL DEFAULT '';
ALTER TABLE svKyLuat ADD COLUMN IF NOT EXISTS Ngay_quyet_dinh timestamp NULL;
ALTER TABLE svKyLuat ADD COLUMN IF NOT EXISTS Xoa_ky_luat bit_ NOT NULL DEFAULT 0;

-- Students barred from an exam
CREATE TABLE IF NOT EXISTS svDanhSachKhongThi (ID_sv integer NOT NULL, ID_mon integer NOT NULL, Hoc_ky integer NOT NULL, Nam_hoc varchar(20) NOT NULL);
ALTER TABLE svDanhSachKhongThi ADD COLUMN IF NOT EXISTS Ly_do varchar(500) NOT NULL DEFAULT '';

-- Exam organisation: an exam (subject, round, term), its rooms and its candidates
CREATE TABLE IF NOT EXISTS svPhongHoc (ID_phong serial PRIMARY KEY);
ALTER TABLE svPhongHoc ADD COLUMN IF NOT EXISTS Ten_phong varchar(100) NOT NULL DEFAULT '';
ALTER TABLE svPhongHoc ADD COLUMN IF NOT EXISTS So_cho_thi integer NOT NULL DEFAULT 0;
ALTER TABLE svPhongHoc ADD COLUMN IF NOT EXISTS ID_toa_nha integer NOT NULL DEFAULT 0;
CREATE TABLE IF NOT EXISTS svToChucThi (ID_thi serial PRIMARY KEY);
ALTER TABLE svToChucThi ADD COLUMN IF NOT EXISTS ID_he integer NOT NULL DEFAULT 0;
ALTER TABLE svToChucThi ADD COLUMN IF NOT EXISTS ID_khoa integer NOT NULL DEFAULT 0;
ALTER TABLE svToChucThi ADD COLUMN IF NOT EXISTS Khoa_hoc integer NOT NULL DEFAULT 0;
ALTER TABLE svToChucThi ADD COLUMN IF NOT EXISTS ID_chuyen_nganh integer NOT NULL DEFAULT 0;
ALTER TABLE svToChucThi ADD COLUMN IF NOT EXISTS ID_mon integer NOT NULL;
ALTER TABLE svToChucThi ADD COLUMN IF NOT EXISTS Hoc_ky integer NOT NULL;
ALTER TABLE svToChucThi ADD COLUMN IF NOT EXISTS Nam_hoc varchar(20) NOT NULL;
ALTER TABLE svToChucThi ADD COLUMN IF NOT EXISTS Lan_thi integer NOT NULL DEFAULT 1;
ALTER TABLE svToChucThi ADD COLUMN IF NOT EXISTS Dot_thi integer NOT NULL DEFAULT 1;
ALTER TABLE svToChucThi ADD COLUMN IF NOT EXISTS Ngay_thi timestamp NULL;
ALTER TABLE svToChucThi ADD COLUMN IF NOT EXISTS Ca_thi integer NOT NULL DEFAULT 1;
ALTER TABLE svToChucThi ADD COLUMN IF NOT EXISTS Gio_thi varchar(20) NOT NULL DEFAULT '';
ALTER TABLE svToChucThi ADD COLUMN IF NOT EXISTS Tu_tiet integer NOT NULL DEFAULT 0;
ALTER TABLE svToChucThi ADD COLUMN IF NOT EXISTS Den_tiet integer NOT NULL DEFAULT 0;
CREATE TABLE IF NOT EXISTS svToChucThiPhong (ID_phong_thi serial PRIMARY KEY);
ALTER TABLE svToChucThiPhong ADD COLUMN IF NOT EXISTS ID_thi integer NOT NULL;
ALTER TABLE svToChucThiPhong ADD COLUMN IF NOT EXISTS ID_phong integer NOT NULL DEFAULT 0;
ALTER TABLE svToChucThiPhong ADD COLUMN IF NOT EXISTS Ten_phong varchar(100) NOT NULL DEFAULT '';
ALTER TABLE svToChucThiPhong ADD COLUMN IF NOT EXISTS So_sv integer NOT NULL DEFAULT 0;
ALTER TABLE svToChucThiPhong ADD COLUMN IF NOT EXISTS ID_giam_thi1 integer NOT NULL DEFAULT 0;
ALTER TABLE svToChucThiPhong ADD COLUMN IF NOT EXISTS ID_giam_thi2 integer NOT NULL DEFAULT 0;
ALTER TABLE svToChucThiPhong ADD COLUMN IF NOT EXISTS ID_giam_thi3 integer NOT NULL DEFAULT 0;
ALTER TABLE svToChucThiPhong ADD COLUMN IF NOT EXISTS ID_giam_thi4 integer NOT NULL DEFAULT 0;
CREATE TABLE IF NOT EXISTS svToChucThiChiTiet (ID_ds_thi serial PRIMARY KEY, ID_thi integer NOT NULL, ID_sv integer NOT NULL, UNIQUE (ID_thi, ID_sv));
ALTER TABLE svToChucThiChiTiet ADD COLUMN IF NOT EXISTS ID_phong_thi integer NOT NULL DEFAULT 0;
ALTER TABLE svToChucThiChiTiet ADD COLUMN IF NOT EXISTS STT_ds_thi integer NOT NULL DEFAULT 0;
ALTER TABLE svToChucThiChiTiet ADD COLUMN IF NOT EXISTS So_bao_danh varchar(20) NOT NULL DEFAULT '';
ALTER TABLE svToChucThiChiTiet ADD COLUMN IF NOT EXISTS So_phach varchar(20) NOT NULL DEFAULT '';
ALTER TABLE svToChucThiChiTiet ADD COLUMN IF NOT EXISTS Tui_so integer NULL;
ALTER TABLE svToChucThiChiTiet ADD COLUMN IF NOT EXISTS Ky_hieu_thi varchar(20) NOT NULL DEFAULT '';
ALTER TABLE svToChucThiChiTiet ADD COLUMN IF NOT EXISTS Ghi_chu_thi varchar(500) NOT NULL DEFAULT '';
ALTER TABLE svToChucThiChiTiet ADD COLUMN IF NOT EXISTS Ghi_chu_danh_phach varchar(500) NOT NULL DEFAULT '';
ALTER TABLE svToChucThiChiTiet ADD COLUMN IF NOT EXISTS Hoc_ky_thi integer NOT NULL DEFAULT 0;
ALTER TABLE svToChucThiChiTiet ADD COLUMN IF NOT EXISTS Nam_hoc_thi varchar(20) NOT NULL DEFAULT '';

-- Credit classes of a term
CREATE TABLE IF NOT EXISTS svMonTinChi (ID_mon_tc serial PRIMARY KEY);
ALTER TABLE svMonTinChi ADD COLUMN IF NOT EXISTS ID_mon integer NOT NULL;
ALTER TABLE svMonTinChi ADD COLUMN IF NOT EXISTS ID_he integer NOT NULL DEFAULT 0;
ALTER TABLE svMonTinChi ADD COLUMN IF NOT EXISTS ID_khoa integer NOT NULL DEFAULT 0;
ALTER TABLE svMonTinChi ADD COLUMN IF NOT EXISTS Hoc_ky integer NOT NULL;
ALTER TABLE svMonTinChi ADD COLUMN IF NOT EXISTS Nam_hoc varchar(20) NOT NULL;
ALTER TABLE svMonTinChi ADD COLUMN IF NOT EXISTS So_tin_chi numeric NOT NULL DEFAULT 0;
CREATE TABLE IF NOT EXISTS svLopTinChi (ID_lop_tc serial PRIMARY KEY);
ALTER TABLE svLopTinChi ADD COLUMN IF NOT EXISTS ID_mon_tc integer NOT NULL;
ALTER TABLE svLopTinChi ADD COLUMN IF NOT EXISTS Ten_lop_tc varchar(100) NOT NULL DEFAULT '';
ALTER TABLE svLopTinChi ADD COLUMN IF NOT EXISTS Phong_hoc varchar(100) NOT NULL DEFAULT '';
ALTER TABLE svLopTinChi ADD COLUMN IF NOT EXISTS ID_cb integer NOT NULL DEFAULT 0;
CREATE TABLE IF NOT EXISTS svDanhSachLopTinChi (ID_lop_tc integer NOT NULL, ID_sv integer NOT NULL, PRIMARY KEY (ID_lop_tc, ID_sv));

-- Retake and improvement lists
CREATE TABLE IF NOT EXISTS svDanhSachHocLai (ID_sv integer NOT NULL, ID_mon integer NOT NULL, Hoc_ky integer NOT NULL, Nam_hoc varchar(20) NOT NULL, PRIMARY KEY (ID_sv, ID_mon, Hoc_ky, Nam_hoc));
ALTER TABLE svDanhSachHocLai ADD COLUMN IF NOT EXISTS ID_lop integer NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachHocLai ADD COLUMN IF NOT EXISTS So_hoc_trinh numeric NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachHocLai ADD COLUMN IF NOT EXISTS Ten_lop_hoc_lai varchar(100) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachHocLai ADD COLUMN IF NOT EXISTS Ngay_cap_nhat timestamp NULL;
CREATE TABLE IF NOT EXISTS svDanhSachThiCaiThien (ID_sv integer NOT NULL, ID_mon integer NOT NULL, Hoc_ky integer NOT NULL, Nam_hoc varchar(20) NOT NULL, PRIMARY KEY (ID_sv, ID_mon, Hoc_ky, Nam_hoc));
ALTER TABLE svDanhSachThiCaiThien ADD COLUMN IF NOT EXISTS So_hoc_trinh numeric NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachThiCaiThien ADD COLUMN IF NOT EXISTS Ngay_cap_nhat timestamp NULL;

-- Other debts before graduation, internships
CREATE TABLE IF NOT EXISTS svDanhSachNoTotNghiepKhac (ID_sv integer NOT NULL, ID_loai_no_khac integer NOT NULL DEFAULT 1, PRIMARY KEY (ID_sv, ID_loai_no_khac));
ALTER TABLE svDanhSachNoTotNghiepKhac ADD COLUMN IF NOT EXISTS Noi_dung varchar(1000) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachNoTotNghiepKhac ADD COLUMN IF NOT EXISTS Ly_do varchar(1000) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachNoTotNghiepKhac ADD COLUMN IF NOT EXISTS CreateUserName varchar(50) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachNoTotNghiepKhac ADD COLUMN IF NOT EXISTS CreateDate timestamp NULL;
CREATE TABLE IF NOT EXISTS svDanhSachThucTap (ID_sv integer NOT NULL, Dot_thuc_tap integer NOT NULL, Nam_hoc varchar(20) NOT NULL, PRIMARY KEY (ID_sv, Dot_thuc_tap, Nam_hoc));
ALTER TABLE svDanhSachThucTap ADD COLUMN IF NOT EXISTS ID_noi_thuc_tap integer NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachThucTap ADD COLUMN IF NOT EXISTS To_thuc_tap varchar(50) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachThucTap ADD COLUMN IF NOT EXISTS ID_giao_vien integer NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachThucTap ADD COLUMN IF NOT EXISTS Tu_ngay_thuc_tap timestamp NULL;
ALTER TABLE svDanhSachThucTap ADD COLUMN IF NOT EXISTS Den_ngay_thuc_tap timestamp NULL;
ALTER TABLE svDanhSachThucTap ADD COLUMN IF NOT EXISTS Ghi_chu varchar(500) NOT NULL DEFAULT '';
CREATE TABLE IF NOT EXISTS svDanhSachXetThucTap (ID_thuc_tap serial PRIMARY KEY);
ALTER TABLE svDanhSachXetThucTap ADD COLUMN IF NOT EXISTS ID_sv integer NOT NULL;
ALTER TABLE svDanhSachXetThucTap ADD COLUMN IF NOT EXISTS ID_mon integer NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachXetThucTap ADD COLUMN IF NOT EXISTS Hoc_ky integer NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachXetThucTap ADD COLUMN IF NOT EXISTS Nam_hoc varchar(20) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachXetThucTap ADD COLUMN IF NOT EXISTS Du_dieu_kien_thuc_tap bit_ NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachXetThucTap ADD COLUMN IF NOT EXISTS So_tin_chi_tich_luy numeric NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachXetThucTap ADD COLUMN IF NOT EXISTS Ly_do varchar(1000) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachXetThucTap ADD COLUMN IF NOT EXISTS Ghi_chu varchar(500) NOT NULL DEFAULT '';
CREATE TABLE IF NOT EXISTS svNoiThucTap (ID_noi_thuc_tap serial PRIMARY KEY);
ALTER TABLE svNoiThucTap ADD COLUMN IF NOT EXISTS Noi_thuc_tap varchar(200) NOT NULL DEFAULT '';

-- Graduation: registrations for the review, diploma numbers and papers of the graduates
CREATE TABLE IF NOT EXISTS svDanhSachTotNghiepDangKy (ID_sv integer NOT NULL, Dot_xet integer NOT NULL, Nam_hoc varchar(20) NOT NULL, PRIMARY KEY (ID_sv, Dot_xet, Nam_hoc));
ALTER TABLE svDanhSachTotNghiepDangKy ADD COLUMN IF NOT EXISTS Ngay_dang_ky timestamp NULL;
ALTER TABLE svDanhSachTotNghiepDangKy ADD COLUMN IF NOT EXISTS Ly_do varchar(500) NOT NULL DEFAULT '';
CREATE TABLE IF NOT EXISTS svDanhSachTotNghiep (ID_sv integer NOT NULL);
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS So_hieu_bang varchar(50) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS So_quyet_dinh varchar(50) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Ngay_quyet_dinh timestamp NULL;
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS So_vao_so varchar(50) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Ngay_vao_so timestamp NULL;
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS So_hieu_bang_ban_sao varchar(50) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS So_vao_so_ban_sao varchar(50) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Ngay_nhap_hoc timestamp NULL;
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS ID_quoc_tich integer NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Bang_diem_TN_da_tra integer NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Bang_TN_da_tra integer NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Ban_sao_BTN_da_tra integer NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Bang_diem_TN_ngay_tra timestamp NULL;
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Bang_TN_ngay_tra timestamp NULL;
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Ban_sao_BTN_ngay_tra timestamp NULL;
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Ra_truong bit_ NOT NULL DEFAULT 0;

-- Certificates: the subjects of a certificate in each curriculum, and the certificates granted
CREATE TABLE IF NOT EXISTS svLoaiChungChiDanhSachMon (ID_chung_chi integer NOT NULL, ID_mon integer NOT NULL);
ALTER TABLE svLoaiChungChiDanhSachMon ADD COLUMN IF NOT EXISTS ID_dt integer NOT NULL DEFAULT 0;
CREATE TABLE IF NOT EXISTS svChungChiSinhVien (ID_sv integer NOT NULL, ID_dt integer NOT NULL DEFAULT 0, ID_chung_chi integer NOT NULL, Lan_xet integer NOT NULL DEFAULT 1);
ALTER TABLE svChungChiSinhVien ADD COLUMN IF NOT EXISTS Nam_hoc varchar(20) NOT NULL DEFAULT '';
ALTER TABLE svChungChiSinhVien ADD COLUMN IF NOT EXISTS Tu_ngay timestamp NULL;
ALTER TABLE svChungChiSinhVien ADD COLUMN IF NOT EXISTS Den_ngay timestamp NULL;
ALTER TABLE svChungChiSinhVien ADD COLUMN IF NOT EXISTS ID_xep_loai integer NOT NULL DEFAULT 0;
ALTER TABLE svChungChiSinhVien ADD COLUMN IF NOT EXISTS TBCHT numeric NULL;
ALTER TABLE svChungChiSinhVien ADD COLUMN IF NOT EXISTS TBCHT4 numeric NULL;
ALTER TABLE svChungChiSinhVien ADD COLUMN IF NOT EXISTS Ghi_chu varchar(500) NOT NULL DEFAULT '';
ALTER TABLE svChungChiSinhVien ADD COLUMN IF NOT EXISTS Noi_dung_hoc_phan varchar(2000) NOT NULL DEFAULT '';
ALTER TABLE svChungChiSinhVien ADD COLUMN IF NOT EXISTS Nganh integer NOT NULL DEFAULT 1;

-- Second majors: admitted students and applications
CREATE TABLE IF NOT EXISTS svDanhSachNganh2 (ID_sv integer NOT NULL);
ALTER TABLE svDanhSachNganh2 ADD COLUMN IF NOT EXISTS ID_dt2 integer NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachNganh2 ADD COLUMN IF NOT EXISTS Khoa_hoc2 integer NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachNganh2 ADD COLUMN IF NOT EXISTS Hoc_ky integer NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachNganh2 ADD COLUMN IF NOT EXISTS Nam_hoc varchar(20) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachNganh2 ADD COLUMN IF NOT EXISTS So_qd varchar(50) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachNganh2 ADD COLUMN IF NOT EXISTS Ngay_qd timestamp NULL;
ALTER TABLE svDanhSachNganh2 ADD COLUMN IF NOT EXISTS Noi_dung varchar(500) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachNganh2 ADD COLUMN IF NOT EXISTS Ngung_hoc integer NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachNganh2 ADD COLUMN IF NOT EXISTS Thoi_hoc integer NOT NULL DEFAULT 0;
CREATE TABLE IF NOT EXISTS svDanhSachNganh2DangKy (ID_sv integer PRIMARY KEY);
ALTER TABLE svDanhSachNganh2DangKy ADD COLUMN IF NOT EXISTS ID_chuyen_nganh2 integer NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachNganh2DangKy ADD COLUMN IF NOT EXISTS Ngay_dang_ky timestamp NULL;
ALTER TABLE svDanhSachNganh2DangKy ADD COLUMN IF NOT EXISTS Ghi_chu varchar(500) NOT NULL DEFAULT '';

-- Suspension and dismissal decisions
CREATE TABLE IF NOT EXISTS svQuyetDinhThoiHoc (ID_qd serial PRIMARY KEY);
ALTER TABLE svQuyetDinhThoiHoc ADD COLUMN IF NOT EXISTS ID_sv integer NOT NULL DEFAULT 0;
ALTER TABLE svQuyetDinhThoiHoc ADD COLUMN IF NOT EXISTS Loai_qd integer NOT NULL DEFAULT 2;
ALTER TABLE svQuyetDinhThoiHoc ADD COLUMN IF NOT EXISTS So_qd varchar(50) NOT NULL DEFAULT '';
ALTER TABLE svQuyetDinhThoiHoc ADD COLUMN IF NOT EXISTS Ngay_qd timestamp NULL;
ALTER TABLE svQuyetDinhThoiHoc ADD COLUMN IF NOT EXISTS Noi_dung varchar(1000) NOT NULL DEFAULT '';
ALTER TABLE svQuyetDinhThoiHoc ADD COLUMN IF NOT EXISTS UserName varchar(50) NOT NULL DEFAULT '';
ALTER TABLE svQuyetDinhThoiHoc ADD COLUMN IF NOT EXISTS Ngay_tao timestamp NULL;

-- Term bonus points
CREATE TABLE IF NOT EXISTS svDiemThuongHocTap (ID_sv integer NOT NULL, Hoc_ky integer NOT NULL, Nam_hoc varchar(20) NOT NULL, PRIMARY KEY (ID_sv, Hoc_ky, Nam_hoc));
ALTER TABLE svDiemThuongHocTap ADD COLUMN IF NOT EXISTS Diem numeric NOT NULL DEFAULT 0;
ALTER TABLE svDiemThuongHocTap ADD COLUMN IF NOT EXISTS Ly_do varchar(500) NOT NULL DEFAULT '';

-- Stored report layouts (imported from files)
CREATE TABLE IF NOT EXISTS svBaoCaoNoiDung (Ten_bao_cao varchar(200) PRIMARY KEY);
ALTER TABLE svBaoCaoNoiDung ADD COLUMN IF NOT EXISTS Noi_dung text NOT NULL DEFAULT '';

-- Report menu settings of a function
CREATE TABLE IF NOT EXISTS htBaoCaoThietLap (ID_chuc_nang integer NOT NULL, Nhom integer NOT NULL DEFAULT 1, STT integer NOT NULL, PRIMARY KEY (ID_chuc_nang, Nhom, STT));
ALTER TABLE htBaoCaoThietLap ADD COLUMN IF NOT EXISTS Nhan_cu varchar(200) NOT NULL DEFAULT '';
ALTER TABLE htBaoCaoThietLap ADD COLUMN IF NOT EXISTS Nhan_moi varchar(200) NOT NULL DEFAULT '';
ALTER TABLE htBaoCaoThietLap ADD COLUMN IF NOT EXISTS Hide integer NOT NULL DEFAULT 0;

-- Report headings of a unit
CREATE TABLE IF NOT EXISTS svBaoCaoTieuDe (ID_dv varchar(20) NOT NULL DEFAULT '', PRIMARY KEY (ID_dv));
ALTER TABLE svBaoCaoTieuDe ADD COLUMN IF NOT EXISTS Tieu_de_ten_bo varchar(200) NOT NULL DEFAULT '';
ALTER TABLE svBaoCaoTieuDe ADD COLUMN IF NOT EXISTS Tieu_de_Ten_truong varchar(200) NOT NULL DEFAULT '';
ALTER TABLE svBaoCaoTieuDe ADD COLUMN IF NOT EXISTS Tieu_de_chuc_danh1 varchar(200) NOT NULL DEFAULT '';
ALTER TABLE svBaoCaoTieuDe ADD COLUMN IF NOT EXISTS Tieu_de_chuc_danh2 varchar(200) NOT NULL DEFAULT '';
ALTER TABLE svBaoCaoTieuDe ADD COLUMN IF NOT EXISTS Tieu_de_chuc_danh3 varchar(200) NOT NULL DEFAULT '';
ALTER TABLE svBaoCaoTieuDe ADD COLUMN IF NOT EXISTS Tieu_de_chuc_danh4 varchar(200) NOT NULL DEFAULT '';
ALTER TABLE svBaoCaoTieuDe ADD COLUMN IF NOT EXISTS Tieu_de_nguoi_ky1 varchar(200) NOT NULL DEFAULT '';
ALTER TABLE svBaoCaoTieuDe ADD COLUMN IF NOT EXISTS Tieu_de_nguoi_ky2 varchar(200) NOT NULL DEFAULT '';
ALTER TABLE svBaoCaoTieuDe ADD COLUMN IF NOT EXISTS Tieu_de_nguoi_ky3 varchar(200) NOT NULL DEFAULT '';
ALTER TABLE svBaoCaoTieuDe ADD COLUMN IF NOT EXISTS Tieu_de_nguoi_ky4 varchar(200) NOT NULL DEFAULT '';
ALTER TABLE svBaoCaoTieuDe ADD COLUMN IF NOT EXISTS Tieu_de_noi_ky varchar(200) NOT NULL DEFAULT '';

-- Exam shifts, by the codes the exam form stores (the shift list's index: 0 morning, 1 afternoon, 2 evening)
CREATE TABLE IF NOT EXISTS svCaHoc (Ca integer PRIMARY KEY);
ALTER TABLE svCaHoc ADD COLUMN IF NOT EXISTS Ten_ca varchar(50) NOT NULL DEFAULT '';
INSERT INTO svCaHoc (Ca, Ten_ca) VALUES (0, 'Sáng'), (1, 'Chiều'), (2, 'Tối') ON CONFLICT DO NOTHING;

-- The term and school year in which each subject of a curriculum falls: term Ky_thu of the cohort
-- that entered in Khoa_hoc is term ((Ky_thu - 1) % 2) + 1 of school year Khoa_hoc + (Ky_thu - 1) / 2.
CREATE OR REPLACE FUNCTION sp_svChuongTrinhDaoTao_HocKy_NamHoc(id_dt integer)
RETURNS TABLE (id_mon integer, ky_thu integer, hoc_ky_ct_dt integer, nam_hoc_ct_dt text) LANGUAGE sql AS $$
    SELECT c.ID_mon, c.Ky_thu, ((c.Ky_thu - 1) % 2) + 1,
           (d.Khoa_hoc + (c.Ky_thu - 1) / 2)::text || '-' || (d.Khoa_hoc + (c.Ky_thu - 1) / 2 + 1)::text
    FROM svChuongTrinhDaoTaoChiTiet c JOIN svChuongTrinhDaoTao d ON d.ID_dt = c.ID_dt
    WHERE c.ID_dt = sp_svChuongTrinhDaoTao_HocKy_NamHoc.id_dt
$$;

-- Merging a subject that stands twice: the curricula, exams, credit classes and marks of @ID_mon_cu
-- move to @ID_mon_moi (a curriculum holding both keeps the one of @ID_mon_moi), then @ID_mon_cu goes.
CREATE OR REPLACE FUNCTION sp_svUpdateMonHocTrung(id_mon_cu integer, id_mon_moi integer) RETURNS integer LANGUAGE plpgsql AS $$
DECLARE n integer := 0; k integer;
BEGIN
    UPDATE svChuongTrinhDaoTaoChiTiet c SET ID_mon = id_mon_moi WHERE c.ID_mon = id_mon_cu
        AND NOT EXISTS (SELECT 1 FROM svChuongTrinhDaoTaoChiTiet x WHERE x.ID_dt = c.ID_dt AND x.ID_mon = id_mon_moi);
    GET DIAGNOSTICS k = ROW_COUNT; n := n + k;
    DELETE FROM svChuongTrinhDaoTaoChiTiet c WHERE c.ID_mon = id_mon_cu;
    UPDATE svToChucThi t SET ID_mon = id_mon_moi WHERE t.ID_mon = id_mon_cu;
    GET DIAGNOSTICS k = ROW_COUNT; n := n + k;
    UPDATE svMonTinChi t SET ID_mon = id_mon_moi WHERE t.ID_mon = id_mon_cu;
    IF to_regclass('svdiem') IS NOT NULL THEN
        EXECUTE 'UPDATE svDiem SET ID_mon = $1 WHERE ID_mon = $2' USING id_mon_moi, id_mon_cu;
    END IF;
    DELETE FROM svMonHoc m WHERE m.ID_mon = id_mon_cu;
    GET DIAGNOSTICS k = ROW_COUNT; n := n + k;
    RETURN n;
END $$;

INSERT INTO htThamSoHeThong (ID_tham_so, Gia_tri, Mo_ta, ID_ph) VALUES ('Quan_ly_diem_nganh_thu2', '1', 'Quản lý điểm theo nhóm ngành 2', 3) ON CONFLICT DO NOTHING;
-- 004 UniMark (subsystem 3): its rights, one per function id of frmMain.Show_form; ID_nhom_quyen is the
-- menu/panel the right appears in (1 programmes, 2 exams, 3 marks, 4 summaries, 5 reviews, 6 system,
-- 7 catalogues, 8 second major).
INSERT INTO htQuyen (ID_quyen, Ten_quyen, Ten_quyen_en, ID_nhom_quyen, ID_ph, STT) VALUES
    (311, 'Danh mục môn học, thành phần môn học', '', 1, 3, 1),
    (312, 'Chương trình và kế hoạch đào tạo', '', 1, 3, 2),
    (321, 'Danh sách SV không đủ điều kiện dự thi', '', 2, 3, 3),
    (322, 'Tổ chức thi', '', 2, 3, 4),
    (323, 'Bốc thăm', '', 2, 3, 5),
    (324, 'Tổ chức thi - Fill túi thi tự động', '', 2, 3, 6),
    (325, 'Tổ chức thi - Fill túi thi theo quy tắc', '', 2, 3, 7),
    (326, 'Lập danh sách thi - cải thiện', '', 2, 3, 8),
    (331, 'Nhập điểm Quản lý lớp', '', 3, 3, 9),
    (332, 'Nhập điểm - Danh sách SV theo lớp tín chỉ', '', 3, 3, 10),
    (333, 'Nhập điểm thành phần theo lớp', '', 3, 3, 11),
    (334, 'Nhập điểm thành phần lớp theo nhóm ngành 2', '', 3, 3, 12),
    (335, 'Nhập điểm thi lớp', '', 3, 3, 13),
    (336, 'Nhập điểm thi lớp theo nhóm ngành 2', '', 3, 3, 14),
    (337, 'Nhập điểm thi phòng', '', 3, 3, 15),
    (338, 'Nhập theo túi thi', '', 3, 3, 16),
    (339, 'Nhập điểm bằng excel', '', 3, 3, 17),
    (3310, 'Tra cứu log điểm', '', 3, 3, 18),
    (3312, 'Điểm thưởng', '', 3, 3, 19),
    (3313, 'Điểm thưởng Toàn khoá', '', 3, 3, 20),
    (3314, 'Huỷ kết quả điểm', '', 3, 3, 21),
    (3315, 'Nhập điểm bằng cách chọn từng sinh viên', '', 3, 3, 22),
    (341, 'Tìm kiếm đơn giản', '', 4, 3, 23),
    (342, 'Tìm kiếm nâng cao', '', 4, 3, 24),
    (343, 'Tổng hợp sv thi lại', '', 4, 3, 25),
    (344, 'Tổng hợp học kỳ', '', 4, 3, 26),
    (345, 'Tổng hợp năm học', '', 4, 3, 27),
    (346, 'Tổng hợp toàn khóa', '', 4, 3, 28),
    (347, 'Tổng hợp tích lũy', '', 4, 3, 29),
    (348, 'Tổng hợp điểm chi tiết SV', '', 4, 3, 30),
    (349, 'Thông tin điểm chi tiết SV', '', 4, 3, 31),
    (3410, 'Thống kê SV thiếu điểm thành phần và điểm thi', '', 4, 3, 32),
    (3411, 'Thống kê SV đã học vượt nhóm tự chọn', '', 4, 3, 33),
    (3412, 'Thống kê kết quả nhập điểm', '', 4, 3, 34),
    (3413, 'Thống kê xếp loại học tập theo lớp tín chỉ', '', 4, 3, 35),
    (3414, 'Thống kê kết quả thi theo môn', '', 4, 3, 36),
    (351, 'Xét tiếp tục học', '', 5, 3, 37),
    (352, 'Xét cảnh báo tín chỉ', '', 5, 3, 38),
    (353, 'In quyết định thôi học', '', 5, 3, 39),
    (354, 'In giấy chứng nhận điều kiện làm lv', '', 5, 3, 40),
    (355, 'In giấy phân công ngày tốt thực tập', '', 5, 3, 41),
    (356, 'Xét điều kiện thi chứng chỉ', '', 5, 3, 42),
    (357, 'Xét tốt nghiệp', '', 5, 3, 43),
    (358, 'Xét điều kiện thực tập', '', 5, 3, 44),
    (359, 'Xét điều kiện làm luận văn đề tài cao học', '', 5, 3, 45),
    (360, 'Danh sách nợ để xét tốt nghiệp', '', 5, 3, 46),
    (381, 'Nhập điểm - Danh sách theo nhóm ngành 2', '', 8, 3, 47),
    (382, 'Nhập điểm thành phần', '', 8, 3, 48),
    (383, 'Nhập điểm thi thuần', '', 8, 3, 49),
    (384, 'Tổng hợp toàn khoá theo nhóm ngành 2', '', 8, 3, 50),
    (385, 'Tổng hợp tích lũy theo nhóm ngành 2', '', 8, 3, 51),
    (386, 'Xét tốt nghiệp', '', 8, 3, 52),
    (387, 'Khoá thành phần theo nhóm ngành 2', '', 8, 3, 53),
    (388, 'Khoá thi đợt thuần theo nhóm ngành 2', '', 8, 3, 54),
    (389, 'Xét chứng chỉ theo nhóm ngành 2', '', 8, 3, 55),
    (3810, 'Xét ngừng học thôi học', '', 8, 3, 56),
    (361, 'Tham số quy chế', '', 6, 3, 57),
    (362, 'Tham số quy chế', '', 6, 3, 58),
    (364, 'Khoá dữ liệu điểm thi lớp', '', 6, 3, 59),
    (365, 'Khoá dữ liệu điểm thi theo phòng', '', 6, 3, 60),
    (366, 'Khoá điểm học phần', '', 6, 3, 61),
    (367, 'Đổi mật khẩu', '', 6, 3, 62),
    (368, 'Thiết lập tiêu đề báo cáo', '', 6, 3, 63),
    (369, 'Khoá DL điểm thành phần lớp', '', 6, 3, 64),
    (370, 'Khoá dữ liệu điểm thi lớp', '', 6, 3, 65),
    (3701, 'Tham số hệ thống', '', 6, 3, 66),
    (3702, 'Thiết lập hiển thị báo cáo', '', 6, 3, 67),
    (371, 'Danh mục hệ đào tạo', '', 7, 3, 68),
    (372, 'Danh mục khoa', '', 7, 3, 69),
    (373, 'Danh mục nghành đào tạo', '', 7, 3, 70),
    (374, 'Danh mục chuyên ngành', '', 7, 3, 71),
    (376, 'Thành phần môn thi .', '', 7, 3, 72),
    (377, 'Danh mục xếp loại học tập thang điểm 10', '', 7, 3, 73),
    (378, 'Danh mục xếp hạng học lực', '', 7, 3, 74),
    (379, 'Danh mục xếp hạng cao đẳng, trung cấp', '', 7, 3, 75),
    (380, 'Khoá điểm dữ liệu thành phần lớp tín chỉ', '', 6, 3, 76),
    (3710, 'Xếp loại học tập và tốt nghiệp', '', 7, 3, 77),
    (3711, 'Xếp hạng tốt nghiệp đại học', '', 7, 3, 78),
    (3712, 'Loại Chứng chỉ', '', 7, 3, 79),
    (3791, 'Xếp loại Chứng chỉ', '', 7, 3, 80),
    (3792, 'Chương trình DT kiến thức', '', 7, 3, 81),
    (3793, 'Giáo viên', '', 7, 3, 82),
    (3794, 'Danh mục bộ môn', '', 7, 3, 83),
    (3795, 'Cơ sở đào tạo', '', 7, 3, 84),
    (3796, 'Toà nhà', '', 7, 3, 85),
    (3797, 'Tầng', '', 7, 3, 86),
    (3798, 'Phòng học', '', 7, 3, 87),
    (3799, 'Thang điểm quy đổi', '', 7, 3, 88),
    (37991, 'Thành phần môn - Hệ', '', 7, 3, 89),
    (37992, 'Xếp hạng tốt nghiệp đại học theo thang điểm 10', '', 7, 3, 90),
    (37993, 'Danh mục nơi thực tập', '', 7, 3, 91),
    (37994, 'Loại phòng', '', 7, 3, 92)
ON CONFLICT DO NOTHING;

-- 004 UniMark, marks: the student and programme columns the marks read (created here only when
-- no earlier file made them), the marks tables, the regulation parameters and scales the marks
-- rules read, and the functions of the two stored procedures of the marks part.

-- ===== Columns the marks read from tables other parts may own =====
CREATE TABLE IF NOT EXISTS svHe (ID_he serial PRIMARY KEY);
ALTER TABLE svHe ADD COLUMN IF NOT EXISTS Ma_he varchar(20) NOT NULL DEFAULT '';
ALTER TABLE svHe ADD COLUMN IF NOT EXISTS Ten_he varchar(200) NOT NULL DEFAULT '';
ALTER TABLE svHe ADD COLUMN IF NOT EXISTS Quy_che integer NOT NULL DEFAULT 0;

CREATE TABLE IF NOT EXISTS svKhoa (ID_khoa serial PRIMARY KEY);
ALTER TABLE svKhoa ADD COLUMN IF NOT EXISTS Ma_khoa varchar(20) NOT NULL DEFAULT '';
ALTER TABLE svKhoa ADD COLUMN IF NOT EXISTS Ten_khoa varchar(200) NOT NULL DEFAULT '';

CREATE TABLE IF NOT EXISTS svLop (ID_lop serial PRIMARY KEY);
ALTER TABLE svLop ADD COLUMN IF NOT EXISTS Ten_lop varchar(100) NOT NULL DEFAULT '';
ALTER TABLE svLop ADD COLUMN IF NOT EXISTS ID_he integer NOT NULL DEFAULT 0;
ALTER TABLE svLop ADD COLUMN IF NOT EXISTS ID_khoa integer NOT NULL DEFAULT 0;
ALTER TABLE svLop ADD COLUMN IF NOT EXISTS Khoa_hoc integer NOT NULL DEFAULT 0;
ALTER TABLE svLop ADD COLUMN IF NOT EXISTS Nien_khoa varchar(20) NOT NULL DEFAULT '';
ALTER TABLE svLop ADD COLUMN IF NOT EXISTS ID_chuyen_nganh integer NOT NULL DEFAULT 0;
ALTER TABLE svLop ADD COLUMN IF NOT EXISTS ID_dt integer NOT NULL DEFAULT 0;
ALTER TABLE svLop ADD COLUMN IF NOT EXISTS Ra_truong bit_ NOT NULL DEFAULT 0;

CREATE TABLE IF NOT EXISTS svSinhVien (ID_sv serial PRIMARY KEY);
ALTER TABLE svSinhVien ADD COLUMN IF NOT EXISTS Ma_sv varchar(30) NOT NULL DEFAULT '';
ALTER TABLE svSinhVien ADD COLUMN IF NOT EXISTS Ho_ten varchar(200) NOT NULL DEFAULT '';
ALTER TABLE svSinhVien ADD COLUMN IF NOT EXISTS Ngay_sinh timestamp;
ALTER TABLE svSinhVien ADD COLUMN IF NOT EXISTS ID_gioi_tinh integer NOT NULL DEFAULT 0;
ALTER TABLE svSinhVien ADD COLUMN IF NOT EXISTS ID_lop integer NOT NULL DEFAULT 0;

CREATE TABLE IF NOT EXISTS svMonHoc (ID_mon serial PRIMARY KEY);
ALTER TABLE svMonHoc ADD COLUMN IF NOT EXISTS Ky_hieu varchar(30) NOT NULL DEFAULT '';
ALTER TABLE svMonHoc ADD COLUMN IF NOT EXISTS Ten_mon varchar(300) NOT NULL DEFAULT '';
ALTER TABLE svMonHoc ADD COLUMN IF NOT EXISTS Ten_tieng_anh varchar(300) NOT NULL DEFAULT '';
ALTER TABLE svMonHoc ADD COLUMN IF NOT EXISTS ID_bm integer NOT NULL DEFAULT 0;
ALTER TABLE svMonHoc ADD COLUMN IF NOT EXISTS ID_he integer NOT NULL DEFAULT 0;
ALTER TABLE svMonHoc ADD COLUMN IF NOT EXISTS So_hoc_trinh numeric NOT NULL DEFAULT 0;
ALTER TABLE svMonHoc ADD COLUMN IF NOT EXISTS Chat_luong_cao bit_ NOT NULL DEFAULT 0;
ALTER TABLE svMonHoc ADD COLUMN IF NOT EXISTS HP_thuc_hanh bit_ NOT NULL DEFAULT 0;
ALTER TABLE svMonHoc ADD COLUMN IF NOT EXISTS Mon_chung_chi bit_ NOT NULL DEFAULT 0;

CREATE TABLE IF NOT EXISTS svChuongTrinhDaoTao (ID_dt serial PRIMARY KEY);
ALTER TABLE svChuongTrinhDaoTao ADD COLUMN IF NOT EXISTS ID_he integer NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTao ADD COLUMN IF NOT EXISTS ID_khoa integer NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTao ADD COLUMN IF NOT EXISTS Khoa_hoc integer NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTao ADD COLUMN IF NOT EXISTS ID_chuyen_nganh integer NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTao ADD COLUMN IF NOT EXISTS So_ky_hoc integer NOT NULL DEFAULT 8;
ALTER TABLE svChuongTrinhDaoTao ADD COLUMN IF NOT EXISTS So_tin_chi numeric NOT NULL DEFAULT 0;

CREATE TABLE IF NOT EXISTS svChuongTrinhDaoTaoChiTiet (ID_dt integer NOT NULL, ID_mon integer NOT NULL);
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS So_hoc_trinh numeric NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS Ky_thu integer NOT NULL DEFAULT 1;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS STT_mon integer NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS Mon_thuc_hanh bit_ NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS Mon_ly_thuyet_thuc_hanh bit_ NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS Mon_tot_nghiep bit_ NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS Mon_khoa_luan bit_ NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS Khong_tinh_TBCHT bit_ NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS Tu_chon bit_ NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS Nhom_tu_chon integer NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS Thang_nhap_diem integer NOT NULL DEFAULT 0;
ALTER TABLE svChuongTrinhDaoTaoChiTiet ADD COLUMN IF NOT EXISTS ID_cong_thuc integer NOT NULL DEFAULT 0;

-- ===== Regulation parameters (svThamSoQuyChe; Quy_che 0 = every regulation) =====
CREATE TABLE IF NOT EXISTS svThamSoQuyChe (ID_tham_so_qc serial PRIMARY KEY);
ALTER TABLE svThamSoQuyChe ADD COLUMN IF NOT EXISTS Quy_che integer NOT NULL DEFAULT 0;
ALTER TABLE svThamSoQuyChe ADD COLUMN IF NOT EXISTS Nhom_quy_che varchar(100) NOT NULL DEFAULT '';
ALTER TABLE svThamSoQuyChe ADD COLUMN IF NOT EXISTS Ma_tham_so varchar(100) NOT NULL DEFAULT '';
ALTER TABLE svThamSoQuyChe ADD COLUMN IF NOT EXISTS Ten_tham_so varchar(300) NOT NULL DEFAULT '';
ALTER TABLE svThamSoQuyChe ADD COLUMN IF NOT EXISTS Gia_tri float NOT NULL DEFAULT 0;
ALTER TABLE svThamSoQuyChe ADD COLUMN IF NOT EXISTS Active bit_ NOT NULL DEFAULT 1;
ALTER TABLE svThamSoQuyChe ADD COLUMN IF NOT EXISTS DateModify timestamp;
ALTER TABLE svThamSoQuyChe ADD COLUMN IF NOT EXISTS UserName varchar(50) NOT NULL DEFAULT '';

INSERT INTO svThamSoQuyChe (Quy_che, Nhom_quy_che, Ma_tham_so, Ten_tham_so, Gia_tri)
SELECT 0, v.nhom, v.ma, v.ten, CAST(v.gt AS float) FROM (VALUES
    ('Điểm học phần', 'Tinh_theo_ty_le_thanh_phan', 'Tính điểm quá trình theo tỷ lệ từng thành phần (1) hay theo tỷ lệ nhóm trên điểm học phần (0)', '1'),
    ('Điểm học phần', 'Thi_he_so', 'Tỷ lệ điểm thi trong điểm học phần (%)', '60'),
    ('Điểm học phần', 'Tinh_TBC_diem_thi_LT_TH', 'Môn lý thuyết và thực hành: điểm thi là trung bình thi lý thuyết và thực hành (1)', '1'),
    ('Điểm học phần', 'ThanhPhan_lam_tron', 'Số chữ số thập phân điểm thành phần', '1'),
    ('Điểm học phần', 'TBCBP_lam_tron', 'Số chữ số thập phân điểm quá trình', '1'),
    ('Điểm học phần', 'Thi_lam_tron', 'Số chữ số thập phân điểm thi', '1'),
    ('Điểm học phần', 'TBCHP_lam_tron', 'Số chữ số thập phân điểm học phần', '1'),
    ('Điểm học phần', 'TBCHP_tot_nghiep_lam_tron', 'Số chữ số thập phân điểm môn tốt nghiệp', '1'),
    ('Điểm học phần', 'Diem_hoc_phan_dat', 'Điểm học phần đạt (thang 10)', '4'),
    ('Điểm học phần', 'So_lan_thi_lai', 'Số lần thi lại sau lần thi thứ nhất', '1'),
    ('Điều kiện dự thi', 'Phan_tram_nghi_toi_da', 'Số tiết nghỉ tối đa được dự thi (% số tiết)', '20'),
    ('Điều kiện dự thi', 'So_tiet_tin_chi', 'Số tiết một tín chỉ', '15'),
    ('Điều kiện dự thi', 'Diem_TBCBP_du_thi', 'Điểm quá trình tối thiểu được dự thi (0 = không xét)', '0'),
    ('Tổng hợp', 'TBCHT_tot_nghiep_lam_tron', 'Số chữ số thập phân điểm trung bình chung', '2'),
    ('Tổng hợp', 'TBCHT_mon_tot_nghiep_lam_tron', 'Số chữ số thập phân trung bình các môn tốt nghiệp', '2'),
    ('Tổng hợp', 'Quy_che_theo_tin_chi', 'Quy chế tín chỉ (1): tính trung bình trên thang 4', '1'),
    ('Tổng hợp', 'Xep_loai_tot_nghiep_theo_thang_diem', 'Thang điểm xếp loại (4 hoặc 10)', '4'),
    ('Tổng hợp', 'Tach_mon_tot_nghiep_rieng', 'Tách môn tốt nghiệp khỏi trung bình chung (1)', '0'),
    ('Tổng hợp', 'Khong_in_mon_chung_chi_bang_diem_tot_nghiep', 'Không in môn chứng chỉ trong bảng điểm tốt nghiệp (1)', '1'),
    ('Cảnh báo, thôi học', 'TBC_ky_canh_bao', 'Cảnh báo khi trung bình học kỳ (thang 4) dưới', '1.0'),
    ('Cảnh báo, thôi học', 'TBC_tich_luy_canh_bao', 'Cảnh báo khi trung bình tích lũy (thang 4) dưới', '1.2'),
    ('Cảnh báo, thôi học', 'So_tin_chi_no_canh_bao', 'Cảnh báo khi tổng số tín chỉ nợ từ', '24'),
    ('Cảnh báo, thôi học', 'So_lan_canh_bao_buoc_thoi_hoc', 'Buộc thôi học sau số lần cảnh báo liên tiếp', '2'),
    ('Cảnh báo, thôi học', 'TBC_nam_hoc_tiep', 'Niên chế: trung bình năm học (thang 10) được học tiếp từ', '5'),
    ('Cảnh báo, thôi học', 'TBC_nam_thoi_hoc', 'Niên chế: thôi học khi trung bình năm học (thang 10) dưới', '3.5'),
    ('Tốt nghiệp', 'TBC_tot_nghiep', 'Trung bình tích lũy tốt nghiệp tối thiểu (thang xếp loại)', '2'),
    ('Tốt nghiệp', 'TBC_lam_do_an', 'Trung bình tích lũy tối thiểu làm đồ án, khóa luận (thang xếp loại)', '2.5'),
    ('Tốt nghiệp', 'Diem_chung_chi_dat', 'Điểm học phần đạt của môn chứng chỉ (thang 10)', '5')
) AS v(nhom, ma, ten, gt)
WHERE NOT EXISTS (SELECT 1 FROM svThamSoQuyChe q WHERE q.Quy_che = 0 AND q.Ma_tham_so = v.ma);

-- ===== Students barred from an exam (svDanhSachKhongThi): the marks' columns =====
CREATE TABLE IF NOT EXISTS svDanhSachKhongThi (ID_sv integer NOT NULL, ID_mon integer NOT NULL, Hoc_ky integer NOT NULL, Nam_hoc varchar(20) NOT NULL, Ly_do varchar(500) NOT NULL DEFAULT '');
ALTER TABLE svDanhSachKhongThi ADD COLUMN IF NOT EXISTS ID_diem integer NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachKhongThi ADD COLUMN IF NOT EXISTS Lan_hoc integer NOT NULL DEFAULT 1;
ALTER TABLE svDanhSachKhongThi ADD COLUMN IF NOT EXISTS Ky_hieu_khong_thi varchar(20) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachKhongThi ADD COLUMN IF NOT EXISTS Duyet bit_ NOT NULL DEFAULT 1;
ALTER TABLE svDanhSachKhongThi ADD COLUMN IF NOT EXISTS UserName varchar(50) NOT NULL DEFAULT '';

-- ===== Marks =====
CREATE TABLE IF NOT EXISTS svDiem (
    ID_diem serial PRIMARY KEY,
    ID_sv integer NOT NULL,
    ID_mon integer NOT NULL,
    ID_dt integer NOT NULL DEFAULT 0,
    Hoc_ky integer NOT NULL DEFAULT 0,
    Nam_hoc varchar(20) NOT NULL DEFAULT '',
    Hoc_lai integer NOT NULL DEFAULT 0,
    ID_dv varchar(20) NOT NULL DEFAULT '',
    TBCHP numeric,
    Diem_so numeric,
    Diem_chu varchar(5),
    Dat integer NOT NULL DEFAULT 0,
    Khong_tinh_TBCHT bit_ NOT NULL DEFAULT 0,
    Ghi_chu_hp varchar(500) NOT NULL DEFAULT '',
    Huy_ket_qua integer NOT NULL DEFAULT 0,
    Locked bit_ NOT NULL DEFAULT 0,
    UserName varchar(50) NOT NULL DEFAULT ''
);
CREATE INDEX IF NOT EXISTS ix_svdiem_sv ON svDiem (ID_sv, ID_mon);

CREATE TABLE IF NOT EXISTS svDiemThanhPhan (
    ID_diem integer NOT NULL, ID_thanh_phan integer NOT NULL, Lan_kiem_tra integer NOT NULL DEFAULT 1,
    Lan_hoc integer NOT NULL DEFAULT 1, Hoc_ky integer NOT NULL DEFAULT 0, Nam_hoc varchar(20) NOT NULL DEFAULT '',
    Diem numeric NOT NULL, Ty_le numeric NOT NULL DEFAULT 0, Nhom_thanh_phan integer NOT NULL DEFAULT 1, Ty_le_nhom numeric NOT NULL DEFAULT 0,
    Hash_code integer NOT NULL DEFAULT 0, Locked bit_ NOT NULL DEFAULT 0, UserName varchar(50) NOT NULL DEFAULT '', DateModify timestamp
);
CREATE TABLE IF NOT EXISTS svDiemDanh (
    ID_diem integer NOT NULL, Lan_hoc integer NOT NULL DEFAULT 1, Hoc_ky integer NOT NULL DEFAULT 0, Nam_hoc varchar(20) NOT NULL DEFAULT '',
    So_tiet_nghi numeric, So_tiet_nghi_TH numeric, Thieu_bai_thuc_hanh bit_ NOT NULL DEFAULT 0, Khong_thi_lan bit_ NOT NULL DEFAULT 0,
    Ghi_chu varchar(500) NOT NULL DEFAULT '', Locked bit_ NOT NULL DEFAULT 0, UserName varchar(50) NOT NULL DEFAULT ''
);
CREATE TABLE IF NOT EXISTS svDiemThi (
    ID_diem integer NOT NULL, Lan_thi integer NOT NULL DEFAULT 1, Lan_hoc integer NOT NULL DEFAULT 1, Hoc_ky integer NOT NULL DEFAULT 0,
    Nam_hoc varchar(20) NOT NULL DEFAULT '', Diem_thi numeric, Ghi_chu varchar(50) NOT NULL DEFAULT '', Ghi_chu_khac varchar(500) NOT NULL DEFAULT '',
    Hash_code integer NOT NULL DEFAULT 0, Locked bit_ NOT NULL DEFAULT 0, UserName varchar(50) NOT NULL DEFAULT '', DateModify timestamp
);
CREATE TABLE IF NOT EXISTS svDiemThucHanh (
    ID_diem integer NOT NULL, Lan_thi integer NOT NULL DEFAULT 1, Lan_hoc integer NOT NULL DEFAULT 1, Hoc_ky integer NOT NULL DEFAULT 0,
    Nam_hoc varchar(20) NOT NULL DEFAULT '', Diem_thuc_hanh numeric, Locked bit_ NOT NULL DEFAULT 0, UserName varchar(50) NOT NULL DEFAULT ''
);
CREATE TABLE IF NOT EXISTS svDiemHocPhan (
    ID_diem integer NOT NULL, Lan_hoc integer NOT NULL DEFAULT 1, Lan_thi integer NOT NULL DEFAULT 1, Hoc_ky integer NOT NULL DEFAULT 0,
    Nam_hoc varchar(20) NOT NULL DEFAULT '', TBCBP numeric, Diem_thi numeric, TBCHP numeric, Diem_so numeric, Diem_chu varchar(5),
    Dat integer NOT NULL DEFAULT 0, Du_lieu_tinh_diem varchar(500) NOT NULL DEFAULT '', Locked bit_ NOT NULL DEFAULT 0,
    Huy integer NOT NULL DEFAULT 0
);
CREATE TABLE IF NOT EXISTS svDiemLog (
    ID_log serial PRIMARY KEY, Loai varchar(20) NOT NULL, Hanh_dong varchar(10) NOT NULL, ID_diem integer NOT NULL,
    ID_thanh_phan integer NOT NULL DEFAULT 0, Lan integer NOT NULL DEFAULT 1, Lan_hoc integer NOT NULL DEFAULT 1, Hoc_ky integer NOT NULL DEFAULT 0,
    Nam_hoc varchar(20) NOT NULL DEFAULT '', Diem_cu varchar(20), Diem_moi varchar(20), UserName varchar(50) NOT NULL DEFAULT '', Thoi_gian timestamp NOT NULL DEFAULT now()
);
CREATE TABLE IF NOT EXISTS svDiemCongThuc (
    ID_cong_thuc serial PRIMARY KEY, Ten_cong_thuc varchar(200) NOT NULL DEFAULT '', Cong_thuc_tinh_diem_TBCHP varchar(500) NOT NULL DEFAULT '',
    Cong_thuc_tinh_diem_TBCBP varchar(500) NOT NULL DEFAULT ''
);
-- Summaries of a term (HK), year (NH), whole course (TK), second major (TK2); _HB: for scholarships
CREATE TABLE IF NOT EXISTS svTongHopDiem (
    ID_sv integer NOT NULL, Loai varchar(10) NOT NULL, Hoc_ky integer NOT NULL DEFAULT 0, Nam_hoc varchar(20) NOT NULL DEFAULT '',
    TBCHT10 numeric, TBCHT4 numeric, Xep_loai10 varchar(50) NOT NULL DEFAULT '', Xep_loai4 varchar(50) NOT NULL DEFAULT '',
    So_mon_no integer NOT NULL DEFAULT 0, So_tin_chi_no numeric NOT NULL DEFAULT 0, Tong_so_tin_chi_dang_ky numeric NOT NULL DEFAULT 0,
    Tong_so_tin_chi_tich_luy numeric NOT NULL DEFAULT 0, Ngay_tong_hop timestamp, Nguoi_tong_hop varchar(50) NOT NULL DEFAULT '',
    PRIMARY KEY (ID_sv, Loai, Hoc_ky, Nam_hoc)
);
-- Second-major students: the programme of their second major
CREATE TABLE IF NOT EXISTS svDanhSachNganh2 (ID_sv integer NOT NULL);
ALTER TABLE svDanhSachNganh2 ADD COLUMN IF NOT EXISTS ID_dt2 integer NOT NULL DEFAULT 0;
-- Academic standing: credit warnings and dismissals, year-system review
CREATE TABLE IF NOT EXISTS svTongHopXetThoiHocCanhBao (
    ID_sv integer NOT NULL, ID_lop integer NOT NULL DEFAULT 0, Hoc_ky integer NOT NULL, Nam_hoc varchar(20) NOT NULL, Nam_dao_tao integer NOT NULL DEFAULT 1,
    TBC_ky_xet numeric, TBCTK numeric, TBCTL numeric, Tong_so_tin_chi_no numeric NOT NULL DEFAULT 0, Ly_do varchar(500) NOT NULL DEFAULT '',
    Du_lieu_xet varchar(1000) NOT NULL DEFAULT '', CreateUserName varchar(50) NOT NULL DEFAULT '', CreateDate timestamp
);
CREATE TABLE IF NOT EXISTS svTongHopXetThoiHoc (
    ID_sv integer NOT NULL, ID_lop integer NOT NULL DEFAULT 0, Hoc_ky integer NOT NULL, Nam_hoc varchar(20) NOT NULL, Ly_do varchar(500) NOT NULL DEFAULT '',
    Du_lieu_xet varchar(1000) NOT NULL DEFAULT '', CreateUserName varchar(50) NOT NULL DEFAULT '', CreateDate timestamp
);
CREATE TABLE IF NOT EXISTS svXetNienChe (
    ID_sv integer NOT NULL, Nam_hoc varchar(20) NOT NULL, TBC_nam numeric, So_tin_chi_no numeric NOT NULL DEFAULT 0, Ket_qua varchar(2) NOT NULL,
    UserName varchar(50) NOT NULL DEFAULT '', Ngay_xet timestamp, PRIMARY KEY (ID_sv, Nam_hoc)
);
-- Thesis and graduation exam lists
CREATE TABLE IF NOT EXISTS svDanhSachLuanVan (ID_sv integer NOT NULL);
CREATE TABLE IF NOT EXISTS svDanhSachThiTotNghiep (ID_sv integer NOT NULL);
DO $$ DECLARE t text; BEGIN
  FOREACH t IN ARRAY ARRAY['svdanhsachluanvan', 'svdanhsachthitotnghiep'] LOOP
    EXECUTE format('ALTER TABLE %I ADD COLUMN IF NOT EXISTS Nam_hoc varchar(20) NOT NULL DEFAULT ''''', t);
    EXECUTE format('ALTER TABLE %I ADD COLUMN IF NOT EXISTS Lan_xet integer NOT NULL DEFAULT 1', t);
    EXECUTE format('ALTER TABLE %I ADD COLUMN IF NOT EXISTS TBCHT10 numeric', t);
    EXECUTE format('ALTER TABLE %I ADD COLUMN IF NOT EXISTS TBCHT4 numeric', t);
    EXECUTE format('ALTER TABLE %I ADD COLUMN IF NOT EXISTS Xep_loai4 varchar(50) NOT NULL DEFAULT ''''', t);
    EXECUTE format('ALTER TABLE %I ADD COLUMN IF NOT EXISTS Xep_hang varchar(50) NOT NULL DEFAULT ''''', t);
    EXECUTE format('ALTER TABLE %I ADD COLUMN IF NOT EXISTS So_tin_chi_no numeric NOT NULL DEFAULT 0', t);
    EXECUTE format('ALTER TABLE %I ADD COLUMN IF NOT EXISTS So_lan_thi integer NOT NULL DEFAULT 0', t);
    EXECUTE format('ALTER TABLE %I ADD COLUMN IF NOT EXISTS Du_dieu_kien integer NOT NULL DEFAULT 1', t);
    EXECUTE format('ALTER TABLE %I ADD COLUMN IF NOT EXISTS Ly_do varchar(500) NOT NULL DEFAULT ''''', t);
    EXECUTE format('ALTER TABLE %I ADD COLUMN IF NOT EXISTS Ghi_chu varchar(500) NOT NULL DEFAULT ''''', t);
    EXECUTE format('ALTER TABLE %I ADD COLUMN IF NOT EXISTS Locked integer NOT NULL DEFAULT 0', t);
    EXECUTE format('ALTER TABLE %I ADD COLUMN IF NOT EXISTS CreateUserName varchar(50) NOT NULL DEFAULT ''''', t);
    EXECUTE format('ALTER TABLE %I ADD COLUMN IF NOT EXISTS CreateDate timestamp', t);
  END LOOP;
END $$;
-- Certificates: the subjects of a certificate
CREATE TABLE IF NOT EXISTS svLoaiChungChiDanhSachMon (ID_chung_chi integer NOT NULL, ID_mon integer NOT NULL);
-- Graduation: graduates and the others, other debts
CREATE TABLE IF NOT EXISTS svDanhSachTotNghiep (ID_sv integer NOT NULL);
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS ID_dt integer NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Nganh integer NOT NULL DEFAULT 1;
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Lan_xet integer NOT NULL DEFAULT 1;
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Nam_hoc varchar(20) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS TBCHT10 numeric;
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS TBCHT4 numeric;
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Xep_loai varchar(50) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Tong_so_tin_chi numeric NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Locked bit_ NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS UserName varchar(50) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachTotNghiep ADD COLUMN IF NOT EXISTS Ngay_xet timestamp;
CREATE TABLE IF NOT EXISTS svDanhSachChuaTotNghiep (ID_sv integer NOT NULL);
ALTER TABLE svDanhSachChuaTotNghiep ADD COLUMN IF NOT EXISTS ID_dt integer NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachChuaTotNghiep ADD COLUMN IF NOT EXISTS Nganh integer NOT NULL DEFAULT 1;
ALTER TABLE svDanhSachChuaTotNghiep ADD COLUMN IF NOT EXISTS Lan_xet integer NOT NULL DEFAULT 1;
ALTER TABLE svDanhSachChuaTotNghiep ADD COLUMN IF NOT EXISTS Nam_hoc varchar(20) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachChuaTotNghiep ADD COLUMN IF NOT EXISTS TBCHT10 numeric;
ALTER TABLE svDanhSachChuaTotNghiep ADD COLUMN IF NOT EXISTS TBCHT4 numeric;
ALTER TABLE svDanhSachChuaTotNghiep ADD COLUMN IF NOT EXISTS So_tin_chi_no numeric NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachChuaTotNghiep ADD COLUMN IF NOT EXISTS Ly_do varchar(500) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachChuaTotNghiep ADD COLUMN IF NOT EXISTS UserName varchar(50) NOT NULL DEFAULT '';
CREATE TABLE IF NOT EXISTS svDanhSachNoTotNghiepKhac (ID_sv integer NOT NULL);
-- Exam organisation: papers handed in per room, retake fees, re-marking requests, fee debts, lecturers' timetable
ALTER TABLE svToChucThiPhong ADD COLUMN IF NOT EXISTS So_bai_thi integer NOT NULL DEFAULT 0;
CREATE TABLE IF NOT EXISTS svLePhiThiLai (ID_sv integer NOT NULL, ID_mon integer NOT NULL, So_tien numeric NOT NULL DEFAULT 0, Ngay_nop timestamp, PRIMARY KEY (ID_sv, ID_mon));
CREATE TABLE IF NOT EXISTS svToChucThiPhucKhao (ID_thi integer NOT NULL, ID_sv integer NOT NULL, Diem_cu numeric, Diem_moi numeric, Ly_do varchar(500) NOT NULL DEFAULT '', PRIMARY KEY (ID_thi, ID_sv));
CREATE TABLE IF NOT EXISTS svNoHocPhi (ID_sv integer NOT NULL, Hoc_ky integer NOT NULL, Nam_hoc varchar(20) NOT NULL, ID_mon integer NOT NULL DEFAULT 0, So_tien numeric NOT NULL DEFAULT 0);
CREATE TABLE IF NOT EXISTS svLopTinChiLich (ID_lop_tc integer NOT NULL, Thu integer NOT NULL, Ca_hoc integer NOT NULL DEFAULT 0, Tu_tiet integer NOT NULL, Den_tiet integer NOT NULL, Tu_ngay timestamp NOT NULL, Den_ngay timestamp NOT NULL);
-- Registrations to sit an exam again to improve a mark
CREATE TABLE IF NOT EXISTS svToChucThiDangKyCaiThienDiem (
    ID_sv integer NOT NULL, ID_mon integer NOT NULL, Hoc_ky integer NOT NULL, Nam_hoc varchar(20) NOT NULL, Hoc_ky_thi integer NOT NULL DEFAULT 0,
    Nam_hoc_thi varchar(20) NOT NULL DEFAULT '', Duyet bit_ NOT NULL DEFAULT 0, Nguoi_duyet varchar(50) NOT NULL DEFAULT '', Ngay_duyet timestamp, Ghi_chu varchar(500) NOT NULL DEFAULT '',
    PRIMARY KEY (ID_sv, ID_mon, Hoc_ky, Nam_hoc)
);
-- Equivalent subjects, bonus points, stored report layouts, elective groups, conduct marks
CREATE TABLE IF NOT EXISTS svMonHocTuongDuong (ID_mon integer NOT NULL, ID_mon1 integer NOT NULL, So_tin_chi numeric NOT NULL DEFAULT 0, So_tin_chi1 numeric NOT NULL DEFAULT 0, PRIMARY KEY (ID_mon, ID_mon1));
CREATE TABLE IF NOT EXISTS svDiemThuongToanKhoa (ID_sv integer PRIMARY KEY, Diem numeric NOT NULL DEFAULT 0, Ly_do varchar(500) NOT NULL DEFAULT '', Locked bit_ NOT NULL DEFAULT 0);
CREATE TABLE IF NOT EXISTS svBaoCaoNoiDung (Ten_bao_cao varchar(200) PRIMARY KEY, Noi_dung text NOT NULL DEFAULT '');
CREATE TABLE IF NOT EXISTS svChuongTrinhDaoTaoNhomTuChon (ID_dt integer NOT NULL, Nhom_tu_chon integer NOT NULL, So_mon_chon integer NOT NULL DEFAULT 1, PRIMARY KEY (ID_dt, Nhom_tu_chon));
CREATE TABLE IF NOT EXISTS svDiemRenLuyen (ID_sv integer NOT NULL, Hoc_ky integer NOT NULL, Nam_hoc varchar(20) NOT NULL, Diem numeric NOT NULL DEFAULT 0, PRIMARY KEY (ID_sv, Hoc_ky, Nam_hoc));
CREATE TABLE IF NOT EXISTS svXepLoaiRenLuyen (Ma_xep_loai varchar(10) PRIMARY KEY, Xep_loai varchar(50) NOT NULL, Tu_diem numeric NOT NULL);
INSERT INTO svXepLoaiRenLuyen (Ma_xep_loai, Xep_loai, Tu_diem) VALUES ('XS', 'Xuất sắc', 90), ('T', 'Tốt', 80), ('K', 'Khá', 65), ('TB', 'Trung bình', 50), ('Y', 'Yếu', 35), ('KE', 'Kém', 0)
ON CONFLICT DO NOTHING;
-- Thesis topics and defence committees
ALTER TABLE svDanhSachLuanVan ADD COLUMN IF NOT EXISTS Ten_de_tai varchar(500) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachLuanVan ADD COLUMN IF NOT EXISTS Don_vi_cong_tac varchar(200) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachLuanVan ADD COLUMN IF NOT EXISTS Ho_ten_huong_dan1 varchar(200) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachLuanVan ADD COLUMN IF NOT EXISTS Hoc_ham_huong_dan1 varchar(100) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachLuanVan ADD COLUMN IF NOT EXISTS ID_cb_huong_dan1 integer NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachLuanVan ADD COLUMN IF NOT EXISTS Duyet_huong_dan bit_ NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachLuanVan ADD COLUMN IF NOT EXISTS Duyet_phan_bien bit_ NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachLuanVan ADD COLUMN IF NOT EXISTS Ngay_bao_ve timestamp;
ALTER TABLE svDanhSachLuanVan ADD COLUMN IF NOT EXISTS Ngay_giao_de_tai timestamp;
ALTER TABLE svDanhSachLuanVan ADD COLUMN IF NOT EXISTS ID_hoi_dong integer NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachLuanVan ADD COLUMN IF NOT EXISTS Hoan_thanh_sua_chua bit_ NOT NULL DEFAULT 0;
CREATE TABLE IF NOT EXISTS svHoiDongBaoVeLuanVanTotNghiep (
    ID_hoi_dong serial PRIMARY KEY, Ten_hoi_dong varchar(200) NOT NULL DEFAULT '', Nam_hoc varchar(20) NOT NULL DEFAULT '', SoQD_hoi_dong varchar(50) NOT NULL DEFAULT '',
    NgayQD_hoi_dong timestamp, Ngay_bao_ve timestamp, Dia_diem_bao_ve varchar(200) NOT NULL DEFAULT '',
    Ho_ten_thanh_vien1 varchar(200) NOT NULL DEFAULT '', Vai_tro_thanh_vien1 varchar(100) NOT NULL DEFAULT '', Don_vi_cong_tac1 varchar(200) NOT NULL DEFAULT '',
    Ho_ten_thanh_vien2 varchar(200) NOT NULL DEFAULT '', Vai_tro_thanh_vien2 varchar(100) NOT NULL DEFAULT '', Don_vi_cong_tac2 varchar(200) NOT NULL DEFAULT '',
    Ho_ten_thanh_vien3 varchar(200) NOT NULL DEFAULT '', Vai_tro_thanh_vien3 varchar(100) NOT NULL DEFAULT '', Don_vi_cong_tac3 varchar(200) NOT NULL DEFAULT '',
    Ho_ten_thanh_vien4 varchar(200) NOT NULL DEFAULT '', Vai_tro_thanh_vien4 varchar(100) NOT NULL DEFAULT '', Don_vi_cong_tac4 varchar(200) NOT NULL DEFAULT '',
    Ho_ten_thanh_vien5 varchar(200) NOT NULL DEFAULT '', Vai_tro_thanh_vien5 varchar(100) NOT NULL DEFAULT '', Don_vi_cong_tac5 varchar(200) NOT NULL DEFAULT ''
);

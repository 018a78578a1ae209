-- Catalogue tables that GarviLin.Catalogue's frmDM* forms list and edit (one serial key, a code
-- and/or a name, a few numbers or looked-up IDs), their first rows, and the tables behind
-- GarviLin.hrUniLibrary (staff photos, attached documents, Word report templates, statistical
-- report templates). Tables another file creates first only gain the columns these forms use.

SET client_min_messages = warning;

-- Danh mục hệ đào tạo (frmDMHeDaoTao)
CREATE TABLE IF NOT EXISTS svhe (
    id_he serial PRIMARY KEY,
    ma_he varchar(50),
    ten_he varchar(200),
    quy_che numeric
);
ALTER TABLE svhe ADD COLUMN IF NOT EXISTS ID_he serial;
ALTER TABLE svhe ADD COLUMN IF NOT EXISTS Ma_he varchar(50);
ALTER TABLE svhe ADD COLUMN IF NOT EXISTS Ten_he varchar(200);
ALTER TABLE svhe ADD COLUMN IF NOT EXISTS Quy_che numeric;
INSERT INTO svhe (id_he, ma_he, ten_he, quy_che) VALUES
    (1, 'CQ', 'Chính quy', 1),
    (2, 'VLVH', 'Vừa làm vừa học', 1)
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('svhe', 'id_he'), (SELECT max(id_he) FROM svhe));

-- Danh mục khoa (frmDMKhoa)
CREATE TABLE IF NOT EXISTS svkhoa (
    id_khoa serial PRIMARY KEY,
    ma_khoa varchar(50),
    ten_khoa varchar(200)
);
ALTER TABLE svkhoa ADD COLUMN IF NOT EXISTS ID_khoa serial;
ALTER TABLE svkhoa ADD COLUMN IF NOT EXISTS Ma_khoa varchar(50);
ALTER TABLE svkhoa ADD COLUMN IF NOT EXISTS Ten_khoa varchar(200);
INSERT INTO svkhoa (id_khoa, ma_khoa, ten_khoa) VALUES
    (1, 'CNTT', 'Công nghệ thông tin'),
    (2, 'KT', 'Kinh tế')
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('svkhoa', 'id_khoa'), (SELECT max(id_khoa) FROM svkhoa));

-- Danh mục ngành đào tạo (frmDMNganhDaoTao)
CREATE TABLE IF NOT EXISTS svnganh (
    id_nganh serial PRIMARY KEY,
    ma_nganh varchar(50),
    ten_nganh varchar(200)
);
ALTER TABLE svnganh ADD COLUMN IF NOT EXISTS ID_nganh serial;
ALTER TABLE svnganh ADD COLUMN IF NOT EXISTS Ma_nganh varchar(50);
ALTER TABLE svnganh ADD COLUMN IF NOT EXISTS Ten_nganh varchar(200);
INSERT INTO svnganh (id_nganh, ma_nganh, ten_nganh) VALUES
    (1, '7480201', 'Công nghệ thông tin'),
    (2, '7340101', 'Quản trị kinh doanh')
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('svnganh', 'id_nganh'), (SELECT max(id_nganh) FROM svnganh));

-- Danh mục chuyên ngành (frmDMChuyenNganh)
CREATE TABLE IF NOT EXISTS svchuyennganh (
    id_chuyen_nganh serial PRIMARY KEY,
    ma_chuyen_nganh varchar(50),
    chuyen_nganh varchar(200),
    id_nganh integer
);
ALTER TABLE svchuyennganh ADD COLUMN IF NOT EXISTS ID_chuyen_nganh serial;
ALTER TABLE svchuyennganh ADD COLUMN IF NOT EXISTS Ma_chuyen_nganh varchar(50);
ALTER TABLE svchuyennganh ADD COLUMN IF NOT EXISTS Chuyen_nganh varchar(200);
ALTER TABLE svchuyennganh ADD COLUMN IF NOT EXISTS ID_nganh integer;
INSERT INTO svchuyennganh (id_chuyen_nganh, ma_chuyen_nganh, chuyen_nganh, id_nganh) VALUES
    (1, 'KTPM', 'Kỹ thuật phần mềm', 1),
    (2, 'QTDN', 'Quản trị doanh nghiệp', 2)
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('svchuyennganh', 'id_chuyen_nganh'), (SELECT max(id_chuyen_nganh) FROM svchuyennganh));

-- Danh mục thành phần môn (frmDMThanhPhanMon); Thành phần môn theo hệ (frmDMThanhPhanMonTheoHe)
CREATE TABLE IF NOT EXISTS svthanhphanmon (
    id_thanh_phan serial PRIMARY KEY,
    ky_hieu varchar(50),
    ten_thanh_phan varchar(200),
    stt numeric,
    ty_le numeric,
    id_he integer
);
ALTER TABLE svthanhphanmon ADD COLUMN IF NOT EXISTS ID_thanh_phan serial;
ALTER TABLE svthanhphanmon ADD COLUMN IF NOT EXISTS Ky_hieu varchar(50);
ALTER TABLE svthanhphanmon ADD COLUMN IF NOT EXISTS Ten_thanh_phan varchar(200);
ALTER TABLE svthanhphanmon ADD COLUMN IF NOT EXISTS STT numeric;
ALTER TABLE svthanhphanmon ADD COLUMN IF NOT EXISTS Ty_le numeric;
ALTER TABLE svthanhphanmon ADD COLUMN IF NOT EXISTS ID_he integer;
INSERT INTO svthanhphanmon (id_thanh_phan, ky_hieu, ten_thanh_phan, stt, ty_le, id_he) VALUES
    (1, 'CC', 'Chuyên cần', 1, 10, 0),
    (2, 'GK', 'Giữa kỳ', 2, 30, 0),
    (3, 'CK', 'Cuối kỳ', 3, 60, 0)
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('svthanhphanmon', 'id_thanh_phan'), (SELECT max(id_thanh_phan) FROM svthanhphanmon));

-- Danh mục xếp loại học tập thang điểm 10 (frmDMXepLoaiHocTapThang10); Xếp loại học tập và tốt nghiệp (frmDMXepLoaiHocTap)
CREATE TABLE IF NOT EXISTS svxeploaihoctap (
    id_xep_loai serial PRIMARY KEY,
    xep_loai varchar(200),
    tu_diem numeric,
    quy_che numeric,
    thang_diem integer
);
ALTER TABLE svxeploaihoctap ADD COLUMN IF NOT EXISTS ID_xep_loai serial;
ALTER TABLE svxeploaihoctap ADD COLUMN IF NOT EXISTS Xep_loai varchar(200);
ALTER TABLE svxeploaihoctap ADD COLUMN IF NOT EXISTS Tu_diem numeric;
ALTER TABLE svxeploaihoctap ADD COLUMN IF NOT EXISTS Quy_che numeric;
ALTER TABLE svxeploaihoctap ADD COLUMN IF NOT EXISTS Thang_diem integer;
INSERT INTO svxeploaihoctap (id_xep_loai, xep_loai, tu_diem, quy_che, thang_diem) VALUES
    (11, 'Xuất sắc', 9, 0, 10),
    (12, 'Giỏi', 8, 0, 10),
    (13, 'Khá', 7, 0, 10)
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('svxeploaihoctap', 'id_xep_loai'), (SELECT max(id_xep_loai) FROM svxeploaihoctap));
INSERT INTO svxeploaihoctap (id_xep_loai, xep_loai, tu_diem, quy_che, thang_diem) VALUES
    (1, 'Xuất sắc', 3.6, 0, 4),
    (2, 'Giỏi', 3.2, 0, 4),
    (3, 'Khá', 2.5, 0, 4)
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('svxeploaihoctap', 'id_xep_loai'), (SELECT max(id_xep_loai) FROM svxeploaihoctap));

-- Danh mục xếp hạng học lực (frmDMXepHangHocLuc)
CREATE TABLE IF NOT EXISTS svxephanghocluc (
    id_xep_hang serial PRIMARY KEY,
    ma_xep_hang varchar(50),
    xep_hang varchar(200),
    tu_diem numeric,
    den_diem numeric
);
ALTER TABLE svxephanghocluc ADD COLUMN IF NOT EXISTS ID_xep_hang serial;
ALTER TABLE svxephanghocluc ADD COLUMN IF NOT EXISTS Ma_xep_hang varchar(50);
ALTER TABLE svxephanghocluc ADD COLUMN IF NOT EXISTS Xep_hang varchar(200);
ALTER TABLE svxephanghocluc ADD COLUMN IF NOT EXISTS Tu_diem numeric;
ALTER TABLE svxephanghocluc ADD COLUMN IF NOT EXISTS Den_diem numeric;
INSERT INTO svxephanghocluc (id_xep_hang, ma_xep_hang, xep_hang, tu_diem, den_diem) VALUES
    (1, 'XS', 'Xuất sắc', 3.6, 4),
    (2, 'G', 'Giỏi', 3.2, 3.6)
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('svxephanghocluc', 'id_xep_hang'), (SELECT max(id_xep_hang) FROM svxephanghocluc));

-- Danh mục xếp hạng năm đào tạo (frmDMXepHangNamDaoTao)
CREATE TABLE IF NOT EXISTS svxephangnamdaotao (
    id_xep_hang serial PRIMARY KEY,
    nam_thu varchar(50),
    xep_hang varchar(200),
    tu_tin_chi numeric,
    den_tin_chi numeric
);
ALTER TABLE svxephangnamdaotao ADD COLUMN IF NOT EXISTS ID_xep_hang serial;
ALTER TABLE svxephangnamdaotao ADD COLUMN IF NOT EXISTS Nam_thu varchar(50);
ALTER TABLE svxephangnamdaotao ADD COLUMN IF NOT EXISTS Xep_hang varchar(200);
ALTER TABLE svxephangnamdaotao ADD COLUMN IF NOT EXISTS Tu_tin_chi numeric;
ALTER TABLE svxephangnamdaotao ADD COLUMN IF NOT EXISTS Den_tin_chi numeric;
INSERT INTO svxephangnamdaotao (id_xep_hang, nam_thu, xep_hang, tu_tin_chi, den_tin_chi) VALUES
    (1, '1', 'Năm thứ nhất', 0, 30),
    (2, '2', 'Năm thứ hai', 30, 60)
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('svxephangnamdaotao', 'id_xep_hang'), (SELECT max(id_xep_hang) FROM svxephangnamdaotao));

-- Xếp hạng tốt nghiệp đại học (frmDMXepHangTotNghiep)
CREATE TABLE IF NOT EXISTS svxephangtotnghiep (
    id_xep_hang serial PRIMARY KEY,
    ma_xep_hang varchar(50),
    xep_hang varchar(200),
    tu_diem numeric,
    den_diem numeric
);
ALTER TABLE svxephangtotnghiep ADD COLUMN IF NOT EXISTS ID_xep_hang serial;
ALTER TABLE svxephangtotnghiep ADD COLUMN IF NOT EXISTS Ma_xep_hang varchar(50);
ALTER TABLE svxephangtotnghiep ADD COLUMN IF NOT EXISTS Xep_hang varchar(200);
ALTER TABLE svxephangtotnghiep ADD COLUMN IF NOT EXISTS Tu_diem numeric;
ALTER TABLE svxephangtotnghiep ADD COLUMN IF NOT EXISTS Den_diem numeric;
INSERT INTO svxephangtotnghiep (id_xep_hang, ma_xep_hang, xep_hang, tu_diem, den_diem) VALUES
    (1, 'XS', 'Xuất sắc', 3.6, 4),
    (2, 'G', 'Giỏi', 3.2, 3.6)
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('svxephangtotnghiep', 'id_xep_hang'), (SELECT max(id_xep_hang) FROM svxephangtotnghiep));

-- Loại chứng chỉ (frmDMLoaiChungChi)
CREATE TABLE IF NOT EXISTS svloaichungchi (
    id_chung_chi serial PRIMARY KEY,
    ky_hieu varchar(50),
    loai_chung_chi varchar(200)
);
ALTER TABLE svloaichungchi ADD COLUMN IF NOT EXISTS ID_chung_chi serial;
ALTER TABLE svloaichungchi ADD COLUMN IF NOT EXISTS Ky_hieu varchar(50);
ALTER TABLE svloaichungchi ADD COLUMN IF NOT EXISTS Loai_chung_chi varchar(200);
INSERT INTO svloaichungchi (id_chung_chi, ky_hieu, loai_chung_chi) VALUES
    (1, 'GDTC', 'Giáo dục thể chất'),
    (2, 'GDQP', 'Giáo dục quốc phòng')
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('svloaichungchi', 'id_chung_chi'), (SELECT max(id_chung_chi) FROM svloaichungchi));

-- Xếp loại chứng chỉ (frmDMXepLoaiChungChi)
CREATE TABLE IF NOT EXISTS svxeploaichungchi (
    id_xep_loai_chung_chi serial PRIMARY KEY,
    ma_xep_loai varchar(50),
    xep_loai varchar(200),
    tu_diem numeric,
    den_diem numeric
);
ALTER TABLE svxeploaichungchi ADD COLUMN IF NOT EXISTS ID_xep_loai_chung_chi serial;
ALTER TABLE svxeploaichungchi ADD COLUMN IF NOT EXISTS Ma_xep_loai varchar(50);
ALTER TABLE svxeploaichungchi ADD COLUMN IF NOT EXISTS Xep_loai varchar(200);
ALTER TABLE svxeploaichungchi ADD COLUMN IF NOT EXISTS Tu_diem numeric;
ALTER TABLE svxeploaichungchi ADD COLUMN IF NOT EXISTS Den_diem numeric;
INSERT INTO svxeploaichungchi (id_xep_loai_chung_chi, ma_xep_loai, xep_loai, tu_diem, den_diem) VALUES
    (1, 'D', 'Đạt', 5, 10),
    (2, 'KD', 'Không đạt', 0, 5)
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('svxeploaichungchi', 'id_xep_loai_chung_chi'), (SELECT max(id_xep_loai_chung_chi) FROM svxeploaichungchi));

-- Khối kiến thức chương trình đào tạo (frmDMChuongTrinhDTKienThuc)
CREATE TABLE IF NOT EXISTS svchuongtrinhdaotaokienthuc (
    id_kien_thuc serial PRIMARY KEY,
    ma_kien_thuc varchar(50),
    ten_kien_thuc varchar(200)
);
ALTER TABLE svchuongtrinhdaotaokienthuc ADD COLUMN IF NOT EXISTS ID_kien_thuc serial;
ALTER TABLE svchuongtrinhdaotaokienthuc ADD COLUMN IF NOT EXISTS Ma_kien_thuc varchar(50);
ALTER TABLE svchuongtrinhdaotaokienthuc ADD COLUMN IF NOT EXISTS Ten_kien_thuc varchar(200);
INSERT INTO svchuongtrinhdaotaokienthuc (id_kien_thuc, ma_kien_thuc, ten_kien_thuc) VALUES
    (1, 'DC', 'Kiến thức đại cương'),
    (2, 'CN', 'Kiến thức chuyên ngành')
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('svchuongtrinhdaotaokienthuc', 'id_kien_thuc'), (SELECT max(id_kien_thuc) FROM svchuongtrinhdaotaokienthuc));

-- Cơ sở đào tạo (frmDMCoSoDaoTao)
CREATE TABLE IF NOT EXISTS svcosodaotao (
    id_co_so serial PRIMARY KEY,
    ma_co_so varchar(50),
    ten_co_so varchar(200),
    dia_chi varchar(500)
);
ALTER TABLE svcosodaotao ADD COLUMN IF NOT EXISTS ID_co_so serial;
ALTER TABLE svcosodaotao ADD COLUMN IF NOT EXISTS Ma_co_so varchar(50);
ALTER TABLE svcosodaotao ADD COLUMN IF NOT EXISTS Ten_co_so varchar(200);
ALTER TABLE svcosodaotao ADD COLUMN IF NOT EXISTS Dia_chi varchar(500);
INSERT INTO svcosodaotao (id_co_so, ma_co_so, ten_co_so, dia_chi) VALUES
    (1, 'CS1', 'Cơ sở 1', NULL)
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('svcosodaotao', 'id_co_so'), (SELECT max(id_co_so) FROM svcosodaotao));

-- Toà nhà (frmDMToaNha)
CREATE TABLE IF NOT EXISTS svtoanha (
    id_nha serial PRIMARY KEY,
    ma_nha varchar(50),
    ten_nha varchar(200),
    id_co_so integer
);
ALTER TABLE svtoanha ADD COLUMN IF NOT EXISTS ID_nha serial;
ALTER TABLE svtoanha ADD COLUMN IF NOT EXISTS Ma_nha varchar(50);
ALTER TABLE svtoanha ADD COLUMN IF NOT EXISTS Ten_nha varchar(200);
ALTER TABLE svtoanha ADD COLUMN IF NOT EXISTS ID_co_so integer;
INSERT INTO svtoanha (id_nha, ma_nha, ten_nha, id_co_so) VALUES
    (1, 'A', 'Nhà A', 1),
    (2, 'B', 'Nhà B', 1)
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('svtoanha', 'id_nha'), (SELECT max(id_nha) FROM svtoanha));

-- Tầng (frmDMTang)
CREATE TABLE IF NOT EXISTS svtang (
    id_tang serial PRIMARY KEY,
    ma_tang varchar(50),
    ten_tang varchar(200),
    id_nha integer
);
ALTER TABLE svtang ADD COLUMN IF NOT EXISTS ID_tang serial;
ALTER TABLE svtang ADD COLUMN IF NOT EXISTS Ma_tang varchar(50);
ALTER TABLE svtang ADD COLUMN IF NOT EXISTS Ten_tang varchar(200);
ALTER TABLE svtang ADD COLUMN IF NOT EXISTS ID_nha integer;
INSERT INTO svtang (id_tang, ma_tang, ten_tang, id_nha) VALUES
    (1, 'A1', 'Tầng 1 nhà A', 1)
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('svtang', 'id_tang'), (SELECT max(id_tang) FROM svtang));

-- Thang điểm quy đổi (frmDMDiemQuyDoi)
CREATE TABLE IF NOT EXISTS svdiemquydoi (
    id_quy_doi serial PRIMARY KEY,
    diem_chu varchar(200),
    tu_diem numeric,
    den_diem numeric,
    diem_so numeric,
    quy_che numeric
);
ALTER TABLE svdiemquydoi ADD COLUMN IF NOT EXISTS ID_quy_doi serial;
ALTER TABLE svdiemquydoi ADD COLUMN IF NOT EXISTS Diem_chu varchar(200);
ALTER TABLE svdiemquydoi ADD COLUMN IF NOT EXISTS Tu_diem numeric;
ALTER TABLE svdiemquydoi ADD COLUMN IF NOT EXISTS Den_diem numeric;
ALTER TABLE svdiemquydoi ADD COLUMN IF NOT EXISTS Diem_so numeric;
ALTER TABLE svdiemquydoi ADD COLUMN IF NOT EXISTS Quy_che numeric;
INSERT INTO svdiemquydoi (id_quy_doi, diem_chu, tu_diem, den_diem, diem_so, quy_che) VALUES
    (1, 'A', 8.5, 10, 4, 0),
    (2, 'B', 7, 8.4, 3, 0),
    (3, 'C', 5.5, 6.9, 2, 0)
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('svdiemquydoi', 'id_quy_doi'), (SELECT max(id_quy_doi) FROM svdiemquydoi));

-- Xếp hạng tốt nghiệp đại học theo thang điểm 10 (frmDMXepHangTotNghiepThangDiem10)
CREATE TABLE IF NOT EXISTS svxephangtotnghiepthang10 (
    id_xep_hang serial PRIMARY KEY,
    ma_xep_hang varchar(50),
    xep_hang varchar(200),
    tu_diem numeric,
    den_diem numeric
);
ALTER TABLE svxephangtotnghiepthang10 ADD COLUMN IF NOT EXISTS ID_xep_hang serial;
ALTER TABLE svxephangtotnghiepthang10 ADD COLUMN IF NOT EXISTS Ma_xep_hang varchar(50);
ALTER TABLE svxephangtotnghiepthang10 ADD COLUMN IF NOT EXISTS Xep_hang varchar(200);
ALTER TABLE svxephangtotnghiepthang10 ADD COLUMN IF NOT EXISTS Tu_diem numeric;
ALTER TABLE svxephangtotnghiepthang10 ADD COLUMN IF NOT EXISTS Den_diem numeric;
INSERT INTO svxephangtotnghiepthang10 (id_xep_hang, ma_xep_hang, xep_hang, tu_diem, den_diem) VALUES
    (1, 'XS', 'Xuất sắc', 9, 10),
    (2, 'G', 'Giỏi', 8, 9)
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('svxephangtotnghiepthang10', 'id_xep_hang'), (SELECT max(id_xep_hang) FROM svxephangtotnghiepthang10));

-- Danh mục nơi thực tập (frmDMNoiThucTap)
CREATE TABLE IF NOT EXISTS svnoithuctap (
    id_noi_thuc_tap serial PRIMARY KEY,
    noi_thuc_tap varchar(200),
    dia_chi varchar(500)
);
ALTER TABLE svnoithuctap ADD COLUMN IF NOT EXISTS ID_noi_thuc_tap serial;
ALTER TABLE svnoithuctap ADD COLUMN IF NOT EXISTS Noi_thuc_tap varchar(200);
ALTER TABLE svnoithuctap ADD COLUMN IF NOT EXISTS Dia_chi varchar(500);
INSERT INTO svnoithuctap (id_noi_thuc_tap, noi_thuc_tap, dia_chi) VALUES
    (1, 'Công ty phần mềm A', 'Hà Nội')
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('svnoithuctap', 'id_noi_thuc_tap'), (SELECT max(id_noi_thuc_tap) FROM svnoithuctap));

-- Loại phòng (frmDMLoaiPhong)
CREATE TABLE IF NOT EXISTS svloaiphong (
    id_loai_phong serial PRIMARY KEY,
    ma_loai_phong varchar(50),
    loai_phong varchar(200)
);
ALTER TABLE svloaiphong ADD COLUMN IF NOT EXISTS ID_loai_phong serial;
ALTER TABLE svloaiphong ADD COLUMN IF NOT EXISTS Ma_loai_phong varchar(50);
ALTER TABLE svloaiphong ADD COLUMN IF NOT EXISTS Loai_phong varchar(200);
INSERT INTO svloaiphong (id_loai_phong, ma_loai_phong, loai_phong) VALUES
    (1, 'LT', 'Phòng lý thuyết'),
    (2, 'TH', 'Phòng thực hành')
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('svloaiphong', 'id_loai_phong'), (SELECT max(id_loai_phong) FROM svloaiphong));

-- Ký hiệu điểm (frmDMDiemKyHieu)
CREATE TABLE IF NOT EXISTS svdiemkyhieu (
    id_ky_hieu serial PRIMARY KEY,
    ky_hieu varchar(50),
    ten_ky_hieu varchar(200),
    diem numeric
);
ALTER TABLE svdiemkyhieu ADD COLUMN IF NOT EXISTS ID_ky_hieu serial;
ALTER TABLE svdiemkyhieu ADD COLUMN IF NOT EXISTS Ky_hieu varchar(50);
ALTER TABLE svdiemkyhieu ADD COLUMN IF NOT EXISTS Ten_ky_hieu varchar(200);
ALTER TABLE svdiemkyhieu ADD COLUMN IF NOT EXISTS DIEM numeric;
INSERT INTO svdiemkyhieu (id_ky_hieu, ky_hieu, ten_ky_hieu, diem) VALUES
    (1, 'V', 'Vắng thi', 0),
    (2, 'HT', 'Hoãn thi', 0)
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('svdiemkyhieu', 'id_ky_hieu'), (SELECT max(id_ky_hieu) FROM svdiemkyhieu));

-- Danh mục mức xử lý kỷ luật (frmDMXuLy)
CREATE TABLE IF NOT EXISTS svxuly (
    id_xu_ly serial PRIMARY KEY,
    muc_xu_ly varchar(50),
    ten_xu_ly varchar(200)
);
ALTER TABLE svxuly ADD COLUMN IF NOT EXISTS ID_xu_ly serial;
ALTER TABLE svxuly ADD COLUMN IF NOT EXISTS Muc_xu_ly varchar(50);
ALTER TABLE svxuly ADD COLUMN IF NOT EXISTS Ten_xu_ly varchar(200);
INSERT INTO svxuly (id_xu_ly, muc_xu_ly, ten_xu_ly) VALUES
    (1, '1', 'Khiển trách'),
    (2, '2', 'Cảnh cáo')
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('svxuly', 'id_xu_ly'), (SELECT max(id_xu_ly) FROM svxuly));

-- Danh mục dân tộc (frmDMDanToc)
CREATE TABLE IF NOT EXISTS hrdantoc (
    id_dan_toc serial PRIMARY KEY,
    ma_dan_toc varchar(50),
    ten_dan_toc varchar(200)
);
ALTER TABLE hrdantoc ADD COLUMN IF NOT EXISTS ID_dan_toc serial;
ALTER TABLE hrdantoc ADD COLUMN IF NOT EXISTS Ma_dan_toc varchar(50);
ALTER TABLE hrdantoc ADD COLUMN IF NOT EXISTS Ten_dan_toc varchar(200);
INSERT INTO hrdantoc (id_dan_toc, ma_dan_toc, ten_dan_toc) VALUES
    (1, '01', 'Kinh'),
    (2, '02', 'Tày')
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('hrdantoc', 'id_dan_toc'), (SELECT max(id_dan_toc) FROM hrdantoc));

-- Danh mục tôn giáo (frmDMTonGiao)
CREATE TABLE IF NOT EXISTS hrtongiao (
    id_ton_giao serial PRIMARY KEY,
    ma_ton_giao varchar(50),
    ton_giao varchar(200)
);
ALTER TABLE hrtongiao ADD COLUMN IF NOT EXISTS ID_ton_giao serial;
ALTER TABLE hrtongiao ADD COLUMN IF NOT EXISTS Ma_ton_giao varchar(50);
ALTER TABLE hrtongiao ADD COLUMN IF NOT EXISTS Ton_giao varchar(200);
INSERT INTO hrtongiao (id_ton_giao, ma_ton_giao, ton_giao) VALUES
    (1, '00', 'Không'),
    (2, '01', 'Phật giáo')
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('hrtongiao', 'id_ton_giao'), (SELECT max(id_ton_giao) FROM hrtongiao));

-- Danh mục quốc gia (frmDMQuocGia)
CREATE TABLE IF NOT EXISTS hrquocgia (
    id_quoc_gia serial PRIMARY KEY,
    ma_quoc_gia varchar(50),
    ten_quoc_gia varchar(200)
);
ALTER TABLE hrquocgia ADD COLUMN IF NOT EXISTS ID_quoc_gia serial;
ALTER TABLE hrquocgia ADD COLUMN IF NOT EXISTS Ma_quoc_gia varchar(50);
ALTER TABLE hrquocgia ADD COLUMN IF NOT EXISTS Ten_quoc_gia varchar(200);
INSERT INTO hrquocgia (id_quoc_gia, ma_quoc_gia, ten_quoc_gia) VALUES
    (1, 'VN', 'Việt Nam'),
    (2, 'LA', 'Lào')
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('hrquocgia', 'id_quoc_gia'), (SELECT max(id_quoc_gia) FROM hrquocgia));

-- Danh mục tỉnh, thành phố (frmDMTinh)
CREATE TABLE IF NOT EXISTS hrtinh (
    id_tinh serial PRIMARY KEY,
    ma_tinh varchar(50),
    ten_tinh varchar(200)
);
ALTER TABLE hrtinh ADD COLUMN IF NOT EXISTS ID_tinh serial;
ALTER TABLE hrtinh ADD COLUMN IF NOT EXISTS Ma_tinh varchar(50);
ALTER TABLE hrtinh ADD COLUMN IF NOT EXISTS Ten_tinh varchar(200);
INSERT INTO hrtinh (id_tinh, ma_tinh, ten_tinh) VALUES
    (1, '01', 'Hà Nội'),
    (2, '79', 'TP Hồ Chí Minh')
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('hrtinh', 'id_tinh'), (SELECT max(id_tinh) FROM hrtinh));

-- Danh mục quận, huyện (frmDMHuyen)
CREATE TABLE IF NOT EXISTS hrhuyen (
    id_huyen serial PRIMARY KEY,
    ma_huyen varchar(50),
    ten_huyen varchar(200),
    id_tinh integer
);
ALTER TABLE hrhuyen ADD COLUMN IF NOT EXISTS ID_huyen serial;
ALTER TABLE hrhuyen ADD COLUMN IF NOT EXISTS Ma_huyen varchar(50);
ALTER TABLE hrhuyen ADD COLUMN IF NOT EXISTS Ten_huyen varchar(200);
ALTER TABLE hrhuyen ADD COLUMN IF NOT EXISTS ID_tinh integer;
INSERT INTO hrhuyen (id_huyen, ma_huyen, ten_huyen, id_tinh) VALUES
    (1, '001', 'Ba Đình', 1),
    (2, '760', 'Quận 1', 2)
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('hrhuyen', 'id_huyen'), (SELECT max(id_huyen) FROM hrhuyen));

-- Danh mục học hàm (frmDMHocHam)
CREATE TABLE IF NOT EXISTS hrhocham (
    id_hoc_ham serial PRIMARY KEY,
    ma_hoc_ham varchar(50),
    ten_hoc_ham varchar(200)
);
ALTER TABLE hrhocham ADD COLUMN IF NOT EXISTS ID_hoc_ham serial;
ALTER TABLE hrhocham ADD COLUMN IF NOT EXISTS Ma_hoc_ham varchar(50);
ALTER TABLE hrhocham ADD COLUMN IF NOT EXISTS Ten_hoc_ham varchar(200);
INSERT INTO hrhocham (id_hoc_ham, ma_hoc_ham, ten_hoc_ham) VALUES
    (1, 'GS', 'Giáo sư'),
    (2, 'PGS', 'Phó giáo sư')
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('hrhocham', 'id_hoc_ham'), (SELECT max(id_hoc_ham) FROM hrhocham));

-- Danh mục học vị (frmDMHocVi)
CREATE TABLE IF NOT EXISTS hrhocvi (
    id_hoc_vi serial PRIMARY KEY,
    ma_hoc_vi varchar(50),
    ten_hoc_vi varchar(200)
);
ALTER TABLE hrhocvi ADD COLUMN IF NOT EXISTS ID_hoc_vi serial;
ALTER TABLE hrhocvi ADD COLUMN IF NOT EXISTS Ma_hoc_vi varchar(50);
ALTER TABLE hrhocvi ADD COLUMN IF NOT EXISTS Ten_hoc_vi varchar(200);
INSERT INTO hrhocvi (id_hoc_vi, ma_hoc_vi, ten_hoc_vi) VALUES
    (1, 'TS', 'Tiến sĩ'),
    (2, 'ThS', 'Thạc sĩ')
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('hrhocvi', 'id_hoc_vi'), (SELECT max(id_hoc_vi) FROM hrhocvi));

-- Danh mục trình độ đào tạo (frmDMTrinhDoDaoTao)
CREATE TABLE IF NOT EXISTS hrtrinhdodaotao (
    id_trinh_do_dao_tao serial PRIMARY KEY,
    trinh_do_dao_tao varchar(200),
    thu_tu_trinh_do_dao_tao numeric
);
ALTER TABLE hrtrinhdodaotao ADD COLUMN IF NOT EXISTS ID_trinh_do_dao_tao serial;
ALTER TABLE hrtrinhdodaotao ADD COLUMN IF NOT EXISTS Trinh_do_dao_tao varchar(200);
ALTER TABLE hrtrinhdodaotao ADD COLUMN IF NOT EXISTS Thu_tu_trinh_do_dao_tao numeric;
INSERT INTO hrtrinhdodaotao (id_trinh_do_dao_tao, trinh_do_dao_tao, thu_tu_trinh_do_dao_tao) VALUES
    (1, 'Đại học', 1),
    (2, 'Thạc sĩ', 2)
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('hrtrinhdodaotao', 'id_trinh_do_dao_tao'), (SELECT max(id_trinh_do_dao_tao) FROM hrtrinhdodaotao));

-- Danh mục chức danh (frmDMChucDanh)
CREATE TABLE IF NOT EXISTS hrchucdanh (
    id_chuc_danh serial PRIMARY KEY,
    ma_chuc_danh varchar(50),
    ten_chuc_danh varchar(200)
);
ALTER TABLE hrchucdanh ADD COLUMN IF NOT EXISTS ID_chuc_danh serial;
ALTER TABLE hrchucdanh ADD COLUMN IF NOT EXISTS Ma_chuc_danh varchar(50);
ALTER TABLE hrchucdanh ADD COLUMN IF NOT EXISTS Ten_chuc_danh varchar(200);
INSERT INTO hrchucdanh (id_chuc_danh, ma_chuc_danh, ten_chuc_danh) VALUES
    (1, 'GV', 'Giảng viên'),
    (2, 'CV', 'Chuyên viên')
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('hrchucdanh', 'id_chuc_danh'), (SELECT max(id_chuc_danh) FROM hrchucdanh));

-- Danh mục chức vụ (frmDMChucVu)
CREATE TABLE IF NOT EXISTS hrchucvu (
    id_chuc_vu serial PRIMARY KEY,
    ma_chuc_vu varchar(50),
    ten_chuc_vu varchar(200),
    he_so_phu_cap_chuc_vu numeric
);
ALTER TABLE hrchucvu ADD COLUMN IF NOT EXISTS ID_chuc_vu serial;
ALTER TABLE hrchucvu ADD COLUMN IF NOT EXISTS Ma_chuc_vu varchar(50);
ALTER TABLE hrchucvu ADD COLUMN IF NOT EXISTS Ten_chuc_vu varchar(200);
ALTER TABLE hrchucvu ADD COLUMN IF NOT EXISTS He_so_phu_cap_chuc_vu numeric;
INSERT INTO hrchucvu (id_chuc_vu, ma_chuc_vu, ten_chuc_vu, he_so_phu_cap_chuc_vu) VALUES
    (1, 'HT', 'Hiệu trưởng', 1),
    (2, 'TK', 'Trưởng khoa', 0.5)
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('hrchucvu', 'id_chuc_vu'), (SELECT max(id_chuc_vu) FROM hrchucvu));

-- Danh mục chức vụ Đảng (frmDMChucVuDang)
CREATE TABLE IF NOT EXISTS hrchucvudang (
    id_chuc_vu_dang serial PRIMARY KEY,
    ten_chuc_vu_dang varchar(200)
);
ALTER TABLE hrchucvudang ADD COLUMN IF NOT EXISTS ID_chuc_vu_dang serial;
ALTER TABLE hrchucvudang ADD COLUMN IF NOT EXISTS Ten_chuc_vu_dang varchar(200);
INSERT INTO hrchucvudang (id_chuc_vu_dang, ten_chuc_vu_dang) VALUES
    (1, 'Bí thư'),
    (2, 'Đảng viên')
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('hrchucvudang', 'id_chuc_vu_dang'), (SELECT max(id_chuc_vu_dang) FROM hrchucvudang));

-- Danh mục thành phần bản thân (frmDMThanhPhanBanThan)
CREATE TABLE IF NOT EXISTS hrthanhphanbanthan (
    id_thanh_phan_ban_than serial PRIMARY KEY,
    thanh_phan_ban_than varchar(200)
);
ALTER TABLE hrthanhphanbanthan ADD COLUMN IF NOT EXISTS ID_thanh_phan_ban_than serial;
ALTER TABLE hrthanhphanbanthan ADD COLUMN IF NOT EXISTS Thanh_phan_ban_than varchar(200);
INSERT INTO hrthanhphanbanthan (id_thanh_phan_ban_than, thanh_phan_ban_than) VALUES
    (1, 'Công chức'),
    (2, 'Công nhân')
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('hrthanhphanbanthan', 'id_thanh_phan_ban_than'), (SELECT max(id_thanh_phan_ban_than) FROM hrthanhphanbanthan));

-- Danh mục thành phần gia đình (frmDMThanhPhanGiaDinh)
CREATE TABLE IF NOT EXISTS hrthanhphangiadinh (
    id_thanh_phan_gia_dinh serial PRIMARY KEY,
    thanh_phan_gia_dinh varchar(200)
);
ALTER TABLE hrthanhphangiadinh ADD COLUMN IF NOT EXISTS ID_thanh_phan_gia_dinh serial;
ALTER TABLE hrthanhphangiadinh ADD COLUMN IF NOT EXISTS Thanh_phan_gia_dinh varchar(200);
INSERT INTO hrthanhphangiadinh (id_thanh_phan_gia_dinh, thanh_phan_gia_dinh) VALUES
    (1, 'Công chức'),
    (2, 'Nông dân')
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('hrthanhphangiadinh', 'id_thanh_phan_gia_dinh'), (SELECT max(id_thanh_phan_gia_dinh) FROM hrthanhphangiadinh));

-- Danh mục tình trạng hôn nhân (frmDMTinhTrangHonNhan)
CREATE TABLE IF NOT EXISTS hrtinhtranghonnhan (
    id_tinh_trang_hon_nhan serial PRIMARY KEY,
    tinh_trang_hon_nhan varchar(200)
);
ALTER TABLE hrtinhtranghonnhan ADD COLUMN IF NOT EXISTS ID_tinh_trang_hon_nhan serial;
ALTER TABLE hrtinhtranghonnhan ADD COLUMN IF NOT EXISTS Tinh_trang_hon_nhan varchar(200);
INSERT INTO hrtinhtranghonnhan (id_tinh_trang_hon_nhan, tinh_trang_hon_nhan) VALUES
    (1, 'Độc thân'),
    (2, 'Đã kết hôn')
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('hrtinhtranghonnhan', 'id_tinh_trang_hon_nhan'), (SELECT max(id_tinh_trang_hon_nhan) FROM hrtinhtranghonnhan));

-- Danh mục cấp khen thưởng, kỷ luật (frmDMCapKhenThuongKyLuat)
CREATE TABLE IF NOT EXISTS hrcapkhenthuongkyluat (
    id_cap_khen_thuong_ky_luat serial PRIMARY KEY,
    ten_cap_khen_thuong_ky_luat varchar(200)
);
ALTER TABLE hrcapkhenthuongkyluat ADD COLUMN IF NOT EXISTS ID_cap_khen_thuong_ky_luat serial;
ALTER TABLE hrcapkhenthuongkyluat ADD COLUMN IF NOT EXISTS Ten_cap_khen_thuong_ky_luat varchar(200);
INSERT INTO hrcapkhenthuongkyluat (id_cap_khen_thuong_ky_luat, ten_cap_khen_thuong_ky_luat) VALUES
    (1, 'Cấp trường'),
    (2, 'Cấp bộ')
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('hrcapkhenthuongkyluat', 'id_cap_khen_thuong_ky_luat'), (SELECT max(id_cap_khen_thuong_ky_luat) FROM hrcapkhenthuongkyluat));

-- Danh mục hình thức khen thưởng (frmDMHinhThucKhenThuong)
CREATE TABLE IF NOT EXISTS hrhinhthuckhenthuong (
    id_hinh_thuc_khen_thuong serial PRIMARY KEY,
    hinh_thuc_khen_thuong varchar(200)
);
ALTER TABLE hrhinhthuckhenthuong ADD COLUMN IF NOT EXISTS ID_hinh_thuc_khen_thuong serial;
ALTER TABLE hrhinhthuckhenthuong ADD COLUMN IF NOT EXISTS Hinh_thuc_khen_thuong varchar(200);
INSERT INTO hrhinhthuckhenthuong (id_hinh_thuc_khen_thuong, hinh_thuc_khen_thuong) VALUES
    (1, 'Giấy khen'),
    (2, 'Bằng khen')
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('hrhinhthuckhenthuong', 'id_hinh_thuc_khen_thuong'), (SELECT max(id_hinh_thuc_khen_thuong) FROM hrhinhthuckhenthuong));

-- Danh mục hình thức kỷ luật (frmDMHinhThucKyLuat)
CREATE TABLE IF NOT EXISTS hrhinhthuckyluat (
    id_hinh_thuc_ky_luat serial PRIMARY KEY,
    hinh_thuc_ky_luat varchar(200)
);
ALTER TABLE hrhinhthuckyluat ADD COLUMN IF NOT EXISTS ID_hinh_thuc_ky_luat serial;
ALTER TABLE hrhinhthuckyluat ADD COLUMN IF NOT EXISTS Hinh_thuc_ky_luat varchar(200);
INSERT INTO hrhinhthuckyluat (id_hinh_thuc_ky_luat, hinh_thuc_ky_luat) VALUES
    (1, 'Khiển trách'),
    (2, 'Cảnh cáo')
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('hrhinhthuckyluat', 'id_hinh_thuc_ky_luat'), (SELECT max(id_hinh_thuc_ky_luat) FROM hrhinhthuckyluat));

-- Danh mục hình thức bổ nhiệm (frmDMHinhThucBoNhiem)
CREATE TABLE IF NOT EXISTS hrhinhthucbonhiem (
    id_hinh_thuc_bo_nhiem serial PRIMARY KEY,
    hinh_thuc_bo_nhiem varchar(200)
);
ALTER TABLE hrhinhthucbonhiem ADD COLUMN IF NOT EXISTS ID_hinh_thuc_bo_nhiem serial;
ALTER TABLE hrhinhthucbonhiem ADD COLUMN IF NOT EXISTS Hinh_thuc_bo_nhiem varchar(200);
INSERT INTO hrhinhthucbonhiem (id_hinh_thuc_bo_nhiem, hinh_thuc_bo_nhiem) VALUES
    (1, 'Bổ nhiệm mới'),
    (2, 'Bổ nhiệm lại')
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('hrhinhthucbonhiem', 'id_hinh_thuc_bo_nhiem'), (SELECT max(id_hinh_thuc_bo_nhiem) FROM hrhinhthucbonhiem));

-- Danh mục hình thức tuyển dụng (frmDMHinhThucTuyenDung)
CREATE TABLE IF NOT EXISTS hrhinhthuctuyendung (
    id_hinh_thuc_tuyen_dung serial PRIMARY KEY,
    hinh_thuc_tuyen_dung varchar(200)
);
ALTER TABLE hrhinhthuctuyendung ADD COLUMN IF NOT EXISTS ID_hinh_thuc_tuyen_dung serial;
ALTER TABLE hrhinhthuctuyendung ADD COLUMN IF NOT EXISTS Hinh_thuc_tuyen_dung varchar(200);
INSERT INTO hrhinhthuctuyendung (id_hinh_thuc_tuyen_dung, hinh_thuc_tuyen_dung) VALUES
    (1, 'Thi tuyển'),
    (2, 'Xét tuyển')
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('hrhinhthuctuyendung', 'id_hinh_thuc_tuyen_dung'), (SELECT max(id_hinh_thuc_tuyen_dung) FROM hrhinhthuctuyendung));

-- Danh mục loại bồi dưỡng (frmDMLoaiBoiDuong)
CREATE TABLE IF NOT EXISTS hrloaiboiduong (
    id_loai_boi_duong serial PRIMARY KEY,
    loai_boi_duong varchar(200)
);
ALTER TABLE hrloaiboiduong ADD COLUMN IF NOT EXISTS ID_loai_boi_duong serial;
ALTER TABLE hrloaiboiduong ADD COLUMN IF NOT EXISTS Loai_boi_duong varchar(200);
INSERT INTO hrloaiboiduong (id_loai_boi_duong, loai_boi_duong) VALUES
    (1, 'Ngoại ngữ'),
    (2, 'Tin học')
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('hrloaiboiduong', 'id_loai_boi_duong'), (SELECT max(id_loai_boi_duong) FROM hrloaiboiduong));

-- Danh mục loại văn bằng, chứng chỉ (frmDMLoaiVanBang)
CREATE TABLE IF NOT EXISTS hrloaivanbang (
    id_loai_van_bang serial PRIMARY KEY,
    ten_loai_van_bang varchar(200),
    id_loai_boi_duong integer,
    thu_tu_loai_van_bang numeric
);
ALTER TABLE hrloaivanbang ADD COLUMN IF NOT EXISTS ID_loai_van_bang serial;
ALTER TABLE hrloaivanbang ADD COLUMN IF NOT EXISTS Ten_loai_van_bang varchar(200);
ALTER TABLE hrloaivanbang ADD COLUMN IF NOT EXISTS ID_loai_boi_duong integer;
ALTER TABLE hrloaivanbang ADD COLUMN IF NOT EXISTS Thu_tu_loai_van_bang numeric;
INSERT INTO hrloaivanbang (id_loai_van_bang, ten_loai_van_bang, id_loai_boi_duong, thu_tu_loai_van_bang) VALUES
    (1, 'Chứng chỉ B1', 1, 1),
    (2, 'Chứng chỉ tin học cơ bản', 2, 1)
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('hrloaivanbang', 'id_loai_van_bang'), (SELECT max(id_loai_van_bang) FROM hrloaivanbang));

-- Danh mục loại phụ cấp (frmDMLoaiPhuCap)
CREATE TABLE IF NOT EXISTS hrloaiphucap (
    id_loai_phu_cap serial PRIMARY KEY,
    ma_phu_cap varchar(50),
    ten_phu_cap varchar(200)
);
ALTER TABLE hrloaiphucap ADD COLUMN IF NOT EXISTS ID_loai_phu_cap serial;
ALTER TABLE hrloaiphucap ADD COLUMN IF NOT EXISTS Ma_phu_cap varchar(50);
ALTER TABLE hrloaiphucap ADD COLUMN IF NOT EXISTS Ten_phu_cap varchar(200);
INSERT INTO hrloaiphucap (id_loai_phu_cap, ma_phu_cap, ten_phu_cap) VALUES
    (1, 'PCCV', 'Phụ cấp chức vụ'),
    (2, 'PCTN', 'Phụ cấp thâm niên')
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('hrloaiphucap', 'id_loai_phu_cap'), (SELECT max(id_loai_phu_cap) FROM hrloaiphucap));

-- Danh mục quan hệ gia đình (frmDMQuanHeGiaDinh)
CREATE TABLE IF NOT EXISTS hrquanhe (
    id_quan_he serial PRIMARY KEY,
    quan_he varchar(200)
);
ALTER TABLE hrquanhe ADD COLUMN IF NOT EXISTS ID_quan_he serial;
ALTER TABLE hrquanhe ADD COLUMN IF NOT EXISTS Quan_he varchar(200);
INSERT INTO hrquanhe (id_quan_he, quan_he) VALUES
    (1, 'Bố'),
    (2, 'Mẹ')
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('hrquanhe', 'id_quan_he'), (SELECT max(id_quan_he) FROM hrquanhe));

-- Danh mục trạng thái làm việc (frmDMTrangThaiLamViec)
CREATE TABLE IF NOT EXISTS hrtrangthailamviec (
    id_trang_thai_lam_viec serial PRIMARY KEY,
    trang_thai_lam_viec varchar(200)
);
ALTER TABLE hrtrangthailamviec ADD COLUMN IF NOT EXISTS ID_trang_thai_lam_viec serial;
ALTER TABLE hrtrangthailamviec ADD COLUMN IF NOT EXISTS Trang_thai_lam_viec varchar(200);
INSERT INTO hrtrangthailamviec (id_trang_thai_lam_viec, trang_thai_lam_viec) VALUES
    (1, 'Đang làm việc'),
    (2, 'Nghỉ hưu')
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('hrtrangthailamviec', 'id_trang_thai_lam_viec'), (SELECT max(id_trang_thai_lam_viec) FROM hrtrangthailamviec));

-- Danh mục loại hợp đồng (frmDMLoaiHopDong)
CREATE TABLE IF NOT EXISTS hrloaihopdong (
    id_loai_hop_dong serial PRIMARY KEY,
    loai_hop_dong varchar(200)
);
ALTER TABLE hrloaihopdong ADD COLUMN IF NOT EXISTS ID_loai_hop_dong serial;
ALTER TABLE hrloaihopdong ADD COLUMN IF NOT EXISTS Loai_hop_dong varchar(200);
INSERT INTO hrloaihopdong (id_loai_hop_dong, loai_hop_dong) VALUES
    (1, 'Biên chế'),
    (2, 'Hợp đồng có thời hạn')
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('hrloaihopdong', 'id_loai_hop_dong'), (SELECT max(id_loai_hop_dong) FROM hrloaihopdong));

-- Danh mục loại ngạch lương (frmLoaiNgachLuong)
CREATE TABLE IF NOT EXISTS hrloaingachluong (
    id_loai_ngach_luong serial PRIMARY KEY,
    loai_ngach_luong varchar(200)
);
ALTER TABLE hrloaingachluong ADD COLUMN IF NOT EXISTS ID_loai_ngach_luong serial;
ALTER TABLE hrloaingachluong ADD COLUMN IF NOT EXISTS Loai_ngach_luong varchar(200);
INSERT INTO hrloaingachluong (id_loai_ngach_luong, loai_ngach_luong) VALUES
    (1, 'Công chức loại A1'),
    (2, 'Công chức loại A2')
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('hrloaingachluong', 'id_loai_ngach_luong'), (SELECT max(id_loai_ngach_luong) FROM hrloaingachluong));

-- Danh mục loại phát sinh bảo hiểm (frmDMBaoHiemLoaiPhatSinh)
CREATE TABLE IF NOT EXISTS hrbaohiemloaiphatsinh (
    id_bao_hiem_loai_phat_sinh serial PRIMARY KEY,
    ten_bao_hiem_loai_phat_sinh varchar(200)
);
ALTER TABLE hrbaohiemloaiphatsinh ADD COLUMN IF NOT EXISTS ID_bao_hiem_loai_phat_sinh serial;
ALTER TABLE hrbaohiemloaiphatsinh ADD COLUMN IF NOT EXISTS Ten_bao_hiem_loai_phat_sinh varchar(200);
INSERT INTO hrbaohiemloaiphatsinh (id_bao_hiem_loai_phat_sinh, ten_bao_hiem_loai_phat_sinh) VALUES
    (1, 'Tăng mới'),
    (2, 'Giảm')
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('hrbaohiemloaiphatsinh', 'id_bao_hiem_loai_phat_sinh'), (SELECT max(id_bao_hiem_loai_phat_sinh) FROM hrbaohiemloaiphatsinh));

-- Danh mục kết quả đánh giá (frmDMKetQuanDanhGia)
CREATE TABLE IF NOT EXISTS hrketquadanhgia (
    id_ket_qua_danh_gia serial PRIMARY KEY,
    ket_qua_danh_gia varchar(200),
    tu_diem_danh_gia numeric,
    den_diem_danh_gia numeric
);
ALTER TABLE hrketquadanhgia ADD COLUMN IF NOT EXISTS ID_ket_qua_danh_gia serial;
ALTER TABLE hrketquadanhgia ADD COLUMN IF NOT EXISTS Ket_qua_danh_gia varchar(200);
ALTER TABLE hrketquadanhgia ADD COLUMN IF NOT EXISTS Tu_diem_danh_gia numeric;
ALTER TABLE hrketquadanhgia ADD COLUMN IF NOT EXISTS Den_diem_danh_gia numeric;
INSERT INTO hrketquadanhgia (id_ket_qua_danh_gia, ket_qua_danh_gia, tu_diem_danh_gia, den_diem_danh_gia) VALUES
    (1, 'Hoàn thành xuất sắc', 90, 101),
    (2, 'Hoàn thành tốt', 70, 90)
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('hrketquadanhgia', 'id_ket_qua_danh_gia'), (SELECT max(id_ket_qua_danh_gia) FROM hrketquadanhgia));
-- Staff photo, one per staff member (Reports.StoreFile_HoSoAnh / DownloadFile_HoSoAnh)
CREATE TABLE IF NOT EXISTS hrhosoanh (
    id_can_bo integer PRIMARY KEY,
    filename varchar(260),
    filedata bytea,
    username varchar(50),
    ngay_cap_nhat timestamp
);

-- Documents attached to a staff member's records, by the table they belong to (FileUploadDocument)
CREATE TABLE IF NOT EXISTS htfileupload (
    id_file serial PRIMARY KEY,
    tablename varchar(100),
    rowid integer,
    id_can_bo integer,
    filename varchar(260),
    filetype varchar(50),
    filedata bytea,
    username varchar(50),
    createdate timestamp
);
ALTER TABLE htfileupload ADD COLUMN IF NOT EXISTS ID_file serial;
ALTER TABLE htfileupload ADD COLUMN IF NOT EXISTS TableName varchar(100);
ALTER TABLE htfileupload ADD COLUMN IF NOT EXISTS RowID integer;
ALTER TABLE htfileupload ADD COLUMN IF NOT EXISTS ID_can_bo integer;
ALTER TABLE htfileupload ADD COLUMN IF NOT EXISTS FileName varchar(260);
ALTER TABLE htfileupload ADD COLUMN IF NOT EXISTS FileType varchar(50);
ALTER TABLE htfileupload ADD COLUMN IF NOT EXISTS FileData bytea;
ALTER TABLE htfileupload ADD COLUMN IF NOT EXISTS UserName varchar(50);
ALTER TABLE htfileupload ADD COLUMN IF NOT EXISTS CreateDate timestamp;

-- Field groups and the Word report templates filed under them (frmReportWordList)
CREATE TABLE IF NOT EXISTS htnhomtruong (
    fieldgroup serial PRIMARY KEY,
    groupname varchar(200)
);
ALTER TABLE htnhomtruong ADD COLUMN IF NOT EXISTS GroupName varchar(200);
INSERT INTO htnhomtruong (fieldgroup, groupname) VALUES (1, 'Hồ sơ cán bộ') ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('htnhomtruong', 'fieldgroup'), (SELECT max(fieldgroup) FROM htnhomtruong));

CREATE TABLE IF NOT EXISTS htbaocaofileword (
    id serial PRIMARY KEY,
    reportname varchar(200),
    reportgroup integer,
    filename varchar(260),
    filedata bytea
);
ALTER TABLE htbaocaofileword ADD COLUMN IF NOT EXISTS ReportName varchar(200);
ALTER TABLE htbaocaofileword ADD COLUMN IF NOT EXISTS ReportGroup integer;
ALTER TABLE htbaocaofileword ADD COLUMN IF NOT EXISTS FileName varchar(260);
ALTER TABLE htbaocaofileword ADD COLUMN IF NOT EXISTS FileData bytea;

-- Statistical report templates (ThongKeBieuMau_BLL)
CREATE TABLE IF NOT EXISTS hrthongkebieumau (
    id_thong_ke_bieu_mau serial PRIMARY KEY,
    ten_thong_ke_bieu_mau varchar(200)
);
INSERT INTO hrthongkebieumau (id_thong_ke_bieu_mau, ten_thong_ke_bieu_mau) VALUES
    (1, 'Số lượng, chất lượng công chức'),
    (2, 'Danh sách cán bộ theo đơn vị')
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('hrthongkebieumau', 'id_thong_ke_bieu_mau'), (SELECT max(id_thong_ke_bieu_mau) FROM hrthongkebieumau));

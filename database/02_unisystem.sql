-- 002 UniSystem (system administration, subsystem 9): users' scopes and log, system parameters,
-- backup history, display/search field definitions, units and departments, teachers' and students'
-- portal accounts, academic advisers; the rights of subsystem 9 and its parameters.
-- (The regulation parameters, svThamSoQuyChe, are created by 04b_unimark.sql.)

-- Tables that 04a_unimark.sql also creates, with the same columns (this file is loaded first),
-- and the columns UniSystem adds to them.
CREATE TABLE IF NOT EXISTS svHe (ID_he serial PRIMARY KEY, Ma_he varchar(20) NOT NULL DEFAULT '', Ten_he varchar(200) NOT NULL DEFAULT '');
CREATE TABLE IF NOT EXISTS svKhoa (ID_khoa serial PRIMARY KEY, Ma_khoa varchar(20) NOT NULL DEFAULT '', Ten_khoa varchar(200) NOT NULL DEFAULT '');
CREATE TABLE IF NOT EXISTS svNganh (ID_nganh serial PRIMARY KEY, Ma_nganh varchar(20) NOT NULL DEFAULT '', Ten_nganh varchar(200) NOT NULL DEFAULT '', ID_khoa integer NOT NULL DEFAULT 0);
CREATE TABLE IF NOT EXISTS svChuyenNganh (ID_chuyen_nganh serial PRIMARY KEY, Ma_chuyen_nganh varchar(20) NOT NULL DEFAULT '', Chuyen_nganh varchar(200) NOT NULL DEFAULT '', ID_nganh integer NOT NULL DEFAULT 0);
CREATE TABLE IF NOT EXISTS svMonHoc (
    ID_mon serial PRIMARY KEY, Ky_hieu varchar(20) NOT NULL DEFAULT '', Ten_mon varchar(200) NOT NULL DEFAULT '',
    Ten_tieng_anh varchar(200) NOT NULL DEFAULT '', ID_bm integer NOT NULL DEFAULT 0, ID_he integer NOT NULL DEFAULT 0,
    Chat_luong_cao bit_ NOT NULL DEFAULT 0, HP_thuc_hanh bit_ NOT NULL DEFAULT 0, Mon_chung_chi bit_ NOT NULL DEFAULT 0);
CREATE TABLE IF NOT EXISTS tkbBoMon (ID_bm serial PRIMARY KEY, Ma_bo_mon varchar(20) NOT NULL DEFAULT '', Bo_mon varchar(200) NOT NULL DEFAULT '', ID_khoa integer NOT NULL DEFAULT 0);
CREATE TABLE IF NOT EXISTS tkbGiaoVien (
    ID_cb serial PRIMARY KEY, Ma_cb varchar(20) NOT NULL DEFAULT '', Ho_ten varchar(200) NOT NULL DEFAULT '', Ten varchar(50) NOT NULL DEFAULT '',
    Ngay_sinh timestamp NULL, ID_gioi_tinh integer NOT NULL DEFAULT 0, ID_khoa integer NOT NULL DEFAULT 0, ID_hoc_ham integer NOT NULL DEFAULT 0,
    ID_hoc_vi integer NOT NULL DEFAULT 0, ID_chuc_danh integer NOT NULL DEFAULT 0, ID_chuc_vu integer NOT NULL DEFAULT 0,
    Co_huu bit_ NOT NULL DEFAULT 0, Thinh_giang bit_ NOT NULL DEFAULT 0, Kiem_giang bit_ NOT NULL DEFAULT 0, Not_active bit_ NOT NULL DEFAULT 0,
    Dia_chi_lien_he varchar(500) NOT NULL DEFAULT '', So_dien_thoai varchar(50) NOT NULL DEFAULT '', Email varchar(200) NOT NULL DEFAULT '');
CREATE TABLE IF NOT EXISTS tkbBoMonGiangVien (ID_bm integer NOT NULL, ID_cb integer NOT NULL, PRIMARY KEY (ID_bm, ID_cb));
CREATE TABLE IF NOT EXISTS svHocHam (ID_hoc_ham serial PRIMARY KEY, Hoc_ham varchar(100) NOT NULL DEFAULT '');
CREATE TABLE IF NOT EXISTS svHocVi (ID_hoc_vi serial PRIMARY KEY, Hoc_vi varchar(100) NOT NULL DEFAULT '');
CREATE TABLE IF NOT EXISTS svChucVu (ID_chuc_vu serial PRIMARY KEY, Chuc_vu varchar(100) NOT NULL DEFAULT '');
CREATE TABLE IF NOT EXISTS svChucDanh (ID_chuc_danh serial PRIMARY KEY, Chuc_danh varchar(100) NOT NULL DEFAULT '');
CREATE TABLE IF NOT EXISTS svLop (
    ID_lop serial PRIMARY KEY, Ten_lop varchar(100) NOT NULL DEFAULT '', ID_he integer NOT NULL DEFAULT 0, ID_khoa integer NOT NULL DEFAULT 0,
    Khoa_hoc integer NOT NULL DEFAULT 0, ID_chuyen_nganh integer NOT NULL DEFAULT 0, ID_dt integer NOT NULL DEFAULT 0,
    Nien_khoa varchar(20) NOT NULL DEFAULT '', Ra_truong bit_ NOT NULL DEFAULT 0);
CREATE TABLE IF NOT EXISTS svSinhVien (
    ID_sv serial PRIMARY KEY, Ma_sv varchar(20) NOT NULL DEFAULT '', Ho_ten varchar(200) NOT NULL DEFAULT '', Ngay_sinh timestamp NULL,
    ID_gioi_tinh integer NOT NULL DEFAULT 0, ID_lop integer NOT NULL DEFAULT 0, Mat_khau varchar(100) NOT NULL DEFAULT '', Active bit_ NOT NULL DEFAULT 1);

ALTER TABLE svHe ADD COLUMN IF NOT EXISTS Quy_che integer NOT NULL DEFAULT 0;
ALTER TABLE svSinhVien ADD COLUMN IF NOT EXISTS Email varchar(200) NOT NULL DEFAULT '';
ALTER TABLE svSinhVien ADD COLUMN IF NOT EXISTS Mat_khau_phu_huynh varchar(100) NOT NULL DEFAULT '';
-- A teacher's portal account; Locked = 1 keeps it from being changed here.
ALTER TABLE tkbGiaoVien ADD COLUMN IF NOT EXISTS Ten_dang_nhap varchar(50) NOT NULL DEFAULT '';
ALTER TABLE tkbGiaoVien ADD COLUMN IF NOT EXISTS Mat_khau varchar(100) NOT NULL DEFAULT '';
ALTER TABLE tkbGiaoVien ADD COLUMN IF NOT EXISTS Locked bit_ NOT NULL DEFAULT 0;

-- Users: staff code, groups, access scopes, event log
ALTER TABLE htUsers ADD COLUMN IF NOT EXISTS Ma_can_bo_user varchar(50) NOT NULL DEFAULT '';
CREATE TABLE IF NOT EXISTS htNhomNguoiDung (UserGroup integer PRIMARY KEY, GroupName varchar(100) NOT NULL DEFAULT '');
INSERT INTO htNhomNguoiDung (UserGroup, GroupName) VALUES (0, 'Người dùng'), (1, 'Quản trị') ON CONFLICT DO NOTHING;
CREATE TABLE IF NOT EXISTS htUsersHeAccess (
    ID serial PRIMARY KEY, UserID integer NOT NULL, ID_he integer NOT NULL DEFAULT 0, Ten_he varchar(200) NOT NULL DEFAULT '',
    ID_khoa integer NOT NULL DEFAULT 0, Ten_khoa varchar(200) NOT NULL DEFAULT '', Khoa_hoc integer NOT NULL DEFAULT 0,
    ID_nganh integer NOT NULL DEFAULT 0, Ten_nganh varchar(200) NOT NULL DEFAULT '', ID_chuyen_nganh integer NOT NULL DEFAULT 0,
    Chuyen_nganh varchar(200) NOT NULL DEFAULT '', ID_lops text NOT NULL DEFAULT '0');
CREATE TABLE IF NOT EXISTS htSuKienNguoiDung (
    ID serial PRIMARY KEY, ID_phan_he integer NOT NULL DEFAULT 0, Su_kien integer NOT NULL DEFAULT 0, UserName varchar(50) NOT NULL DEFAULT '',
    Thoi_diem timestamp NOT NULL DEFAULT LOCALTIMESTAMP, May_tram varchar(100) NOT NULL DEFAULT '', Noi_dung text NOT NULL DEFAULT '',
    Chuc_nang varchar(50) NOT NULL DEFAULT '');
CREATE TABLE IF NOT EXISTS svCoVanHocTap (UserName varchar(50) NOT NULL, ID_lop integer NOT NULL, PRIMARY KEY (UserName, ID_lop));

-- Teachers' subjects and the classes they teach them to
CREATE TABLE IF NOT EXISTS tkbGiaoVienMonDay (ID_cb integer NOT NULL, ID_mon integer NOT NULL, ID_bm integer NOT NULL DEFAULT 0, PRIMARY KEY (ID_cb, ID_mon));
CREATE TABLE IF NOT EXISTS tkbGiaoVienMonLop (
    ID_cb integer NOT NULL, ID_mon integer NOT NULL, ID_lop integer NOT NULL, Hoc_ky integer NOT NULL DEFAULT 1,
    Nam_hoc varchar(20) NOT NULL DEFAULT '', PRIMARY KEY (ID_cb, ID_mon, ID_lop));

-- System parameters: their names, groups and last change
ALTER TABLE htThamSoHeThong ADD COLUMN IF NOT EXISTS Ten_tham_so varchar(200) NOT NULL DEFAULT '';
ALTER TABLE htThamSoHeThong ADD COLUMN IF NOT EXISTS Nhom_tham_so varchar(100) NOT NULL DEFAULT '';
ALTER TABLE htThamSoHeThong ADD COLUMN IF NOT EXISTS Ghi_chu varchar(500) NOT NULL DEFAULT '';
ALTER TABLE htThamSoHeThong ADD COLUMN IF NOT EXISTS Active bit_ NOT NULL DEFAULT 1;
ALTER TABLE htThamSoHeThong ADD COLUMN IF NOT EXISTS UserName varchar(50) NOT NULL DEFAULT '';
ALTER TABLE htThamSoHeThong ADD COLUMN IF NOT EXISTS DateModify timestamp NULL;
INSERT INTO htThamSoHeThong (ID_tham_so, Gia_tri, Ten_tham_so, Nhom_tham_so, ID_ph) VALUES
    ('Ten_truong', 'Trường Đại học', 'Tên trường', 'Đơn vị', 9),
    ('Don_vi_su_dung', 'DEMO', 'Mã đơn vị sử dụng', 'Đơn vị', 9),
    ('ldapCheck', '0', 'Dùng tài khoản LDAP (1: có)', 'Tài khoản', 9),
    ('SMTP_Host', '127.0.0.1', 'Máy chủ gửi thư', 'Thư điện tử', 9),
    ('SMTP_Port', '2525', 'Cổng máy chủ gửi thư', 'Thư điện tử', 9),
    ('SMTP_From', 'unisystem@127.0.0.1', 'Địa chỉ gửi thư', 'Thư điện tử', 9),
    ('Moodle_urlHost', 'http://127.0.0.1:8091', 'Địa chỉ LMS Moodle', 'Moodle', 9),
    ('Moodle_Token', 'unisystem-token', 'Mã truy cập dịch vụ Moodle', 'Moodle', 9)
ON CONFLICT DO NOTHING;

-- Backup history: one row a backup made through sp_htSaoLuuDuLieu
CREATE TABLE IF NOT EXISTS htSaoLuuDuLieu (
    ID serial PRIMARY KEY, database_name varchar(200) NOT NULL DEFAULT '', physical_device_name varchar(500) NOT NULL DEFAULT '',
    user_name varchar(100) NOT NULL DEFAULT '', backup_start_date timestamp NOT NULL DEFAULT LOCALTIMESTAMP,
    backup_finish_date timestamp NULL, backup_name varchar(200) NOT NULL DEFAULT '');
CREATE OR REPLACE FUNCTION sp_htSaoLuuDuLieu_Load(database_name varchar, physical_device_name varchar)
RETURNS SETOF htSaoLuuDuLieu LANGUAGE sql STABLE AS $$
    SELECT * FROM htSaoLuuDuLieu b
    WHERE ($1 = '' OR b.database_name = $1) AND ($2 = '' OR b.physical_device_name = $2)
    ORDER BY b.backup_start_date DESC, b.ID DESC
$$;
-- Backs the database's tables up to a file on the database server, one JSON object holding each
-- table's rows (the data folder and the database's name and the time when physical_device_name is
-- empty; the server's account must be allowed to write files), and records the backup; returns 1.
-- COPY's csv format, with a quote and a delimiter that JSON text never holds raw, writes the document as it is.
CREATE OR REPLACE FUNCTION sp_htSaoLuuDuLieu(database_name varchar, physical_device_name varchar, backup_name varchar)
RETURNS integer LANGUAGE plpgsql AS $$
DECLARE
    db varchar := COALESCE(NULLIF($1, ''), current_database());
    started timestamp := clock_timestamp();
    device varchar := COALESCE(NULLIF($2, ''), current_setting('data_directory') || '/' || db || '_' || to_char(started, 'YYYYMMDD_HH24MISS') || '.json');
    doc jsonb := '{}';
    rows json;
    t name;
BEGIN
    FOR t IN SELECT tablename FROM pg_tables WHERE schemaname = 'public' ORDER BY tablename LOOP
        EXECUTE format('SELECT COALESCE(json_agg(x), ''[]'') FROM %I x', t) INTO rows;
        doc := doc || jsonb_build_object(t, rows);
    END LOOP;
    EXECUTE format('COPY (SELECT %L) TO %L (FORMAT csv, QUOTE E''\x01'', DELIMITER E''\x02'')', doc::text, device);
    INSERT INTO htSaoLuuDuLieu (database_name, physical_device_name, user_name, backup_start_date, backup_finish_date, backup_name)
    VALUES (db, device, current_user, started, clock_timestamp(), COALESCE(NULLIF($3, ''), db || ' - Full Database Backup'));
    RETURN 1;
END $$;

-- Display and search field definitions, by field group (a view and its table)
CREATE TABLE IF NOT EXISTS htNhomTruong (FieldGroup integer PRIMARY KEY, GroupName varchar(200) NOT NULL DEFAULT '', ViewName varchar(200) NOT NULL DEFAULT '', TableName varchar(200) NOT NULL DEFAULT '');
CREATE TABLE IF NOT EXISTS htHienThiTruong (
    FieldID varchar(100) PRIMARY KEY, FieldGroup integer NOT NULL DEFAULT 0, ColStatistic integer NOT NULL DEFAULT 0, FieldName varchar(200) NOT NULL DEFAULT '',
    FieldStatistic integer NOT NULL DEFAULT 0, FieldGroupby integer NOT NULL DEFAULT 0, FieldSize integer NOT NULL DEFAULT 0, FieldType integer NOT NULL DEFAULT 0,
    DTable varchar(200) NOT NULL DEFAULT '', STT integer NOT NULL DEFAULT 0, Align integer NOT NULL DEFAULT 0);
CREATE TABLE IF NOT EXISTS htTimKiemTruong (
    ID serial PRIMARY KEY, FieldGroup integer NOT NULL DEFAULT 0, STT integer NOT NULL DEFAULT 0, FieldName varchar(200) NOT NULL DEFAULT '',
    FieldStatistic integer NOT NULL DEFAULT 0, FieldID varchar(100) NOT NULL DEFAULT '', FieldType integer NOT NULL DEFAULT 0,
    DTable varchar(200) NOT NULL DEFAULT '', DFieldID varchar(100) NOT NULL DEFAULT '', DFieldName varchar(100) NOT NULL DEFAULT '',
    WTable varchar(200) NOT NULL DEFAULT '', FieldSelect integer NOT NULL DEFAULT 0);
CREATE TABLE IF NOT EXISTS htBaoCaoFileWord (ID serial PRIMARY KEY, ReportGroup integer NOT NULL DEFAULT 0, ReportName varchar(200) NOT NULL DEFAULT '');

CREATE OR REPLACE FUNCTION sp_htHienThiTruong_Insert(fieldid varchar, fieldgroup integer, colstatistic integer, fieldname varchar, fieldstatistic integer,
    fieldgroupby integer, fieldsize integer, fieldtype integer, dtable varchar, stt integer, align integer)
RETURNS integer LANGUAGE sql AS $$
    INSERT INTO htHienThiTruong (FieldID, FieldGroup, ColStatistic, FieldName, FieldStatistic, FieldGroupby, FieldSize, FieldType, DTable, STT, Align)
    VALUES ($1, $2, $3, $4, $5, $6, $7, $8, $9, $10, $11) RETURNING 1
$$;
CREATE OR REPLACE FUNCTION sp_htHienThiTruong_Update(fieldid varchar, fieldgroup integer, colstatistic integer, fieldname varchar, fieldstatistic integer,
    fieldgroupby integer, fieldsize integer, fieldtype integer, dtable varchar, stt integer, align integer)
RETURNS integer LANGUAGE sql AS $$
    WITH u AS (UPDATE htHienThiTruong SET FieldGroup = $2, ColStatistic = $3, FieldName = $4, FieldStatistic = $5, FieldGroupby = $6,
        FieldSize = $7, FieldType = $8, DTable = $9, STT = $10, Align = $11 WHERE htHienThiTruong.FieldID = $1 RETURNING 1)
    SELECT COUNT(*)::integer FROM u
$$;
CREATE OR REPLACE FUNCTION sp_htHienThiTruong_Delete(fieldid varchar)
RETURNS integer LANGUAGE sql AS $$
    WITH d AS (DELETE FROM htHienThiTruong WHERE htHienThiTruong.FieldID = $1 RETURNING 1) SELECT COUNT(*)::integer FROM d
$$;
CREATE OR REPLACE FUNCTION sp_htHienThiTruong_CheckExist(fieldid varchar)
RETURNS SETOF htHienThiTruong LANGUAGE sql STABLE AS $$ SELECT * FROM htHienThiTruong h WHERE h.FieldID = $1 $$;

CREATE OR REPLACE FUNCTION sp_htTimKiemTruong_Insert(fieldgroup integer, stt integer, fieldname varchar, fieldstatistic integer, fieldid varchar,
    fieldtype integer, dtable varchar, dfieldid varchar, dfieldname varchar, wtable varchar, fieldselect integer)
RETURNS integer LANGUAGE sql AS $$
    INSERT INTO htTimKiemTruong (FieldGroup, STT, FieldName, FieldStatistic, FieldID, FieldType, DTable, DFieldID, DFieldName, WTable, FieldSelect)
    VALUES ($1, $2, $3, $4, $5, $6, $7, $8, $9, $10, $11) RETURNING ID
$$;
CREATE OR REPLACE FUNCTION sp_htTimKiemTruong_Update(id integer, fieldgroup integer, stt integer, fieldname varchar, fieldstatistic integer, fieldid varchar,
    fieldtype integer, dtable varchar, dfieldid varchar, dfieldname varchar, wtable varchar, fieldselect integer)
RETURNS integer LANGUAGE sql AS $$
    WITH u AS (UPDATE htTimKiemTruong SET FieldGroup = $2, STT = $3, FieldName = $4, FieldStatistic = $5, FieldID = $6, FieldType = $7,
        DTable = $8, DFieldID = $9, DFieldName = $10, WTable = $11, FieldSelect = $12 WHERE htTimKiemTruong.ID = $1 RETURNING 1)
    SELECT COUNT(*)::integer FROM u
$$;
CREATE OR REPLACE FUNCTION sp_htTimKiemTruong_Delete(id integer)
RETURNS integer LANGUAGE sql AS $$
    WITH d AS (DELETE FROM htTimKiemTruong WHERE htTimKiemTruong.ID = $1 RETURNING 1) SELECT COUNT(*)::integer FROM d
$$;
CREATE OR REPLACE FUNCTION sp_htTimKiemTruong_CheckExist(fieldid varchar)
RETURNS SETOF htTimKiemTruong LANGUAGE sql STABLE AS $$ SELECT * FROM htTimKiemTruong t WHERE t.FieldID = $1 $$;

-- The views offered in the field manager: the lists of users and of classes.
CREATE OR REPLACE VIEW vwhtUsers AS SELECT UserName, FullName, Email, Phong_ban, Active FROM htUsers;
CREATE OR REPLACE VIEW vwsvLop AS SELECT l.Ten_lop, l.Khoa_hoc, l.Nien_khoa, h.Ten_he, k.Ten_khoa FROM svLop l
    LEFT JOIN svHe h ON h.ID_he = l.ID_he LEFT JOIN svKhoa k ON k.ID_khoa = l.ID_khoa;
INSERT INTO htNhomTruong (FieldGroup, GroupName, ViewName, TableName) VALUES
    (1, 'Người dùng', 'vwhtUsers', 'htUsers'), (2, 'Lớp học', 'vwsvLop', 'svLop')
ON CONFLICT DO NOTHING;

-- Units and departments
CREATE TABLE IF NOT EXISTS hrDonVi (
    ID_don_vi serial PRIMARY KEY, Ma_don_vi varchar(50) NOT NULL DEFAULT '', Ten_don_vi varchar(300) NOT NULL DEFAULT '',
    Ten_don_vi_viet_tat varchar(100) NOT NULL DEFAULT '', Ten_don_vi_cap_tren varchar(300) NOT NULL DEFAULT '', Dia_chi_don_vi varchar(500) NOT NULL DEFAULT '',
    Email_don_vi varchar(200) NOT NULL DEFAULT '', Fax_don_vi varchar(50) NOT NULL DEFAULT '', So_dien_thoai_don_vi varchar(50) NOT NULL DEFAULT '',
    Ma_so_thue_don_vi varchar(50) NOT NULL DEFAULT '', Ghi_chu_don_vi varchar(500) NOT NULL DEFAULT '');
CREATE TABLE IF NOT EXISTS hrPhongBan (
    ID_phong_ban serial PRIMARY KEY, Ma_phong_ban varchar(50) NOT NULL DEFAULT '', Ten_phong_ban varchar(300) NOT NULL DEFAULT '',
    Ten_phong_ban_viet_tat varchar(100) NOT NULL DEFAULT '', ID_don_vi integer NOT NULL DEFAULT 0, ID_phong_ban_cha integer NOT NULL DEFAULT 0,
    Email_phong_ban varchar(200) NOT NULL DEFAULT '', Fax_phong_ban varchar(50) NOT NULL DEFAULT '', So_dien_thoai_phong_ban varchar(50) NOT NULL DEFAULT '',
    Ghi_chu_phong_ban varchar(500) NOT NULL DEFAULT '', Hien_thi bit_ NOT NULL DEFAULT 1);

-- The functions of subsystem 9 (UniSystem's menus): group 1 users, 2 system, 3 units, 4 portal
-- accounts, 5 Moodle, 6 marks.
INSERT INTO htQuyen (ID_quyen, Ten_quyen, Ten_quyen_en, ID_nhom_quyen, ID_ph, STT) VALUES
    (901, 'Vai trò và quyền', 'Roles and rights', 1, 9, 1),
    (902, 'Người dùng', 'Users', 1, 9, 2),
    (903, 'Đổi mật khẩu', 'Change password', 1, 9, 3),
    (911, 'Tham số hệ thống', 'System parameters', 2, 9, 1),
    (912, 'Tham số quy chế', 'Regulation parameters', 2, 9, 2),
    (913, 'Sao lưu dữ liệu', 'Backups', 2, 9, 3),
    (914, 'Trường hiển thị và tìm kiếm', 'Display and search fields', 2, 9, 4),
    (921, 'Đơn vị', 'Units', 3, 9, 1),
    (922, 'Phòng ban', 'Departments', 3, 9, 2),
    (931, 'Tài khoản giảng viên', 'Teacher accounts', 4, 9, 1),
    (932, 'Tài khoản sinh viên', 'Student accounts', 4, 9, 2),
    (941, 'Tài khoản sinh viên Moodle', 'Moodle student accounts', 5, 9, 1),
    (942, 'Tài khoản giảng viên Moodle', 'Moodle teacher accounts', 5, 9, 2),
    (943, 'Phân giảng viên vào khóa học', 'Course teachers', 5, 9, 3),
    (944, 'Điểm khóa học Moodle', 'Moodle course grades', 5, 9, 4),
    (951, 'Khóa dữ liệu điểm thi lớp', 'Lock exam marks by class', 6, 9, 1)
ON CONFLICT DO NOTHING;

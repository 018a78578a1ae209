-- Users, subsystems, rights and roles, system parameters: what the login and each program's
-- menus read. Rights (htQuyen) are grouped (ID_nhom_quyen) into the menus of a subsystem (ID_ph).
CREATE TABLE IF NOT EXISTS htPhanHe (
    ID_ph integer PRIMARY KEY,
    Ma_phan_he varchar(50) NOT NULL UNIQUE,
    Ten_phan_he varchar(200) NOT NULL DEFAULT '',
    URL varchar(500) NOT NULL DEFAULT ''
);
CREATE TABLE IF NOT EXISTS htUsers (
    UserID serial PRIMARY KEY,
    UserName varchar(50) NOT NULL UNIQUE,
    PassWord varchar(200) NOT NULL DEFAULT '',
    FullName varchar(200) NOT NULL DEFAULT '',
    Email varchar(200) NOT NULL DEFAULT '',
    Active bit_ NOT NULL DEFAULT 1,
    Supervisor integer NOT NULL DEFAULT 0,
    UserGroup integer NOT NULL DEFAULT 0,
    ID_dv varchar(20) NOT NULL DEFAULT '',
    ID_khoa integer NOT NULL DEFAULT 0,
    ID_Bomon integer NOT NULL DEFAULT 0,
    ID_phong integer NOT NULL DEFAULT 0,
    Phong_ban varchar(200) NOT NULL DEFAULT ''
);
CREATE TABLE IF NOT EXISTS htQuyen (
    ID_quyen integer PRIMARY KEY,
    Ten_quyen varchar(200) NOT NULL,
    Ten_quyen_en varchar(200) NOT NULL DEFAULT '',
    ID_nhom_quyen integer NOT NULL DEFAULT 0,
    ID_ph integer NOT NULL,
    STT integer NOT NULL DEFAULT 0
);
CREATE TABLE IF NOT EXISTS htVaiTro (
    ID_vai_tro serial PRIMARY KEY,
    Ten_vai_tro varchar(200) NOT NULL,
    Mo_ta varchar(500) NOT NULL DEFAULT ''
);
CREATE TABLE IF NOT EXISTS htVaiTroQuyen (
    ID_vai_tro integer NOT NULL REFERENCES htVaiTro(ID_vai_tro),
    ID_quyen integer NOT NULL REFERENCES htQuyen(ID_quyen),
    Them bit_ NOT NULL DEFAULT 1,
    Sua bit_ NOT NULL DEFAULT 1,
    Xoa bit_ NOT NULL DEFAULT 1,
    PRIMARY KEY (ID_vai_tro, ID_quyen)
);
CREATE TABLE IF NOT EXISTS htUsersVaiTro (
    UserID integer NOT NULL REFERENCES htUsers(UserID),
    ID_vai_tro integer NOT NULL REFERENCES htVaiTro(ID_vai_tro),
    PRIMARY KEY (UserID, ID_vai_tro)
);
CREATE TABLE IF NOT EXISTS htThamSoHeThong (
    ID_tham_so varchar(100) PRIMARY KEY,
    Gia_tri varchar(1000) NOT NULL DEFAULT '',
    Mo_ta varchar(500) NOT NULL DEFAULT '',
    ID_ph integer NOT NULL DEFAULT 0
);

INSERT INTO htPhanHe (ID_ph, Ma_phan_he, Ten_phan_he, URL) VALUES
    (2, 'EvreNia', 'EvreNia', ''),
    (3, 'UniMark', 'Quản lý điểm', ''),
    (4, 'CYRITOR', 'Quản lý nhân sự', ''),
    (9, 'UniSystem', 'Quản trị hệ thống', ''),
    (20, 'UniPortal', 'Cổng thông tin', 'http://127.0.0.1:8090/portal'),
    (21, 'UniTeacher', 'Cổng giảng viên', 'http://127.0.0.1:8090/teacher'),
    (22, 'UniExam', 'Thi trực tuyến', 'http://127.0.0.1:8090/exam')
ON CONFLICT DO NOTHING;

-- The administrator: user admin, password Admin@2026 (kept as its SHA-256).
INSERT INTO htUsers (UserName, PassWord, FullName, Email, Active, Supervisor)
VALUES ('admin', 'a36aef5a11c4073fbe60314fc9df530a9d5f986533594d1f5190742ff9e0e408', 'Quản trị hệ thống', 'admin@127.0.0.1', 1, 1)
ON CONFLICT DO NOTHING;
INSERT INTO htVaiTro (ID_vai_tro, Ten_vai_tro, Mo_ta) VALUES (1, 'Quản trị', 'Mọi quyền của mọi phân hệ')
ON CONFLICT DO NOTHING;
SELECT setval(pg_get_serial_sequence('htvaitro', 'id_vai_tro'), GREATEST((SELECT MAX(ID_vai_tro) FROM htVaiTro), 1));
INSERT INTO htUsersVaiTro (UserID, ID_vai_tro) SELECT UserID, 1 FROM htUsers WHERE UserName = 'admin'
ON CONFLICT DO NOTHING;

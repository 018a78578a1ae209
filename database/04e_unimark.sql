-- 004 second-major list (frmDanhSachSinhVienNganh2): the graduation and ranking of each student's
-- second major, which its status filter reads (Ra_truong_nganh2 > 0 graduated, ID_xep_hang).
ALTER TABLE svDanhSachNganh2 ADD COLUMN IF NOT EXISTS Ra_truong_nganh2 integer NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachNganh2 ADD COLUMN IF NOT EXISTS ID_xep_hang integer NOT NULL DEFAULT 0;

-- Catalogues the new-student dialog of the class list (frmDanhsach_lop_add) fills its lists from:
-- provinces (svSinhVien.ID_tinh_ns) and beneficiary categories (svSinhVien.ID_doi_tuong_TC).
CREATE TABLE IF NOT EXISTS svTinh (ID_tinh varchar(20) PRIMARY KEY, Ten_tinh varchar(100) NOT NULL DEFAULT '');
CREATE TABLE IF NOT EXISTS svDoiTuong (ID_dt serial PRIMARY KEY, Ten_dt varchar(200) NOT NULL DEFAULT '');

-- Improvement registrations (frmLapDanhSachThiCaiThienDiem, ToChucThiDangKyCaiThienDiem_BLL) go to the
-- improvement list that Tổng hợp sv thi lại registers to and lists (svDanhSachThiCaiThien), with the
-- term of the mark and the approval.
ALTER TABLE svDanhSachThiCaiThien ADD COLUMN IF NOT EXISTS Hoc_ky_thi integer NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachThiCaiThien ADD COLUMN IF NOT EXISTS Nam_hoc_thi varchar(20) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachThiCaiThien ADD COLUMN IF NOT EXISTS Duyet bit_ NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachThiCaiThien ADD COLUMN IF NOT EXISTS Nguoi_duyet varchar(50) NOT NULL DEFAULT '';
ALTER TABLE svDanhSachThiCaiThien ADD COLUMN IF NOT EXISTS Ngay_duyet timestamp;

-- Marks by class of the teaching plan (frmMain opens the plan-class entry windows from the menus
-- "Nhập điểm thành phần/thi lớp theo nhóm ngành 2" when it is 1, the credit-class ones otherwise).
INSERT INTO htThamSoHeThong (ID_tham_so, Gia_tri, Mo_ta, ID_ph) VALUES ('Nhap_diem_lop_ke_hoach', '0', 'Nhập điểm theo lớp kế hoạch', 3) ON CONFLICT DO NOTHING;

-- Layouts of the registered lists' detailed prints (frmDanhSachDangKyHocLai, frmDanhSachDangKyThiCaiThien,
-- frmDanhSachDangKyXetTotNghiep: In › Chi tiết), which name their report through a variable; plain, as the
-- other lists' layouts.
INSERT INTO svBaoCaoNoiDung (Ten_bao_cao, Noi_dung) VALUES
('DanhSachHocLaiDangKyChiTiet', '<Reports><Report><Name>DanhSachHocLaiDangKyChiTiet</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
</Fields></Report></Reports>'),
('DanhSachThiCaiThienDangKyChiTiet', '<Reports><Report><Name>DanhSachThiCaiThienDangKyChiTiet</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
</Fields></Report></Reports>'),
('cmdPrintDanhSachDangKyXetTNChiTiet', '<Reports><Report><Name>cmdPrintDanhSachDangKyXetTNChiTiet</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
</Fields></Report></Reports>')
ON CONFLICT DO NOTHING;

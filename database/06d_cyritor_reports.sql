-- 006 CYRITOR: the CV layouts the staff dossier prints (frmHoSoNhanSu.cmdPrint), one for each template
-- the parameter In_mau_ho_so_2c_Bo_noi_vu picks: the main report (Section 1: the person's data, 0: the
-- row's line, 2: the sub-report fields) and, after it, the report each sub-report field names.
-- The sub-reports both templates share are written once (chung) and joined into each layout.
WITH chung (x) AS (SELECT '<Report><Name>QuaTrinhDaoTaoBoiDuong</Name><Fields>
<Field><Name>Tieu_de</Name><Section>1</Section><Text>ĐÀO TẠO, BỒI DƯỠNG</Text></Field>
<Field><Name>lblCot</Name><Section>1</Section><Text>Cơ sở đào tạo | Chuyên ngành | Thời gian | Hình thức | Văn bằng</Text><Top>300</Top></Field>
<Field><Name>fTen_co_so_dao_tao_boi_duong</Name><Section>0</Section><Text>Ten_co_so_dao_tao_boi_duong</Text><Calculated>-1</Calculated></Field>
<Field><Name>fChuyen_nganh_dao_tao_boi_duong</Name><Section>0</Section><Text>Chuyen_nganh_dao_tao_boi_duong</Text><Calculated>-1</Calculated><Left>1000</Left></Field>
<Field><Name>fTu_thang_nam_den_thang_nam</Name><Section>0</Section><Text>Tu_thang_nam_den_thang_nam</Text><Calculated>-1</Calculated><Left>2000</Left></Field>
<Field><Name>fHinh_thuc_dao_tao_boi_duong</Name><Section>0</Section><Text>Hinh_thuc_dao_tao_boi_duong</Text><Calculated>-1</Calculated><Left>3000</Left></Field>
<Field><Name>fVan_bang_dao_tao_boi_duong</Name><Section>0</Section><Text>Van_bang_dao_tao_boi_duong</Text><Calculated>-1</Calculated><Left>4000</Left></Field>
</Fields></Report>
<Report><Name>QuaTrinhCongTac</Name><Fields>
<Field><Name>Tieu_de</Name><Section>1</Section><Text>QUÁ TRÌNH CÔNG TÁC</Text></Field>
<Field><Name>lblCot</Name><Section>1</Section><Text>Từ ngày | Đến ngày | Đơn vị | Chức vụ | Nội dung</Text><Top>300</Top></Field>
<Field><Name>fTu_ngay_cong_tac</Name><Section>0</Section><Text>Tu_ngay_cong_tac</Text><Calculated>-1</Calculated></Field>
<Field><Name>fDen_ngay_cong_tac</Name><Section>0</Section><Text>Den_ngay_cong_tac</Text><Calculated>-1</Calculated><Left>1000</Left></Field>
<Field><Name>fDon_vi_cong_tac</Name><Section>0</Section><Text>Don_vi_cong_tac</Text><Calculated>-1</Calculated><Left>2000</Left></Field>
<Field><Name>fChuc_vu_cong_tac</Name><Section>0</Section><Text>Chuc_vu_cong_tac</Text><Calculated>-1</Calculated><Left>3000</Left></Field>
<Field><Name>fNoi_dung_cong_tac</Name><Section>0</Section><Text>Noi_dung_cong_tac</Text><Calculated>-1</Calculated><Left>4000</Left></Field>
</Fields></Report>
<Report><Name>LichSuBanThan1</Name><Fields>
<Field><Name>Tieu_de</Name><Section>1</Section><Text>LỊCH SỬ BẢN THÂN: HỌC TẬP, LÀM VIỆC</Text></Field>
<Field><Name>fThoi_gian</Name><Section>0</Section><Text>Thoi_gian</Text><Calculated>-1</Calculated></Field>
<Field><Name>fLich_su_ban_than</Name><Section>0</Section><Text>Lich_su_ban_than</Text><Calculated>-1</Calculated><Left>1000</Left></Field>
</Fields></Report>
<Report><Name>LichSuBanThan2</Name><Fields>
<Field><Name>Tieu_de</Name><Section>1</Section><Text>LỊCH SỬ BẢN THÂN: QUÂN ĐỘI</Text></Field>
<Field><Name>fThoi_gian</Name><Section>0</Section><Text>Thoi_gian</Text><Calculated>-1</Calculated></Field>
<Field><Name>fLich_su_ban_than</Name><Section>0</Section><Text>Lich_su_ban_than</Text><Calculated>-1</Calculated><Left>1000</Left></Field>
</Fields></Report>
<Report><Name>LichSuBanThan3</Name><Fields>
<Field><Name>Tieu_de</Name><Section>1</Section><Text>LỊCH SỬ BẢN THÂN: NƯỚC NGOÀI</Text></Field>
<Field><Name>fThoi_gian</Name><Section>0</Section><Text>Thoi_gian</Text><Calculated>-1</Calculated></Field>
<Field><Name>fLich_su_ban_than</Name><Section>0</Section><Text>Lich_su_ban_than</Text><Calculated>-1</Calculated><Left>1000</Left></Field>
</Fields></Report>
<Report><Name>QuaTrinhLuong</Name><Fields>
<Field><Name>Tieu_de</Name><Section>1</Section><Text>QUÁ TRÌNH LƯƠNG</Text></Field>
<Field><Name>fcotTieuDe</Name><Section>0</Section><Text>cotTieuDe</Text><Calculated>-1</Calculated></Field>
<Field><Name>fcot0</Name><Section>0</Section><Text>cot0</Text><Calculated>-1</Calculated><Left>1000</Left></Field>
<Field><Name>fcot1</Name><Section>0</Section><Text>cot1</Text><Calculated>-1</Calculated><Left>2000</Left></Field>
<Field><Name>fcot2</Name><Section>0</Section><Text>cot2</Text><Calculated>-1</Calculated><Left>3000</Left></Field>
<Field><Name>fcot3</Name><Section>0</Section><Text>cot3</Text><Calculated>-1</Calculated><Left>4000</Left></Field>
<Field><Name>fcot4</Name><Section>0</Section><Text>cot4</Text><Calculated>-1</Calculated><Left>5000</Left></Field>
<Field><Name>fcot5</Name><Section>0</Section><Text>cot5</Text><Calculated>-1</Calculated><Left>6000</Left></Field>
<Field><Name>fcot6</Name><Section>0</Section><Text>cot6</Text><Calculated>-1</Calculated><Left>7000</Left></Field>
<Field><Name>fcot7</Name><Section>0</Section><Text>cot7</Text><Calculated>-1</Calculated><Left>8000</Left></Field>
<Field><Name>fcot8</Name><Section>0</Section><Text>cot8</Text><Calculated>-1</Calculated><Left>9000</Left></Field>
<Field><Name>fcot9</Name><Section>0</Section><Text>cot9</Text><Calculated>-1</Calculated><Left>10000</Left></Field>
<Field><Name>fcot10</Name><Section>0</Section><Text>cot10</Text><Calculated>-1</Calculated><Left>11000</Left></Field>
<Field><Name>fcot11</Name><Section>0</Section><Text>cot11</Text><Calculated>-1</Calculated><Left>12000</Left></Field>
</Fields></Report>')
INSERT INTO svBaoCaoNoiDung (Ten_bao_cao, Noi_dung)
SELECT v.Ten, '<Reports>' || v.Rieng || chung.x || '</Reports>' FROM chung, (VALUES
('SoYeuLyLichMau2CBanTCTW', '<Report><Name>SoYeuLyLichMau2CBanTCTW</Name><Fields>
<Field><Name>Tieu_de</Name><Section>1</Section><Text>SƠ YẾU LÝ LỊCH</Text></Field>
<Field><Name>f1a</Name><Section>1</Section><Text>"Đơn vị: " &amp; Ten_phong_ban</Text><Calculated>-1</Calculated><Top>300</Top></Field>
<Field><Name>f2a</Name><Section>1</Section><Text>"Số hiệu cán bộ: " &amp; Ma_can_bo</Text><Calculated>-1</Calculated><Top>600</Top></Field>
<Field><Name>f3a</Name><Section>1</Section><Text>"Họ và tên khai sinh: " &amp; Ho_ten</Text><Calculated>-1</Calculated><Top>900</Top></Field>
<Field><Name>f4a</Name><Section>1</Section><Text>"Sinh ngày: " &amp; Ngay_sinh</Text><Calculated>-1</Calculated><Top>1200</Top></Field>
<Field><Name>f4b</Name><Section>1</Section><Text>"Giới tính: " &amp; Gioi_tinh</Text><Calculated>-1</Calculated><Left>5000</Left><Top>1200</Top></Field>
<Field><Name>f5a</Name><Section>1</Section><Text>"Quê quán: " &amp; Dia_chi_que_quan</Text><Calculated>-1</Calculated><Top>1500</Top></Field>
<Field><Name>f6a</Name><Section>1</Section><Text>"Nơi ở hiện nay: " &amp; Dia_chi_noi_o</Text><Calculated>-1</Calculated><Top>1800</Top></Field>
<Field><Name>f7a</Name><Section>1</Section><Text>"Chức vụ: " &amp; Ten_chuc_vu1</Text><Calculated>-1</Calculated><Top>2100</Top></Field>
<Field><Name>f7b</Name><Section>1</Section><Text>"Phụ cấp chức vụ: " &amp; Phu_cap_chuc_vu1</Text><Calculated>-1</Calculated><Left>5000</Left><Top>2100</Top></Field>
<Field><Name>f8a</Name><Section>1</Section><Text>"Ngạch: " &amp; Ten_ngach_luong</Text><Calculated>-1</Calculated><Top>2400</Top></Field>
<Field><Name>f8b</Name><Section>1</Section><Text>"Hệ số lương: " &amp; He_so_luong</Text><Calculated>-1</Calculated><Left>5000</Left><Top>2400</Top></Field>
<Field><Name>f9a</Name><Section>1</Section><Text>"Khen thưởng: " &amp; khen_thuong</Text><Calculated>-1</Calculated><Top>2700</Top></Field>
<Field><Name>f9b</Name><Section>1</Section><Text>"Kỷ luật: " &amp; ky_luat</Text><Calculated>-1</Calculated><Left>5000</Left><Top>2700</Top></Field>
<Field><Name>d0</Name><Section>0</Section><Text>"Sức khỏe: " &amp; Tinh_trang_suc_khoe</Text><Calculated>-1</Calculated></Field>
<Field><Name>d1</Name><Section>0</Section><Text>"Nhóm máu: " &amp; Nhom_mau</Text><Calculated>-1</Calculated><Left>2000</Left></Field>
<Field><Name>d2</Name><Section>0</Section><Text>"Số CMND: " &amp; So_CMND</Text><Calculated>-1</Calculated><Left>4000</Left></Field>
<Field><Name>QuaTrinhDaoTaoBoiDuong</Name><Section>2</Section><Subreport>QuaTrinhDaoTaoBoiDuong</Subreport></Field>
<Field><Name>QuaTrinhCongTac</Name><Section>2</Section><Subreport>QuaTrinhCongTac</Subreport></Field>
<Field><Name>LichSuBanThan1</Name><Section>2</Section><Subreport>LichSuBanThan1</Subreport></Field>
<Field><Name>LichSuBanThan2</Name><Section>2</Section><Subreport>LichSuBanThan2</Subreport></Field>
<Field><Name>LichSuBanThan3</Name><Section>2</Section><Subreport>LichSuBanThan3</Subreport></Field>
<Field><Name>LichSuBanThan4</Name><Section>2</Section><Subreport>LichSuBanThan4</Subreport></Field>
<Field><Name>QuanHeGiaDinhBanThan</Name><Section>2</Section><Subreport>QuanHeGiaDinhBanThan</Subreport></Field>
<Field><Name>QuanHeGiaDinhBenVo</Name><Section>2</Section><Subreport>QuanHeGiaDinhBenVo</Subreport></Field>
<Field><Name>QuaTrinhLuong</Name><Section>2</Section><Subreport>QuaTrinhLuong</Subreport></Field>
</Fields></Report>
<Report><Name>LichSuBanThan4</Name><Fields>
<Field><Name>Tieu_de</Name><Section>1</Section><Text>CHỨC VỤ ĐẢNG, ĐOÀN THỂ</Text></Field>
<Field><Name>fThoi_gian</Name><Section>0</Section><Text>Thoi_gian</Text><Calculated>-1</Calculated></Field>
<Field><Name>fLich_su_ban_than</Name><Section>0</Section><Text>Lich_su_ban_than</Text><Calculated>-1</Calculated><Left>1000</Left></Field>
</Fields></Report>
<Report><Name>QuanHeGiaDinhBanThan</Name><Fields>
<Field><Name>Tieu_de</Name><Section>1</Section><Text>QUAN HỆ GIA ĐÌNH: BẢN THÂN</Text></Field>
<Field><Name>lblCot</Name><Section>1</Section><Text>Quan hệ | Họ và tên | Năm sinh | Nghề nghiệp | Nơi làm việc | Nơi ở</Text><Top>300</Top></Field>
<Field><Name>fQuan_he</Name><Section>0</Section><Text>Quan_he</Text><Calculated>-1</Calculated></Field>
<Field><Name>fHo_ten_gia_dinh</Name><Section>0</Section><Text>Ho_ten_gia_dinh</Text><Calculated>-1</Calculated><Left>1000</Left></Field>
<Field><Name>fNam_sinh_gia_dinh</Name><Section>0</Section><Text>Nam_sinh_gia_dinh</Text><Calculated>-1</Calculated><Left>2000</Left></Field>
<Field><Name>fNghe_nghiep_gia_dinh</Name><Section>0</Section><Text>Nghe_nghiep_gia_dinh</Text><Calculated>-1</Calculated><Left>3000</Left></Field>
<Field><Name>fNoi_lam_viec_gia_dinh</Name><Section>0</Section><Text>Noi_lam_viec_gia_dinh</Text><Calculated>-1</Calculated><Left>4000</Left></Field>
<Field><Name>fNoi_o_hien_nay_gia_dinh</Name><Section>0</Section><Text>Noi_o_hien_nay_gia_dinh</Text><Calculated>-1</Calculated><Left>5000</Left></Field>
</Fields></Report>
<Report><Name>QuanHeGiaDinhBenVo</Name><Fields>
<Field><Name>Tieu_de</Name><Section>1</Section><Text>QUAN HỆ GIA ĐÌNH: BÊN VỢ (CHỒNG)</Text></Field>
<Field><Name>lblCot</Name><Section>1</Section><Text>Quan hệ | Họ và tên | Năm sinh | Nghề nghiệp | Nơi làm việc | Nơi ở</Text><Top>300</Top></Field>
<Field><Name>fQuan_he</Name><Section>0</Section><Text>Quan_he</Text><Calculated>-1</Calculated></Field>
<Field><Name>fHo_ten_gia_dinh</Name><Section>0</Section><Text>Ho_ten_gia_dinh</Text><Calculated>-1</Calculated><Left>1000</Left></Field>
<Field><Name>fNam_sinh_gia_dinh</Name><Section>0</Section><Text>Nam_sinh_gia_dinh</Text><Calculated>-1</Calculated><Left>2000</Left></Field>
<Field><Name>fNghe_nghiep_gia_dinh</Name><Section>0</Section><Text>Nghe_nghiep_gia_dinh</Text><Calculated>-1</Calculated><Left>3000</Left></Field>
<Field><Name>fNoi_lam_viec_gia_dinh</Name><Section>0</Section><Text>Noi_lam_viec_gia_dinh</Text><Calculated>-1</Calculated><Left>4000</Left></Field>
<Field><Name>fNoi_o_hien_nay_gia_dinh</Name><Section>0</Section><Text>Noi_o_hien_nay_gia_dinh</Text><Calculated>-1</Calculated><Left>5000</Left></Field>
</Fields></Report>
'),
('SoYeuLyLichMau2C', '<Report><Name>SoYeuLyLichMau2C</Name><Fields>
<Field><Name>Tieu_de</Name><Section>1</Section><Text>SƠ YẾU LÝ LỊCH</Text></Field>
<Field><Name>f1a</Name><Section>1</Section><Text>"Đơn vị: " &amp; Ten_phong_ban</Text><Calculated>-1</Calculated><Top>300</Top></Field>
<Field><Name>f2a</Name><Section>1</Section><Text>"Số hiệu cán bộ: " &amp; Ma_can_bo</Text><Calculated>-1</Calculated><Top>600</Top></Field>
<Field><Name>f3a</Name><Section>1</Section><Text>"Họ và tên khai sinh: " &amp; Ho_ten</Text><Calculated>-1</Calculated><Top>900</Top></Field>
<Field><Name>f4a</Name><Section>1</Section><Text>"Sinh ngày: " &amp; Ngay_sinh</Text><Calculated>-1</Calculated><Top>1200</Top></Field>
<Field><Name>f4b</Name><Section>1</Section><Text>"Giới tính: " &amp; Gioi_tinh</Text><Calculated>-1</Calculated><Left>5000</Left><Top>1200</Top></Field>
<Field><Name>f5a</Name><Section>1</Section><Text>"Quê quán: " &amp; Dia_chi_que_quan</Text><Calculated>-1</Calculated><Top>1500</Top></Field>
<Field><Name>f6a</Name><Section>1</Section><Text>"Nơi ở hiện nay: " &amp; Dia_chi_noi_o</Text><Calculated>-1</Calculated><Top>1800</Top></Field>
<Field><Name>f7a</Name><Section>1</Section><Text>"Chức vụ: " &amp; Ten_chuc_vu</Text><Calculated>-1</Calculated><Top>2100</Top></Field>
<Field><Name>f7b</Name><Section>1</Section><Text>"Phụ cấp chức vụ: " &amp; Phu_cap_chuc_vu</Text><Calculated>-1</Calculated><Left>5000</Left><Top>2100</Top></Field>
<Field><Name>f8a</Name><Section>1</Section><Text>"Ngạch: " &amp; Ten_ngach_luong</Text><Calculated>-1</Calculated><Top>2400</Top></Field>
<Field><Name>f8b</Name><Section>1</Section><Text>"Hệ số lương: " &amp; He_so_luong</Text><Calculated>-1</Calculated><Left>5000</Left><Top>2400</Top></Field>
<Field><Name>d0</Name><Section>0</Section><Text>"Sức khỏe: " &amp; Tinh_trang_suc_khoe</Text><Calculated>-1</Calculated></Field>
<Field><Name>d1</Name><Section>0</Section><Text>"Nhóm máu: " &amp; Nhom_mau</Text><Calculated>-1</Calculated><Left>2000</Left></Field>
<Field><Name>d2</Name><Section>0</Section><Text>"Số CMND: " &amp; So_CMND</Text><Calculated>-1</Calculated><Left>4000</Left></Field>
<Field><Name>QuaTrinhDaoTaoBoiDuong</Name><Section>2</Section><Subreport>QuaTrinhDaoTaoBoiDuong</Subreport></Field>
<Field><Name>QuaTrinhCongTac</Name><Section>2</Section><Subreport>QuaTrinhCongTac</Subreport></Field>
<Field><Name>LichSuBanThan1</Name><Section>2</Section><Subreport>LichSuBanThan1</Subreport></Field>
<Field><Name>LichSuBanThan2</Name><Section>2</Section><Subreport>LichSuBanThan2</Subreport></Field>
<Field><Name>LichSuBanThan3</Name><Section>2</Section><Subreport>LichSuBanThan3</Subreport></Field>
<Field><Name>KhenThuong</Name><Section>2</Section><Subreport>KhenThuong</Subreport></Field>
<Field><Name>KyLuat</Name><Section>2</Section><Subreport>KyLuat</Subreport></Field>
<Field><Name>QuanHeGiaDinhThanToc</Name><Section>2</Section><Subreport>QuanHeGiaDinhThanToc</Subreport></Field>
<Field><Name>QuanHeGiaDinh</Name><Section>2</Section><Subreport>QuanHeGiaDinh</Subreport></Field>
<Field><Name>QuaTrinhLuong</Name><Section>2</Section><Subreport>QuaTrinhLuong</Subreport></Field>
</Fields></Report>
<Report><Name>KhenThuong</Name><Fields>
<Field><Name>Tieu_de</Name><Section>1</Section><Text>KHEN THƯỞNG</Text></Field>
<Field><Name>lblCot</Name><Section>1</Section><Text>Hình thức | Số quyết định | Ngày</Text><Top>300</Top></Field>
<Field><Name>fTen_hinh_thuc_khen_thuong</Name><Section>0</Section><Text>Ten_hinh_thuc_khen_thuong</Text><Calculated>-1</Calculated></Field>
<Field><Name>fSo_QD_khen_thuong</Name><Section>0</Section><Text>So_QD_khen_thuong</Text><Calculated>-1</Calculated><Left>1000</Left></Field>
<Field><Name>fNgay_QD_khen_thuong</Name><Section>0</Section><Text>Ngay_QD_khen_thuong</Text><Calculated>-1</Calculated><Left>2000</Left></Field>
</Fields></Report>
<Report><Name>KyLuat</Name><Fields>
<Field><Name>Tieu_de</Name><Section>1</Section><Text>KỶ LUẬT</Text></Field>
<Field><Name>lblCot</Name><Section>1</Section><Text>Hình thức | Số quyết định | Ngày</Text><Top>300</Top></Field>
<Field><Name>fTen_hinh_thuc_ky_luat</Name><Section>0</Section><Text>Ten_hinh_thuc_ky_luat</Text><Calculated>-1</Calculated></Field>
<Field><Name>fSo_QD_ky_luat</Name><Section>0</Section><Text>So_QD_ky_luat</Text><Calculated>-1</Calculated><Left>1000</Left></Field>
<Field><Name>fNgay_QD_ky_luat</Name><Section>0</Section><Text>Ngay_QD_ky_luat</Text><Calculated>-1</Calculated><Left>2000</Left></Field>
</Fields></Report>
<Report><Name>QuanHeGiaDinhThanToc</Name><Fields>
<Field><Name>Tieu_de</Name><Section>1</Section><Text>QUAN HỆ GIA ĐÌNH: BẢN THÂN</Text></Field>
<Field><Name>lblCot</Name><Section>1</Section><Text>Quan hệ | Họ và tên | Năm sinh | Nghề nghiệp | Nơi làm việc | Nơi ở</Text><Top>300</Top></Field>
<Field><Name>fQuan_he</Name><Section>0</Section><Text>Quan_he</Text><Calculated>-1</Calculated></Field>
<Field><Name>fHo_ten_gia_dinh</Name><Section>0</Section><Text>Ho_ten_gia_dinh</Text><Calculated>-1</Calculated><Left>1000</Left></Field>
<Field><Name>fNam_sinh_gia_dinh</Name><Section>0</Section><Text>Nam_sinh_gia_dinh</Text><Calculated>-1</Calculated><Left>2000</Left></Field>
<Field><Name>fNghe_nghiep_gia_dinh</Name><Section>0</Section><Text>Nghe_nghiep_gia_dinh</Text><Calculated>-1</Calculated><Left>3000</Left></Field>
<Field><Name>fNoi_lam_viec_gia_dinh</Name><Section>0</Section><Text>Noi_lam_viec_gia_dinh</Text><Calculated>-1</Calculated><Left>4000</Left></Field>
<Field><Name>fNoi_o_hien_nay_gia_dinh</Name><Section>0</Section><Text>Noi_o_hien_nay_gia_dinh</Text><Calculated>-1</Calculated><Left>5000</Left></Field>
</Fields></Report>
<Report><Name>QuanHeGiaDinh</Name><Fields>
<Field><Name>Tieu_de</Name><Section>1</Section><Text>QUAN HỆ GIA ĐÌNH: BÊN VỢ (CHỒNG)</Text></Field>
<Field><Name>lblCot</Name><Section>1</Section><Text>Quan hệ | Họ và tên | Năm sinh | Nghề nghiệp | Nơi làm việc | Nơi ở</Text><Top>300</Top></Field>
<Field><Name>fQuan_he</Name><Section>0</Section><Text>Quan_he</Text><Calculated>-1</Calculated></Field>
<Field><Name>fHo_ten_gia_dinh</Name><Section>0</Section><Text>Ho_ten_gia_dinh</Text><Calculated>-1</Calculated><Left>1000</Left></Field>
<Field><Name>fNam_sinh_gia_dinh</Name><Section>0</Section><Text>Nam_sinh_gia_dinh</Text><Calculated>-1</Calculated><Left>2000</Left></Field>
<Field><Name>fNghe_nghiep_gia_dinh</Name><Section>0</Section><Text>Nghe_nghiep_gia_dinh</Text><Calculated>-1</Calculated><Left>3000</Left></Field>
<Field><Name>fNoi_lam_viec_gia_dinh</Name><Section>0</Section><Text>Noi_lam_viec_gia_dinh</Text><Calculated>-1</Calculated><Left>4000</Left></Field>
<Field><Name>fNoi_o_hien_nay_gia_dinh</Name><Section>0</Section><Text>Noi_o_hien_nay_gia_dinh</Text><Calculated>-1</Calculated><Left>5000</Left></Field>
</Fields></Report>
')
) AS v (Ten, Rieng)
ON CONFLICT DO NOTHING;


-- The lists the pay and retirement windows print (frmQuanLyLuongThang, frmQuanlyXetLenLuong, frmQuanlyNghiHuu):
-- the titles the window passes (Section 1), a line naming the columns (3: page header), a line for each
-- person (0), the signature lines (2).
INSERT INTO svBaoCaoNoiDung (Ten_bao_cao, Noi_dung) VALUES
('rpDanhSachLuongThangMoi', '<Reports><Report><Name>rpDanhSachLuongThangMoi</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Top>600</Top></Field>
<Field><Name>lblCot</Name><Section>3</Section><Text>Mã cán bộ | Họ và tên | Ngạch | Bậc | Hệ số | Ngày công | Tổng hệ số | Lương tháng | Khấu trừ | Thực lĩnh</Text><Top>0</Top></Field>
<Field><Name>fMa_can_bo</Name><Section>0</Section><Text>Ma_can_bo</Text><Calculated>-1</Calculated><Left>0</Left></Field>
<Field><Name>fHo_ten</Name><Section>0</Section><Text>Ho_ten</Text><Calculated>-1</Calculated><Left>100</Left></Field>
<Field><Name>fMa_ngach_luong_thang</Name><Section>0</Section><Text>Ma_ngach_luong_thang</Text><Calculated>-1</Calculated><Left>200</Left></Field>
<Field><Name>fBac_luong_thang</Name><Section>0</Section><Text>Bac_luong_thang</Text><Calculated>-1</Calculated><Left>300</Left></Field>
<Field><Name>fHe_so_luong_thang</Name><Section>0</Section><Text>He_so_luong_thang</Text><Calculated>-1</Calculated><Left>400</Left></Field>
<Field><Name>fSo_ngay_cong_thuc_te</Name><Section>0</Section><Text>So_ngay_cong_thuc_te</Text><Calculated>-1</Calculated><Left>500</Left></Field>
<Field><Name>fTong_he_so_thang</Name><Section>0</Section><Text>Tong_he_so_thang</Text><Calculated>-1</Calculated><Left>600</Left></Field>
<Field><Name>fTong_luong_thang</Name><Section>0</Section><Text>Tong_luong_thang</Text><Calculated>-1</Calculated><Left>700</Left></Field>
<Field><Name>fTong_khoan_khau_tru_thang</Name><Section>0</Section><Text>Tong_khoan_khau_tru_thang</Text><Calculated>-1</Calculated><Left>800</Left></Field>
<Field><Name>fTong_luong_thuc_linh_thang</Name><Section>0</Section><Text>Tong_luong_thuc_linh_thang</Text><Calculated>-1</Calculated><Left>900</Left></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Top>0</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Top>300</Top></Field>
</Fields></Report></Reports>'),
('rpDanhSachLuongThangDaXet', '<Reports><Report><Name>rpDanhSachLuongThangDaXet</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Top>600</Top></Field>
<Field><Name>lblCot</Name><Section>3</Section><Text>Mã cán bộ | Họ và tên | Ngạch | Bậc | Hệ số | Ngày công | Tổng hệ số | Lương tháng | Khấu trừ | Thực lĩnh</Text><Top>0</Top></Field>
<Field><Name>fMa_can_bo</Name><Section>0</Section><Text>Ma_can_bo</Text><Calculated>-1</Calculated><Left>0</Left></Field>
<Field><Name>fHo_ten</Name><Section>0</Section><Text>Ho_ten</Text><Calculated>-1</Calculated><Left>100</Left></Field>
<Field><Name>fMa_ngach_luong_thang</Name><Section>0</Section><Text>Ma_ngach_luong_thang</Text><Calculated>-1</Calculated><Left>200</Left></Field>
<Field><Name>fBac_luong_thang</Name><Section>0</Section><Text>Bac_luong_thang</Text><Calculated>-1</Calculated><Left>300</Left></Field>
<Field><Name>fHe_so_luong_thang</Name><Section>0</Section><Text>He_so_luong_thang</Text><Calculated>-1</Calculated><Left>400</Left></Field>
<Field><Name>fSo_ngay_cong_thuc_te</Name><Section>0</Section><Text>So_ngay_cong_thuc_te</Text><Calculated>-1</Calculated><Left>500</Left></Field>
<Field><Name>fTong_he_so_thang</Name><Section>0</Section><Text>Tong_he_so_thang</Text><Calculated>-1</Calculated><Left>600</Left></Field>
<Field><Name>fTong_luong_thang</Name><Section>0</Section><Text>Tong_luong_thang</Text><Calculated>-1</Calculated><Left>700</Left></Field>
<Field><Name>fTong_khoan_khau_tru_thang</Name><Section>0</Section><Text>Tong_khoan_khau_tru_thang</Text><Calculated>-1</Calculated><Left>800</Left></Field>
<Field><Name>fTong_luong_thuc_linh_thang</Name><Section>0</Section><Text>Tong_luong_thuc_linh_thang</Text><Calculated>-1</Calculated><Left>900</Left></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Top>0</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Top>300</Top></Field>
</Fields></Report></Reports>'),
('DanhSachDaXetLenLuong', '<Reports><Report><Name>DanhSachDaXetLenLuong</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Top>600</Top></Field>
<Field><Name>lblCot</Name><Section>3</Section><Text>Mã cán bộ | Họ và tên | Ngạch | Bậc cũ | Bậc mới | Hệ số mới | Hưởng từ | Xét lần sau</Text><Top>0</Top></Field>
<Field><Name>fMa_can_bo</Name><Section>0</Section><Text>Ma_can_bo</Text><Calculated>-1</Calculated><Left>0</Left></Field>
<Field><Name>fHo_ten</Name><Section>0</Section><Text>Ho_ten</Text><Calculated>-1</Calculated><Left>100</Left></Field>
<Field><Name>fMa_ngach_luong</Name><Section>0</Section><Text>Ma_ngach_luong</Text><Calculated>-1</Calculated><Left>200</Left></Field>
<Field><Name>fBac_luong_cu</Name><Section>0</Section><Text>Bac_luong_cu</Text><Calculated>-1</Calculated><Left>300</Left></Field>
<Field><Name>fBac_luong_moi</Name><Section>0</Section><Text>Bac_luong_moi</Text><Calculated>-1</Calculated><Left>400</Left></Field>
<Field><Name>fHe_so_luong_moi</Name><Section>0</Section><Text>He_so_luong_moi</Text><Calculated>-1</Calculated><Left>500</Left></Field>
<Field><Name>fNgay_huong_luong_moi</Name><Section>0</Section><Text>Ngay_huong_luong_moi</Text><Calculated>-1</Calculated><Left>600</Left></Field>
<Field><Name>fNgay_xet_len_luong_moi</Name><Section>0</Section><Text>Ngay_xet_len_luong_moi</Text><Calculated>-1</Calculated><Left>700</Left></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Top>0</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Top>300</Top></Field>
</Fields></Report></Reports>'),
('DanhSachCanBoChuanBiNghiHuu', '<Reports><Report><Name>DanhSachCanBoChuanBiNghiHuu</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Top>600</Top></Field>
<Field><Name>lblCot</Name><Section>3</Section><Text>Mã cán bộ | Họ và tên | Ngày sinh | Giới tính | Phòng ban | Chức vụ | Năm đóng BHXH | Ngày nghỉ hưu dự kiến</Text><Top>0</Top></Field>
<Field><Name>fMa_can_bo</Name><Section>0</Section><Text>Ma_can_bo</Text><Calculated>-1</Calculated><Left>0</Left></Field>
<Field><Name>fHo_ten</Name><Section>0</Section><Text>Ho_ten</Text><Calculated>-1</Calculated><Left>100</Left></Field>
<Field><Name>fNgay_sinh</Name><Section>0</Section><Text>Ngay_sinh</Text><Calculated>-1</Calculated><Left>200</Left></Field>
<Field><Name>fGioi_tinh</Name><Section>0</Section><Text>Gioi_tinh</Text><Calculated>-1</Calculated><Left>300</Left></Field>
<Field><Name>fTen_phong_ban</Name><Section>0</Section><Text>Ten_phong_ban</Text><Calculated>-1</Calculated><Left>400</Left></Field>
<Field><Name>fTen_chuc_vu</Name><Section>0</Section><Text>Ten_chuc_vu</Text><Calculated>-1</Calculated><Left>500</Left></Field>
<Field><Name>fSo_nam_dong_BHXH</Name><Section>0</Section><Text>So_nam_dong_BHXH</Text><Calculated>-1</Calculated><Left>600</Left></Field>
<Field><Name>fNgay_nghi_huu_du_kien</Name><Section>0</Section><Text>Ngay_nghi_huu_du_kien</Text><Calculated>-1</Calculated><Left>700</Left></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Top>0</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Top>300</Top></Field>
</Fields></Report></Reports>'),
('DanhSachCanBoDaNghiHuu', '<Reports><Report><Name>DanhSachCanBoDaNghiHuu</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Top>600</Top></Field>
<Field><Name>lblCot</Name><Section>3</Section><Text>Mã cán bộ | Họ và tên | Ngày sinh | Giới tính | Phòng ban | Ngày nghỉ hưu | Số quyết định</Text><Top>0</Top></Field>
<Field><Name>fMa_can_bo</Name><Section>0</Section><Text>Ma_can_bo</Text><Calculated>-1</Calculated><Left>0</Left></Field>
<Field><Name>fHo_ten</Name><Section>0</Section><Text>Ho_ten</Text><Calculated>-1</Calculated><Left>100</Left></Field>
<Field><Name>fNgay_sinh</Name><Section>0</Section><Text>Ngay_sinh</Text><Calculated>-1</Calculated><Left>200</Left></Field>
<Field><Name>fGioi_tinh</Name><Section>0</Section><Text>Gioi_tinh</Text><Calculated>-1</Calculated><Left>300</Left></Field>
<Field><Name>fTen_phong_ban</Name><Section>0</Section><Text>Ten_phong_ban</Text><Calculated>-1</Calculated><Left>400</Left></Field>
<Field><Name>fNgay_nghi_huu</Name><Section>0</Section><Text>Ngay_nghi_huu</Text><Calculated>-1</Calculated><Left>500</Left></Field>
<Field><Name>fSo_quyet_dinh</Name><Section>0</Section><Text>So_quyet_dinh</Text><Calculated>-1</Calculated><Left>600</Left></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Top>0</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Top>300</Top></Field>
</Fields></Report></Reports>')
ON CONFLICT DO NOTHING;

-- 006 CYRITOR: reports and statistics (frmBaoCaoThongKe, frmReportView).

-- Stored report layouts, read by name (ReportView_BLL.LoadReportNote).
CREATE TABLE IF NOT EXISTS svBaoCaoNoiDung (Ten_bao_cao varchar(200) PRIMARY KEY, Noi_dung text);

-- The layouts of the two staff reports frmBaoCaoThongKe prints (Section: 0 detail, 1 header, 3 page header).
INSERT INTO svBaoCaoNoiDung (Ten_bao_cao, Noi_dung) VALUES
('rptBM01_VC_BNV', '<Reports><Report><Name>rptBM01_VC_BNV</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Top>0</Top></Field>
<Field><Name>Tieu_de</Name><Section>1</Section><Text>BÁO CÁO SỐ LƯỢNG, CHẤT LƯỢNG VIÊN CHỨC</Text><Top>300</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Top>600</Top></Field>
<Field><Name>lblCot</Name><Section>3</Section><Text>Phòng ban | Tổng số | Nữ | Đảng viên | Dân tộc thiểu số | Tôn giáo | Dưới 30 | 31-40 | 41-50 | 51-60 | Trên tuổi nghỉ hưu</Text><Top>0</Top></Field>
<Field><Name>fTen_phong_ban</Name><Section>0</Section><Text>Ten_phong_ban</Text><Calculated>-1</Calculated><Left>0</Left></Field>
<Field><Name>fTong_so</Name><Section>0</Section><Text>Tong_so</Text><Calculated>-1</Calculated><Left>100</Left></Field>
<Field><Name>fSo_luong_nu</Name><Section>0</Section><Text>"Nữ: " &amp; So_luong_nu</Text><Calculated>-1</Calculated><Left>200</Left></Field>
<Field><Name>fSo_luong_dang_vien</Name><Section>0</Section><Text>"Đảng viên: " &amp; So_luong_dang_vien</Text><Calculated>-1</Calculated><Left>300</Left></Field>
<Field><Name>fSo_luong_dan_toc_thieu_so</Name><Section>0</Section><Text>"Dân tộc: " &amp; So_luong_dan_toc_thieu_so</Text><Calculated>-1</Calculated><Left>400</Left></Field>
<Field><Name>fSo_luong_ton_giao</Name><Section>0</Section><Text>"Tôn giáo: " &amp; So_luong_ton_giao</Text><Calculated>-1</Calculated><Left>500</Left></Field>
<Field><Name>fSo_luong_tuoi_duoi_30</Name><Section>0</Section><Text>So_luong_tuoi_duoi_30</Text><Calculated>-1</Calculated><Left>600</Left></Field>
<Field><Name>fSo_luong_tuoi_31_40</Name><Section>0</Section><Text>So_luong_tuoi_31_40</Text><Calculated>-1</Calculated><Left>700</Left></Field>
<Field><Name>fSo_luong_tuoi_41_50</Name><Section>0</Section><Text>So_luong_tuoi_41_50</Text><Calculated>-1</Calculated><Left>800</Left></Field>
<Field><Name>fSo_luong_tuoi_51_60</Name><Section>0</Section><Text>So_luong_tuoi_51_60</Text><Calculated>-1</Calculated><Left>900</Left></Field>
<Field><Name>fDo_tuoi_tren_nghi_huu</Name><Section>0</Section><Text>Do_tuoi_tren_nghi_huu</Text><Calculated>-1</Calculated><Left>1000</Left></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BaoCaoDanhSachVaTienLuongCongChuc', '<Reports><Report><Name>BaoCaoDanhSachVaTienLuongCongChuc</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Top>0</Top></Field>
<Field><Name>Tieu_de</Name><Section>1</Section><Text>DANH SÁCH VÀ TIỀN LƯƠNG CÔNG CHỨC, VIÊN CHỨC</Text><Top>300</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Top>600</Top></Field>
<Field><Name>lblCot</Name><Section>3</Section><Text>Mã cán bộ | Họ và tên | Phòng ban | Chức vụ | Ngạch | Bậc | Hệ số lương | Tiền lương</Text><Top>0</Top><Left>0</Left></Field>
<Field><Name>fMa_can_bo</Name><Section>0</Section><Text>Ma_can_bo</Text><Calculated>-1</Calculated><Left>0</Left></Field>
<Field><Name>fHo_ten</Name><Section>0</Section><Text>Ho_ten</Text><Calculated>-1</Calculated><Left>1000</Left></Field>
<Field><Name>fTen_phong_ban</Name><Section>0</Section><Text>Ten_phong_ban</Text><Calculated>-1</Calculated><Left>3000</Left></Field>
<Field><Name>fTen_chuc_vu</Name><Section>0</Section><Text>Ten_chuc_vu</Text><Calculated>-1</Calculated><Left>5000</Left></Field>
<Field><Name>fMa_ngach_luong</Name><Section>0</Section><Text>Ma_ngach_luong</Text><Calculated>-1</Calculated><Left>7000</Left></Field>
<Field><Name>fBac_luong</Name><Section>0</Section><Text>Bac_luong</Text><Calculated>-1</Calculated><Left>8000</Left></Field>
<Field><Name>fHe_so_luong</Name><Section>0</Section><Text>He_so_luong</Text><Calculated>-1</Calculated><Left>9000</Left></Field>
<Field><Name>fSo_tien_luong</Name><Section>0</Section><Text>So_tien_luong</Text><Calculated>-1</Calculated><Left>10000</Left></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Top>600</Top></Field>
</Fields></Report></Reports>')
ON CONFLICT DO NOTHING;

-- The import from Excel adds a salary grade it does not find, with its grade type (frmNhapKhauDuLieu).
ALTER TABLE hrNgachLuong ADD COLUMN IF NOT EXISTS ID_loai_ngach_luong integer;

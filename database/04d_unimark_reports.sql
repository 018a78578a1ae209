-- 004 UniMark: layouts of the diploma and certificate prints (frmReportView, read by name through
-- ReportView_BLL.LoadReportNote). Section: 0 detail, 1 header, 2 footer.
CREATE TABLE IF NOT EXISTS svBaoCaoNoiDung (Ten_bao_cao varchar(200) PRIMARY KEY, Noi_dung text NOT NULL DEFAULT '');

INSERT INTO svBaoCaoNoiDung (Ten_bao_cao, Noi_dung) VALUES
('BangTotNghiep', '<Reports><Report><Name>BangTotNghiep</Name><Fields>
<Field><Name>fTen_truong</Name><Section>1</Section><Text>Ten_truong</Text><Calculated>-1</Calculated><Top>0</Top></Field>
<Field><Name>lblBang</Name><Section>1</Section><Text>BẰNG TỐT NGHIỆP</Text><Top>300</Top></Field>
<Field><Name>fHo_ten</Name><Section>0</Section><Text>"Cấp cho: " &amp; Phai &amp; " " &amp; Ho_ten_vn</Text><Calculated>-1</Calculated><Left>0</Left></Field>
<Field><Name>fNgay_sinh</Name><Section>0</Section><Text>"Ngày sinh: " &amp; Ngay_sinh_vn</Text><Calculated>-1</Calculated><Left>100</Left></Field>
<Field><Name>fXep_loai</Name><Section>0</Section><Text>"Xếp loại: " &amp; Xep_loai</Text><Calculated>-1</Calculated><Left>200</Left></Field>
<Field><Name>fNam_tot_nghiep</Name><Section>0</Section><Text>"Năm tốt nghiệp: " &amp; Nam_tot_nghiep</Text><Calculated>-1</Calculated><Left>300</Left></Field>
<Field><Name>fSo_hieu_bang</Name><Section>0</Section><Text>"Số hiệu: " &amp; So_hieu_bang</Text><Calculated>-1</Calculated><Left>400</Left></Field>
<Field><Name>fNoi_ky</Name><Section>2</Section><Text>Noi_ky</Text><Calculated>-1</Calculated><Top>0</Top></Field>
<Field><Name>fNguoi_ky</Name><Section>2</Section><Text>Nguoi_ky</Text><Calculated>-1</Calculated><Top>300</Top></Field>
</Fields></Report></Reports>'),
('ChungChiSinhVien', '<Reports><Report><Name>ChungChiSinhVien</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Top>600</Top></Field>
<Field><Name>fHo_ten</Name><Section>0</Section><Text>Ma_sv &amp; " " &amp; Ho_ten</Text><Calculated>-1</Calculated><Left>0</Left></Field>
<Field><Name>fTen_lop</Name><Section>0</Section><Text>"Lớp: " &amp; Ten_lop</Text><Calculated>-1</Calculated><Left>100</Left></Field>
<Field><Name>fLoai_chung_chi</Name><Section>0</Section><Text>"Chứng chỉ: " &amp; Loai_chung_chi</Text><Calculated>-1</Calculated><Left>200</Left></Field>
<Field><Name>fXep_hang</Name><Section>0</Section><Text>"Xếp loại: " &amp; Xep_hang</Text><Calculated>-1</Calculated><Left>300</Left></Field>
<Field><Name>fNam_hoc</Name><Section>0</Section><Text>"Năm học: " &amp; Nam_hoc</Text><Calculated>-1</Calculated><Left>400</Left></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Top>0</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Top>300</Top></Field>
</Fields></Report></Reports>')
ON CONFLICT DO NOTHING;

-- 004 UniMark: layouts of the prints (frmReportView, read by name through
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

-- Term, year and whole-course summaries (frmTongHopHocKy, frmTongHopNamHoc, frmTongHopHocToanKhoa,
-- frmTongHopHocTichLuy): titles, then a line a student (the code adds a column a subject), the
-- classification and subject-name notes the code fills, the signatures. Transcripts of a student
-- (frmBangDiemChiTietSinhVien): a line a subject mark, the averages.
INSERT INTO svBaoCaoNoiDung (Ten_bao_cao, Noi_dung) VALUES
('TongHopKetQuaDiemTheoHocKyA4Ngang', '<Reports><Report><Name>TongHopKetQuaDiemTheoHocKyA4Ngang</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>lblMa_sv</Name><Section>3</Section><Text>Mã SV</Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>lblHo_ten</Name><Section>3</Section><Text>Họ tên</Text><Left>1000</Left><Top>0</Top></Field>
<Field><Name>lblTBCHT</Name><Section>3</Section><Text>TBC</Text><Left>20000</Left><Top>0</Top></Field>
<Field><Name>lblXep_loai</Name><Section>3</Section><Text>Xếp loại</Text><Left>21000</Left><Top>0</Top></Field>
<Field><Name>Le_trai</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>0</Top><Height>1335</Height><Visible>0</Visible></Field>
<Field><Name>Do_rong</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>885</Top><Width>7800</Width><Visible>0</Visible></Field>
<Field><Name>Ma_sv</Name><Section>0</Section><Text>Ma_sv</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>Ho_ten</Name><Section>0</Section><Text>Ho_ten</Text><Calculated>-1</Calculated><Left>1000</Left><Top>0</Top></Field>
<Field><Name>TBCHT</Name><Section>0</Section><Text>TBCHT10</Text><Calculated>-1</Calculated><Left>20000</Left><Top>0</Top></Field>
<Field><Name>Xep_loai</Name><Section>0</Section><Text>Xep_loai10</Text><Calculated>-1</Calculated><Left>21000</Left><Top>0</Top></Field>
<Field><Name>PhanLoaiKetQuaHocTap</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>GhiChuTenHocPhan</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
</Fields></Report></Reports>'),
('TongHopKetQuaDiemTheoNamHocA4Ngang', '<Reports><Report><Name>TongHopKetQuaDiemTheoNamHocA4Ngang</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>lblMa_sv</Name><Section>3</Section><Text>Mã SV</Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>lblHo_ten</Name><Section>3</Section><Text>Họ tên</Text><Left>1000</Left><Top>0</Top></Field>
<Field><Name>lblTBCHT</Name><Section>3</Section><Text>TBC</Text><Left>20000</Left><Top>0</Top></Field>
<Field><Name>lblXep_loai</Name><Section>3</Section><Text>Xếp loại</Text><Left>21000</Left><Top>0</Top></Field>
<Field><Name>Le_trai</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>0</Top><Height>1335</Height><Visible>0</Visible></Field>
<Field><Name>Do_rong</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>885</Top><Width>7800</Width><Visible>0</Visible></Field>
<Field><Name>Ma_sv</Name><Section>0</Section><Text>Ma_sv</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>Ho_ten</Name><Section>0</Section><Text>Ho_ten</Text><Calculated>-1</Calculated><Left>1000</Left><Top>0</Top></Field>
<Field><Name>TBCHT</Name><Section>0</Section><Text>TBCHT10</Text><Calculated>-1</Calculated><Left>20000</Left><Top>0</Top></Field>
<Field><Name>Xep_loai</Name><Section>0</Section><Text>Xep_loai10</Text><Calculated>-1</Calculated><Left>21000</Left><Top>0</Top></Field>
<Field><Name>PhanLoaiKetQuaHocTap</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>GhiChuTenHocPhan</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
</Fields></Report></Reports>'),
('TongHopKetQuaDiemTheoToanKhoaA3', '<Reports><Report><Name>TongHopKetQuaDiemTheoToanKhoaA3</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>lblMa_sv</Name><Section>3</Section><Text>Mã SV</Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>lblHo_ten</Name><Section>3</Section><Text>Họ tên</Text><Left>1000</Left><Top>0</Top></Field>
<Field><Name>lblTBCHT</Name><Section>3</Section><Text>TBC</Text><Left>20000</Left><Top>0</Top></Field>
<Field><Name>lblXep_loai</Name><Section>3</Section><Text>Xếp loại</Text><Left>21000</Left><Top>0</Top></Field>
<Field><Name>Le_trai</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>0</Top><Height>1335</Height><Visible>0</Visible></Field>
<Field><Name>Do_rong</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>885</Top><Width>7800</Width><Visible>0</Visible></Field>
<Field><Name>Ma_sv</Name><Section>0</Section><Text>Ma_sv</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>Ho_ten</Name><Section>0</Section><Text>Ho_ten</Text><Calculated>-1</Calculated><Left>1000</Left><Top>0</Top></Field>
<Field><Name>TBCHT</Name><Section>0</Section><Text>TBCHT10</Text><Calculated>-1</Calculated><Left>20000</Left><Top>0</Top></Field>
<Field><Name>Xep_loai</Name><Section>0</Section><Text>Xep_loai10</Text><Calculated>-1</Calculated><Left>21000</Left><Top>0</Top></Field>
<Field><Name>PhanLoaiKetQuaHocTap</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>GhiChuTenHocPhan</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
</Fields></Report></Reports>'),
('TongHopKetQuaDiemTheoToanKhoaA3TotNghiep', '<Reports><Report><Name>TongHopKetQuaDiemTheoToanKhoaA3TotNghiep</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>lblMa_sv</Name><Section>3</Section><Text>Mã SV</Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>lblHo_ten</Name><Section>3</Section><Text>Họ tên</Text><Left>1000</Left><Top>0</Top></Field>
<Field><Name>lblTBCHT</Name><Section>3</Section><Text>TBC</Text><Left>20000</Left><Top>0</Top></Field>
<Field><Name>lblXep_loai</Name><Section>3</Section><Text>Xếp loại</Text><Left>21000</Left><Top>0</Top></Field>
<Field><Name>Le_trai</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>0</Top><Height>1335</Height><Visible>0</Visible></Field>
<Field><Name>Do_rong</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>885</Top><Width>7800</Width><Visible>0</Visible></Field>
<Field><Name>Ma_sv</Name><Section>0</Section><Text>Ma_sv</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>Ho_ten</Name><Section>0</Section><Text>Ho_ten</Text><Calculated>-1</Calculated><Left>1000</Left><Top>0</Top></Field>
<Field><Name>TBCHT</Name><Section>0</Section><Text>TBCHT10</Text><Calculated>-1</Calculated><Left>20000</Left><Top>0</Top></Field>
<Field><Name>Xep_loai</Name><Section>0</Section><Text>Xep_loai10</Text><Calculated>-1</Calculated><Left>21000</Left><Top>0</Top></Field>
<Field><Name>PhanLoaiKetQuaHocTap</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>GhiChuTenHocPhan</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
</Fields></Report></Reports>'),
('TongHopKetQuaDiemTheoToanKhoaA42ToSo1', '<Reports><Report><Name>TongHopKetQuaDiemTheoToanKhoaA42ToSo1</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>lblMa_sv</Name><Section>3</Section><Text>Mã SV</Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>lblHo_ten</Name><Section>3</Section><Text>Họ tên</Text><Left>1000</Left><Top>0</Top></Field>
<Field><Name>lblTBCHT</Name><Section>3</Section><Text>TBC</Text><Left>20000</Left><Top>0</Top></Field>
<Field><Name>lblXep_loai</Name><Section>3</Section><Text>Xếp loại</Text><Left>21000</Left><Top>0</Top></Field>
<Field><Name>Le_trai</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>0</Top><Height>1335</Height><Visible>0</Visible></Field>
<Field><Name>Do_rong</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>885</Top><Width>7800</Width><Visible>0</Visible></Field>
<Field><Name>Ma_sv</Name><Section>0</Section><Text>Ma_sv</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>Ho_ten</Name><Section>0</Section><Text>Ho_ten</Text><Calculated>-1</Calculated><Left>1000</Left><Top>0</Top></Field>
<Field><Name>TBCHT</Name><Section>0</Section><Text>TBCHT10</Text><Calculated>-1</Calculated><Left>20000</Left><Top>0</Top></Field>
<Field><Name>Xep_loai</Name><Section>0</Section><Text>Xep_loai10</Text><Calculated>-1</Calculated><Left>21000</Left><Top>0</Top></Field>
<Field><Name>PhanLoaiKetQuaHocTap</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>GhiChuTenHocPhan</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
</Fields></Report></Reports>'),
('TongHopKetQuaDiemTheoToanKhoaA32ToSo1', '<Reports><Report><Name>TongHopKetQuaDiemTheoToanKhoaA32ToSo1</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>lblMa_sv</Name><Section>3</Section><Text>Mã SV</Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>lblHo_ten</Name><Section>3</Section><Text>Họ tên</Text><Left>1000</Left><Top>0</Top></Field>
<Field><Name>lblTBCHT</Name><Section>3</Section><Text>TBC</Text><Left>20000</Left><Top>0</Top></Field>
<Field><Name>lblXep_loai</Name><Section>3</Section><Text>Xếp loại</Text><Left>21000</Left><Top>0</Top></Field>
<Field><Name>Le_trai</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>0</Top><Height>1335</Height><Visible>0</Visible></Field>
<Field><Name>Do_rong</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>885</Top><Width>7800</Width><Visible>0</Visible></Field>
<Field><Name>Ma_sv</Name><Section>0</Section><Text>Ma_sv</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>Ho_ten</Name><Section>0</Section><Text>Ho_ten</Text><Calculated>-1</Calculated><Left>1000</Left><Top>0</Top></Field>
<Field><Name>TBCHT</Name><Section>0</Section><Text>TBCHT10</Text><Calculated>-1</Calculated><Left>20000</Left><Top>0</Top></Field>
<Field><Name>Xep_loai</Name><Section>0</Section><Text>Xep_loai10</Text><Calculated>-1</Calculated><Left>21000</Left><Top>0</Top></Field>
<Field><Name>PhanLoaiKetQuaHocTap</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>GhiChuTenHocPhan</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
</Fields></Report></Reports>'),
('BangDiemHocKyNienChe', '<Reports><Report><Name>BangDiemHocKyNienChe</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>fSinh_vien</Name><Section>1</Section><Text>"Mã SV: " &amp; Ma_sv &amp; "   Họ tên: " &amp; Ho_ten</Text><Calculated>-1</Calculated><Left>0</Left><Top>1200</Top></Field>
<Field><Name>lblKy_hieu</Name><Section>3</Section><Text>Ký hiệu</Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Ky_hieu</Name><Section>0</Section><Text>Ky_hieu</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>lblTen_mon</Name><Section>3</Section><Text>Tên học phần</Text><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Ten_mon</Name><Section>0</Section><Text>Ten_mon</Text><Calculated>-1</Calculated><Left>1000</Left><Top>0</Top></Field>
<Field><Name>lblSo_hoc_trinh</Name><Section>3</Section><Text>Số TC</Text><Left>2000</Left><Top>0</Top></Field>
<Field><Name>So_hoc_trinh</Name><Section>0</Section><Text>So_hoc_trinh</Text><Calculated>-1</Calculated><Left>2000</Left><Top>0</Top></Field>
<Field><Name>lblHoc_ky</Name><Section>3</Section><Text>Học kỳ</Text><Left>3000</Left><Top>0</Top></Field>
<Field><Name>Hoc_ky</Name><Section>0</Section><Text>Hoc_ky</Text><Calculated>-1</Calculated><Left>3000</Left><Top>0</Top></Field>
<Field><Name>lblNam_hoc</Name><Section>3</Section><Text>Năm học</Text><Left>4000</Left><Top>0</Top></Field>
<Field><Name>Nam_hoc</Name><Section>0</Section><Text>Nam_hoc</Text><Calculated>-1</Calculated><Left>4000</Left><Top>0</Top></Field>
<Field><Name>lblTBCHP</Name><Section>3</Section><Text>Điểm</Text><Left>5000</Left><Top>0</Top></Field>
<Field><Name>TBCHP</Name><Section>0</Section><Text>TBCHP</Text><Calculated>-1</Calculated><Left>5000</Left><Top>0</Top></Field>
<Field><Name>lblDiem_chu</Name><Section>3</Section><Text>Điểm chữ</Text><Left>6000</Left><Top>0</Top></Field>
<Field><Name>Diem_chu</Name><Section>0</Section><Text>Diem_chu</Text><Calculated>-1</Calculated><Left>6000</Left><Top>0</Top></Field>
<Field><Name>fTBC</Name><Section>2</Section><Text>"TBC (thang 4): " &amp; TBCHT4 &amp; "   TBC (thang 10): " &amp; TBCHT10 &amp; "   Xếp loại: " &amp; Xep_loai4</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de3</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de4</Name><Section>2</Section><Text></Text><Left>5000</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangDiemHocKyTinChi', '<Reports><Report><Name>BangDiemHocKyTinChi</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>fSinh_vien</Name><Section>1</Section><Text>"Mã SV: " &amp; Ma_sv &amp; "   Họ tên: " &amp; Ho_ten</Text><Calculated>-1</Calculated><Left>0</Left><Top>1200</Top></Field>
<Field><Name>lblKy_hieu</Name><Section>3</Section><Text>Ký hiệu</Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Ky_hieu</Name><Section>0</Section><Text>Ky_hieu</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>lblTen_mon</Name><Section>3</Section><Text>Tên học phần</Text><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Ten_mon</Name><Section>0</Section><Text>Ten_mon</Text><Calculated>-1</Calculated><Left>1000</Left><Top>0</Top></Field>
<Field><Name>lblSo_hoc_trinh</Name><Section>3</Section><Text>Số TC</Text><Left>2000</Left><Top>0</Top></Field>
<Field><Name>So_hoc_trinh</Name><Section>0</Section><Text>So_hoc_trinh</Text><Calculated>-1</Calculated><Left>2000</Left><Top>0</Top></Field>
<Field><Name>lblHoc_ky</Name><Section>3</Section><Text>Học kỳ</Text><Left>3000</Left><Top>0</Top></Field>
<Field><Name>Hoc_ky</Name><Section>0</Section><Text>Hoc_ky</Text><Calculated>-1</Calculated><Left>3000</Left><Top>0</Top></Field>
<Field><Name>lblNam_hoc</Name><Section>3</Section><Text>Năm học</Text><Left>4000</Left><Top>0</Top></Field>
<Field><Name>Nam_hoc</Name><Section>0</Section><Text>Nam_hoc</Text><Calculated>-1</Calculated><Left>4000</Left><Top>0</Top></Field>
<Field><Name>lblTBCHP</Name><Section>3</Section><Text>Điểm</Text><Left>5000</Left><Top>0</Top></Field>
<Field><Name>TBCHP</Name><Section>0</Section><Text>TBCHP</Text><Calculated>-1</Calculated><Left>5000</Left><Top>0</Top></Field>
<Field><Name>lblDiem_chu</Name><Section>3</Section><Text>Điểm chữ</Text><Left>6000</Left><Top>0</Top></Field>
<Field><Name>Diem_chu</Name><Section>0</Section><Text>Diem_chu</Text><Calculated>-1</Calculated><Left>6000</Left><Top>0</Top></Field>
<Field><Name>fTBC</Name><Section>2</Section><Text>"TBC (thang 4): " &amp; TBCHT4 &amp; "   TBC (thang 10): " &amp; TBCHT10 &amp; "   Xếp loại: " &amp; Xep_loai4</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de3</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de4</Name><Section>2</Section><Text></Text><Left>5000</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangDiemHocKyMau3', '<Reports><Report><Name>BangDiemHocKyMau3</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>fSinh_vien</Name><Section>1</Section><Text>"Mã SV: " &amp; Ma_sv &amp; "   Họ tên: " &amp; Ho_ten</Text><Calculated>-1</Calculated><Left>0</Left><Top>1200</Top></Field>
<Field><Name>lblKy_hieu</Name><Section>3</Section><Text>Ký hiệu</Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Ky_hieu</Name><Section>0</Section><Text>Ky_hieu</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>lblTen_mon</Name><Section>3</Section><Text>Tên học phần</Text><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Ten_mon</Name><Section>0</Section><Text>Ten_mon</Text><Calculated>-1</Calculated><Left>1000</Left><Top>0</Top></Field>
<Field><Name>lblSo_hoc_trinh</Name><Section>3</Section><Text>Số TC</Text><Left>2000</Left><Top>0</Top></Field>
<Field><Name>So_hoc_trinh</Name><Section>0</Section><Text>So_hoc_trinh</Text><Calculated>-1</Calculated><Left>2000</Left><Top>0</Top></Field>
<Field><Name>lblHoc_ky</Name><Section>3</Section><Text>Học kỳ</Text><Left>3000</Left><Top>0</Top></Field>
<Field><Name>Hoc_ky</Name><Section>0</Section><Text>Hoc_ky</Text><Calculated>-1</Calculated><Left>3000</Left><Top>0</Top></Field>
<Field><Name>lblNam_hoc</Name><Section>3</Section><Text>Năm học</Text><Left>4000</Left><Top>0</Top></Field>
<Field><Name>Nam_hoc</Name><Section>0</Section><Text>Nam_hoc</Text><Calculated>-1</Calculated><Left>4000</Left><Top>0</Top></Field>
<Field><Name>lblTBCHP</Name><Section>3</Section><Text>Điểm</Text><Left>5000</Left><Top>0</Top></Field>
<Field><Name>TBCHP</Name><Section>0</Section><Text>TBCHP</Text><Calculated>-1</Calculated><Left>5000</Left><Top>0</Top></Field>
<Field><Name>lblDiem_chu</Name><Section>3</Section><Text>Điểm chữ</Text><Left>6000</Left><Top>0</Top></Field>
<Field><Name>Diem_chu</Name><Section>0</Section><Text>Diem_chu</Text><Calculated>-1</Calculated><Left>6000</Left><Top>0</Top></Field>
<Field><Name>fTBC</Name><Section>2</Section><Text>"TBC (thang 4): " &amp; TBCHT4 &amp; "   TBC (thang 10): " &amp; TBCHT10 &amp; "   Xếp loại: " &amp; Xep_loai4</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de3</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de4</Name><Section>2</Section><Text></Text><Left>5000</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangDiemNamHocNienChe', '<Reports><Report><Name>BangDiemNamHocNienChe</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>fSinh_vien</Name><Section>1</Section><Text>"Mã SV: " &amp; Ma_sv &amp; "   Họ tên: " &amp; Ho_ten</Text><Calculated>-1</Calculated><Left>0</Left><Top>1200</Top></Field>
<Field><Name>lblKy_hieu</Name><Section>3</Section><Text>Ký hiệu</Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Ky_hieu</Name><Section>0</Section><Text>Ky_hieu</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>lblTen_mon</Name><Section>3</Section><Text>Tên học phần</Text><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Ten_mon</Name><Section>0</Section><Text>Ten_mon</Text><Calculated>-1</Calculated><Left>1000</Left><Top>0</Top></Field>
<Field><Name>lblSo_hoc_trinh</Name><Section>3</Section><Text>Số TC</Text><Left>2000</Left><Top>0</Top></Field>
<Field><Name>So_hoc_trinh</Name><Section>0</Section><Text>So_hoc_trinh</Text><Calculated>-1</Calculated><Left>2000</Left><Top>0</Top></Field>
<Field><Name>lblHoc_ky</Name><Section>3</Section><Text>Học kỳ</Text><Left>3000</Left><Top>0</Top></Field>
<Field><Name>Hoc_ky</Name><Section>0</Section><Text>Hoc_ky</Text><Calculated>-1</Calculated><Left>3000</Left><Top>0</Top></Field>
<Field><Name>lblNam_hoc</Name><Section>3</Section><Text>Năm học</Text><Left>4000</Left><Top>0</Top></Field>
<Field><Name>Nam_hoc</Name><Section>0</Section><Text>Nam_hoc</Text><Calculated>-1</Calculated><Left>4000</Left><Top>0</Top></Field>
<Field><Name>lblTBCHP</Name><Section>3</Section><Text>Điểm</Text><Left>5000</Left><Top>0</Top></Field>
<Field><Name>TBCHP</Name><Section>0</Section><Text>TBCHP</Text><Calculated>-1</Calculated><Left>5000</Left><Top>0</Top></Field>
<Field><Name>lblDiem_chu</Name><Section>3</Section><Text>Điểm chữ</Text><Left>6000</Left><Top>0</Top></Field>
<Field><Name>Diem_chu</Name><Section>0</Section><Text>Diem_chu</Text><Calculated>-1</Calculated><Left>6000</Left><Top>0</Top></Field>
<Field><Name>fTBC</Name><Section>2</Section><Text>"TBC (thang 4): " &amp; TBCHT4 &amp; "   TBC (thang 10): " &amp; TBCHT10 &amp; "   Xếp loại: " &amp; Xep_loai4</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de3</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de4</Name><Section>2</Section><Text></Text><Left>5000</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangDiemNamHocTinChi', '<Reports><Report><Name>BangDiemNamHocTinChi</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>fSinh_vien</Name><Section>1</Section><Text>"Mã SV: " &amp; Ma_sv &amp; "   Họ tên: " &amp; Ho_ten</Text><Calculated>-1</Calculated><Left>0</Left><Top>1200</Top></Field>
<Field><Name>lblKy_hieu</Name><Section>3</Section><Text>Ký hiệu</Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Ky_hieu</Name><Section>0</Section><Text>Ky_hieu</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>lblTen_mon</Name><Section>3</Section><Text>Tên học phần</Text><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Ten_mon</Name><Section>0</Section><Text>Ten_mon</Text><Calculated>-1</Calculated><Left>1000</Left><Top>0</Top></Field>
<Field><Name>lblSo_hoc_trinh</Name><Section>3</Section><Text>Số TC</Text><Left>2000</Left><Top>0</Top></Field>
<Field><Name>So_hoc_trinh</Name><Section>0</Section><Text>So_hoc_trinh</Text><Calculated>-1</Calculated><Left>2000</Left><Top>0</Top></Field>
<Field><Name>lblHoc_ky</Name><Section>3</Section><Text>Học kỳ</Text><Left>3000</Left><Top>0</Top></Field>
<Field><Name>Hoc_ky</Name><Section>0</Section><Text>Hoc_ky</Text><Calculated>-1</Calculated><Left>3000</Left><Top>0</Top></Field>
<Field><Name>lblNam_hoc</Name><Section>3</Section><Text>Năm học</Text><Left>4000</Left><Top>0</Top></Field>
<Field><Name>Nam_hoc</Name><Section>0</Section><Text>Nam_hoc</Text><Calculated>-1</Calculated><Left>4000</Left><Top>0</Top></Field>
<Field><Name>lblTBCHP</Name><Section>3</Section><Text>Điểm</Text><Left>5000</Left><Top>0</Top></Field>
<Field><Name>TBCHP</Name><Section>0</Section><Text>TBCHP</Text><Calculated>-1</Calculated><Left>5000</Left><Top>0</Top></Field>
<Field><Name>lblDiem_chu</Name><Section>3</Section><Text>Điểm chữ</Text><Left>6000</Left><Top>0</Top></Field>
<Field><Name>Diem_chu</Name><Section>0</Section><Text>Diem_chu</Text><Calculated>-1</Calculated><Left>6000</Left><Top>0</Top></Field>
<Field><Name>fTBC</Name><Section>2</Section><Text>"TBC (thang 4): " &amp; TBCHT4 &amp; "   TBC (thang 10): " &amp; TBCHT10 &amp; "   Xếp loại: " &amp; Xep_loai4</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de3</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de4</Name><Section>2</Section><Text></Text><Left>5000</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangDiemNamHocMau3', '<Reports><Report><Name>BangDiemNamHocMau3</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>fSinh_vien</Name><Section>1</Section><Text>"Mã SV: " &amp; Ma_sv &amp; "   Họ tên: " &amp; Ho_ten</Text><Calculated>-1</Calculated><Left>0</Left><Top>1200</Top></Field>
<Field><Name>lblKy_hieu</Name><Section>3</Section><Text>Ký hiệu</Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Ky_hieu</Name><Section>0</Section><Text>Ky_hieu</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>lblTen_mon</Name><Section>3</Section><Text>Tên học phần</Text><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Ten_mon</Name><Section>0</Section><Text>Ten_mon</Text><Calculated>-1</Calculated><Left>1000</Left><Top>0</Top></Field>
<Field><Name>lblSo_hoc_trinh</Name><Section>3</Section><Text>Số TC</Text><Left>2000</Left><Top>0</Top></Field>
<Field><Name>So_hoc_trinh</Name><Section>0</Section><Text>So_hoc_trinh</Text><Calculated>-1</Calculated><Left>2000</Left><Top>0</Top></Field>
<Field><Name>lblHoc_ky</Name><Section>3</Section><Text>Học kỳ</Text><Left>3000</Left><Top>0</Top></Field>
<Field><Name>Hoc_ky</Name><Section>0</Section><Text>Hoc_ky</Text><Calculated>-1</Calculated><Left>3000</Left><Top>0</Top></Field>
<Field><Name>lblNam_hoc</Name><Section>3</Section><Text>Năm học</Text><Left>4000</Left><Top>0</Top></Field>
<Field><Name>Nam_hoc</Name><Section>0</Section><Text>Nam_hoc</Text><Calculated>-1</Calculated><Left>4000</Left><Top>0</Top></Field>
<Field><Name>lblTBCHP</Name><Section>3</Section><Text>Điểm</Text><Left>5000</Left><Top>0</Top></Field>
<Field><Name>TBCHP</Name><Section>0</Section><Text>TBCHP</Text><Calculated>-1</Calculated><Left>5000</Left><Top>0</Top></Field>
<Field><Name>lblDiem_chu</Name><Section>3</Section><Text>Điểm chữ</Text><Left>6000</Left><Top>0</Top></Field>
<Field><Name>Diem_chu</Name><Section>0</Section><Text>Diem_chu</Text><Calculated>-1</Calculated><Left>6000</Left><Top>0</Top></Field>
<Field><Name>fTBC</Name><Section>2</Section><Text>"TBC (thang 4): " &amp; TBCHT4 &amp; "   TBC (thang 10): " &amp; TBCHT10 &amp; "   Xếp loại: " &amp; Xep_loai4</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de3</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de4</Name><Section>2</Section><Text></Text><Left>5000</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangDiemToanKhoaNienChe', '<Reports><Report><Name>BangDiemToanKhoaNienChe</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>fSinh_vien</Name><Section>1</Section><Text>"Mã SV: " &amp; Ma_sv &amp; "   Họ tên: " &amp; Ho_ten</Text><Calculated>-1</Calculated><Left>0</Left><Top>1200</Top></Field>
<Field><Name>lblKy_hieu</Name><Section>3</Section><Text>Ký hiệu</Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Ky_hieu</Name><Section>0</Section><Text>Ky_hieu</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>lblTen_mon</Name><Section>3</Section><Text>Tên học phần</Text><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Ten_mon</Name><Section>0</Section><Text>Ten_mon</Text><Calculated>-1</Calculated><Left>1000</Left><Top>0</Top></Field>
<Field><Name>lblSo_hoc_trinh</Name><Section>3</Section><Text>Số TC</Text><Left>2000</Left><Top>0</Top></Field>
<Field><Name>So_hoc_trinh</Name><Section>0</Section><Text>So_hoc_trinh</Text><Calculated>-1</Calculated><Left>2000</Left><Top>0</Top></Field>
<Field><Name>lblHoc_ky</Name><Section>3</Section><Text>Học kỳ</Text><Left>3000</Left><Top>0</Top></Field>
<Field><Name>Hoc_ky</Name><Section>0</Section><Text>Hoc_ky</Text><Calculated>-1</Calculated><Left>3000</Left><Top>0</Top></Field>
<Field><Name>lblNam_hoc</Name><Section>3</Section><Text>Năm học</Text><Left>4000</Left><Top>0</Top></Field>
<Field><Name>Nam_hoc</Name><Section>0</Section><Text>Nam_hoc</Text><Calculated>-1</Calculated><Left>4000</Left><Top>0</Top></Field>
<Field><Name>lblTBCHP</Name><Section>3</Section><Text>Điểm</Text><Left>5000</Left><Top>0</Top></Field>
<Field><Name>TBCHP</Name><Section>0</Section><Text>TBCHP</Text><Calculated>-1</Calculated><Left>5000</Left><Top>0</Top></Field>
<Field><Name>lblDiem_chu</Name><Section>3</Section><Text>Điểm chữ</Text><Left>6000</Left><Top>0</Top></Field>
<Field><Name>Diem_chu</Name><Section>0</Section><Text>Diem_chu</Text><Calculated>-1</Calculated><Left>6000</Left><Top>0</Top></Field>
<Field><Name>fTBC</Name><Section>2</Section><Text>"TBC (thang 4): " &amp; TBCHT4 &amp; "   TBC (thang 10): " &amp; TBCHT10 &amp; "   Xếp loại: " &amp; Xep_loai4</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de3</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de4</Name><Section>2</Section><Text></Text><Left>5000</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangDiemToanKhoaTinChi', '<Reports><Report><Name>BangDiemToanKhoaTinChi</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>fSinh_vien</Name><Section>1</Section><Text>"Mã SV: " &amp; Ma_sv &amp; "   Họ tên: " &amp; Ho_ten</Text><Calculated>-1</Calculated><Left>0</Left><Top>1200</Top></Field>
<Field><Name>lblKy_hieu</Name><Section>3</Section><Text>Ký hiệu</Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Ky_hieu</Name><Section>0</Section><Text>Ky_hieu</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>lblTen_mon</Name><Section>3</Section><Text>Tên học phần</Text><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Ten_mon</Name><Section>0</Section><Text>Ten_mon</Text><Calculated>-1</Calculated><Left>1000</Left><Top>0</Top></Field>
<Field><Name>lblSo_hoc_trinh</Name><Section>3</Section><Text>Số TC</Text><Left>2000</Left><Top>0</Top></Field>
<Field><Name>So_hoc_trinh</Name><Section>0</Section><Text>So_hoc_trinh</Text><Calculated>-1</Calculated><Left>2000</Left><Top>0</Top></Field>
<Field><Name>lblHoc_ky</Name><Section>3</Section><Text>Học kỳ</Text><Left>3000</Left><Top>0</Top></Field>
<Field><Name>Hoc_ky</Name><Section>0</Section><Text>Hoc_ky</Text><Calculated>-1</Calculated><Left>3000</Left><Top>0</Top></Field>
<Field><Name>lblNam_hoc</Name><Section>3</Section><Text>Năm học</Text><Left>4000</Left><Top>0</Top></Field>
<Field><Name>Nam_hoc</Name><Section>0</Section><Text>Nam_hoc</Text><Calculated>-1</Calculated><Left>4000</Left><Top>0</Top></Field>
<Field><Name>lblTBCHP</Name><Section>3</Section><Text>Điểm</Text><Left>5000</Left><Top>0</Top></Field>
<Field><Name>TBCHP</Name><Section>0</Section><Text>TBCHP</Text><Calculated>-1</Calculated><Left>5000</Left><Top>0</Top></Field>
<Field><Name>lblDiem_chu</Name><Section>3</Section><Text>Điểm chữ</Text><Left>6000</Left><Top>0</Top></Field>
<Field><Name>Diem_chu</Name><Section>0</Section><Text>Diem_chu</Text><Calculated>-1</Calculated><Left>6000</Left><Top>0</Top></Field>
<Field><Name>fTBC</Name><Section>2</Section><Text>"TBC (thang 4): " &amp; TBCHT4 &amp; "   TBC (thang 10): " &amp; TBCHT10 &amp; "   Xếp loại: " &amp; Xep_loai4</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de3</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de4</Name><Section>2</Section><Text></Text><Left>5000</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangDiemToanKhoaMau3', '<Reports><Report><Name>BangDiemToanKhoaMau3</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>fSinh_vien</Name><Section>1</Section><Text>"Mã SV: " &amp; Ma_sv &amp; "   Họ tên: " &amp; Ho_ten</Text><Calculated>-1</Calculated><Left>0</Left><Top>1200</Top></Field>
<Field><Name>lblKy_hieu</Name><Section>3</Section><Text>Ký hiệu</Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Ky_hieu</Name><Section>0</Section><Text>Ky_hieu</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>lblTen_mon</Name><Section>3</Section><Text>Tên học phần</Text><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Ten_mon</Name><Section>0</Section><Text>Ten_mon</Text><Calculated>-1</Calculated><Left>1000</Left><Top>0</Top></Field>
<Field><Name>lblSo_hoc_trinh</Name><Section>3</Section><Text>Số TC</Text><Left>2000</Left><Top>0</Top></Field>
<Field><Name>So_hoc_trinh</Name><Section>0</Section><Text>So_hoc_trinh</Text><Calculated>-1</Calculated><Left>2000</Left><Top>0</Top></Field>
<Field><Name>lblHoc_ky</Name><Section>3</Section><Text>Học kỳ</Text><Left>3000</Left><Top>0</Top></Field>
<Field><Name>Hoc_ky</Name><Section>0</Section><Text>Hoc_ky</Text><Calculated>-1</Calculated><Left>3000</Left><Top>0</Top></Field>
<Field><Name>lblNam_hoc</Name><Section>3</Section><Text>Năm học</Text><Left>4000</Left><Top>0</Top></Field>
<Field><Name>Nam_hoc</Name><Section>0</Section><Text>Nam_hoc</Text><Calculated>-1</Calculated><Left>4000</Left><Top>0</Top></Field>
<Field><Name>lblTBCHP</Name><Section>3</Section><Text>Điểm</Text><Left>5000</Left><Top>0</Top></Field>
<Field><Name>TBCHP</Name><Section>0</Section><Text>TBCHP</Text><Calculated>-1</Calculated><Left>5000</Left><Top>0</Top></Field>
<Field><Name>lblDiem_chu</Name><Section>3</Section><Text>Điểm chữ</Text><Left>6000</Left><Top>0</Top></Field>
<Field><Name>Diem_chu</Name><Section>0</Section><Text>Diem_chu</Text><Calculated>-1</Calculated><Left>6000</Left><Top>0</Top></Field>
<Field><Name>fTBC</Name><Section>2</Section><Text>"TBC (thang 4): " &amp; TBCHT4 &amp; "   TBC (thang 10): " &amp; TBCHT10 &amp; "   Xếp loại: " &amp; Xep_loai4</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de3</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de4</Name><Section>2</Section><Text></Text><Left>5000</Left><Top>600</Top></Field>
</Fields></Report></Reports>')
ON CONFLICT DO NOTHING;

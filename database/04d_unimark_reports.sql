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

-- The lists and sheets the other print buttons of 004 ask for by name through frmReportView: the titles
-- the code fills, no detail field (the report stand-in then lists every column of each data row),
-- the signatures.
INSERT INTO svBaoCaoNoiDung (Ten_bao_cao, Noi_dung) VALUES
('BangChamDiemThiHocPhanLyThuyet', '<Reports><Report><Name>BangChamDiemThiHocPhanLyThuyet</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangChamDiemThiHocPhanLyThuyetTrungCap', '<Reports><Report><Name>BangChamDiemThiHocPhanLyThuyetTrungCap</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangChamDiemThiVanDapTheoPhongThi', '<Reports><Report><Name>BangChamDiemThiVanDapTheoPhongThi</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangDiemDanhTrenLop', '<Reports><Report><Name>BangDiemDanhTrenLop</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangDiemHocKyTinChiEn', '<Reports><Report><Name>BangDiemHocKyTinChiEn</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangDiemNamHocTinChiEn', '<Reports><Report><Name>BangDiemNamHocTinChiEn</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangDiemQuaTrinhMacDinh', '<Reports><Report><Name>BangDiemQuaTrinhMacDinh</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangDiemQuaTrinhMacDinhTrungCap', '<Reports><Report><Name>BangDiemQuaTrinhMacDinhTrungCap</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangDiemThiGhepPhachDayDuNienChe', '<Reports><Report><Name>BangDiemThiGhepPhachDayDuNienChe</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangDiemThiGhepPhachDayDuTinChi', '<Reports><Report><Name>BangDiemThiGhepPhachDayDuTinChi</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangDiemThiSoChu', '<Reports><Report><Name>BangDiemThiSoChu</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangDiemThiSoChuGhepPhach', '<Reports><Report><Name>BangDiemThiSoChuGhepPhach</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangDiemThi_DotThi', '<Reports><Report><Name>BangDiemThi_DotThi</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangDiemToanKhoaNienCheEn', '<Reports><Report><Name>BangDiemToanKhoaNienCheEn</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangDiemToanKhoaNienChe_TotNghiep', '<Reports><Report><Name>BangDiemToanKhoaNienChe_TotNghiep</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangDiemToanKhoaTinChiEn', '<Reports><Report><Name>BangDiemToanKhoaTinChiEn</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangDiemToanKhoaTinChi_TotNghiep', '<Reports><Report><Name>BangDiemToanKhoaTinChi_TotNghiep</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangDiemTotNghiepNienChe', '<Reports><Report><Name>BangDiemTotNghiepNienChe</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangDiemTotNghiepNienChe2', '<Reports><Report><Name>BangDiemTotNghiepNienChe2</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangDiemTotNghiepNienCheMau2', '<Reports><Report><Name>BangDiemTotNghiepNienCheMau2</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangDiemTotNghiepTinChi', '<Reports><Report><Name>BangDiemTotNghiepTinChi</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangDiemTotNghiepTinChiChuaTN', '<Reports><Report><Name>BangDiemTotNghiepTinChiChuaTN</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangKetQuaDiemQuaTrinhHocPhanLyThuyetNienChe', '<Reports><Report><Name>BangKetQuaDiemQuaTrinhHocPhanLyThuyetNienChe</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangKetQuaDiemQuaTrinhHocPhanLyThuyetNienCheKhongCoTBCBP', '<Reports><Report><Name>BangKetQuaDiemQuaTrinhHocPhanLyThuyetNienCheKhongCoTBCBP</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangKetQuaDiemTuiThi', '<Reports><Report><Name>BangKetQuaDiemTuiThi</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangTongHopPhachDiem', '<Reports><Report><Name>BangTongHopPhachDiem</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('ChuongTrinhDaoTaoKhoiKienThuc', '<Reports><Report><Name>ChuongTrinhDaoTaoKhoiKienThuc</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('ChuongTrinhDaoTaotheoky', '<Reports><Report><Name>ChuongTrinhDaoTaotheoky</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DSSV_Mau2', '<Reports><Report><Name>DSSV_Mau2</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachChuaTotNghiep', '<Reports><Report><Name>DanhSachChuaTotNghiep</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachChuaTotNghiep40', '<Reports><Report><Name>DanhSachChuaTotNghiep40</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachChuaTotNghiepMau2', '<Reports><Report><Name>DanhSachChuaTotNghiepMau2</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachChuaTotNghiep_LT', '<Reports><Report><Name>DanhSachChuaTotNghiep_LT</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachDangKyXetTNTongHop', '<Reports><Report><Name>DanhSachDangKyXetTNTongHop</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachDiemDanhLopTinChi', '<Reports><Report><Name>DanhSachDiemDanhLopTinChi</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachDuThiTotNghiep', '<Reports><Report><Name>DanhSachDuThiTotNghiep</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachDuocCapChiTietCanBo', '<Reports><Report><Name>DanhSachDuocCapChiTietCanBo</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachDuocCapTongHopCanBo', '<Reports><Report><Name>DanhSachDuocCapTongHopCanBo</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachHocLaiDangKyTongHop', '<Reports><Report><Name>DanhSachHocLaiDangKyTongHop</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachHocLaiNhieuHocPhan', '<Reports><Report><Name>DanhSachHocLaiNhieuHocPhan</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachHocLaiTungHocPhan', '<Reports><Report><Name>DanhSachHocLaiTungHocPhan</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachLamLuanVan', '<Reports><Report><Name>DanhSachLamLuanVan</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachLuanVanDeTaiCaoHoc', '<Reports><Report><Name>DanhSachLuanVanDeTaiCaoHoc</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachNoThiTotNghiep', '<Reports><Report><Name>DanhSachNoThiTotNghiep</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachPhanCongThucTapTotNghiep', '<Reports><Report><Name>DanhSachPhanCongThucTapTotNghiep</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachPhongThi', '<Reports><Report><Name>DanhSachPhongThi</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachPhongThiCaDot', '<Reports><Report><Name>DanhSachPhongThiCaDot</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachPhongThiLan2', '<Reports><Report><Name>DanhSachPhongThiLan2</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachPhongThiTotNghiep', '<Reports><Report><Name>DanhSachPhongThiTotNghiep</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachPhongThi_MonLyThuyet_ChuyenNghiep', '<Reports><Report><Name>DanhSachPhongThi_MonLyThuyet_ChuyenNghiep</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachPhongThi_MonThucHanh', '<Reports><Report><Name>DanhSachPhongThi_MonThucHanh</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachSinhVien', '<Reports><Report><Name>DanhSachSinhVien</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachSinhVienChuaCapChungChi', '<Reports><Report><Name>DanhSachSinhVienChuaCapChungChi</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachSinhVienDaCapChungChi', '<Reports><Report><Name>DanhSachSinhVienDaCapChungChi</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachSinhVienKhongDuDieuKienDuThi', '<Reports><Report><Name>DanhSachSinhVienKhongDuDieuKienDuThi</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachSinhVienNhieuLop', '<Reports><Report><Name>DanhSachSinhVienNhieuLop</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachSinhvienDangkyNganh2', '<Reports><Report><Name>DanhSachSinhvienDangkyNganh2</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachThiCaiThienDangKyTongHop', '<Reports><Report><Name>DanhSachThiCaiThienDangKyTongHop</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachThiCaiThienDiem', '<Reports><Report><Name>DanhSachThiCaiThienDiem</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachThiLaiNhieuHocPhan', '<Reports><Report><Name>DanhSachThiLaiNhieuHocPhan</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachThiLaiTungHocPhan', '<Reports><Report><Name>DanhSachThiLaiTungHocPhan</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachThiTheoLopHanhChinh', '<Reports><Report><Name>DanhSachThiTheoLopHanhChinh</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachThiTotNghiep', '<Reports><Report><Name>DanhSachThiTotNghiep</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachThoiHoc', '<Reports><Report><Name>DanhSachThoiHoc</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachThoiHocCanhBaoChiTiet', '<Reports><Report><Name>DanhSachThoiHocCanhBaoChiTiet</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachThoiHocCanhBaoChiTietA4Ngang', '<Reports><Report><Name>DanhSachThoiHocCanhBaoChiTietA4Ngang</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachThoiHocCanhBaoTongHop', '<Reports><Report><Name>DanhSachThoiHocCanhBaoTongHop</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachThoiHocChiTiet', '<Reports><Report><Name>DanhSachThoiHocChiTiet</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachThoiHocChiTietA4Ngang', '<Reports><Report><Name>DanhSachThoiHocChiTietA4Ngang</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachThoiHocTongHop', '<Reports><Report><Name>DanhSachThoiHocTongHop</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachTongHopTotNghiep', '<Reports><Report><Name>DanhSachTongHopTotNghiep</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachTongHopXetLenLop', '<Reports><Report><Name>DanhSachTongHopXetLenLop</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachTotNghiep', '<Reports><Report><Name>DanhSachTotNghiep</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachTotNghiep25', '<Reports><Report><Name>DanhSachTotNghiep25</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachTotNghiep40', '<Reports><Report><Name>DanhSachTotNghiep40</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachTotNghiepKhenThuong', '<Reports><Report><Name>DanhSachTotNghiepKhenThuong</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachTotNghiepMau2', '<Reports><Report><Name>DanhSachTotNghiepMau2</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachTotNghiepMau3', '<Reports><Report><Name>DanhSachTotNghiepMau3</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachTotNghiepMau4', '<Reports><Report><Name>DanhSachTotNghiepMau4</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachTotNghiepMau5', '<Reports><Report><Name>DanhSachTotNghiepMau5</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachTotNghiepMau6', '<Reports><Report><Name>DanhSachTotNghiepMau6</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachTotNghiep_LT', '<Reports><Report><Name>DanhSachTotNghiep_LT</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhSachTotNghiep_LT_TC', '<Reports><Report><Name>DanhSachTotNghiep_LT_TC</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhsachNganh2TongHop', '<Reports><Report><Name>DanhsachNganh2TongHop</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhsachghepsophachSBDvadiem', '<Reports><Report><Name>DanhsachghepsophachSBDvadiem</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhsachghepsophachvaSBD', '<Reports><Report><Name>DanhsachghepsophachvaSBD</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('Danhsachgoisinhvienphongthi', '<Reports><Report><Name>Danhsachgoisinhvienphongthi</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('Danhsachphongthi', '<Reports><Report><Name>Danhsachphongthi</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('Danhsachsinhviennhieulop', '<Reports><Report><Name>Danhsachsinhviennhieulop</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('DanhsachvaodiemtheoSBD', '<Reports><Report><Name>DanhsachvaodiemtheoSBD</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('Danhsachvaodiemtheosophach', '<Reports><Report><Name>Danhsachvaodiemtheosophach</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('GiayChungNhanHoanThanhChuongTrinhDaoTao', '<Reports><Report><Name>GiayChungNhanHoanThanhChuongTrinhDaoTao</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('GiayChungNhanTotNghiep', '<Reports><Report><Name>GiayChungNhanTotNghiep</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('GiayXacNhanBangDiem10', '<Reports><Report><Name>GiayXacNhanBangDiem10</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('GiayXacNhanBangDiem10Mau2', '<Reports><Report><Name>GiayXacNhanBangDiem10Mau2</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('KetQuaHocTapTinChi_3DauDiem_TotNghiep', '<Reports><Report><Name>KetQuaHocTapTinChi_3DauDiem_TotNghiep</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('KhongDuKieuKienDuThiNhieuHocPhan', '<Reports><Report><Name>KhongDuKieuKienDuThiNhieuHocPhan</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('KhongDuKieuKienDuThiTungHocPhan', '<Reports><Report><Name>KhongDuKieuKienDuThiTungHocPhan</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('KhongDuKieuKienDuThiTungHocPhan1', '<Reports><Report><Name>KhongDuKieuKienDuThiTungHocPhan1</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('MauChungChi', '<Reports><Report><Name>MauChungChi</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('QuyetDinhThoiHoc', '<Reports><Report><Name>QuyetDinhThoiHoc</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('RpDanhSachSinhVien1', '<Reports><Report><Name>RpDanhSachSinhVien1</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('RpDanhSachSinhVien2', '<Reports><Report><Name>RpDanhSachSinhVien2</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('RpDanhSachSinhVien_HocTap', '<Reports><Report><Name>RpDanhSachSinhVien_HocTap</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('ThiVanDap', '<Reports><Report><Name>ThiVanDap</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('ToChucThiTongHopTheoMonThi', '<Reports><Report><Name>ToChucThiTongHopTheoMonThi</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('ToChucThiTongHopTheopGiamThi', '<Reports><Report><Name>ToChucThiTongHopTheopGiamThi</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('ToChucThiTongHopTheopPhongThi', '<Reports><Report><Name>ToChucThiTongHopTheopPhongThi</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('TocChucThiThuCongHoiPhach', '<Reports><Report><Name>TocChucThiThuCongHoiPhach</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('TocChucThiThuCongHoiPhachDayDu', '<Reports><Report><Name>TocChucThiThuCongHoiPhachDayDu</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('TongHopKetQuaTongHopTheoHocKy', '<Reports><Report><Name>TongHopKetQuaTongHopTheoHocKy</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('TongHopSinhVienHocLaiCacHocPhan', '<Reports><Report><Name>TongHopSinhVienHocLaiCacHocPhan</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('TongHopSinhVienThiLaiCacHocPhan', '<Reports><Report><Name>TongHopSinhVienThiLaiCacHocPhan</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('rpBienBanThi', '<Reports><Report><Name>rpBienBanThi</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>')
ON CONFLICT DO NOTHING;

-- The other summaries (with component marks, A3 sheets of the whole course and the accumulated ones):
-- as the summaries above.
INSERT INTO svBaoCaoNoiDung (Ten_bao_cao, Noi_dung) VALUES
('TongHopKetQuaDiemTheoHocKyA3_Ngang_HienThiDiem_QuaTrinh', '<Reports><Report><Name>TongHopKetQuaDiemTheoHocKyA3_Ngang_HienThiDiem_QuaTrinh</Name><Fields>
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
('TongHopKetQuaDiemTheoHocKyA4Ngang_HienThiDiem_QuaTrinh', '<Reports><Report><Name>TongHopKetQuaDiemTheoHocKyA4Ngang_HienThiDiem_QuaTrinh</Name><Fields>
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
('TongHopKetQuaDiemTheoHocKyA4Ngang_HienThiDiem_QuaTrinh_NoiVu', '<Reports><Report><Name>TongHopKetQuaDiemTheoHocKyA4Ngang_HienThiDiem_QuaTrinh_NoiVu</Name><Fields>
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
('TongHopKetQuaDiemTheoToanKhoaA3_CacDauDiem', '<Reports><Report><Name>TongHopKetQuaDiemTheoToanKhoaA3_CacDauDiem</Name><Fields>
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
('TongHopKetQuaDiemTheoToanKhoaA42ToSo2', '<Reports><Report><Name>TongHopKetQuaDiemTheoToanKhoaA42ToSo2</Name><Fields>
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
('TongHopKetQuaDiemTheoToanKhoaTichLuyA3', '<Reports><Report><Name>TongHopKetQuaDiemTheoToanKhoaTichLuyA3</Name><Fields>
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
('TongHopKetQuaDiemTheoToanKhoaA34ToSo1', '<Reports><Report><Name>TongHopKetQuaDiemTheoToanKhoaA34ToSo1</Name><Fields>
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
('TongHopKetQuaDiemTheoToanKhoaA34ToSo2', '<Reports><Report><Name>TongHopKetQuaDiemTheoToanKhoaA34ToSo2</Name><Fields>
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
('TongHopKetQuaDiemTheoToanKhoaA34ToSo3', '<Reports><Report><Name>TongHopKetQuaDiemTheoToanKhoaA34ToSo3</Name><Fields>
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
('TongHopKetQuaDiemTheoToanKhoaA34ToSo4', '<Reports><Report><Name>TongHopKetQuaDiemTheoToanKhoaA34ToSo4</Name><Fields>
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
('TongHopKetQuaDiemTheoToanKhoaA34ToSo5', '<Reports><Report><Name>TongHopKetQuaDiemTheoToanKhoaA34ToSo5</Name><Fields>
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
('TongHopKetQuaDiemTheoToanKhoaA34ToSo6', '<Reports><Report><Name>TongHopKetQuaDiemTheoToanKhoaA34ToSo6</Name><Fields>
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
</Fields></Report></Reports>')
ON CONFLICT DO NOTHING;

-- Component-mark and exam-mark sheets of a class (the mark entry and lock windows' prints): titles, a
-- line a student (the code adds a column a component), the signatures; the classification statistics.
INSERT INTO svBaoCaoNoiDung (Ten_bao_cao, Noi_dung) VALUES
('BangChamDiemHocPhanThucHanh', '<Reports><Report><Name>BangChamDiemHocPhanThucHanh</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>lblMa_sv</Name><Section>3</Section><Text>Mã SV</Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>lblHo_ten</Name><Section>3</Section><Text>Họ tên</Text><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Le_trai</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>0</Top><Height>1335</Height><Visible>0</Visible></Field>
<Field><Name>Do_rong</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>885</Top><Width>7800</Width><Visible>0</Visible></Field>
<Field><Name>Ma_sv</Name><Section>0</Section><Text>Ma_sv</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>Ho_ten</Name><Section>0</Section><Text>Ho_ten</Text><Calculated>-1</Calculated><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangDiemQuaTrinhBienDong', '<Reports><Report><Name>BangDiemQuaTrinhBienDong</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>lblMa_sv</Name><Section>3</Section><Text>Mã SV</Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>lblHo_ten</Name><Section>3</Section><Text>Họ tên</Text><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Le_trai</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>0</Top><Height>1335</Height><Visible>0</Visible></Field>
<Field><Name>Do_rong</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>885</Top><Width>7800</Width><Visible>0</Visible></Field>
<Field><Name>Ma_sv</Name><Section>0</Section><Text>Ma_sv</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>Ho_ten</Name><Section>0</Section><Text>Ho_ten</Text><Calculated>-1</Calculated><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangDiemQuaTrinhBienDongA4Ngang', '<Reports><Report><Name>BangDiemQuaTrinhBienDongA4Ngang</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>lblMa_sv</Name><Section>3</Section><Text>Mã SV</Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>lblHo_ten</Name><Section>3</Section><Text>Họ tên</Text><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Le_trai</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>0</Top><Height>1335</Height><Visible>0</Visible></Field>
<Field><Name>Do_rong</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>885</Top><Width>7800</Width><Visible>0</Visible></Field>
<Field><Name>Ma_sv</Name><Section>0</Section><Text>Ma_sv</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>Ho_ten</Name><Section>0</Section><Text>Ho_ten</Text><Calculated>-1</Calculated><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangDiemQuaTrinhNhomThanhPhan', '<Reports><Report><Name>BangDiemQuaTrinhNhomThanhPhan</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>lblMa_sv</Name><Section>3</Section><Text>Mã SV</Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>lblHo_ten</Name><Section>3</Section><Text>Họ tên</Text><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Le_trai</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>0</Top><Height>1335</Height><Visible>0</Visible></Field>
<Field><Name>Do_rong</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>885</Top><Width>7800</Width><Visible>0</Visible></Field>
<Field><Name>Ma_sv</Name><Section>0</Section><Text>Ma_sv</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>Ho_ten</Name><Section>0</Section><Text>Ho_ten</Text><Calculated>-1</Calculated><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangDiemQuaTrinhNhomThanhPhanThi', '<Reports><Report><Name>BangDiemQuaTrinhNhomThanhPhanThi</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>lblMa_sv</Name><Section>3</Section><Text>Mã SV</Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>lblHo_ten</Name><Section>3</Section><Text>Họ tên</Text><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Le_trai</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>0</Top><Height>1335</Height><Visible>0</Visible></Field>
<Field><Name>Do_rong</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>885</Top><Width>7800</Width><Visible>0</Visible></Field>
<Field><Name>Ma_sv</Name><Section>0</Section><Text>Ma_sv</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>Ho_ten</Name><Section>0</Section><Text>Ho_ten</Text><Calculated>-1</Calculated><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangDiemQuaTrinhNhomThanhPhanThi_MonLT_ThucHanh', '<Reports><Report><Name>BangDiemQuaTrinhNhomThanhPhanThi_MonLT_ThucHanh</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>lblMa_sv</Name><Section>3</Section><Text>Mã SV</Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>lblHo_ten</Name><Section>3</Section><Text>Họ tên</Text><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Le_trai</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>0</Top><Height>1335</Height><Visible>0</Visible></Field>
<Field><Name>Do_rong</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>885</Top><Width>7800</Width><Visible>0</Visible></Field>
<Field><Name>Ma_sv</Name><Section>0</Section><Text>Ma_sv</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>Ho_ten</Name><Section>0</Section><Text>Ho_ten</Text><Calculated>-1</Calculated><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangKetQuaDiemQuaTrinhHocPhanLyThuyetNienCheTrungCap', '<Reports><Report><Name>BangKetQuaDiemQuaTrinhHocPhanLyThuyetNienCheTrungCap</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>lblMa_sv</Name><Section>3</Section><Text>Mã SV</Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>lblHo_ten</Name><Section>3</Section><Text>Họ tên</Text><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Le_trai</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>0</Top><Height>1335</Height><Visible>0</Visible></Field>
<Field><Name>Do_rong</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>885</Top><Width>7800</Width><Visible>0</Visible></Field>
<Field><Name>Ma_sv</Name><Section>0</Section><Text>Ma_sv</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>Ho_ten</Name><Section>0</Section><Text>Ho_ten</Text><Calculated>-1</Calculated><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangKetQuaDiemQuaTrinhHocPhanLyThuyetThucHanh', '<Reports><Report><Name>BangKetQuaDiemQuaTrinhHocPhanLyThuyetThucHanh</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>lblMa_sv</Name><Section>3</Section><Text>Mã SV</Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>lblHo_ten</Name><Section>3</Section><Text>Họ tên</Text><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Le_trai</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>0</Top><Height>1335</Height><Visible>0</Visible></Field>
<Field><Name>Do_rong</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>885</Top><Width>7800</Width><Visible>0</Visible></Field>
<Field><Name>Ma_sv</Name><Section>0</Section><Text>Ma_sv</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>Ho_ten</Name><Section>0</Section><Text>Ho_ten</Text><Calculated>-1</Calculated><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiMotLop', '<Reports><Report><Name>BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiMotLop</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>lblMa_sv</Name><Section>3</Section><Text>Mã SV</Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>lblHo_ten</Name><Section>3</Section><Text>Họ tên</Text><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Le_trai</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>0</Top><Height>1335</Height><Visible>0</Visible></Field>
<Field><Name>Do_rong</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>885</Top><Width>7800</Width><Visible>0</Visible></Field>
<Field><Name>Ma_sv</Name><Section>0</Section><Text>Ma_sv</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>Ho_ten</Name><Section>0</Section><Text>Ho_ten</Text><Calculated>-1</Calculated><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiMotLopA4Ngang', '<Reports><Report><Name>BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiMotLopA4Ngang</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>lblMa_sv</Name><Section>3</Section><Text>Mã SV</Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>lblHo_ten</Name><Section>3</Section><Text>Họ tên</Text><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Le_trai</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>0</Top><Height>1335</Height><Visible>0</Visible></Field>
<Field><Name>Do_rong</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>885</Top><Width>7800</Width><Visible>0</Visible></Field>
<Field><Name>Ma_sv</Name><Section>0</Section><Text>Ma_sv</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>Ho_ten</Name><Section>0</Section><Text>Ho_ten</Text><Calculated>-1</Calculated><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiMotLop_chamdiem', '<Reports><Report><Name>BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiMotLop_chamdiem</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>lblMa_sv</Name><Section>3</Section><Text>Mã SV</Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>lblHo_ten</Name><Section>3</Section><Text>Họ tên</Text><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Le_trai</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>0</Top><Height>1335</Height><Visible>0</Visible></Field>
<Field><Name>Do_rong</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>885</Top><Width>7800</Width><Visible>0</Visible></Field>
<Field><Name>Ma_sv</Name><Section>0</Section><Text>Ma_sv</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>Ho_ten</Name><Section>0</Section><Text>Ho_ten</Text><Calculated>-1</Calculated><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiNhieuLop', '<Reports><Report><Name>BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiNhieuLop</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>lblMa_sv</Name><Section>3</Section><Text>Mã SV</Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>lblHo_ten</Name><Section>3</Section><Text>Họ tên</Text><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Le_trai</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>0</Top><Height>1335</Height><Visible>0</Visible></Field>
<Field><Name>Do_rong</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>885</Top><Width>7800</Width><Visible>0</Visible></Field>
<Field><Name>Ma_sv</Name><Section>0</Section><Text>Ma_sv</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>Ho_ten</Name><Section>0</Section><Text>Ho_ten</Text><Calculated>-1</Calculated><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiNhieuLop_chamdiem', '<Reports><Report><Name>BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiNhieuLop_chamdiem</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>lblMa_sv</Name><Section>3</Section><Text>Mã SV</Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>lblHo_ten</Name><Section>3</Section><Text>Họ tên</Text><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Le_trai</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>0</Top><Height>1335</Height><Visible>0</Visible></Field>
<Field><Name>Do_rong</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>885</Top><Width>7800</Width><Visible>0</Visible></Field>
<Field><Name>Ma_sv</Name><Section>0</Section><Text>Ma_sv</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>Ho_ten</Name><Section>0</Section><Text>Ho_ten</Text><Calculated>-1</Calculated><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangKetQuaDiemQuaTrinhHocPhanThucHanhNienChe', '<Reports><Report><Name>BangKetQuaDiemQuaTrinhHocPhanThucHanhNienChe</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>lblMa_sv</Name><Section>3</Section><Text>Mã SV</Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>lblHo_ten</Name><Section>3</Section><Text>Họ tên</Text><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Le_trai</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>0</Top><Height>1335</Height><Visible>0</Visible></Field>
<Field><Name>Do_rong</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>885</Top><Width>7800</Width><Visible>0</Visible></Field>
<Field><Name>Ma_sv</Name><Section>0</Section><Text>Ma_sv</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>Ho_ten</Name><Section>0</Section><Text>Ho_ten</Text><Calculated>-1</Calculated><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangKetQuaDiemQuaTrinhHocPhanThucHanhTinChiMotLop', '<Reports><Report><Name>BangKetQuaDiemQuaTrinhHocPhanThucHanhTinChiMotLop</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>lblMa_sv</Name><Section>3</Section><Text>Mã SV</Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>lblHo_ten</Name><Section>3</Section><Text>Họ tên</Text><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Le_trai</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>0</Top><Height>1335</Height><Visible>0</Visible></Field>
<Field><Name>Do_rong</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>885</Top><Width>7800</Width><Visible>0</Visible></Field>
<Field><Name>Ma_sv</Name><Section>0</Section><Text>Ma_sv</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>Ho_ten</Name><Section>0</Section><Text>Ho_ten</Text><Calculated>-1</Calculated><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('BangKetQuaDiemQuaTrinhHocPhanThucHanhTinChiNhieuLop', '<Reports><Report><Name>BangKetQuaDiemQuaTrinhHocPhanThucHanhTinChiNhieuLop</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>lblMa_sv</Name><Section>3</Section><Text>Mã SV</Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>lblHo_ten</Name><Section>3</Section><Text>Họ tên</Text><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Le_trai</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>0</Top><Height>1335</Height><Visible>0</Visible></Field>
<Field><Name>Do_rong</Name><Section>3</Section><Text></Text><Left>6034</Left><Top>885</Top><Width>7800</Width><Visible>0</Visible></Field>
<Field><Name>Ma_sv</Name><Section>0</Section><Text>Ma_sv</Text><Calculated>-1</Calculated><Left>0</Left><Top>0</Top></Field>
<Field><Name>Ho_ten</Name><Section>0</Section><Text>Ho_ten</Text><Calculated>-1</Calculated><Left>1000</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('ThongKeKetQuaHocTapTheoLop', '<Reports><Report><Name>ThongKeKetQuaHocTapTheoLop</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('ThongKeKetQuaHocTapTheoLopMau2', '<Reports><Report><Name>ThongKeKetQuaHocTapTheoLopMau2</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('ThongKeKetQuaHocTapTheoLopMau3', '<Reports><Report><Name>ThongKeKetQuaHocTapTheoLopMau3</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>'),
('ThongKeKetQuaHocTapTheoLopMau4', '<Reports><Report><Name>ThongKeKetQuaHocTapTheoLopMau4</Name><Fields>
<Field><Name>Tieu_de_Ten_truong</Name><Section>1</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de1</Name><Section>1</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de2</Name><Section>1</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
<Field><Name>Tieu_de3</Name><Section>1</Section><Text></Text><Left>0</Left><Top>900</Top></Field>
<Field><Name>Tieu_de4</Name><Section>1</Section><Text></Text><Left>0</Left><Top>1200</Top></Field>
<Field><Name>Tieu_de_noi_ky</Name><Section>2</Section><Text></Text><Left>0</Left><Top>0</Top></Field>
<Field><Name>Tieu_de_chuc_danh1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>300</Top></Field>
<Field><Name>Tieu_de_nguoi_ky1</Name><Section>2</Section><Text></Text><Left>0</Left><Top>600</Top></Field>
</Fields></Report></Reports>')
ON CONFLICT DO NOTHING;

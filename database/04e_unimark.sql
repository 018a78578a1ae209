-- 004 second-major list (frmDanhSachSinhVienNganh2): the graduation and ranking of each student's
-- second major, which its status filter reads (Ra_truong_nganh2 > 0 graduated, ID_xep_hang).
ALTER TABLE svDanhSachNganh2 ADD COLUMN IF NOT EXISTS Ra_truong_nganh2 integer NOT NULL DEFAULT 0;
ALTER TABLE svDanhSachNganh2 ADD COLUMN IF NOT EXISTS ID_xep_hang integer NOT NULL DEFAULT 0;

-- Loaded last: the administrator's role holds every right that the files before this one define.
INSERT INTO htVaiTroQuyen (ID_vai_tro, ID_quyen, Them, Sua, Xoa)
SELECT 1, ID_quyen, 1, 1, 1 FROM htQuyen
ON CONFLICT DO NOTHING;

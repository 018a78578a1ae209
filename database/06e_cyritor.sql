-- CYRITOR (006), jobs of the staff and search menus.
-- The fields the advanced search shows (group 101, general data) until a user chooses his own.
INSERT INTO htHienThiTruongMacDinh (FieldGroup, FieldID, STT)
SELECT 101, f, n FROM (VALUES ('Ma_can_bo', 1), ('Ho_ten', 2), ('Ngay_sinh', 3), ('Ten_phong_ban', 4)) v(f, n)
WHERE NOT EXISTS (SELECT 1 FROM htHienThiTruongMacDinh WHERE FieldGroup = 101);

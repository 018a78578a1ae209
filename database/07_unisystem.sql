-- 002 UniSystem, loaded after the regulation parameters (04b_unimark.sql, Quy_che 0 = every
-- regulation) and the programmes (05_catalogue.sql): the regulation parameters window lists and
-- edits the parameters of each regulation the programmes follow (svHe.Quy_che), so each such
-- regulation gets its own copy of the general parameters, which the marks rules read before them.
INSERT INTO svThamSoQuyChe (Quy_che, Nhom_quy_che, Ma_tham_so, Ten_tham_so, Gia_tri, Active)
SELECT h.Quy_che, p.Nhom_quy_che, p.Ma_tham_so, p.Ten_tham_so, p.Gia_tri, p.Active
FROM svThamSoQuyChe p CROSS JOIN (SELECT DISTINCT Quy_che FROM svHe WHERE Quy_che <> 0) h
WHERE p.Quy_che = 0
  AND NOT EXISTS (SELECT 1 FROM svThamSoQuyChe q WHERE q.Quy_che = h.Quy_che AND q.Ma_tham_so = p.Ma_tham_so);

Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>Decisions about people (hrQuyetDinh). A decision for many people is one row a person under one number.</summary>
    Partial Public Class QuyetDinh_BLL
        ''' <summary>
        ''' Decision kinds 0 to 7 get a text label; any other kind gets ''. The fragment reads alias
        ''' q, so it fits only queries that name hrQuyetDinh q.
        ''' </summary>
        Private Const TenLoai As String = "CASE q.Loai_quyet_dinh WHEN 0 THEN 'Nghỉ hưu' WHEN 1 THEN 'Nghỉ việc' WHEN 2 THEN 'Nghỉ thai sản' WHEN 3 THEN 'Nghỉ việc tạm thời' " & _
            "WHEN 4 THEN 'Thuyên chuyển' WHEN 5 THEN 'Xét lên lương' WHEN 6 THEN 'Trở lại làm việc' WHEN 7 THEN 'Hưởng phụ cấp thâm niên nghề' ELSE '' END AS Ten_Loai_quyet_dinh"
        Private Const Fields As String = "Loai_quyet_dinh, So_quyet_dinh, Ngay_quyet_dinh, Nguoi_ky_quyet_dinh, Don_vi_quyet_dinh, Noi_dung_quyet_dinh, Tu_ngay, Den_ngay, " & _
            "ID_phong_ban_cu, ID_phong_ban_moi, ID_trang_thai_lam_viec_cu, ID_trang_thai_lam_viec_moi, Ghi_chu"

        ''' <summary>The decisions of one person, with the kind, departments and work statuses as text.</summary>
        Public Function Load_QuyetDinh(ByVal ID_can_bo As Integer) As DataTable
            ' Old and new departments and statuses join the same tables under two aliases each.
            ' The LEFT JOINs give NULL text where no match exists. No ORDER BY is set.
            Return UDB.SelectTable("SELECT false AS Chon, q.*, " & TenLoai & ", pc.Ten_phong_ban AS Ten_phong_ban_cu, pm.Ten_phong_ban AS Ten_phong_ban_moi, " & _
                "tc.Trang_thai_lam_viec AS Trang_thai_lam_viec_cu, tm.Trang_thai_lam_viec AS Trang_thai_lam_viec_moi FROM hrQuyetDinh q " & _
                "LEFT JOIN hrPhongBan pc ON pc.ID_phong_ban = q.ID_phong_ban_cu LEFT JOIN hrPhongBan pm ON pm.ID_phong_ban = q.ID_phong_ban_moi " & _
                "LEFT JOIN hrTrangThaiLamViec tc ON tc.ID_trang_thai_lam_viec = q.ID_trang_thai_lam_viec_cu " & _
                "LEFT JOIN hrTrangThaiLamViec tm ON tm.ID_trang_thai_lam_viec = q.ID_trang_thai_lam_viec_moi WHERE q.ID_can_bo = @ID_can_bo", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        ''' <summary>The decisions numbered So_quyet_dinh, with the person each is about.</summary>
        Public Function Load_QuyetDinh_SoQD(ByVal So_quyet_dinh As String) As DataTable
            ' hrCanBoJoin sits between the join condition and WHERE with no spaces added, so it
            ' must carry its own. It must also supply aliases gt and pb. The inner join drops
            ' decisions whose person is absent from hrHoSoChinh.
            Return UDB.SelectTable("SELECT false AS Chon, q.*, " & TenLoai & ", hs.Ma_can_bo, hs.Ho_ten, hs.Ngay_sinh, gt.Gioi_tinh, pb.Ten_phong_ban FROM hrQuyetDinh q " & _
                "JOIN hrHoSoChinh hs ON hs.ID_can_bo = q.ID_can_bo" & hrCanBoJoin & "WHERE q.So_quyet_dinh = @So_quyet_dinh ORDER BY hs.Ho_ten", hrPar("@So_quyet_dinh", So_quyet_dinh))
        End Function

        ''' <summary>Whether the person already has a decision of this number and kind.</summary>
        Public Function CheckExist_hrQuyetDinh(ByVal obj As QuyetDinh) As Boolean
            ' Matches on person, number and kind, all taken from Params(obj, 0).
            Return UDB.SelectTable("SELECT 1 FROM hrQuyetDinh WHERE ID_can_bo = @ID_can_bo AND So_quyet_dinh = @So_quyet_dinh AND Loai_quyet_dinh = @Loai_quyet_dinh", _
                Params(obj, 0)).Rows.Count > 0
        End Function

        ''' <summary>Whether the person already has a retirement decision.</summary>
        Public Function CheckExist_QuyetDinh_NghiHuu(ByVal obj As QuyetDinh) As Boolean
            ' Any retirement decision counts, whatever its number.
            Return Load_QuyetDinh_LoaiQuyetDinhNghiHuu(obj.ID_can_bo).Rows.Count > 0
        End Function

        Public Function Load_QuyetDinh_LoaiQuyetDinhNghiHuu(ByVal ID_can_bo As Integer) As DataTable
            ' The kind comes from the QuyetDinh.LoaiQuyetDinh enum, cast to Integer. Rows come in
            ' ID order.
            Return UDB.SelectTable("SELECT * FROM hrQuyetDinh WHERE ID_can_bo = @ID_can_bo AND Loai_quyet_dinh = @Loai_quyet_dinh ORDER BY ID_quyet_dinh", _
                hrPar("@ID_can_bo", ID_can_bo), hrPar("@Loai_quyet_dinh", CInt(QuyetDinh.LoaiQuyetDinh.QuyetDinhNghiHuu)))
        End Function

        ''' <summary>Adds the decision and gives its ID.</summary>
        Public Function Insert_QuyetDinh(ByVal obj As QuyetDinh) As Integer
            ' The leading "@" plus the Replace turns Fields into parameter names. RETURNING makes
            ' the scalar the new ID.
            Return CInt(UDB.ExecuteScalar("INSERT INTO hrQuyetDinh (ID_can_bo, " & Fields & ", CreateUserName, CreateDate) VALUES (@ID_can_bo, @" & _
                Fields.Replace(", ", ", @") & ", @CreateUserName, LOCALTIMESTAMP) RETURNING ID_quyet_dinh", Params(obj, 0)))
        End Function

        Public Function Update_QuyetDinh(ByVal obj As QuyetDinh, ByVal ID_quyet_dinh As Integer) As Integer
            ' ID_can_bo is not in the SET list, so a decision stays with its person.
            Return UDB.Execute("UPDATE hrQuyetDinh SET Loai_quyet_dinh = @Loai_quyet_dinh, So_quyet_dinh = @So_quyet_dinh, Ngay_quyet_dinh = @Ngay_quyet_dinh, " & _
                "Nguoi_ky_quyet_dinh = @Nguoi_ky_quyet_dinh, Don_vi_quyet_dinh = @Don_vi_quyet_dinh, Noi_dung_quyet_dinh = @Noi_dung_quyet_dinh, Tu_ngay = @Tu_ngay, " & _
                "Den_ngay = @Den_ngay, ID_phong_ban_cu = @ID_phong_ban_cu, ID_phong_ban_moi = @ID_phong_ban_moi, ID_trang_thai_lam_viec_cu = @ID_trang_thai_lam_viec_cu, " & _
                "ID_trang_thai_lam_viec_moi = @ID_trang_thai_lam_viec_moi, Ghi_chu = @Ghi_chu, ModifyUserName = @ModifyUserName, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE ID_quyet_dinh = @ID_quyet_dinh", Params(obj, ID_quyet_dinh))
        End Function

        ''' <summary>Changes the common data of one row of a decision for many people.</summary>
        Public Function Update_QuyetDinh_SuaThongTin(ByVal ID_quyet_dinh As Integer, ByVal So_quyet_dinh As String, ByVal Ngay_quyet_dinh As Date, ByVal Tu_ngay As Date, _
                ByVal Den_ngay As Date, ByVal Don_vi_quyet_dinh As String, ByVal Nguoi_ky_quyet_dinh As String, ByVal Noi_dung_quyet_dinh As String, _
                ByVal Ghi_chu As String, ByVal ModifyUserName As String) As Integer
            ' Changes only the shared fields, leaving kind, departments and statuses as they are.
            ' It touches one row by ID, so changing a many-person decision means one call per row.
            Return UDB.Execute("UPDATE hrQuyetDinh SET So_quyet_dinh = @So_quyet_dinh, Ngay_quyet_dinh = @Ngay_quyet_dinh, Tu_ngay = @Tu_ngay, Den_ngay = @Den_ngay, " & _
                "Don_vi_quyet_dinh = @Don_vi_quyet_dinh, Nguoi_ky_quyet_dinh = @Nguoi_ky_quyet_dinh, Noi_dung_quyet_dinh = @Noi_dung_quyet_dinh, Ghi_chu = @Ghi_chu, " & _
                "ModifyUserName = @ModifyUserName, ModifyDate = LOCALTIMESTAMP WHERE ID_quyet_dinh = @ID_quyet_dinh", hrPar("@ID_quyet_dinh", ID_quyet_dinh), _
                hrPar("@So_quyet_dinh", So_quyet_dinh), hrPar("@Ngay_quyet_dinh", Ngay_quyet_dinh), hrPar("@Tu_ngay", Tu_ngay), hrPar("@Den_ngay", Den_ngay), _
                hrPar("@Don_vi_quyet_dinh", Don_vi_quyet_dinh), hrPar("@Nguoi_ky_quyet_dinh", Nguoi_ky_quyet_dinh), hrPar("@Noi_dung_quyet_dinh", Noi_dung_quyet_dinh), _
                hrPar("@Ghi_chu", Ghi_chu), hrPar("@ModifyUserName", ModifyUserName))
        End Function

        Public Function Delete_QuyetDinh(ByVal ID_quyet_dinh As Integer) As Integer
            ' Removes one row, which for a many-person decision is one person's part only.
            Return UDB.Execute("DELETE FROM hrQuyetDinh WHERE ID_quyet_dinh = @ID_quyet_dinh", hrPar("@ID_quyet_dinh", ID_quyet_dinh))
        End Function

        Private Function Params(ByVal obj As QuyetDinh, ByVal ID_quyet_dinh As Integer) As System.Data.SqlClient.SqlParameter()
            ' All named parameters for this class's statements. Insert and the existence check
            ' pass ID 0, which they do not use.
            Return New System.Data.SqlClient.SqlParameter() {hrPar("@ID_quyet_dinh", ID_quyet_dinh), hrPar("@ID_can_bo", obj.ID_can_bo), _
                hrPar("@Loai_quyet_dinh", obj.Loai_quyet_dinh), hrPar("@So_quyet_dinh", obj.So_quyet_dinh), hrPar("@Ngay_quyet_dinh", obj.Ngay_quyet_dinh), _
                hrPar("@Nguoi_ky_quyet_dinh", obj.Nguoi_ky_quyet_dinh), hrPar("@Don_vi_quyet_dinh", obj.Don_vi_quyet_dinh), hrPar("@Noi_dung_quyet_dinh", obj.Noi_dung_quyet_dinh), _
                hrPar("@Tu_ngay", obj.Tu_ngay), hrPar("@Den_ngay", obj.Den_ngay), hrPar("@ID_phong_ban_cu", obj.ID_phong_ban_cu), hrPar("@ID_phong_ban_moi", obj.ID_phong_ban_moi), _
                hrPar("@ID_trang_thai_lam_viec_cu", obj.ID_trang_thai_lam_viec_cu), hrPar("@ID_trang_thai_lam_viec_moi", obj.ID_trang_thai_lam_viec_moi), _
                hrPar("@Ghi_chu", obj.Ghi_chu), hrPar("@CreateUserName", obj.CreateUserName), hrPar("@ModifyUserName", obj.ModifyUserName)}
        End Function
    End Class
End Namespace

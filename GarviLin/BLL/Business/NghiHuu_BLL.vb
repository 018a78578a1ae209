Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>Retirements (hrNghiHuu): one a person, made by a retirement decision.</summary>
    Partial Public Class NghiHuu_BLL
        ''' <summary>The retired people of the departments in the comma-separated list, with their decision.</summary>
        Public Function Load_NghiHuu_List(ByVal ID_phong_ban_list As String) As DataTable
            ' A person is listed when either the current department in hrHoSoChinh or the
            ' department at retirement is in the list. For example, with "3,5", someone now in
            ' department 7 who retired from 5 appears. hrCanBoJoin is placed between two literals
            ' that add no spaces, so its text must begin and end with whitespace. Chon is false on
            ' every row, as a column for the caller to tick.
            Return UDB.SelectTable("SELECT false AS Chon, n.*, " & hrCanBoCot & ", cv.Ten_chuc_vu, cv.Ten_chuc_vu AS Chuc_vu_truoc_nghi_huu, pbn.Ten_phong_ban AS Ten_phong_ban_nghi_huu, " & _
                "q.So_quyet_dinh, q.Ngay_quyet_dinh, q.Noi_dung_quyet_dinh " & _
                "FROM hrNghiHuu n JOIN hrHoSoChinh hs ON hs.ID_can_bo = n.ID_can_bo" & hrCanBoJoin & "LEFT JOIN hrChucVu cv ON cv.ID_chuc_vu = n.ID_chuc_vu_truoc_khi_huu " & _
                "LEFT JOIN hrPhongBan pbn ON pbn.ID_phong_ban = n.ID_phong_ban_nghi_huu LEFT JOIN hrQuyetDinh q ON q.ID_quyet_dinh = n.ID_quyet_dinh_nghi_huu " & _
                "WHERE hs.ID_phong_ban = ANY(hr_id_list(@ID_phong_ban_list)) OR n.ID_phong_ban_nghi_huu = ANY(hr_id_list(@ID_phong_ban_list)) " & _
                "ORDER BY n.Ngay_nghi_huu, hs.Ho_ten", hrPar("@ID_phong_ban_list", ID_phong_ban_list))
        End Function

        ''' <summary>
        ''' True when the person already has any retirement row. Insert_NghiHuu does not check this
        ''' itself, so calling this first is what keeps one row per person.
        ''' </summary>
        Public Function CheckExist_hrNghiHuu(ByVal ID_can_bo As Integer) As Boolean
            Return UDB.SelectTable("SELECT 1 FROM hrNghiHuu WHERE ID_can_bo = @ID_can_bo", hrPar("@ID_can_bo", ID_can_bo)).Rows.Count > 0
        End Function

        Public Function Insert_NghiHuu(ByVal obj As NghiHuu) As Integer
            ' CreateDate is set by the database from LOCALTIMESTAMP, not taken from obj;
            ' @ModifyUserName in the array goes unused here.
            Return UDB.Execute("INSERT INTO hrNghiHuu (ID_can_bo, ID_quyet_dinh_nghi_huu, Nam_nghi_huu, Thang_nghi_huu, Dot_nghi_huu, Ngay_nghi_huu, ID_phong_ban_nghi_huu, " & _
                "ID_chuc_vu_truoc_khi_huu, Ly_do_nghi_huu, So_nam_dong_BHXH, CreateUserName, CreateDate) VALUES (@ID_can_bo, @ID_quyet_dinh_nghi_huu, @Nam_nghi_huu, " & _
                "@Thang_nghi_huu, @Dot_nghi_huu, @Ngay_nghi_huu, @ID_phong_ban_nghi_huu, @ID_chuc_vu_truoc_khi_huu, @Ly_do_nghi_huu, @So_nam_dong_BHXH, @CreateUserName, LOCALTIMESTAMP)", Params(obj))
        End Function

        ''' <summary>The retirement of the person obj.ID_can_bo.</summary>
        Public Function Update_NghiHuu(ByVal obj As NghiHuu) As Integer
            ' Every row of obj.ID_can_bo is rewritten, and the person cannot be changed by this
            ' statement. ModifyDate is set by the database, and @CreateUserName goes unused.
            Return UDB.Execute("UPDATE hrNghiHuu SET ID_quyet_dinh_nghi_huu = @ID_quyet_dinh_nghi_huu, Nam_nghi_huu = @Nam_nghi_huu, Thang_nghi_huu = @Thang_nghi_huu, " & _
                "Dot_nghi_huu = @Dot_nghi_huu, Ngay_nghi_huu = @Ngay_nghi_huu, ID_phong_ban_nghi_huu = @ID_phong_ban_nghi_huu, ID_chuc_vu_truoc_khi_huu = @ID_chuc_vu_truoc_khi_huu, " & _
                "Ly_do_nghi_huu = @Ly_do_nghi_huu, So_nam_dong_BHXH = @So_nam_dong_BHXH, ModifyUserName = @ModifyUserName, ModifyDate = LOCALTIMESTAMP WHERE ID_can_bo = @ID_can_bo", Params(obj))
        End Function

        ''' <summary>Puts the person's work status (hrHoSoChinh) to the status named "Nghỉ hưu" (hrTrangThaiLamViec).</summary>
        Public Function Update_TrangThai_NghiHuu(ByVal ID_can_bo As Integer) As Integer
            ' The status row is found by its exact name. If several rows have that name, the
            ' lowest ID wins; if none does, COALESCE writes back the person's current status, so
            ' nothing changes. No row is touched when no hrHoSoChinh row has that ID.
            Return UDB.Execute("UPDATE hrHoSoChinh SET ID_trang_thai_lam_viec = COALESCE((SELECT t.ID_trang_thai_lam_viec FROM hrTrangThaiLamViec t " & _
                "WHERE t.Trang_thai_lam_viec = 'Nghỉ hưu' ORDER BY t.ID_trang_thai_lam_viec LIMIT 1), ID_trang_thai_lam_viec) WHERE ID_can_bo = @ID_can_bo", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        Private Function Params(ByVal obj As NghiHuu) As System.Data.SqlClient.SqlParameter()
            ' One array serves both Insert and Update, and each statement uses only one of
            ' @CreateUserName and @ModifyUserName.
            Return New System.Data.SqlClient.SqlParameter() {hrPar("@ID_can_bo", obj.ID_can_bo), hrPar("@ID_quyet_dinh_nghi_huu", obj.ID_quyet_dinh_nghi_huu), _
                hrPar("@Nam_nghi_huu", obj.Nam_nghi_huu), hrPar("@Thang_nghi_huu", obj.Thang_nghi_huu), hrPar("@Dot_nghi_huu", obj.Dot_nghi_huu), _
                hrPar("@Ngay_nghi_huu", obj.Ngay_nghi_huu), hrPar("@ID_phong_ban_nghi_huu", obj.ID_phong_ban_nghi_huu), hrPar("@ID_chuc_vu_truoc_khi_huu", obj.ID_chuc_vu_truoc_khi_huu), _
                hrPar("@Ly_do_nghi_huu", obj.Ly_do_nghi_huu), hrPar("@So_nam_dong_BHXH", obj.So_nam_dong_BHXH), _
                hrPar("@CreateUserName", obj.CreateUserName), hrPar("@ModifyUserName", obj.ModifyUserName)}
        End Function
    End Class
End Namespace

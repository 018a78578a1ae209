Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>
    ''' The retirement review (hrXetNghiHuu): the people who may retire, their months of insurance
    ''' paid, and the people put on the list of a round (year, month, round number).
    ''' </summary>
    Partial Public Class XetNghiHuu_BLL
        ''' <summary>The people of the departments in the comma-separated list who have not retired, with their birth date and sex.</summary>
        Public Function LietKe_DanhSachCanBo_XetNghiHuu_Load_List(ByVal ID_phong_ban_list As String) As DataTable
            ' The inner query c is needed because the post, ID_chuc_vu, is computed by hrCanBoCot,
            ' and the outer join to hrChucVu can only use it once it is a column. People with any
            ' row in hrNghiHuu are excluded. Sorting by birth date lists the oldest first.
            Return UDB.SelectTable("SELECT c.*, cv.Ten_chuc_vu FROM (SELECT false AS Chon, hs.ID_can_bo, " & hrCanBoCot & ", hs.ID_phong_ban AS ID_don_vi " & _
                "FROM hrHoSoChinh hs" & hrCanBoJoin & "WHERE hs.ID_phong_ban = ANY(hr_id_list(@ID_phong_ban_list)) " & _
                "AND NOT EXISTS (SELECT 1 FROM hrNghiHuu n WHERE n.ID_can_bo = hs.ID_can_bo)) c LEFT JOIN hrChucVu cv ON cv.ID_chuc_vu = c.ID_chuc_vu " & _
                "ORDER BY c.Ngay_sinh, c.Ho_ten", hrPar("@ID_phong_ban_list", ID_phong_ban_list))
        End Function

        ''' <summary>The months of social insurance paid by each person of the departments (Tong_so_thang_dong_bao_hiem).</summary>
        Public Function TongHopThoiGianDongBaoHiem_Load_List(ByVal ID_phong_ban_list As String) As DataTable
            ' NULL month counts are taken as 0 before summing, so rows of 24, NULL and 36 give 60.
            ' The inner join leaves out people with no insurance rows at all; they are absent
            ' rather than listed with 0.
            Return UDB.SelectTable("SELECT b.ID_can_bo, SUM(COALESCE(b.So_thang_dong_bao_hiem, 0)) AS Tong_so_thang_dong_bao_hiem FROM hrBaoHiemQuanTrinh b " & _
                "JOIN hrHoSoChinh hs ON hs.ID_can_bo = b.ID_can_bo WHERE hs.ID_phong_ban = ANY(hr_id_list(@ID_phong_ban_list)) GROUP BY b.ID_can_bo", _
                hrPar("@ID_phong_ban_list", ID_phong_ban_list))
        End Function

        ''' <summary>The people already put on a retirement list, of the departments in the list.</summary>
        Public Function Load_XetNghiHuu_DanhSachDaXet_List(ByVal ID_phong_ban_list As String) As DataTable
            ' The round columns are also exposed under the short names Nam_xet, Thang_xet and
            ' Dot_xet. The post joined is the one held before retirement, given both as
            ' Ten_chuc_vu and as Chuc_vu_truoc_khi_xet_nghi_huu.
            Return UDB.SelectTable("SELECT false AS Chon, x.*, x.Nam_xet_nghi_huu AS Nam_xet, x.Thang_xet_nghi_huu AS Thang_xet, x.Dot_xet_nghi_huu AS Dot_xet, " & _
                hrCanBoCot & ", cv.Ten_chuc_vu, cv.Ten_chuc_vu AS Chuc_vu_truoc_khi_xet_nghi_huu FROM hrXetNghiHuu x JOIN hrHoSoChinh hs ON hs.ID_can_bo = x.ID_can_bo" & hrCanBoJoin & _
                "LEFT JOIN hrChucVu cv ON cv.ID_chuc_vu = x.ID_chuc_vu_truoc_khi_xet_nghi_huu WHERE hs.ID_phong_ban = ANY(hr_id_list(@ID_phong_ban_list)) " & _
                "ORDER BY x.Nam_xet_nghi_huu, x.Thang_xet_nghi_huu, x.Dot_xet_nghi_huu, hs.Ho_ten", hrPar("@ID_phong_ban_list", ID_phong_ban_list))
        End Function

        Public Function CheckExist_hrXetNghiHuu(ByVal ID_can_bo As Integer, ByVal Nam_xet_nghi_huu As Integer, ByVal Thang_xet_nghi_huu As Integer, ByVal Dot_xet_nghi_huu As Integer) As Boolean
            ' True when the person already has an entry in that year, month and round number.
            Return UDB.SelectTable("SELECT 1 FROM hrXetNghiHuu WHERE ID_can_bo = @ID_can_bo AND Nam_xet_nghi_huu = @Nam_xet_nghi_huu AND Thang_xet_nghi_huu = @Thang_xet_nghi_huu " & _
                "AND Dot_xet_nghi_huu = @Dot_xet_nghi_huu", hrPar("@ID_can_bo", ID_can_bo), hrPar("@Nam_xet_nghi_huu", Nam_xet_nghi_huu), _
                hrPar("@Thang_xet_nghi_huu", Thang_xet_nghi_huu), hrPar("@Dot_xet_nghi_huu", Dot_xet_nghi_huu)).Rows.Count > 0
        End Function

        Public Function Insert_XetNghiHuu(ByVal obj As XetNghiHuu) As Integer
            ' CreateDate comes from the database clock via LOCALTIMESTAMP, not from obj. Params
            ' also carries @ModifyUserName, which this statement does not use.
            Return UDB.Execute("INSERT INTO hrXetNghiHuu (ID_can_bo, Nam_xet_nghi_huu, Thang_xet_nghi_huu, Dot_xet_nghi_huu, Ly_do_xet_nghi_huu, Tuoi_xet_nghi_huu, " & _
                "Ngay_du_kien_nghi_huu, ID_chuc_vu_truoc_khi_xet_nghi_huu, ID_phong_ban_xet_nghi_huu, Ngay_xet_nghi_huu, So_nam_dong_BHXH, CreateUserName, CreateDate) " & _
                "VALUES (@ID_can_bo, @Nam_xet_nghi_huu, @Thang_xet_nghi_huu, @Dot_xet_nghi_huu, @Ly_do_xet_nghi_huu, @Tuoi_xet_nghi_huu, @Ngay_du_kien_nghi_huu, " & _
                "@ID_chuc_vu_truoc_khi_xet_nghi_huu, @ID_phong_ban_xet_nghi_huu, @Ngay_xet_nghi_huu, @So_nam_dong_BHXH, @CreateUserName, LOCALTIMESTAMP)", Params(obj))
        End Function

        ''' <summary>The entry of the person obj.ID_can_bo in the round of obj.</summary>
        Public Function Update_XetNghiHuu(ByVal obj As XetNghiHuu) As Integer
            ' The row is found by person and round. ModifyDate is set by the database clock, and
            ' CreateUserName and CreateDate are left as they were.
            Return UDB.Execute("UPDATE hrXetNghiHuu SET Ly_do_xet_nghi_huu = @Ly_do_xet_nghi_huu, Tuoi_xet_nghi_huu = @Tuoi_xet_nghi_huu, Ngay_du_kien_nghi_huu = @Ngay_du_kien_nghi_huu, " & _
                "ID_chuc_vu_truoc_khi_xet_nghi_huu = @ID_chuc_vu_truoc_khi_xet_nghi_huu, ID_phong_ban_xet_nghi_huu = @ID_phong_ban_xet_nghi_huu, Ngay_xet_nghi_huu = @Ngay_xet_nghi_huu, " & _
                "So_nam_dong_BHXH = @So_nam_dong_BHXH, ModifyUserName = @ModifyUserName, ModifyDate = LOCALTIMESTAMP WHERE ID_can_bo = @ID_can_bo " & _
                "AND Nam_xet_nghi_huu = @Nam_xet_nghi_huu AND Thang_xet_nghi_huu = @Thang_xet_nghi_huu AND Dot_xet_nghi_huu = @Dot_xet_nghi_huu", Params(obj))
        End Function

        Public Function Delete_XetNghiHuu(ByVal ID_xet_nghi_huu As Integer) As Integer
            ' The delete uses the row's own key ID_xet_nghi_huu, not the person-and-round keys
            ' that the update and the check use.
            Return UDB.Execute("DELETE FROM hrXetNghiHuu WHERE ID_xet_nghi_huu = @ID_xet_nghi_huu", hrPar("@ID_xet_nghi_huu", ID_xet_nghi_huu))
        End Function

        Private Function Params(ByVal obj As XetNghiHuu) As System.Data.SqlClient.SqlParameter()
            ' One array of 13 parameters, holding both CreateUserName and ModifyUserName, serves
            ' both the insert and the update. Unset values become NULL through hrPar.
            Return New System.Data.SqlClient.SqlParameter() {hrPar("@ID_can_bo", obj.ID_can_bo), hrPar("@Nam_xet_nghi_huu", obj.Nam_xet_nghi_huu), _
                hrPar("@Thang_xet_nghi_huu", obj.Thang_xet_nghi_huu), hrPar("@Dot_xet_nghi_huu", obj.Dot_xet_nghi_huu), hrPar("@Ly_do_xet_nghi_huu", obj.Ly_do_xet_nghi_huu), _
                hrPar("@Tuoi_xet_nghi_huu", obj.Tuoi_xet_nghi_huu), hrPar("@Ngay_du_kien_nghi_huu", obj.Ngay_du_kien_nghi_huu), _
                hrPar("@ID_chuc_vu_truoc_khi_xet_nghi_huu", obj.ID_chuc_vu_truoc_khi_xet_nghi_huu), hrPar("@ID_phong_ban_xet_nghi_huu", obj.ID_phong_ban_xet_nghi_huu), _
                hrPar("@Ngay_xet_nghi_huu", obj.Ngay_xet_nghi_huu), hrPar("@So_nam_dong_BHXH", obj.So_nam_dong_BHXH), _
                hrPar("@CreateUserName", obj.CreateUserName), hrPar("@ModifyUserName", obj.ModifyUserName)}
        End Function
    End Class
End Namespace

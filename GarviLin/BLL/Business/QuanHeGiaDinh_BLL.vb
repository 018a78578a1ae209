Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>
    ''' Family members of each person (hrQuanHeGiaDinh). A relation (hrQuanHe) is of the person's own
    ''' family, or of the spouse's side where its Ben_vo_chong is 1.
    ''' </summary>
    Partial Public Class QuanHeGiaDinh_BLL
        ''' <summary>
        ''' Shared head of the family-member queries. It ends inside the WHERE clause, so callers
        ''' add " AND ..." filters and then ORDER BY. The LEFT JOINs keep members whose relation or
        ''' gender has no match, with NULL text. Chon comes back false for every row.
        ''' </summary>
        Private Const ListSQL As String = "SELECT false AS Chon, g.*, qh.Quan_he, gt.Gioi_tinh AS Gioi_tinh_gia_dinh FROM hrQuanHeGiaDinh g " & _
            "LEFT JOIN hrQuanHe qh ON qh.ID_quan_he = g.ID_quan_he LEFT JOIN hrGioiTinh gt ON gt.ID_gioi_tinh = g.ID_gioi_tinh_gia_dinh WHERE g.ID_can_bo = @ID_can_bo"

        ''' <summary>
        ''' Lists every family member of the person, from both sides, in row-ID order.
        ''' </summary>
        Public Function Load_QuanHeGiaDinh(ByVal ID_can_bo As Integer) As DataTable
            Return UDB.SelectTable(ListSQL & " ORDER BY g.ID_quan_he_gia_dinh", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        ''' <summary>The person's own family, for the CV.</summary>
        Public Function Load_QuanHeGiaDinhBanThan(ByVal ID_can_bo As Integer) As DataTable
            ' COALESCE sends a relation with Ben_vo_chong NULL, or a member whose relation is
            ' missing from the join, to this list. Rows are grouped by relation.
            Return UDB.SelectTable(ListSQL & " AND COALESCE(qh.Ben_vo_chong, 0) = 0 ORDER BY g.ID_quan_he, g.ID_quan_he_gia_dinh", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        ''' <summary>The spouse's side, for the CV.</summary>
        Public Function Load_QuanHeGiaDinhBenVo(ByVal ID_can_bo As Integer) As DataTable
            ' Only Ben_vo_chong exactly 1 lands here. A value such as 2 appears in neither this
            ' list nor the person's own-family list.
            Return UDB.SelectTable(ListSQL & " AND COALESCE(qh.Ben_vo_chong, 0) = 1 ORDER BY g.ID_quan_he, g.ID_quan_he_gia_dinh", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        ''' <summary>
        ''' Gives the same rows as Load_QuanHeGiaDinhBanThan.
        ''' </summary>
        Public Function Load_QuanHeGiaDinh_ThanToc(ByVal ID_can_bo As Integer) As DataTable
            Return Load_QuanHeGiaDinhBanThan(ID_can_bo)
        End Function

        ''' <summary>
        ''' Gives the same rows as Load_QuanHeGiaDinhBenVo.
        ''' </summary>
        Public Function Load_QuanHeGiaDinh_VoChongBenVoHoacChong(ByVal ID_can_bo As Integer) As DataTable
            Return Load_QuanHeGiaDinhBenVo(ID_can_bo)
        End Function

        Public Function Insert_QuanHeGiaDinh(ByVal obj As QuanHeGiaDinh) As Integer
            Return UDB.Execute("INSERT INTO hrQuanHeGiaDinh (ID_can_bo, ID_quan_he, Ho_ten_gia_dinh, Nam_sinh_gia_dinh, ID_gioi_tinh_gia_dinh, Nghe_nghiep_gia_dinh, " & _
                "Noi_lam_viec_gia_dinh, Noi_o_hien_nay_gia_dinh, La_nguoi_phu_thuoc, Ghi_chu_gia_dinh, CreateUserName, CreateDate) VALUES (@ID_can_bo, @ID_quan_he, @Ho_ten_gia_dinh, " & _
                "@Nam_sinh_gia_dinh, @ID_gioi_tinh_gia_dinh, @Nghe_nghiep_gia_dinh, @Noi_lam_viec_gia_dinh, @Noi_o_hien_nay_gia_dinh, @La_nguoi_phu_thuoc, @Ghi_chu_gia_dinh, " & _
                "@CreateUserName, LOCALTIMESTAMP)", Params(obj, 0))
        End Function

        ''' <summary>
        ''' Sets leaves out ID_can_bo, so an edit can never move a member to another person.
        ''' CreateUserName is passed but not written.
        ''' </summary>
        Public Function Update_QuanHeGiaDinh(ByVal obj As QuanHeGiaDinh, ByVal ID_quan_he_gia_dinh As Integer) As Integer
            Return UDB.Execute("UPDATE hrQuanHeGiaDinh SET " & Sets & " WHERE ID_quan_he_gia_dinh = @ID_quan_he_gia_dinh", Params(obj, ID_quan_he_gia_dinh))
        End Function

        ''' <summary>
        ''' Removes one member row by its ID.
        ''' </summary>
        Public Function Delete_QuanHeGiaDinh(ByVal ID_quan_he_gia_dinh As Integer) As Integer
            Return UDB.Execute("DELETE FROM hrQuanHeGiaDinh WHERE ID_quan_he_gia_dinh = @ID_quan_he_gia_dinh", hrPar("@ID_quan_he_gia_dinh", ID_quan_he_gia_dinh))
        End Function

        ''' <summary>An imported member is the same when person, relation and name are.</summary>
        Public Function CheckExist_hrQuanHeGiaDinh_Import_Data(ByVal obj As QuanHeGiaDinh) As Boolean
            ' The three key values come from Params(obj, 0). The member counts as existing when at
            ' least one row matches, whatever the number of duplicates.
            Return UDB.SelectTable("SELECT 1 FROM hrQuanHeGiaDinh WHERE ID_can_bo = @ID_can_bo AND ID_quan_he = @ID_quan_he AND Ho_ten_gia_dinh = @Ho_ten_gia_dinh", _
                Params(obj, 0)).Rows.Count > 0
        End Function

        ''' <summary>
        ''' Uses the same three-column match as CheckExist_hrQuanHeGiaDinh_Import_Data, so every
        ''' matching row is overwritten. The relation and name are written back to themselves, so
        ''' those rows keep their key.
        ''' </summary>
        Public Function Update_QuanHeGiaDinh_Import_Data(ByVal obj As QuanHeGiaDinh) As Integer
            Return UDB.Execute("UPDATE hrQuanHeGiaDinh SET " & Sets & " WHERE ID_can_bo = @ID_can_bo AND ID_quan_he = @ID_quan_he AND Ho_ten_gia_dinh = @Ho_ten_gia_dinh", Params(obj, 0))
        End Function

        ''' <summary>
        ''' SET list shared by Update_QuanHeGiaDinh and Update_QuanHeGiaDinh_Import_Data. The
        ''' database clock fills ModifyDate. A column added here needs a matching parameter in
        ''' Params.
        ''' </summary>
        Private Const Sets As String = "ID_quan_he = @ID_quan_he, Ho_ten_gia_dinh = @Ho_ten_gia_dinh, Nam_sinh_gia_dinh = @Nam_sinh_gia_dinh, ID_gioi_tinh_gia_dinh = @ID_gioi_tinh_gia_dinh, " & _
            "Nghe_nghiep_gia_dinh = @Nghe_nghiep_gia_dinh, Noi_lam_viec_gia_dinh = @Noi_lam_viec_gia_dinh, Noi_o_hien_nay_gia_dinh = @Noi_o_hien_nay_gia_dinh, " & _
            "La_nguoi_phu_thuoc = @La_nguoi_phu_thuoc, Ghi_chu_gia_dinh = @Ghi_chu_gia_dinh, ModifyUserName = @ModifyUserName, ModifyDate = LOCALTIMESTAMP"

        ''' <summary>
        ''' Builds the full named parameter set for every statement in this class, and each
        ''' statement binds only the names it uses. La_nguoi_phu_thuoc is stored as 1 or 0; for
        ''' example, True becomes 1.
        ''' </summary>
        Private Function Params(ByVal obj As QuanHeGiaDinh, ByVal ID_quan_he_gia_dinh As Integer) As System.Data.SqlClient.SqlParameter()
            Return New System.Data.SqlClient.SqlParameter() {hrPar("@ID_quan_he_gia_dinh", ID_quan_he_gia_dinh), hrPar("@ID_can_bo", obj.ID_can_bo), _
                hrPar("@ID_quan_he", obj.ID_quan_he), hrPar("@Ho_ten_gia_dinh", obj.Ho_ten_gia_dinh), hrPar("@Nam_sinh_gia_dinh", obj.Nam_sinh_gia_dinh), _
                hrPar("@ID_gioi_tinh_gia_dinh", obj.ID_gioi_tinh_gia_dinh), hrPar("@Nghe_nghiep_gia_dinh", obj.Nghe_nghiep_gia_dinh), _
                hrPar("@Noi_lam_viec_gia_dinh", obj.Noi_lam_viec_gia_dinh), hrPar("@Noi_o_hien_nay_gia_dinh", obj.Noi_o_hien_nay_gia_dinh), _
                hrPar("@La_nguoi_phu_thuoc", If(obj.La_nguoi_phu_thuoc, 1, 0)), hrPar("@Ghi_chu_gia_dinh", obj.Ghi_chu_gia_dinh), _
                hrPar("@CreateUserName", obj.CreateUserName), hrPar("@ModifyUserName", obj.ModifyUserName)}
        End Function
    End Class
End Namespace

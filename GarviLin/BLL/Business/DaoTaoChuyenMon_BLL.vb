Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>A professional degree courses (hrDaoTaoChuyenMon): list, add, change, remove.</summary>
    Partial Public Class DaoTaoChuyenMon_BLL
        Public Function Load_DaoTaoChuyenMon_List(ByVal ID_can_bo As Integer) As DataTable
            ' Trinh_do_dao_tao is returned twice, under its own name and as Ten_trinh_do_dao_tao,
            ' beside the country name. The left joins keep courses whose level or country is
            ' missing, with nulls. Rows are ordered by start month-year.
            Return UDB.SelectTable("SELECT false AS Chon, t.*, td.Trinh_do_dao_tao, td.Trinh_do_dao_tao AS Ten_trinh_do_dao_tao, qg.Ten_quoc_gia AS Ten_quoc_gia_dao_tao FROM hrDaoTaoChuyenMon t LEFT JOIN hrTrinhDoDaoTao td ON td.ID_trinh_do_dao_tao = t.ID_trinh_do_dao_tao LEFT JOIN hrQuocGia qg ON qg.ID_quoc_gia = t.ID_quoc_gia_dao_tao WHERE t.ID_can_bo = @ID_can_bo ORDER BY t.Tu_thang_nam_dao_tao", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        Public Function Insert_DaoTaoChuyenMon(ByVal obj As DaoTaoChuyenMon) As Integer
            ' CreateDate is set from the database clock. The ModifyUserName and
            ' ID_dao_tao_chuyen_mon entries in the array are not used by this insert.
            Return UDB.Execute("INSERT INTO hrDaoTaoChuyenMon (Chuyen_nganh_dao_tao, CreateUserName, Den_thang_nam_dao_tao, Ghi_chu_dao_tao, Hinh_thuc_dao_tao, ID_can_bo, ID_quoc_gia_dao_tao, ID_trinh_do_dao_tao, Ten_truong_dao_tao, Tu_thang_nam_dao_tao, Xep_loai_dao_tao, CreateDate) " & _
                "VALUES (@Chuyen_nganh_dao_tao, @CreateUserName, @Den_thang_nam_dao_tao, @Ghi_chu_dao_tao, @Hinh_thuc_dao_tao, @ID_can_bo, @ID_quoc_gia_dao_tao, @ID_trinh_do_dao_tao, @Ten_truong_dao_tao, @Tu_thang_nam_dao_tao, @Xep_loai_dao_tao, LOCALTIMESTAMP)", Params(obj))
        End Function

        Public Function Update_DaoTaoChuyenMon(ByVal obj As DaoTaoChuyenMon, ByVal ID_dao_tao_chuyen_mon As Integer) As Integer
            ' The id must be written into the object before Params runs, because the WHERE
            ' parameter is read from it. The caller's object keeps the new id afterwards.
            obj.ID_dao_tao_chuyen_mon = ID_dao_tao_chuyen_mon
            ' Every column except the id is replaced, including ID_can_bo and ID_trinh_do_dao_tao,
            ' so a record can be moved to another staff member or level.
            Return UDB.Execute("UPDATE hrDaoTaoChuyenMon SET Chuyen_nganh_dao_tao = @Chuyen_nganh_dao_tao, Den_thang_nam_dao_tao = @Den_thang_nam_dao_tao, Ghi_chu_dao_tao = @Ghi_chu_dao_tao, Hinh_thuc_dao_tao = @Hinh_thuc_dao_tao, ID_can_bo = @ID_can_bo, ID_quoc_gia_dao_tao = @ID_quoc_gia_dao_tao, ID_trinh_do_dao_tao = @ID_trinh_do_dao_tao, ModifyUserName = @ModifyUserName, Ten_truong_dao_tao = @Ten_truong_dao_tao, Tu_thang_nam_dao_tao = @Tu_thang_nam_dao_tao, Xep_loai_dao_tao = @Xep_loai_dao_tao, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE ID_dao_tao_chuyen_mon = @ID_dao_tao_chuyen_mon", Params(obj))
        End Function

        Public Function Delete_DaoTaoChuyenMon(ByVal ID_dao_tao_chuyen_mon As Integer) As Integer
            ' Deletes exactly the record with this id, if it exists.
            Return UDB.Execute("DELETE FROM hrDaoTaoChuyenMon WHERE ID_dao_tao_chuyen_mon = @ID_dao_tao_chuyen_mon", hrPar("@ID_dao_tao_chuyen_mon", ID_dao_tao_chuyen_mon))
        End Function

        Public Function CheckExist_DaoTaoChuyenMon(ByVal obj As DaoTaoChuyenMon) As Boolean
            ' Tests only the staff member and level, the same pair
            ' Update_DaoTaoChuyenMon_Theo_TrinhDo matches on. For example, adding a second course
            ' at a level the staff member already holds reports true.
            Return UDB.SelectTable("SELECT 1 FROM hrDaoTaoChuyenMon WHERE ID_can_bo = @ID_can_bo AND ID_trinh_do_dao_tao = @ID_trinh_do_dao_tao", Params(obj)).Rows.Count > 0
        End Function

        Public Function Update_DaoTaoChuyenMon_Theo_TrinhDo(ByVal obj As DaoTaoChuyenMon) As Integer
            ' Matches by staff member and level, not by id. If several rows share that pair, every
            ' one of them gets the same values; if none does, nothing changes.
            Return UDB.Execute("UPDATE hrDaoTaoChuyenMon SET Chuyen_nganh_dao_tao = @Chuyen_nganh_dao_tao, Den_thang_nam_dao_tao = @Den_thang_nam_dao_tao, Ghi_chu_dao_tao = @Ghi_chu_dao_tao, Hinh_thuc_dao_tao = @Hinh_thuc_dao_tao, ID_can_bo = @ID_can_bo, ID_quoc_gia_dao_tao = @ID_quoc_gia_dao_tao, ID_trinh_do_dao_tao = @ID_trinh_do_dao_tao, ModifyUserName = @ModifyUserName, Ten_truong_dao_tao = @Ten_truong_dao_tao, Tu_thang_nam_dao_tao = @Tu_thang_nam_dao_tao, Xep_loai_dao_tao = @Xep_loai_dao_tao, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE ID_can_bo = @ID_can_bo AND ID_trinh_do_dao_tao = @ID_trinh_do_dao_tao", Params(obj))
        End Function

        Private Function Params(ByVal obj As DaoTaoChuyenMon) As SqlParameter()
            ' Shared by all five statements in the class; names a given SQL does not use are extra
            ' to it. A new column must be added here and in each statement that writes it.
            Return New SqlParameter() {hrPar("@Chuyen_nganh_dao_tao", obj.Chuyen_nganh_dao_tao), _
                hrPar("@CreateUserName", obj.CreateUserName), _
                hrPar("@Den_thang_nam_dao_tao", obj.Den_thang_nam_dao_tao), _
                hrPar("@Ghi_chu_dao_tao", obj.Ghi_chu_dao_tao), _
                hrPar("@Hinh_thuc_dao_tao", obj.Hinh_thuc_dao_tao), _
                hrPar("@ID_can_bo", obj.ID_can_bo), _
                hrPar("@ID_dao_tao_chuyen_mon", obj.ID_dao_tao_chuyen_mon), _
                hrPar("@ID_quoc_gia_dao_tao", obj.ID_quoc_gia_dao_tao), _
                hrPar("@ID_trinh_do_dao_tao", obj.ID_trinh_do_dao_tao), _
                hrPar("@ModifyUserName", obj.ModifyUserName), _
                hrPar("@Ten_truong_dao_tao", obj.Ten_truong_dao_tao), _
                hrPar("@Tu_thang_nam_dao_tao", obj.Tu_thang_nam_dao_tao), _
                hrPar("@Xep_loai_dao_tao", obj.Xep_loai_dao_tao)}
        End Function
    End Class
End Namespace

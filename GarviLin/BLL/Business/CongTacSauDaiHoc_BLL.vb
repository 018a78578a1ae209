Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>A postgraduate student supervised by the staff members (hrCongTacSauDaiHoc): list, add, change, remove.</summary>
    Partial Public Class CongTacSauDaiHoc_BLL
        ''' <summary>
        ''' Lists one staff member's supervised students by start date, each row with a constant
        ''' false Chon column. There is no join, so only this table's columns come back.
        ''' </summary>
        Public Function Load_CongTacSauDaiHoc_List(ByVal ID_can_bo As Integer) As DataTable
            Return UDB.SelectTable("SELECT false AS Chon, t.* FROM hrCongTacSauDaiHoc t WHERE t.ID_can_bo = @ID_can_bo ORDER BY t.Tu_ngay_cong_tac_SDH", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        Public Function Insert_CongTacSauDaiHoc(ByVal obj As CongTacSauDaiHoc) As Integer
            Return UDB.Execute("INSERT INTO hrCongTacSauDaiHoc (Bac_dao_tao_hoc_vien, Chuc_danh_huong_dan, Chuyen_nganh_hoc_vien, Co_so_dao_tao_SDH, CreateUserName, Den_ngay_cong_tac_SDH, Ghi_chu_cong_tac_SDH, ID_can_bo, Ngay_bao_ve_hoc_vien, Ten_de_tai_hoc_vien, Ten_hoc_vien, Tu_ngay_cong_tac_SDH, CreateDate) " & _
                "VALUES (@Bac_dao_tao_hoc_vien, @Chuc_danh_huong_dan, @Chuyen_nganh_hoc_vien, @Co_so_dao_tao_SDH, @CreateUserName, @Den_ngay_cong_tac_SDH, @Ghi_chu_cong_tac_SDH, @ID_can_bo, @Ngay_bao_ve_hoc_vien, @Ten_de_tai_hoc_vien, @Ten_hoc_vien, @Tu_ngay_cong_tac_SDH, LOCALTIMESTAMP)", Params(obj))
        End Function

        Public Function Update_CongTacSauDaiHoc(ByVal obj As CongTacSauDaiHoc, ByVal ID_cong_tac_SDH As Integer) As Integer
            obj.ID_cong_tac_SDH = ID_cong_tac_SDH
            Return UDB.Execute("UPDATE hrCongTacSauDaiHoc SET Bac_dao_tao_hoc_vien = @Bac_dao_tao_hoc_vien, Chuc_danh_huong_dan = @Chuc_danh_huong_dan, Chuyen_nganh_hoc_vien = @Chuyen_nganh_hoc_vien, Co_so_dao_tao_SDH = @Co_so_dao_tao_SDH, Den_ngay_cong_tac_SDH = @Den_ngay_cong_tac_SDH, Ghi_chu_cong_tac_SDH = @Ghi_chu_cong_tac_SDH, ID_can_bo = @ID_can_bo, ModifyUserName = @ModifyUserName, Ngay_bao_ve_hoc_vien = @Ngay_bao_ve_hoc_vien, Ten_de_tai_hoc_vien = @Ten_de_tai_hoc_vien, Ten_hoc_vien = @Ten_hoc_vien, Tu_ngay_cong_tac_SDH = @Tu_ngay_cong_tac_SDH, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE ID_cong_tac_SDH = @ID_cong_tac_SDH", Params(obj))
        End Function

        ''' <summary>
        ''' Removes one record by its key alone; the owning staff id is not checked.
        ''' </summary>
        Public Function Delete_CongTacSauDaiHoc(ByVal ID_cong_tac_SDH As Integer) As Integer
            Return UDB.Execute("DELETE FROM hrCongTacSauDaiHoc WHERE ID_cong_tac_SDH = @ID_cong_tac_SDH", hrPar("@ID_cong_tac_SDH", ID_cong_tac_SDH))
        End Function

        ''' <summary>
        ''' Builds the full parameter set for this table, used by both insert and update. This class
        ''' has no lookup by staff id and start date, so only ID_cong_tac_SDH identifies a row.
        ''' </summary>
        Private Function Params(ByVal obj As CongTacSauDaiHoc) As SqlParameter()
            Return New SqlParameter() {hrPar("@Bac_dao_tao_hoc_vien", obj.Bac_dao_tao_hoc_vien), _
                hrPar("@Chuc_danh_huong_dan", obj.Chuc_danh_huong_dan), _
                hrPar("@Chuyen_nganh_hoc_vien", obj.Chuyen_nganh_hoc_vien), _
                hrPar("@Co_so_dao_tao_SDH", obj.Co_so_dao_tao_SDH), _
                hrPar("@CreateUserName", obj.CreateUserName), _
                hrPar("@Den_ngay_cong_tac_SDH", obj.Den_ngay_cong_tac_SDH), _
                hrPar("@Ghi_chu_cong_tac_SDH", obj.Ghi_chu_cong_tac_SDH), _
                hrPar("@ID_can_bo", obj.ID_can_bo), _
                hrPar("@ID_cong_tac_SDH", obj.ID_cong_tac_SDH), _
                hrPar("@ModifyUserName", obj.ModifyUserName), _
                hrPar("@Ngay_bao_ve_hoc_vien", obj.Ngay_bao_ve_hoc_vien), _
                hrPar("@Ten_de_tai_hoc_vien", obj.Ten_de_tai_hoc_vien), _
                hrPar("@Ten_hoc_vien", obj.Ten_hoc_vien), _
                hrPar("@Tu_ngay_cong_tac_SDH", obj.Tu_ngay_cong_tac_SDH)}
        End Function
    End Class
End Namespace

Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>Periods of a staff member's own historys (hrLichSuBanThan): list, add, change, remove.</summary>
    Partial Public Class LichSuBanThan_BLL
        Public Function Load_LichSuBanThan_List(ByVal ID_can_bo As Integer) As DataTable
            Return UDB.SelectTable("SELECT 0 AS Chon, t.* FROM hrLichSuBanThan t WHERE t.ID_can_bo = @ID_can_bo ORDER BY t.ID_lich_su_ban_than", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        Public Function Insert_LichSuBanThan(ByVal obj As LichSuBanThan_New) As Integer
            Return UDB.Execute("INSERT INTO hrLichSuBanThan (ID_can_bo, Lich_su_ban_than1, Lich_su_ban_than2, Lich_su_ban_than3, Thoi_gian1, Thoi_gian2, Thoi_gian3) " & _
                "VALUES (@ID_can_bo, @Lich_su_ban_than1, @Lich_su_ban_than2, @Lich_su_ban_than3, @Thoi_gian1, @Thoi_gian2, @Thoi_gian3)", Params(obj))
        End Function

        Public Function Update_LichSuBanThan(ByVal obj As LichSuBanThan_New) As Integer
            Return UDB.Execute("UPDATE hrLichSuBanThan SET ID_can_bo = @ID_can_bo, Lich_su_ban_than1 = @Lich_su_ban_than1, Lich_su_ban_than2 = @Lich_su_ban_than2, Lich_su_ban_than3 = @Lich_su_ban_than3, Thoi_gian1 = @Thoi_gian1, Thoi_gian2 = @Thoi_gian2, Thoi_gian3 = @Thoi_gian3, ModifyUserName = @ModifyUserName, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE ID_lich_su_ban_than = @ID_lich_su_ban_than", Params(obj))
        End Function

        Public Function Delete_LichSuBanThan(ByVal ID_lich_su_ban_than As Integer) As Integer
            Return UDB.Execute("DELETE FROM hrLichSuBanThan WHERE ID_lich_su_ban_than = @ID_lich_su_ban_than", hrPar("@ID_lich_su_ban_than", ID_lich_su_ban_than))
        End Function

        Private Function Params(ByVal obj As LichSuBanThan_New) As SqlParameter()
            Return New SqlParameter() {hrPar("@ID_can_bo", obj.ID_can_bo), _
                hrPar("@ID_lich_su_ban_than", obj.ID_lich_su_ban_than), _
                hrPar("@Lich_su_ban_than1", obj.Lich_su_ban_than1), _
                hrPar("@Lich_su_ban_than2", obj.Lich_su_ban_than2), _
                hrPar("@Lich_su_ban_than3", obj.Lich_su_ban_than3), _
                hrPar("@Thoi_gian1", obj.Thoi_gian1), _
                hrPar("@Thoi_gian2", obj.Thoi_gian2), _
                hrPar("@Thoi_gian3", obj.Thoi_gian3), _
                hrPar("@ModifyUserName", obj.ModifyUserName)}
        End Function
    End Class
End Namespace

Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>Periods of the seniority allowance of each person (hrPhuCapThamNienQuaTrinh).</summary>
    Partial Public Class PhuCapThamNienHienTai_BLL
        ''' <summary>
        ''' The periods come from hrPhuCapThamNienQuaTrinh, not from the table of the current
        ''' allowance. Chon is false on every row, for the caller to tick, and the LEFT JOIN keeps
        ''' periods whose title has no hrChucDanh row. There is no ORDER BY, so row order is left to
        ''' the database.
        ''' </summary>
        Public Function Load_PhuCapThamNienQuaTrinh(ByVal ID_can_bo As Integer) As DataTable
            Return UDB.SelectTable("SELECT false AS Chon, q.*, cd.Ten_chuc_danh FROM hrPhuCapThamNienQuaTrinh q LEFT JOIN hrChucDanh cd ON cd.ID_chuc_danh = q.ID_chuc_danh " & _
                "WHERE q.ID_can_bo = @ID_can_bo", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        Public Function CheckExist_PhuCapThamNienQuaTrinh(ByVal ID_can_bo As Integer, ByVal ID_chuc_danh As Integer, ByVal He_so_phu_cap_tham_nien_qua_trinh As Integer) As Boolean
            ' A period counts as existing when person, title and coefficient match; the amount and
            ' the dates are not compared.
            Return UDB.SelectTable("SELECT 1 FROM hrPhuCapThamNienQuaTrinh WHERE ID_can_bo = @ID_can_bo AND ID_chuc_danh = @ID_chuc_danh " & _
                "AND He_so_phu_cap_tham_nien_qua_trinh = @He_so_phu_cap_tham_nien_qua_trinh", hrPar("@ID_can_bo", ID_can_bo), hrPar("@ID_chuc_danh", ID_chuc_danh), _
                hrPar("@He_so_phu_cap_tham_nien_qua_trinh", He_so_phu_cap_tham_nien_qua_trinh)).Rows.Count > 0
        End Function

        Public Function Insert_PhuCapThamNienQuaTrinh(ByVal obj As PhuCapThamNienHienTai) As Integer
            ' The key is not inserted, so obj.ID_phu_cap_tham_nien_qua_trinh is ignored here, and
            ' CreateDate is set by the database.
            Return UDB.Execute("INSERT INTO hrPhuCapThamNienQuaTrinh (ID_can_bo, ID_chuc_danh, He_so_phu_cap_tham_nien_qua_trinh, So_tien_phu_cap_tham_nien_qua_trinh, " & _
                "Tu_ngay_phu_cap_tham_nien_qua_trinh, Den_ngay_phu_cap_tham_nien_qua_trinh, CreateUserName, CreateDate) VALUES (@ID_can_bo, @ID_chuc_danh, " & _
                "@He_so_phu_cap_tham_nien_qua_trinh, @So_tien_phu_cap_tham_nien_qua_trinh, @Tu_ngay_phu_cap_tham_nien_qua_trinh, @Den_ngay_phu_cap_tham_nien_qua_trinh, " & _
                "@CreateUserName, LOCALTIMESTAMP)", Params(obj))
        End Function

        Public Function Update_PhuCapThamNienQuaTrinh(ByVal obj As PhuCapThamNienHienTai) As Integer
            ' The row is found by obj.ID_phu_cap_tham_nien_qua_trinh, so that field must be
            ' carried over from the loaded row. ID_can_bo is not in the SET list, so a period
            ' cannot be moved to another person here.
            Return UDB.Execute("UPDATE hrPhuCapThamNienQuaTrinh SET ID_chuc_danh = @ID_chuc_danh, He_so_phu_cap_tham_nien_qua_trinh = @He_so_phu_cap_tham_nien_qua_trinh, " & _
                "So_tien_phu_cap_tham_nien_qua_trinh = @So_tien_phu_cap_tham_nien_qua_trinh, Tu_ngay_phu_cap_tham_nien_qua_trinh = @Tu_ngay_phu_cap_tham_nien_qua_trinh, " & _
                "Den_ngay_phu_cap_tham_nien_qua_trinh = @Den_ngay_phu_cap_tham_nien_qua_trinh, ModifyUserName = @ModifyUserName, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE ID_phu_cap_tham_nien_qua_trinh = @ID_phu_cap_tham_nien_qua_trinh", Params(obj))
        End Function

        Public Function Delete_PhuCapThamNienQuaTrinh(ByVal ID_phu_cap_tham_nien_qua_trinh As Integer) As Integer
            ' Only the period with that key is removed; the person's other periods stay.
            Return UDB.Execute("DELETE FROM hrPhuCapThamNienQuaTrinh WHERE ID_phu_cap_tham_nien_qua_trinh = @ID_phu_cap_tham_nien_qua_trinh", _
                hrPar("@ID_phu_cap_tham_nien_qua_trinh", ID_phu_cap_tham_nien_qua_trinh))
        End Function

        Private Function Params(ByVal obj As PhuCapThamNienHienTai) As System.Data.SqlClient.SqlParameter()
            ' Unlike the Params for allowance periods, the key is read from obj. One array serves
            ' both statements, and each uses only the user-name parameter it needs.
            Return New System.Data.SqlClient.SqlParameter() {hrPar("@ID_phu_cap_tham_nien_qua_trinh", obj.ID_phu_cap_tham_nien_qua_trinh), hrPar("@ID_can_bo", obj.ID_can_bo), _
                hrPar("@ID_chuc_danh", obj.ID_chuc_danh), hrPar("@He_so_phu_cap_tham_nien_qua_trinh", obj.He_so_phu_cap_tham_nien_qua_trinh), _
                hrPar("@So_tien_phu_cap_tham_nien_qua_trinh", obj.So_tien_phu_cap_tham_nien_qua_trinh), _
                hrPar("@Tu_ngay_phu_cap_tham_nien_qua_trinh", obj.Tu_ngay_phu_cap_tham_nien_qua_trinh), _
                hrPar("@Den_ngay_phu_cap_tham_nien_qua_trinh", obj.Den_ngay_phu_cap_tham_nien_qua_trinh), _
                hrPar("@CreateUserName", obj.CreateUserName), hrPar("@ModifyUserName", obj.ModifyUserName)}
        End Function
    End Class
End Namespace

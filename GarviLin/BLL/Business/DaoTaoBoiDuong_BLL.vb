Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>A further training courses (hrDaoTaoBoiDuong): list, add, change, remove.</summary>
    Partial Public Class DaoTaoBoiDuong_BLL
        Public Function Load_DaoTaoBoiDuong_List(ByVal ID_can_bo As Integer) As DataTable
            ' Chon is false on each row for a tick column. Both lookups are left joins, so a
            ' course with no type or degree type still appears with null names, and
            ' Thu_tu_loai_van_bang falls back to 0. Rows are ordered by start month-year.
            Return UDB.SelectTable("SELECT false AS Chon, t.*, l.Loai_boi_duong AS Ten_loai_boi_duong, vb.Ten_loai_van_bang, COALESCE(vb.Thu_tu_loai_van_bang, 0) AS Thu_tu_loai_van_bang FROM hrDaoTaoBoiDuong t LEFT JOIN hrLoaiBoiDuong l ON l.ID_loai_boi_duong = t.ID_loai_boi_duong LEFT JOIN hrLoaiVanBang vb ON vb.ID_loai_van_bang = t.ID_loai_van_bang_boi_duong WHERE t.ID_can_bo = @ID_can_bo ORDER BY t.Tu_thang_nam_boi_duong", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        Public Function Insert_DaoTaoBoiDuong(ByVal obj As DaoTaoBoiDuong) As Integer
            ' CreateDate is taken from the database clock. Params also supplies
            ' ID_dao_tao_boi_duong and ModifyUserName, which this statement does not use.
            Return UDB.Execute("INSERT INTO hrDaoTaoBoiDuong (Den_thang_nam_boi_duong, Ghi_chu_boi_duong, ID_can_bo, ID_loai_boi_duong, ID_loai_van_bang_boi_duong, Nguon_kinh_phi_boi_duong, Ten_don_vi_boi_duong, Tu_thang_nam_boi_duong, CreateUserName, CreateDate) " & _
                "VALUES (@Den_thang_nam_boi_duong, @Ghi_chu_boi_duong, @ID_can_bo, @ID_loai_boi_duong, @ID_loai_van_bang_boi_duong, @Nguon_kinh_phi_boi_duong, @Ten_don_vi_boi_duong, @Tu_thang_nam_boi_duong, @CreateUserName, LOCALTIMESTAMP)", Params(obj))
        End Function

        Public Function Update_DaoTaoBoiDuong(ByVal obj As DaoTaoBoiDuong) As Integer
            ' The row is found by staff member, course type and start month-year, the same triple
            ' CheckExist_DaoTaoBoiDuong tests. Those three columns are therefore rewritten with
            ' the values they already hold. An object whose triple was changed matches no row, and
            ' nothing is updated.
            Return UDB.Execute("UPDATE hrDaoTaoBoiDuong SET Den_thang_nam_boi_duong = @Den_thang_nam_boi_duong, Ghi_chu_boi_duong = @Ghi_chu_boi_duong, ID_can_bo = @ID_can_bo, ID_loai_boi_duong = @ID_loai_boi_duong, ID_loai_van_bang_boi_duong = @ID_loai_van_bang_boi_duong, Nguon_kinh_phi_boi_duong = @Nguon_kinh_phi_boi_duong, Ten_don_vi_boi_duong = @Ten_don_vi_boi_duong, Tu_thang_nam_boi_duong = @Tu_thang_nam_boi_duong, ModifyUserName = @ModifyUserName, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE ID_can_bo = @ID_can_bo AND ID_loai_boi_duong = @ID_loai_boi_duong AND Tu_thang_nam_boi_duong = @Tu_thang_nam_boi_duong", Params(obj))
        End Function

        Public Function CheckExist_DaoTaoBoiDuong(ByVal obj As DaoTaoBoiDuong) As Boolean
            ' Returns true when at least one row has the object's staff member, course type and
            ' start month-year; the other parameters in the array go unused.
            Return UDB.SelectTable("SELECT 1 FROM hrDaoTaoBoiDuong WHERE ID_can_bo = @ID_can_bo AND ID_loai_boi_duong = @ID_loai_boi_duong AND Tu_thang_nam_boi_duong = @Tu_thang_nam_boi_duong", Params(obj)).Rows.Count > 0
        End Function

        Private Function Params(ByVal obj As DaoTaoBoiDuong) As SqlParameter()
            ' One array serves every statement, so each name must match the placeholders of
            ' whichever SQL it is passed to. A new column has to be added both here and to the
            ' statements.
            Return New SqlParameter() {hrPar("@Den_thang_nam_boi_duong", obj.Den_thang_nam_boi_duong), _
                hrPar("@Ghi_chu_boi_duong", obj.Ghi_chu_boi_duong), _
                hrPar("@ID_can_bo", obj.ID_can_bo), _
                hrPar("@ID_loai_boi_duong", obj.ID_loai_boi_duong), _
                hrPar("@ID_loai_van_bang_boi_duong", obj.ID_loai_van_bang_boi_duong), _
                hrPar("@Nguon_kinh_phi_boi_duong", obj.Nguon_kinh_phi_boi_duong), _
                hrPar("@Ten_don_vi_boi_duong", obj.Ten_don_vi_boi_duong), _
                hrPar("@Tu_thang_nam_boi_duong", obj.Tu_thang_nam_boi_duong), _
                hrPar("@ID_dao_tao_boi_duong", obj.ID_dao_tao_boi_duong), _
                hrPar("@CreateUserName", obj.CreateUserName), _
                hrPar("@ModifyUserName", obj.ModifyUserName)}
        End Function
    End Class
End Namespace

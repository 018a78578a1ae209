Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>A working stay abroads (hrCongTacNuocNgoai): list, add, change, remove.</summary>
    Partial Public Class CongTacNuocNgoai_BLL
        ''' <summary>
        ''' Returns every stay abroad of one staff member, earliest start date first. Each row gets
        ''' a constant false Chon column. The country name comes back twice, under two names. The
        ''' LEFT JOIN keeps stays whose country id has no match in hrQuocGia, and for those stays
        ''' both names are NULL.
        ''' </summary>
        Public Function Load_CongTacNuocNgoai_List(ByVal ID_can_bo As Integer) As DataTable
            Return UDB.SelectTable("SELECT false AS Chon, t.*, q.Ten_quoc_gia, q.Ten_quoc_gia AS Ten_quoc_gia_cong_tac_NN FROM hrCongTacNuocNgoai t LEFT JOIN hrQuocGia q ON q.ID_quoc_gia = t.ID_quoc_gia_cong_tac_NN WHERE t.ID_can_bo = @ID_can_bo ORDER BY t.Tu_ngay_cong_tac_NN", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        Public Function Insert_CongTacNuocNgoai(ByVal obj As CongTacNuocNgoai) As Integer
            Return UDB.Execute("INSERT INTO hrCongTacNuocNgoai (Co_quan_quyet_dinh_cong_tac_NN, CreateUserName, Den_ngay_cong_tac_NN, Ghi_chu_cong_tac_NN, ID_can_bo, ID_quoc_gia_cong_tac_NN, Ly_do_cong_tac_NN, Nguon_kinh_phi_cong_tac_NN, Tu_ngay_cong_tac_NN, CreateDate) " & _
                "VALUES (@Co_quan_quyet_dinh_cong_tac_NN, @CreateUserName, @Den_ngay_cong_tac_NN, @Ghi_chu_cong_tac_NN, @ID_can_bo, @ID_quoc_gia_cong_tac_NN, @Ly_do_cong_tac_NN, @Nguon_kinh_phi_cong_tac_NN, @Tu_ngay_cong_tac_NN, LOCALTIMESTAMP)", Params(obj))
        End Function

        Public Function Update_CongTacNuocNgoai(ByVal obj As CongTacNuocNgoai, ByVal ID_cong_tac_NN As Integer) As Integer
            obj.ID_cong_tac_NN = ID_cong_tac_NN
            Return UDB.Execute("UPDATE hrCongTacNuocNgoai SET Co_quan_quyet_dinh_cong_tac_NN = @Co_quan_quyet_dinh_cong_tac_NN, Den_ngay_cong_tac_NN = @Den_ngay_cong_tac_NN, Ghi_chu_cong_tac_NN = @Ghi_chu_cong_tac_NN, ID_can_bo = @ID_can_bo, ID_quoc_gia_cong_tac_NN = @ID_quoc_gia_cong_tac_NN, Ly_do_cong_tac_NN = @Ly_do_cong_tac_NN, ModifyUserName = @ModifyUserName, Nguon_kinh_phi_cong_tac_NN = @Nguon_kinh_phi_cong_tac_NN, Tu_ngay_cong_tac_NN = @Tu_ngay_cong_tac_NN, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE ID_cong_tac_NN = @ID_cong_tac_NN", Params(obj))
        End Function

        Public Function Delete_CongTacNuocNgoai(ByVal ID_cong_tac_NN As Integer) As Integer
            Return UDB.Execute("DELETE FROM hrCongTacNuocNgoai WHERE ID_cong_tac_NN = @ID_cong_tac_NN", hrPar("@ID_cong_tac_NN", ID_cong_tac_NN))
        End Function

        ''' <summary>
        ''' Matches on staff id plus start date, the same pair Update_CongTacNuocNgoai_Import uses,
        ''' so a true result means that update has at least one row to change. A stored NULL start
        ''' date never compares equal in SQL, so such rows are not found.
        ''' </summary>
        Public Function CheckExist_CongTacNuocNgoai(ByVal obj As CongTacNuocNgoai) As Boolean
            Return UDB.SelectTable("SELECT 1 FROM hrCongTacNuocNgoai WHERE ID_can_bo = @ID_can_bo AND Tu_ngay_cong_tac_NN = @Tu_ngay_cong_tac_NN", Params(obj)).Rows.Count > 0
        End Function

        ''' <summary>
        ''' Finds rows by staff id and start date instead of by ID_cong_tac_NN, so obj needs no key.
        ''' Every row sharing that pair is changed, and the two matched columns are written back
        ''' with the values they already hold.
        ''' </summary>
        Public Function Update_CongTacNuocNgoai_Import(ByVal obj As CongTacNuocNgoai) As Integer
            Return UDB.Execute("UPDATE hrCongTacNuocNgoai SET Co_quan_quyet_dinh_cong_tac_NN = @Co_quan_quyet_dinh_cong_tac_NN, Den_ngay_cong_tac_NN = @Den_ngay_cong_tac_NN, Ghi_chu_cong_tac_NN = @Ghi_chu_cong_tac_NN, ID_can_bo = @ID_can_bo, ID_quoc_gia_cong_tac_NN = @ID_quoc_gia_cong_tac_NN, Ly_do_cong_tac_NN = @Ly_do_cong_tac_NN, ModifyUserName = @ModifyUserName, Nguon_kinh_phi_cong_tac_NN = @Nguon_kinh_phi_cong_tac_NN, Tu_ngay_cong_tac_NN = @Tu_ngay_cong_tac_NN, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE ID_can_bo = @ID_can_bo AND Tu_ngay_cong_tac_NN = @Tu_ngay_cong_tac_NN", Params(obj))
        End Function

        ''' <summary>
        ''' Builds one parameter per field, and this set is shared by every statement in the class;
        ''' each SQL text uses only the names it needs. A new column must be added both here and in
        ''' each statement that should write it.
        ''' </summary>
        Private Function Params(ByVal obj As CongTacNuocNgoai) As SqlParameter()
            Return New SqlParameter() {hrPar("@Co_quan_quyet_dinh_cong_tac_NN", obj.Co_quan_quyet_dinh_cong_tac_NN), _
                hrPar("@CreateUserName", obj.CreateUserName), _
                hrPar("@Den_ngay_cong_tac_NN", obj.Den_ngay_cong_tac_NN), _
                hrPar("@Ghi_chu_cong_tac_NN", obj.Ghi_chu_cong_tac_NN), _
                hrPar("@ID_can_bo", obj.ID_can_bo), _
                hrPar("@ID_cong_tac_NN", obj.ID_cong_tac_NN), _
                hrPar("@ID_quoc_gia_cong_tac_NN", obj.ID_quoc_gia_cong_tac_NN), _
                hrPar("@Ly_do_cong_tac_NN", obj.Ly_do_cong_tac_NN), _
                hrPar("@ModifyUserName", obj.ModifyUserName), _
                hrPar("@Nguon_kinh_phi_cong_tac_NN", obj.Nguon_kinh_phi_cong_tac_NN), _
                hrPar("@Tu_ngay_cong_tac_NN", obj.Tu_ngay_cong_tac_NN)}
        End Function
    End Class
End Namespace

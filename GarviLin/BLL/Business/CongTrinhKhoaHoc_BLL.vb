Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>A published scientific works (hrCongTrinhKhoaHoc): list, add, change, remove.</summary>
    Partial Public Class CongTrinhKhoaHoc_BLL
        Public Function Load_CongTrinhKhoaHoc_List(ByVal ID_can_bo As Integer) As DataTable
            ' Rows come ordered by year of work, each with a constant false Chon column and with
            ' the note column repeated under the alias Ghi_chu.
            Return UDB.SelectTable("SELECT false AS Chon, t.*, t.Ghi_chu_ct_khoa_hoc AS Ghi_chu FROM hrCongTrinhKhoaHoc t WHERE t.ID_can_bo = @ID_can_bo ORDER BY t.Nam_thuc_hien", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        ''' <summary>
        ''' No creation user or date is written here; only the seven data columns from obj are
        ''' stored, and the key comes from the table.
        ''' </summary>
        Public Function Insert_CongTrinhKhoaHoc(ByVal obj As CongTrinhKhoaHoc) As Integer
            Return UDB.Execute("INSERT INTO hrCongTrinhKhoaHoc (Can_bo_tham_gia, Ghi_chu_ct_khoa_hoc, ID_can_bo, Nam_thuc_hien, Ngay_cong_bo, Noi_cong_bo, Ten_cong_trinh_khoa_hoc) " & _
                "VALUES (@Can_bo_tham_gia, @Ghi_chu_ct_khoa_hoc, @ID_can_bo, @Nam_thuc_hien, @Ngay_cong_bo, @Noi_cong_bo, @Ten_cong_trinh_khoa_hoc)", Params(obj))
        End Function

        ''' <summary>
        ''' Both ids are copied into obj so that Params sends them. The WHERE clause needs the
        ''' record id and the staff id to match together, so an id pair that does not belong
        ''' together changes no row. A record also cannot be moved to another staff member through
        ''' this method.
        ''' </summary>
        Public Function Update_CongTrinhKhoaHoc(ByVal obj As CongTrinhKhoaHoc, ByVal ID_can_bo As Integer, ByVal ID_cong_trinh_khoa_hoc As Integer) As Integer
            obj.ID_can_bo = ID_can_bo
            obj.ID_cong_trinh_khoa_hoc = ID_cong_trinh_khoa_hoc
            Return UDB.Execute("UPDATE hrCongTrinhKhoaHoc SET Can_bo_tham_gia = @Can_bo_tham_gia, Ghi_chu_ct_khoa_hoc = @Ghi_chu_ct_khoa_hoc, ID_can_bo = @ID_can_bo, Nam_thuc_hien = @Nam_thuc_hien, Ngay_cong_bo = @Ngay_cong_bo, Noi_cong_bo = @Noi_cong_bo, Ten_cong_trinh_khoa_hoc = @Ten_cong_trinh_khoa_hoc, ModifyUserName = @ModifyUserName, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE ID_cong_trinh_khoa_hoc = @ID_cong_trinh_khoa_hoc AND ID_can_bo = @ID_can_bo", Params(obj))
        End Function

        ''' <summary>
        ''' Removes a work only when both the staff id and the record id match the same row.
        ''' </summary>
        Public Function Delete_CongTrinhKhoaHoc(ByVal ID_can_bo As Integer, ByVal ID_cong_trinh_khoa_hoc As Integer) As Integer
            Return UDB.Execute("DELETE FROM hrCongTrinhKhoaHoc WHERE ID_can_bo = @ID_can_bo AND ID_cong_trinh_khoa_hoc = @ID_cong_trinh_khoa_hoc", hrPar("@ID_can_bo", ID_can_bo), hrPar("@ID_cong_trinh_khoa_hoc", ID_cong_trinh_khoa_hoc))
        End Function

        ''' <summary>
        ''' No CreateUserName parameter is built, which fits the insert above, since it leaves the
        ''' creation columns out.
        ''' </summary>
        Private Function Params(ByVal obj As CongTrinhKhoaHoc) As SqlParameter()
            Return New SqlParameter() {hrPar("@Can_bo_tham_gia", obj.Can_bo_tham_gia), _
                hrPar("@Ghi_chu_ct_khoa_hoc", obj.Ghi_chu_ct_khoa_hoc), _
                hrPar("@ID_can_bo", obj.ID_can_bo), _
                hrPar("@ID_cong_trinh_khoa_hoc", obj.ID_cong_trinh_khoa_hoc), _
                hrPar("@Nam_thuc_hien", obj.Nam_thuc_hien), _
                hrPar("@Ngay_cong_bo", obj.Ngay_cong_bo), _
                hrPar("@Noi_cong_bo", obj.Noi_cong_bo), _
                hrPar("@Ten_cong_trinh_khoa_hoc", obj.Ten_cong_trinh_khoa_hoc), _
                hrPar("@ModifyUserName", obj.ModifyUserName)}
        End Function
    End Class
End Namespace

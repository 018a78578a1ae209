Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>A period of work at home (career history)s (hrCongTacTrongNuoc): list, add, change, remove.</summary>
    Partial Public Class CongTacTrongNuoc_BLL
        ''' <summary>
        ''' Returns a staff member's domestic work periods ordered by start date, each row led by a
        ''' constant false Chon column; the table is read alone, without joins.
        ''' </summary>
        Public Function Load_CongTacTrongNuoc_List(ByVal ID_can_bo As Integer) As DataTable
            Return UDB.SelectTable("SELECT false AS Chon, t.* FROM hrCongTacTrongNuoc t WHERE t.ID_can_bo = @ID_can_bo ORDER BY t.Tu_ngay_cong_tac", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        ''' <summary>
        ''' CreateDate comes from LOCALTIMESTAMP on the database and the key from the table. The
        ''' ID_cong_tac and ModifyUserName values that Params sends go unused.
        ''' </summary>
        Public Function Insert_CongTacTrongNuoc(ByVal obj As CongTacTrongNuoc) As Integer
            Return UDB.Execute("INSERT INTO hrCongTacTrongNuoc (Chuc_danh_cong_tac, Chuc_vu_cong_tac, CreateUserName, Den_ngay_cong_tac, Don_vi_cong_tac, Ghi_chu_cong_tac, ID_can_bo, Noi_dung_cong_tac, Tu_ngay_cong_tac, CreateDate) " & _
                "VALUES (@Chuc_danh_cong_tac, @Chuc_vu_cong_tac, @CreateUserName, @Den_ngay_cong_tac, @Don_vi_cong_tac, @Ghi_chu_cong_tac, @ID_can_bo, @Noi_dung_cong_tac, @Tu_ngay_cong_tac, LOCALTIMESTAMP)", Params(obj))
        End Function

        ''' <summary>
        ''' Setting obj.ID_cong_tac before Params makes the WHERE clause target the chosen row, and
        ''' the object passed in keeps the new key. ModifyDate is stamped by the database, and
        ''' CreateUserName and CreateDate stay as stored.
        ''' </summary>
        Public Function Update_CongTacTrongNuoc(ByVal obj As CongTacTrongNuoc, ByVal ID_cong_tac As Integer) As Integer
            obj.ID_cong_tac = ID_cong_tac
            Return UDB.Execute("UPDATE hrCongTacTrongNuoc SET Chuc_danh_cong_tac = @Chuc_danh_cong_tac, Chuc_vu_cong_tac = @Chuc_vu_cong_tac, Den_ngay_cong_tac = @Den_ngay_cong_tac, Don_vi_cong_tac = @Don_vi_cong_tac, Ghi_chu_cong_tac = @Ghi_chu_cong_tac, ID_can_bo = @ID_can_bo, ModifyUserName = @ModifyUserName, Noi_dung_cong_tac = @Noi_dung_cong_tac, Tu_ngay_cong_tac = @Tu_ngay_cong_tac, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE ID_cong_tac = @ID_cong_tac", Params(obj))
        End Function

        ''' <summary>
        ''' Deletes by the row key only, without checking which staff member owns the row.
        ''' </summary>
        Public Function Delete_CongTacTrongNuoc(ByVal ID_cong_tac As Integer) As Integer
            Return UDB.Execute("DELETE FROM hrCongTacTrongNuoc WHERE ID_cong_tac = @ID_cong_tac", hrPar("@ID_cong_tac", ID_cong_tac))
        End Function

        ''' <summary>
        ''' True when any row has this staff id and start date, the same pair that
        ''' Update_CongTacTrongNuoc_Import matches on, so a true result means that update has a row
        ''' to change. A stored NULL start date never compares equal.
        ''' </summary>
        Public Function CheckExist_CongTacTrongNuoc(ByVal obj As CongTacTrongNuoc) As Boolean
            Return UDB.SelectTable("SELECT 1 FROM hrCongTacTrongNuoc WHERE ID_can_bo = @ID_can_bo AND Tu_ngay_cong_tac = @Tu_ngay_cong_tac", Params(obj)).Rows.Count > 0
        End Function

        ''' <summary>
        ''' Matches on staff id and start date rather than the key, so every row sharing that pair
        ''' is changed and the start date itself cannot be altered this way.
        ''' </summary>
        Public Function Update_CongTacTrongNuoc_Import(ByVal obj As CongTacTrongNuoc) As Integer
            Return UDB.Execute("UPDATE hrCongTacTrongNuoc SET Chuc_danh_cong_tac = @Chuc_danh_cong_tac, Chuc_vu_cong_tac = @Chuc_vu_cong_tac, Den_ngay_cong_tac = @Den_ngay_cong_tac, Don_vi_cong_tac = @Don_vi_cong_tac, Ghi_chu_cong_tac = @Ghi_chu_cong_tac, ID_can_bo = @ID_can_bo, ModifyUserName = @ModifyUserName, Noi_dung_cong_tac = @Noi_dung_cong_tac, Tu_ngay_cong_tac = @Tu_ngay_cong_tac, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE ID_can_bo = @ID_can_bo AND Tu_ngay_cong_tac = @Tu_ngay_cong_tac", Params(obj))
        End Function

        ''' <summary>
        ''' Builds one parameter per field, shared by all statements in the class; a new column must
        ''' be added here and in each statement meant to write it.
        ''' </summary>
        Private Function Params(ByVal obj As CongTacTrongNuoc) As SqlParameter()
            Return New SqlParameter() {hrPar("@Chuc_danh_cong_tac", obj.Chuc_danh_cong_tac), _
                hrPar("@Chuc_vu_cong_tac", obj.Chuc_vu_cong_tac), _
                hrPar("@CreateUserName", obj.CreateUserName), _
                hrPar("@Den_ngay_cong_tac", obj.Den_ngay_cong_tac), _
                hrPar("@Don_vi_cong_tac", obj.Don_vi_cong_tac), _
                hrPar("@Ghi_chu_cong_tac", obj.Ghi_chu_cong_tac), _
                hrPar("@ID_can_bo", obj.ID_can_bo), _
                hrPar("@ID_cong_tac", obj.ID_cong_tac), _
                hrPar("@ModifyUserName", obj.ModifyUserName), _
                hrPar("@Noi_dung_cong_tac", obj.Noi_dung_cong_tac), _
                hrPar("@Tu_ngay_cong_tac", obj.Tu_ngay_cong_tac)}
        End Function
    End Class
End Namespace

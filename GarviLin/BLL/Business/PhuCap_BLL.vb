Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>Current allowances (hrPhuCap): one of each type (hrLoaiPhuCap) a person.</summary>
    Partial Public Class PhuCap_BLL
        Public Function Load_PhuCap(ByVal ID_can_bo As Integer) As DataTable
            ' Chon is false on every row, for the caller to tick, and rows are ordered by the date
            ' each allowance starts.
            Return UDB.SelectTable("SELECT false AS Chon, p.*, l.Ten_phu_cap, l.Ma_phu_cap FROM hrPhuCap p LEFT JOIN hrLoaiPhuCap l ON l.ID_loai_phu_cap = p.ID_loai_phu_cap " & _
                "WHERE p.ID_can_bo = @ID_can_bo ORDER BY p.Ngay_huong_phu_cap", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        ''' <summary>Every allowance, with whether its type is for a post (Chuc_vu), a responsibility (Trach_nhiem) or a preference (Uu_dai).</summary>
        Public Function Load_PhuCap_List() As DataTable
            ' COALESCE turns a null flag into 0, so a flag is True only when it equals 1; a null
            ' or a 2 both give False. The LEFT JOIN keeps allowances whose type is missing, with
            ' all three flags False.
            Return UDB.SelectTable("SELECT p.*, l.Ten_phu_cap, l.Ma_phu_cap, COALESCE(l.Chuc_vu, 0) = 1 AS Chuc_vu, COALESCE(l.Trach_nhiem, 0) = 1 AS Trach_nhiem, " & _
                "COALESCE(l.Uu_dai, 0) = 1 AS Uu_dai FROM hrPhuCap p LEFT JOIN hrLoaiPhuCap l ON l.ID_loai_phu_cap = p.ID_loai_phu_cap ORDER BY p.ID_can_bo, p.ID_loai_phu_cap")
        End Function

        Public Function CheckExist_hrPhuCap(ByVal ID_loai_phu_cap As Integer, ByVal ID_can_bo As Integer) As Boolean
            ' This is the check that keeps one allowance of each type per person; Insert_PhuCap
            ' does not make it itself.
            Return UDB.SelectTable("SELECT 1 FROM hrPhuCap WHERE ID_loai_phu_cap = @ID_loai_phu_cap AND ID_can_bo = @ID_can_bo", _
                hrPar("@ID_loai_phu_cap", ID_loai_phu_cap), hrPar("@ID_can_bo", ID_can_bo)).Rows.Count > 0
        End Function

        Public Function Insert_PhuCap(ByVal obj As PhuCap) As Integer
            ' No key is passed. Later the row is found by person and type for updates, and by
            ' ID_phu_cap for deletes.
            Return UDB.Execute("INSERT INTO hrPhuCap (ID_can_bo, ID_loai_phu_cap, He_so_phu_cap, Phan_tram_huong_phu_cap, So_tien_phu_cap, Ngay_huong_phu_cap) " & _
                "VALUES (@ID_can_bo, @ID_loai_phu_cap, @He_so_phu_cap, @Phan_tram_huong_phu_cap, @So_tien_phu_cap, @Ngay_huong_phu_cap)", Params(obj))
        End Function

        ''' <summary>The allowance of type obj.ID_loai_phu_cap of the person obj.ID_can_bo.</summary>
        Public Function Update_PhuCap(ByVal obj As PhuCap) As Integer
            ' The match is on person and type, not on ID_phu_cap, so neither the person nor the
            ' type can be changed by this statement.
            Return UDB.Execute("UPDATE hrPhuCap SET He_so_phu_cap = @He_so_phu_cap, Phan_tram_huong_phu_cap = @Phan_tram_huong_phu_cap, So_tien_phu_cap = @So_tien_phu_cap, " & _
                "Ngay_huong_phu_cap = @Ngay_huong_phu_cap WHERE ID_can_bo = @ID_can_bo AND ID_loai_phu_cap = @ID_loai_phu_cap", Params(obj))
        End Function

        Public Function Delete_PhuCap(ByVal ID_phu_cap As Integer) As Integer
            ' Unlike Update_PhuCap, this uses the row key, so the caller needs ID_phu_cap, for
            ' example from Load_PhuCap.
            Return UDB.Execute("DELETE FROM hrPhuCap WHERE ID_phu_cap = @ID_phu_cap", hrPar("@ID_phu_cap", ID_phu_cap))
        End Function

        Private Function Params(ByVal obj As PhuCap) As System.Data.SqlClient.SqlParameter()
            ' No ID_phu_cap is included, since neither statement that uses this array needs one.
            Return New System.Data.SqlClient.SqlParameter() {hrPar("@ID_can_bo", obj.ID_can_bo), hrPar("@ID_loai_phu_cap", obj.ID_loai_phu_cap), _
                hrPar("@He_so_phu_cap", obj.He_so_phu_cap), hrPar("@Phan_tram_huong_phu_cap", obj.Phan_tram_huong_phu_cap), _
                hrPar("@So_tien_phu_cap", obj.So_tien_phu_cap), hrPar("@Ngay_huong_phu_cap", obj.Ngay_huong_phu_cap)}
        End Function
    End Class
End Namespace

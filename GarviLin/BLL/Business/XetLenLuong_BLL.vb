Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>The pay-raise review (hrXetLenLuong): the people put on the list of a round (year, month, round number) with their old and new grade.</summary>
    Partial Public Class XetLenLuong_BLL
        ''' <summary>The people on the raise lists, of the departments in the comma-separated list.</summary>
        Public Function Load_XetLenLuong_List(ByVal ID_phong_ban_list As String) As DataTable
            ' hrCanBoJoin begins and ends with a space, which is what lets it sit between
            ' "x.ID_can_bo" and "LEFT JOIN" with no spaces of their own. The LEFT JOIN to
            ' hrNgachLuong keeps rows with no grade, giving NULL grade columns. Rows are sorted by
            ' round (year, month, number) and then by name.
            Return UDB.SelectTable("SELECT false AS Chon, x.*, " & hrCanBoCot & ", n.Ma_ngach_luong, n.Ten_ngach_luong, n.So_nam_nang_bac, n.So_bac_luong " & _
                "FROM hrXetLenLuong x JOIN hrHoSoChinh hs ON hs.ID_can_bo = x.ID_can_bo" & hrCanBoJoin & "LEFT JOIN hrNgachLuong n ON n.ID_ngach_luong = x.ID_ngach_luong " & _
                "WHERE hs.ID_phong_ban = ANY(hr_id_list(@ID_phong_ban_list)) ORDER BY x.Nam_xet, x.Thang_xet, x.Dot_xet, hs.Ho_ten", hrPar("@ID_phong_ban_list", ID_phong_ban_list))
        End Function

        ''' <summary>Whether the person obj.ID_can_bo is on the list of the round of obj.</summary>
        Public Function CheckExist_hrXetLenLuong(ByVal obj As XetLenLuong) As Boolean
            ' A round entry is identified by person, year, month and round number; ID_ngach_luong
            ' plays no part. The statement uses four of the parameters that Params supplies.
            Return UDB.SelectTable("SELECT 1 FROM hrXetLenLuong WHERE ID_can_bo = @ID_can_bo AND Nam_xet = @Nam_xet AND Thang_xet = @Thang_xet AND Dot_xet = @Dot_xet", _
                Params(obj)).Rows.Count > 0
        End Function

        Public Function Insert_XetLenLuong(ByVal obj As XetLenLuong) As Integer
            ' Every value goes through hrPar, so fields left as Nothing and dates left at
            ' Date.MinValue are stored as NULL.
            Return UDB.Execute("INSERT INTO hrXetLenLuong (ID_can_bo, ID_ngach_luong, Nam_xet, Thang_xet, Dot_xet, Bac_luong_cu, He_so_luong_cu, Phan_tram_huong_luong_cu, " & _
                "So_tien_luong_cu, Ngay_huong_luong_cu, Bac_luong_moi, He_so_luong_moi, Phan_tram_huong_luong_moi, So_tien_luong_moi, Ngay_huong_luong_moi, " & _
                "Ngay_xet_len_luong_moi, Phan_tram_vuot_khung_moi) VALUES (@ID_can_bo, @ID_ngach_luong, @Nam_xet, @Thang_xet, @Dot_xet, @Bac_luong_cu, @He_so_luong_cu, " & _
                "@Phan_tram_huong_luong_cu, @So_tien_luong_cu, @Ngay_huong_luong_cu, @Bac_luong_moi, @He_so_luong_moi, @Phan_tram_huong_luong_moi, @So_tien_luong_moi, " & _
                "@Ngay_huong_luong_moi, @Ngay_xet_len_luong_moi, @Phan_tram_vuot_khung_moi)", Params(obj))
        End Function

        Public Function Update_XetLenLuong(ByVal obj As XetLenLuong) As Integer
            ' The row is matched on the same four keys as CheckExist_hrXetLenLuong. ID_ngach_luong
            ' is among the columns changed, not the keys.
            Return UDB.Execute("UPDATE hrXetLenLuong SET ID_ngach_luong = @ID_ngach_luong, Bac_luong_cu = @Bac_luong_cu, He_so_luong_cu = @He_so_luong_cu, " & _
                "Phan_tram_huong_luong_cu = @Phan_tram_huong_luong_cu, So_tien_luong_cu = @So_tien_luong_cu, Ngay_huong_luong_cu = @Ngay_huong_luong_cu, " & _
                "Bac_luong_moi = @Bac_luong_moi, He_so_luong_moi = @He_so_luong_moi, Phan_tram_huong_luong_moi = @Phan_tram_huong_luong_moi, So_tien_luong_moi = @So_tien_luong_moi, " & _
                "Ngay_huong_luong_moi = @Ngay_huong_luong_moi, Ngay_xet_len_luong_moi = @Ngay_xet_len_luong_moi, Phan_tram_vuot_khung_moi = @Phan_tram_vuot_khung_moi " & _
                "WHERE ID_can_bo = @ID_can_bo AND Nam_xet = @Nam_xet AND Thang_xet = @Thang_xet AND Dot_xet = @Dot_xet", Params(obj))
        End Function

        Public Function Delete_XetLenLuong(ByVal obj As XetLenLuong) As Integer
            ' Unlike the update, the delete also requires ID_ngach_luong to match. An entry must
            ' therefore be deleted with the grade it currently holds.
            Return UDB.Execute("DELETE FROM hrXetLenLuong WHERE ID_can_bo = @ID_can_bo AND ID_ngach_luong = @ID_ngach_luong AND Nam_xet = @Nam_xet " & _
                "AND Thang_xet = @Thang_xet AND Dot_xet = @Dot_xet", Params(obj))
        End Function

        Private Function Params(ByVal obj As XetLenLuong) As System.Data.SqlClient.SqlParameter()
            ' One array of 17 parameters serves the check, insert, update and delete, each
            ' statement using the names it needs. Every value passes through hrPar's NULL rule.
            Return New System.Data.SqlClient.SqlParameter() {hrPar("@ID_can_bo", obj.ID_can_bo), hrPar("@ID_ngach_luong", obj.ID_ngach_luong), _
                hrPar("@Nam_xet", obj.Nam_xet), hrPar("@Thang_xet", obj.Thang_xet), hrPar("@Dot_xet", obj.Dot_xet), hrPar("@Bac_luong_cu", obj.Bac_luong_cu), _
                hrPar("@He_so_luong_cu", obj.He_so_luong_cu), hrPar("@Phan_tram_huong_luong_cu", obj.Phan_tram_huong_luong_cu), hrPar("@So_tien_luong_cu", obj.So_tien_luong_cu), _
                hrPar("@Ngay_huong_luong_cu", obj.Ngay_huong_luong_cu), hrPar("@Bac_luong_moi", obj.Bac_luong_moi), hrPar("@He_so_luong_moi", obj.He_so_luong_moi), _
                hrPar("@Phan_tram_huong_luong_moi", obj.Phan_tram_huong_luong_moi), hrPar("@So_tien_luong_moi", obj.So_tien_luong_moi), _
                hrPar("@Ngay_huong_luong_moi", obj.Ngay_huong_luong_moi), hrPar("@Ngay_xet_len_luong_moi", obj.Ngay_xet_len_luong_moi), _
                hrPar("@Phan_tram_vuot_khung_moi", obj.Phan_tram_vuot_khung_moi)}
        End Function
    End Class
End Namespace

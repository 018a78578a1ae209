Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>Periods of each allowance (hrPhuCapQuaTrinh).</summary>
    Partial Public Class PhuCapQuaTrinh_BLL
        ''' <summary>
        ''' This SET list is shared by both updates. It has no trailing comma and leaves out
        ''' ID_can_bo and Ghi_chu_phu_cap_qua_trinh. Update_PhuCapQuaTrinh appends the note after
        ''' it, while Update_PhuCapQuaTrinh_TuPhuCap keeps the stored note.
        ''' </summary>
        Private Const Sets As String = "ID_loai_phu_cap = @ID_loai_phu_cap, He_so_phu_cap_qua_trinh = @He_so_phu_cap_qua_trinh, " & _
            "Phan_tram_huong_phu_cap_qua_trinh = @Phan_tram_huong_phu_cap_qua_trinh, Thanh_tien_phu_cap_qua_trinh = @Thanh_tien_phu_cap_qua_trinh, " & _
            "Tu_ngay_phu_cap_qua_trinh = @Tu_ngay_phu_cap_qua_trinh, Den_ngay_phu_cap_qua_trinh = @Den_ngay_phu_cap_qua_trinh, ModifyUserName = @ModifyUserName, ModifyDate = LOCALTIMESTAMP"

        Public Function Load_PhuCapQuaTrinh(ByVal ID_can_bo As Integer) As DataTable
            ' Chon is false on every row, for the caller to tick. The LEFT JOIN keeps periods
            ' whose type has no hrLoaiPhuCap row, giving them a null name.
            Return UDB.SelectTable("SELECT false AS Chon, q.*, l.Ten_phu_cap AS Ten_loai_phu_cap_qua_trinh FROM hrPhuCapQuaTrinh q " & _
                "LEFT JOIN hrLoaiPhuCap l ON l.ID_loai_phu_cap = q.ID_loai_phu_cap WHERE q.ID_can_bo = @ID_can_bo", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        Public Function CheckExist_hrPhuCapQuaTrinh(ByVal ID_can_bo As Integer, ByVal ID_loai_phu_cap As Integer, ByVal He_so_phu_cap_qua_trinh As Double, ByVal Phan_tram_huong_phu_cap_qua_trinh As Double) As Boolean
            ' A period counts as the same when person, type, coefficient and percentage all match,
            ' which is the key Update_PhuCapQuaTrinh_TuPhuCap uses. Amount and dates are not
            ' compared.
            Return UDB.SelectTable("SELECT 1 FROM hrPhuCapQuaTrinh WHERE ID_can_bo = @ID_can_bo AND ID_loai_phu_cap = @ID_loai_phu_cap " & _
                "AND He_so_phu_cap_qua_trinh = @He_so_phu_cap_qua_trinh AND Phan_tram_huong_phu_cap_qua_trinh = @Phan_tram_huong_phu_cap_qua_trinh", _
                hrPar("@ID_can_bo", ID_can_bo), hrPar("@ID_loai_phu_cap", ID_loai_phu_cap), hrPar("@He_so_phu_cap_qua_trinh", He_so_phu_cap_qua_trinh), _
                hrPar("@Phan_tram_huong_phu_cap_qua_trinh", Phan_tram_huong_phu_cap_qua_trinh)).Rows.Count > 0
        End Function

        Public Function Insert_PhuCapQuaTrinh(ByVal obj As PhuCapQuaTrinh) As Integer
            ' The ID passed to Params is 0 and goes unused, since the INSERT names no key column.
            Return UDB.Execute("INSERT INTO hrPhuCapQuaTrinh (ID_can_bo, ID_loai_phu_cap, He_so_phu_cap_qua_trinh, Phan_tram_huong_phu_cap_qua_trinh, Thanh_tien_phu_cap_qua_trinh, " & _
                "Tu_ngay_phu_cap_qua_trinh, Den_ngay_phu_cap_qua_trinh, Ghi_chu_phu_cap_qua_trinh, CreateUserName, CreateDate) VALUES (@ID_can_bo, @ID_loai_phu_cap, " & _
                "@He_so_phu_cap_qua_trinh, @Phan_tram_huong_phu_cap_qua_trinh, @Thanh_tien_phu_cap_qua_trinh, @Tu_ngay_phu_cap_qua_trinh, @Den_ngay_phu_cap_qua_trinh, " & _
                "@Ghi_chu_phu_cap_qua_trinh, @CreateUserName, LOCALTIMESTAMP)", Params(obj, 0))
        End Function

        Public Function Update_PhuCapQuaTrinh(ByVal obj As PhuCapQuaTrinh, ByVal ID_phu_cap_qua_trinh As Integer) As Integer
            ' The row is chosen by the ID argument, so type, coefficient and percentage may all
            ' change here, unlike in the update driven by the current allowance.
            Return UDB.Execute("UPDATE hrPhuCapQuaTrinh SET " & Sets & ", Ghi_chu_phu_cap_qua_trinh = @Ghi_chu_phu_cap_qua_trinh WHERE ID_phu_cap_qua_trinh = @ID_phu_cap_qua_trinh", _
                Params(obj, ID_phu_cap_qua_trinh))
        End Function

        ''' <summary>The period of the same person, type, coefficient and percentage, from a change of the current allowance.</summary>
        Public Function Update_PhuCapQuaTrinh_TuPhuCap(ByVal obj As PhuCapQuaTrinh) As Integer
            ' Sets writes type, coefficient and percentage from the same parameters the WHERE
            ' matches on. Those columns therefore keep their values, and only the amount, dates
            ' and modifier change. Every matching period is updated: with type 2, coefficient 0.3
            ' and percentage 100, all such periods of the person receive obj's dates.
            Return UDB.Execute("UPDATE hrPhuCapQuaTrinh SET " & Sets & " WHERE ID_can_bo = @ID_can_bo AND ID_loai_phu_cap = @ID_loai_phu_cap " & _
                "AND He_so_phu_cap_qua_trinh = @He_so_phu_cap_qua_trinh AND Phan_tram_huong_phu_cap_qua_trinh = @Phan_tram_huong_phu_cap_qua_trinh", Params(obj, 0))
        End Function

        Public Function Delete_PhuCapQuaTrinh(ByVal ID_phu_cap_qua_trinh As Integer) As Integer
            ' Only the period with that key is removed; the person's other periods stay.
            Return UDB.Execute("DELETE FROM hrPhuCapQuaTrinh WHERE ID_phu_cap_qua_trinh = @ID_phu_cap_qua_trinh", hrPar("@ID_phu_cap_qua_trinh", ID_phu_cap_qua_trinh))
        End Function

        Private Function Params(ByVal obj As PhuCapQuaTrinh, ByVal ID_phu_cap_qua_trinh As Integer) As System.Data.SqlClient.SqlParameter()
            ' The key comes from the argument rather than from obj. Insert_PhuCapQuaTrinh and
            ' Update_PhuCapQuaTrinh_TuPhuCap pass 0, where it goes unused.
            Return New System.Data.SqlClient.SqlParameter() {hrPar("@ID_phu_cap_qua_trinh", ID_phu_cap_qua_trinh), hrPar("@ID_can_bo", obj.ID_can_bo), _
                hrPar("@ID_loai_phu_cap", obj.ID_loai_phu_cap), hrPar("@He_so_phu_cap_qua_trinh", obj.He_so_phu_cap_qua_trinh), _
                hrPar("@Phan_tram_huong_phu_cap_qua_trinh", obj.Phan_tram_huong_phu_cap_qua_trinh), hrPar("@Thanh_tien_phu_cap_qua_trinh", obj.Thanh_tien_phu_cap_qua_trinh), _
                hrPar("@Tu_ngay_phu_cap_qua_trinh", obj.Tu_ngay_phu_cap_qua_trinh), hrPar("@Den_ngay_phu_cap_qua_trinh", obj.Den_ngay_phu_cap_qua_trinh), _
                hrPar("@Ghi_chu_phu_cap_qua_trinh", obj.Ghi_chu_phu_cap_qua_trinh), hrPar("@CreateUserName", obj.CreateUserName), hrPar("@ModifyUserName", obj.ModifyUserName)}
        End Function
    End Class
End Namespace

Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>Workdays of each person in each month (hrNgayCongThang).</summary>
    Partial Public Class NgayCongThang_BLL
        ''' <summary>The ID of the person's entry for that month, or 0.</summary>
        Public Function CheckExist_NgayCongThang(ByVal ID_can_bo As Integer, ByVal Thang As Integer, ByVal Nam As Integer) As Integer
            ' Looks up the single key by person, month and year. A caller can use the result to
            ' choose between Insert_NgayCongThang (on 0) and Update_NgayCongThang (after putting
            ' the returned ID into obj.ID_ngay_cong_thang).
            Dim dt As DataTable = UDB.SelectTable("SELECT ID_ngay_cong_thang FROM hrNgayCongThang WHERE ID_can_bo = @ID_can_bo AND Thang = @Thang AND Nam = @Nam", _
                hrPar("@ID_can_bo", ID_can_bo), hrPar("@Thang", Thang), hrPar("@Nam", Nam))
            ' When the person has no entry for that month the result is 0, so 0 reads as "not
            ' found".
            If dt.Rows.Count = 0 Then Return 0
            ' The query has no ORDER BY, so when several rows match, the database decides which ID
            ' comes back.
            Return CInt(dt.Rows(0)(0))
        End Function

        Public Function Insert_NgayCongThang(ByVal obj As NgayCongThang) As Integer
            Return UDB.Execute("INSERT INTO hrNgayCongThang (ID_can_bo, Thang, Nam, So_ngay_cong_thang, So_ngay_cong_thuc_te, CreateUserName, CreateDate) " & _
                "VALUES (@ID_can_bo, @Thang, @Nam, @So_ngay_cong_thang, @So_ngay_cong_thuc_te, @CreateUserName, LOCALTIMESTAMP)", Params(obj))
        End Function

        Public Function Update_NgayCongThang(ByVal obj As NgayCongThang) As Integer
            ' ModifyUserName is filled from obj.CreateUserName, since Params carries no other user
            ' name. The row is found by obj.ID_ngay_cong_thang, not by person and month.
            Return UDB.Execute("UPDATE hrNgayCongThang SET So_ngay_cong_thang = @So_ngay_cong_thang, So_ngay_cong_thuc_te = @So_ngay_cong_thuc_te, " & _
                "ModifyUserName = @CreateUserName, ModifyDate = LOCALTIMESTAMP WHERE ID_ngay_cong_thang = @ID_ngay_cong_thang", Params(obj))
        End Function

        Private Function Params(ByVal obj As NgayCongThang) As System.Data.SqlClient.SqlParameter()
            ' One array serves both statements; the INSERT names no key column and leaves
            ' @ID_ngay_cong_thang unused.
            Return New System.Data.SqlClient.SqlParameter() {hrPar("@ID_ngay_cong_thang", obj.ID_ngay_cong_thang), hrPar("@ID_can_bo", obj.ID_can_bo), _
                hrPar("@Thang", obj.Thang), hrPar("@Nam", obj.Nam), hrPar("@So_ngay_cong_thang", obj.So_ngay_cong_thang), _
                hrPar("@So_ngay_cong_thuc_te", obj.So_ngay_cong_thuc_te), hrPar("@CreateUserName", obj.CreateUserName)}
        End Function
    End Class
End Namespace

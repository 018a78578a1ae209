Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>The current seniority allowance of each person (hrPhuCapThamNien).</summary>
    Partial Public Class PhuCapThamNien_BLL
        Public Function Load_PhuCapThamNien(ByVal ID_can_bo As Integer) As DataTable
            ' Rows come newest first by Ngay_huong_phu_cap_tham_nien, so row 0 is the latest when
            ' a person has several. The LEFT JOIN keeps rows whose title is missing, with a null
            ' name.
            Return UDB.SelectTable("SELECT t.*, cd.Ten_chuc_danh FROM hrPhuCapThamNien t LEFT JOIN hrChucDanh cd ON cd.ID_chuc_danh = t.ID_chuc_danh " & _
                "WHERE t.ID_can_bo = @ID_can_bo ORDER BY t.Ngay_huong_phu_cap_tham_nien DESC", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        Public Function Load_PhuCapThamNien_List() As DataTable
            ' Rows are grouped by person, each person's newest first, so the first row met for an
            ' ID_can_bo is that person's latest.
            Return UDB.SelectTable("SELECT * FROM hrPhuCapThamNien ORDER BY ID_can_bo, Ngay_huong_phu_cap_tham_nien DESC")
        End Function

        Public Function Insert_PhuCapThamNien(ByVal obj As PhuCapThamNien) As Integer
            ' This adds a row without removing the person's existing ones; Replace_PhuCapThamNien
            ' is the call that leaves only the new row.
            Return UDB.Execute("INSERT INTO hrPhuCapThamNien (ID_can_bo, ID_chuc_danh, He_so_phu_cap_tham_nien, So_tien_phu_cap_tham_nien, Ngay_huong_phu_cap_tham_nien, " & _
                "CreateUserName, CreateDate) VALUES (@ID_can_bo, @ID_chuc_danh, @He_so_phu_cap_tham_nien, @So_tien_phu_cap_tham_nien, @Ngay_huong_phu_cap_tham_nien, " & _
                "@CreateUserName, LOCALTIMESTAMP)", hrPar("@ID_can_bo", obj.ID_can_bo), hrPar("@ID_chuc_danh", obj.ID_chuc_danh), _
                hrPar("@He_so_phu_cap_tham_nien", obj.He_so_phu_cap_tham_nien), hrPar("@So_tien_phu_cap_tham_nien", obj.So_tien_phu_cap_tham_nien), _
                hrPar("@Ngay_huong_phu_cap_tham_nien", obj.Ngay_huong_phu_cap_tham_nien), hrPar("@CreateUserName", obj.CreateUserName))
        End Function

        ''' <summary>The person's current allowance replaced by obj in one statement: when it fails, the stored one stays.</summary>
        Public Function Replace_PhuCapThamNien(ByVal obj As PhuCapThamNien) As Integer
            ' The DELETE inside WITH sees the table as it was before the statement, so the row the
            ' INSERT adds is not removed. Every earlier row of the person goes, leaving exactly
            ' the one just inserted.
            Return UDB.Execute("WITH d AS (DELETE FROM hrPhuCapThamNien WHERE ID_can_bo = @ID_can_bo) " & _
                "INSERT INTO hrPhuCapThamNien (ID_can_bo, ID_chuc_danh, He_so_phu_cap_tham_nien, So_tien_phu_cap_tham_nien, Ngay_huong_phu_cap_tham_nien, " & _
                "CreateUserName, CreateDate) VALUES (@ID_can_bo, @ID_chuc_danh, @He_so_phu_cap_tham_nien, @So_tien_phu_cap_tham_nien, @Ngay_huong_phu_cap_tham_nien, " & _
                "@CreateUserName, LOCALTIMESTAMP)", hrPar("@ID_can_bo", obj.ID_can_bo), hrPar("@ID_chuc_danh", obj.ID_chuc_danh), _
                hrPar("@He_so_phu_cap_tham_nien", obj.He_so_phu_cap_tham_nien), hrPar("@So_tien_phu_cap_tham_nien", obj.So_tien_phu_cap_tham_nien), _
                hrPar("@Ngay_huong_phu_cap_tham_nien", obj.Ngay_huong_phu_cap_tham_nien), hrPar("@CreateUserName", obj.CreateUserName))
        End Function

        Public Function Delete_PhuCapThamNien_TheoCanBo(ByVal ID_can_bo As Integer) As Integer
            ' Removes every row of the person, the latest and all older ones.
            Return UDB.Execute("DELETE FROM hrPhuCapThamNien WHERE ID_can_bo = @ID_can_bo", hrPar("@ID_can_bo", ID_can_bo))
        End Function
    End Class
End Namespace

Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>Periods of a staff member's own historys (hrLichSuBanThan): list, add, change, remove.</summary>
    Partial Public Class LichSuBanThan_BLL
        ''' <summary>
        ''' Lists, adds, changes and removes a staff member's life-history rows, each holding three
        ''' pairs of text and period, and splits them into the lists of the CV form. The list query
        ''' returns every column with an unticked Chon flag and repeats the three texts under second
        ''' names. The CV loader runs one query per pair, plus one on the Party and union posts.
        ''' Insert and update take their values from one shared parameter array, while delete needs
        ''' only the row id.
        ''' </summary>
        Public Function Load_LichSuBanThan_List(ByVal ID_can_bo As Integer) As DataTable
            Return UDB.SelectTable("SELECT false AS Chon, t.*, t.Lich_su_ban_than1 AS LichSuBanThan1, t.Lich_su_ban_than2 AS LichSuBanThan2, t.Lich_su_ban_than3 AS LichSuBanThan3 FROM hrLichSuBanThan t WHERE t.ID_can_bo = @ID_can_bo ORDER BY t.ID_lich_su_ban_than", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        ''' <summary>
        ''' The four lists of the CV (form 2C): periods of work, of military service and abroad (the
        ''' three pairs of periods of hrLichSuBanThan), and the posts held in the Party or a union.
        ''' </summary>
        Public Sub Load_LichSuBanThan_List_2C(ByVal ID_can_bo As Integer, ByRef dt1 As DataTable, ByRef dt2 As DataTable, ByRef dt3 As DataTable, ByRef dt4 As DataTable)
            ' {0} picks the pair, so one text serves all three lists. Rows whose text in that pair
            ' is NULL or blank are dropped. For example, a row with only Lich_su_ban_than2 filled
            ' appears in dt2 alone.
            Dim sql As String = "SELECT Thoi_gian{0} AS Thoi_gian, Lich_su_ban_than{0} AS Lich_su_ban_than FROM hrLichSuBanThan WHERE ID_can_bo = @ID_can_bo AND COALESCE(Lich_su_ban_than{0}, '') <> '' ORDER BY ID_lich_su_ban_than"
            ' Each query gets a parameter object of its own rather than sharing one.
            dt1 = UDB.SelectTable(String.Format(sql, 1), hrPar("@ID_can_bo", ID_can_bo))
            dt2 = UDB.SelectTable(String.Format(sql, 2), hrPar("@ID_can_bo", ID_can_bo))
            dt3 = UDB.SelectTable(String.Format(sql, 3), hrPar("@ID_can_bo", ID_can_bo))
            ' Thoi_gian is built as "MM/YYYY - MM/YYYY". A post with no end date gives "03/2010 -
            ' ", and a missing post name or unit becomes an empty part instead of making the whole
            ' text NULL.
            dt4 = UDB.SelectTable("SELECT to_char(t.Tu_ngay_dang_doan, 'MM/YYYY') || ' - ' || COALESCE(to_char(t.Den_ngay_dang_doan, 'MM/YYYY'), '') AS Thoi_gian, " & _
                "COALESCE(cv.Ten_chuc_vu_dang, '') || ' ' || COALESCE(t.Co_quan_don_vi_dang_doan, '') AS Lich_su_ban_than FROM hrChucVuDangDoan t " & _
                "LEFT JOIN hrChucVuDang cv ON cv.ID_chuc_vu_dang = t.ID_chuc_vu_dang WHERE t.ID_can_bo = @ID_can_bo ORDER BY t.Tu_ngay_dang_doan", hrPar("@ID_can_bo", ID_can_bo))
        End Sub

        ''' <summary>
        ''' Returns the result of UDB.Execute. Each statement reads only the names it mentions from
        ''' the shared array, so the key and ModifyUserName are carried but not written here.
        ''' </summary>
        Public Function Insert_LichSuBanThan(ByVal obj As LichSuBanThan_New) As Integer
            Return UDB.Execute("INSERT INTO hrLichSuBanThan (ID_can_bo, Lich_su_ban_than1, Lich_su_ban_than2, Lich_su_ban_than3, Thoi_gian1, Thoi_gian2, Thoi_gian3) " & _
                "VALUES (@ID_can_bo, @Lich_su_ban_than1, @Lich_su_ban_than2, @Lich_su_ban_than3, @Thoi_gian1, @Thoi_gian2, @Thoi_gian3)", Params(obj))
        End Function

        Public Function Update_LichSuBanThan(ByVal obj As LichSuBanThan_New) As Integer
            ' Finds the row by ID_lich_su_ban_than and rewrites every field, including the owner.
            ' ModifyDate comes from the database clock, not from the caller.
            Return UDB.Execute("UPDATE hrLichSuBanThan SET ID_can_bo = @ID_can_bo, Lich_su_ban_than1 = @Lich_su_ban_than1, Lich_su_ban_than2 = @Lich_su_ban_than2, Lich_su_ban_than3 = @Lich_su_ban_than3, Thoi_gian1 = @Thoi_gian1, Thoi_gian2 = @Thoi_gian2, Thoi_gian3 = @Thoi_gian3, ModifyUserName = @ModifyUserName, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE ID_lich_su_ban_than = @ID_lich_su_ban_than", Params(obj))
        End Function

        Public Function Delete_LichSuBanThan(ByVal ID_lich_su_ban_than As Integer) As Integer
            Return UDB.Execute("DELETE FROM hrLichSuBanThan WHERE ID_lich_su_ban_than = @ID_lich_su_ban_than", hrPar("@ID_lich_su_ban_than", ID_lich_su_ban_than))
        End Function

        ''' <summary>
        ''' One array serves insert and update, so it must hold every name either statement
        ''' references. A new column needs its parameter added here as well as in the SQL.
        ''' </summary>
        Private Function Params(ByVal obj As LichSuBanThan_New) As SqlParameter()
            Return New SqlParameter() {hrPar("@ID_can_bo", obj.ID_can_bo), _
                hrPar("@ID_lich_su_ban_than", obj.ID_lich_su_ban_than), _
                hrPar("@Lich_su_ban_than1", obj.Lich_su_ban_than1), _
                hrPar("@Lich_su_ban_than2", obj.Lich_su_ban_than2), _
                hrPar("@Lich_su_ban_than3", obj.Lich_su_ban_than3), _
                hrPar("@Thoi_gian1", obj.Thoi_gian1), _
                hrPar("@Thoi_gian2", obj.Thoi_gian2), _
                hrPar("@Thoi_gian3", obj.Thoi_gian3), _
                hrPar("@ModifyUserName", obj.ModifyUserName)}
        End Function
    End Class
End Namespace

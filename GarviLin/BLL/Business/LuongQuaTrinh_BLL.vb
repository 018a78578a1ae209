Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>A past salary periods (hrLuongQuaTrinh): list, add, change, remove.</summary>
    Partial Public Class LuongQuaTrinh_BLL
        ''' <summary>
        ''' Lists, adds, changes, removes and checks a staff member's salary periods. Update by id
        ''' writes the id into obj before running the statement. Two other updates choose rows
        ''' differently: by the period still open, or by salary scale and step. The existence check
        ''' compares six salary values exactly. All writes draw their values from one shared
        ''' parameter array.
        ''' </summary>
        Public Function Load_LuongQuaTrinh(ByVal ID_can_bo As Integer) As DataTable
            ' Periods come in order of start date. The scale name is repeated as
            ' Ten_ngach_luong_qua_trinh.
            Return UDB.SelectTable("SELECT false AS Chon, t.*, n.Ma_ngach_luong, n.Ten_ngach_luong, n.Ten_ngach_luong AS Ten_ngach_luong_qua_trinh FROM hrLuongQuaTrinh t LEFT JOIN hrNgachLuong n ON n.ID_ngach_luong = t.ID_ngach_luong_qua_trinh WHERE t.ID_can_bo = @ID_can_bo ORDER BY t.Tu_ngay_luong_qua_trinh", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        Public Function Insert_LuongQuaTrinh(ByVal obj As LuongQuaTrinh) As Integer
            ' CreateDate comes from the database clock, and ModifyUserName is not written.
            Return UDB.Execute("INSERT INTO hrLuongQuaTrinh (Bac_luong_qua_trinh, CreateUserName, Den_ngay_luong_qua_trinh, Ghi_chu_luong_qua_trinh, He_so_luong_qua_trinh, ID_can_bo, ID_ngach_luong_qua_trinh, Phan_tram_huong_luong_qua_trinh, Phan_tram_vuot_khung_qua_trinh, So_tien_luong_qua_trinh, Tu_ngay_luong_qua_trinh, CreateDate) " & _
                "VALUES (@Bac_luong_qua_trinh, @CreateUserName, @Den_ngay_luong_qua_trinh, @Ghi_chu_luong_qua_trinh, @He_so_luong_qua_trinh, @ID_can_bo, @ID_ngach_luong_qua_trinh, @Phan_tram_huong_luong_qua_trinh, @Phan_tram_vuot_khung_qua_trinh, @So_tien_luong_qua_trinh, @Tu_ngay_luong_qua_trinh, LOCALTIMESTAMP)", Params(obj))
        End Function

        Public Function Update_LuongQuaTrinh(ByVal obj As LuongQuaTrinh, ByVal ID_luong_qua_trinh As Integer) As Integer
            ' Overwrites the caller's obj, so it keeps this id after the call.
            obj.ID_luong_qua_trinh = ID_luong_qua_trinh
            Return UDB.Execute("UPDATE hrLuongQuaTrinh SET Bac_luong_qua_trinh = @Bac_luong_qua_trinh, Den_ngay_luong_qua_trinh = @Den_ngay_luong_qua_trinh, Ghi_chu_luong_qua_trinh = @Ghi_chu_luong_qua_trinh, He_so_luong_qua_trinh = @He_so_luong_qua_trinh, ID_can_bo = @ID_can_bo, ID_ngach_luong_qua_trinh = @ID_ngach_luong_qua_trinh, ModifyUserName = @ModifyUserName, Phan_tram_huong_luong_qua_trinh = @Phan_tram_huong_luong_qua_trinh, Phan_tram_vuot_khung_qua_trinh = @Phan_tram_vuot_khung_qua_trinh, So_tien_luong_qua_trinh = @So_tien_luong_qua_trinh, Tu_ngay_luong_qua_trinh = @Tu_ngay_luong_qua_trinh, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE ID_luong_qua_trinh = @ID_luong_qua_trinh", Params(obj))
        End Function

        ''' <summary>
        ''' Removes one period by id.
        ''' </summary>
        Public Function Delete_LuongQuaTrinh(ByVal ID_luong_qua_trinh As Integer) As Integer
            Return UDB.Execute("DELETE FROM hrLuongQuaTrinh WHERE ID_luong_qua_trinh = @ID_luong_qua_trinh", hrPar("@ID_luong_qua_trinh", ID_luong_qua_trinh))
        End Function

        Public Function CheckExist_hrLuongQuaTrinh(ByVal ID_ngach_luong_qua_trinh As Integer, ByVal Bac_luong_qua_trinh As Integer, ByVal ID_can_bo As Integer, ByVal Phan_tram_huong_luong_qua_trinh As Integer, ByVal He_so_luong_qua_trinh As Double, ByVal Phan_tram_vuot_khung_qua_trinh As Double) As Boolean
            ' True only when all six values are equal, the coefficient and percentages included.
            ' For example, 2.34 and 2.340001 count as different.
            Return UDB.SelectTable("SELECT 1 FROM hrLuongQuaTrinh WHERE ID_ngach_luong_qua_trinh = @ID_ngach_luong_qua_trinh AND Bac_luong_qua_trinh = @Bac_luong_qua_trinh AND ID_can_bo = @ID_can_bo AND Phan_tram_huong_luong_qua_trinh = @Phan_tram_huong_luong_qua_trinh AND He_so_luong_qua_trinh = @He_so_luong_qua_trinh AND Phan_tram_vuot_khung_qua_trinh = @Phan_tram_vuot_khung_qua_trinh", hrPar("@ID_ngach_luong_qua_trinh", ID_ngach_luong_qua_trinh), hrPar("@Bac_luong_qua_trinh", Bac_luong_qua_trinh), hrPar("@ID_can_bo", ID_can_bo), hrPar("@Phan_tram_huong_luong_qua_trinh", Phan_tram_huong_luong_qua_trinh), hrPar("@He_so_luong_qua_trinh", He_so_luong_qua_trinh), hrPar("@Phan_tram_vuot_khung_qua_trinh", Phan_tram_vuot_khung_qua_trinh)).Rows.Count > 0
        End Function

        Public Function Update_LuongQuaTrinh_HienTai(ByVal obj As LuongQuaTrinh) As Integer
            ' Rewrites the periods with no end date. If the staff member has none, nothing
            ' changes; if there are two, both get the same values.
            Return UDB.Execute("UPDATE hrLuongQuaTrinh SET Bac_luong_qua_trinh = @Bac_luong_qua_trinh, Den_ngay_luong_qua_trinh = @Den_ngay_luong_qua_trinh, Ghi_chu_luong_qua_trinh = @Ghi_chu_luong_qua_trinh, He_so_luong_qua_trinh = @He_so_luong_qua_trinh, ID_can_bo = @ID_can_bo, ID_ngach_luong_qua_trinh = @ID_ngach_luong_qua_trinh, ModifyUserName = @ModifyUserName, Phan_tram_huong_luong_qua_trinh = @Phan_tram_huong_luong_qua_trinh, Phan_tram_vuot_khung_qua_trinh = @Phan_tram_vuot_khung_qua_trinh, So_tien_luong_qua_trinh = @So_tien_luong_qua_trinh, Tu_ngay_luong_qua_trinh = @Tu_ngay_luong_qua_trinh, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE ID_can_bo = @ID_can_bo AND Den_ngay_luong_qua_trinh IS NULL", Params(obj))
        End Function

        Public Function Update_LuongQuaTrinh_TheoNgachBac(ByVal obj As LuongQuaTrinh) As Integer
            ' Scale and step both find the rows and are written back unchanged. Every period of
            ' the staff member at that scale and step is rewritten.
            Return UDB.Execute("UPDATE hrLuongQuaTrinh SET Bac_luong_qua_trinh = @Bac_luong_qua_trinh, Den_ngay_luong_qua_trinh = @Den_ngay_luong_qua_trinh, Ghi_chu_luong_qua_trinh = @Ghi_chu_luong_qua_trinh, He_so_luong_qua_trinh = @He_so_luong_qua_trinh, ID_can_bo = @ID_can_bo, ID_ngach_luong_qua_trinh = @ID_ngach_luong_qua_trinh, ModifyUserName = @ModifyUserName, Phan_tram_huong_luong_qua_trinh = @Phan_tram_huong_luong_qua_trinh, Phan_tram_vuot_khung_qua_trinh = @Phan_tram_vuot_khung_qua_trinh, So_tien_luong_qua_trinh = @So_tien_luong_qua_trinh, Tu_ngay_luong_qua_trinh = @Tu_ngay_luong_qua_trinh, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE ID_can_bo = @ID_can_bo AND ID_ngach_luong_qua_trinh = @ID_ngach_luong_qua_trinh AND Bac_luong_qua_trinh = @Bac_luong_qua_trinh", Params(obj))
        End Function

        Private Function Params(ByVal obj As LuongQuaTrinh) As SqlParameter()
            ' Carries the id and both user names, so the same array serves insert, all three
            ' updates and any future statement.
            Return New SqlParameter() {hrPar("@Bac_luong_qua_trinh", obj.Bac_luong_qua_trinh), _
                hrPar("@CreateUserName", obj.CreateUserName), _
                hrPar("@Den_ngay_luong_qua_trinh", obj.Den_ngay_luong_qua_trinh), _
                hrPar("@Ghi_chu_luong_qua_trinh", obj.Ghi_chu_luong_qua_trinh), _
                hrPar("@He_so_luong_qua_trinh", obj.He_so_luong_qua_trinh), _
                hrPar("@ID_can_bo", obj.ID_can_bo), _
                hrPar("@ID_luong_qua_trinh", obj.ID_luong_qua_trinh), _
                hrPar("@ID_ngach_luong_qua_trinh", obj.ID_ngach_luong_qua_trinh), _
                hrPar("@ModifyUserName", obj.ModifyUserName), _
                hrPar("@Phan_tram_huong_luong_qua_trinh", obj.Phan_tram_huong_luong_qua_trinh), _
                hrPar("@Phan_tram_vuot_khung_qua_trinh", obj.Phan_tram_vuot_khung_qua_trinh), _
                hrPar("@So_tien_luong_qua_trinh", obj.So_tien_luong_qua_trinh), _
                hrPar("@Tu_ngay_luong_qua_trinh", obj.Tu_ngay_luong_qua_trinh)}
        End Function
    End Class
End Namespace

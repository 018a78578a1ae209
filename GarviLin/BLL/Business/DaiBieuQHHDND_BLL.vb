Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>A term as deputy of the National Assembly or a People's Councils (hrDaiBieuQHHDND): list, add, change, remove.</summary>
    Partial Public Class DaiBieuQHHDND_BLL
        ''' <summary>
        ''' Lists the deputy terms of staff member ID_can_bo, earliest start date first, each row
        ''' led by a Chon column set to false.
        ''' </summary>
        Public Function Load_DaiBieuQHHDND_List(ByVal ID_can_bo As Integer) As DataTable
            Return UDB.SelectTable("SELECT false AS Chon, t.* FROM hrDaiBieuQHHDND t WHERE t.ID_can_bo = @ID_can_bo ORDER BY t.Tu_ngay_dai_bieu_QH", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        ''' <summary>
        ''' Adds a term with CreateDate taken from the database clock by LOCALTIMESTAMP, not from
        ''' obj. ID_dai_bieu_QH is left out of the column list, so its value comes from the table.
        ''' </summary>
        Public Function Insert_DaiBieuQHHDND(ByVal obj As DaiBieuQHHDND) As Integer
            Return UDB.Execute("INSERT INTO hrDaiBieuQHHDND (CreateUserName, Den_ngay_dai_bieu_QH, Ghi_chu_dai_bieu_QH, ID_can_bo, Loai_hinh_dai_bieu, Nhiem_ky, Thong_tin_chi_tiet_dai_bieu_QH, Tu_ngay_dai_bieu_QH, CreateDate) " & _
                "VALUES (@CreateUserName, @Den_ngay_dai_bieu_QH, @Ghi_chu_dai_bieu_QH, @ID_can_bo, @Loai_hinh_dai_bieu, @Nhiem_ky, @Thong_tin_chi_tiet_dai_bieu_QH, @Tu_ngay_dai_bieu_QH, LOCALTIMESTAMP)", Params(obj))
        End Function

        Public Function Update_DaiBieuQHHDND(ByVal obj As DaiBieuQHHDND, ByVal ID_dai_bieu_QH As Integer) As Integer
            ' The key argument is written into obj because Params reads @ID_dai_bieu_QH from obj.
            ' Without it, the WHERE would match whatever id obj already held.
            obj.ID_dai_bieu_QH = ID_dai_bieu_QH
            ' CreateUserName and CreateDate keep their inserted values, and ModifyDate is
            ' restamped from the database clock.
            Return UDB.Execute("UPDATE hrDaiBieuQHHDND SET Den_ngay_dai_bieu_QH = @Den_ngay_dai_bieu_QH, Ghi_chu_dai_bieu_QH = @Ghi_chu_dai_bieu_QH, ID_can_bo = @ID_can_bo, Loai_hinh_dai_bieu = @Loai_hinh_dai_bieu, ModifyUserName = @ModifyUserName, Nhiem_ky = @Nhiem_ky, Thong_tin_chi_tiet_dai_bieu_QH = @Thong_tin_chi_tiet_dai_bieu_QH, Tu_ngay_dai_bieu_QH = @Tu_ngay_dai_bieu_QH, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE ID_dai_bieu_QH = @ID_dai_bieu_QH", Params(obj))
        End Function

        ''' <summary>
        ''' Removes the term rows whose ID_dai_bieu_QH equals the argument.
        ''' </summary>
        Public Function Delete_DaiBieuQHHDND(ByVal ID_dai_bieu_QH As Integer) As Integer
            Return UDB.Execute("DELETE FROM hrDaiBieuQHHDND WHERE ID_dai_bieu_QH = @ID_dai_bieu_QH", hrPar("@ID_dai_bieu_QH", ID_dai_bieu_QH))
        End Function

        ''' <summary>
        ''' Builds the parameters that Insert and Update share from obj's fields, with names
        ''' matching the @ placeholders of both statements.
        ''' </summary>
        Private Function Params(ByVal obj As DaiBieuQHHDND) As SqlParameter()
            Return New SqlParameter() {hrPar("@CreateUserName", obj.CreateUserName), _
                hrPar("@Den_ngay_dai_bieu_QH", obj.Den_ngay_dai_bieu_QH), _
                hrPar("@Ghi_chu_dai_bieu_QH", obj.Ghi_chu_dai_bieu_QH), _
                hrPar("@ID_can_bo", obj.ID_can_bo), _
                hrPar("@ID_dai_bieu_QH", obj.ID_dai_bieu_QH), _
                hrPar("@Loai_hinh_dai_bieu", obj.Loai_hinh_dai_bieu), _
                hrPar("@ModifyUserName", obj.ModifyUserName), _
                hrPar("@Nhiem_ky", obj.Nhiem_ky), _
                hrPar("@Thong_tin_chi_tiet_dai_bieu_QH", obj.Thong_tin_chi_tiet_dai_bieu_QH), _
                hrPar("@Tu_ngay_dai_bieu_QH", obj.Tu_ngay_dai_bieu_QH)}
        End Function
    End Class
End Namespace

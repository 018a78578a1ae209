Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>A post held in the Party or a unions (hrChucVuDangDoan): list, add, change, remove.</summary>
    Partial Public Class ChucVuDangDoan_BLL
        Public Function Load_ChucVuDangDoan_List(ByVal ID_can_bo As Integer) As DataTable
            ' The LEFT JOIN keeps rows whose post is missing, with NULL names. Ten_chuc_vu_dang is
            ' returned twice, the second time as Chuc_vu_dang_doan, so readers of either column
            ' name get the same text. Chon is a literal false for a tick column. Rows come
            ' earliest start date first.
            Return UDB.SelectTable("SELECT false AS Chon, t.*, cv.Ten_chuc_vu_dang, cv.Ten_chuc_vu_dang AS Chuc_vu_dang_doan FROM hrChucVuDangDoan t LEFT JOIN hrChucVuDang cv ON cv.ID_chuc_vu_dang = t.ID_chuc_vu_dang WHERE t.ID_can_bo = @ID_can_bo ORDER BY t.Tu_ngay_dang_doan", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        Public Function Insert_ChucVuDangDoan(ByVal obj As ChucVuDangDoan) As Integer
            ' CreateDate comes from the database clock. Params also carries @ID_chuc_vu_dang_doan
            ' and @ModifyUserName, which this insert does not use.
            Return UDB.Execute("INSERT INTO hrChucVuDangDoan (Co_quan_don_vi_dang_doan, CreateUserName, Den_ngay_dang_doan, Ghi_chu_dang_doan, ID_can_bo, ID_chuc_vu_dang, Loai_dam_nhiem_dang_doan, Tu_ngay_dang_doan, CreateDate) " & _
                "VALUES (@Co_quan_don_vi_dang_doan, @CreateUserName, @Den_ngay_dang_doan, @Ghi_chu_dang_doan, @ID_can_bo, @ID_chuc_vu_dang, @Loai_dam_nhiem_dang_doan, @Tu_ngay_dang_doan, LOCALTIMESTAMP)", Params(obj))
        End Function

        Public Function Update_ChucVuDangDoan(ByVal obj As ChucVuDangDoan, ByVal ID_chuc_vu_dang_doan As Integer) As Integer
            ' Params takes @ID_chuc_vu_dang_doan from obj, so the key must be copied in first or
            ' the WHERE would match the wrong row. The caller's object keeps the new key.
            obj.ID_chuc_vu_dang_doan = ID_chuc_vu_dang_doan
            ' CreateUserName and CreateDate are not in SET, so an edit leaves the creation stamp
            ' as it was.
            Return UDB.Execute("UPDATE hrChucVuDangDoan SET Co_quan_don_vi_dang_doan = @Co_quan_don_vi_dang_doan, Den_ngay_dang_doan = @Den_ngay_dang_doan, Ghi_chu_dang_doan = @Ghi_chu_dang_doan, ID_can_bo = @ID_can_bo, ID_chuc_vu_dang = @ID_chuc_vu_dang, Loai_dam_nhiem_dang_doan = @Loai_dam_nhiem_dang_doan, ModifyUserName = @ModifyUserName, Tu_ngay_dang_doan = @Tu_ngay_dang_doan, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE ID_chuc_vu_dang_doan = @ID_chuc_vu_dang_doan", Params(obj))
        End Function

        Public Function Delete_ChucVuDangDoan(ByVal ID_chuc_vu_dang_doan As Integer) As Integer
            ' Deletes the one row with this key.
            Return UDB.Execute("DELETE FROM hrChucVuDangDoan WHERE ID_chuc_vu_dang_doan = @ID_chuc_vu_dang_doan", hrPar("@ID_chuc_vu_dang_doan", ID_chuc_vu_dang_doan))
        End Function

        Private Function Params(ByVal obj As ChucVuDangDoan) As SqlParameter()
            ' One parameter set is shared by insert and update, and each statement uses only the
            ' names it references. The array is built fresh per call.
            Return New SqlParameter() {hrPar("@Co_quan_don_vi_dang_doan", obj.Co_quan_don_vi_dang_doan), _
                hrPar("@CreateUserName", obj.CreateUserName), _
                hrPar("@Den_ngay_dang_doan", obj.Den_ngay_dang_doan), _
                hrPar("@Ghi_chu_dang_doan", obj.Ghi_chu_dang_doan), _
                hrPar("@ID_can_bo", obj.ID_can_bo), _
                hrPar("@ID_chuc_vu_dang", obj.ID_chuc_vu_dang), _
                hrPar("@ID_chuc_vu_dang_doan", obj.ID_chuc_vu_dang_doan), _
                hrPar("@Loai_dam_nhiem_dang_doan", obj.Loai_dam_nhiem_dang_doan), _
                hrPar("@ModifyUserName", obj.ModifyUserName), _
                hrPar("@Tu_ngay_dang_doan", obj.Tu_ngay_dang_doan)}
        End Function
    End Class
End Namespace

Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>A research projects (hrDeTaiNghienCuuKhoaHoc): list, add, change, remove.</summary>
    Partial Public Class DeTaiNghienCuuKhoaHoc_BLL
        Public Function Load_DeTaiNghienCuuKhoaHoc_List(ByVal ID_can_bo As Integer) As DataTable
            ' Returns all stored columns plus Nam_thuc_hien, a second copy of Can_bo_tham_gia, and
            ' a false Chon for ticking. Rows are ordered by start date.
            Return UDB.SelectTable("SELECT false AS Chon, t.*, t.Can_bo_tham_gia AS Nam_thuc_hien FROM hrDeTaiNghienCuuKhoaHoc t WHERE t.ID_can_bo = @ID_can_bo ORDER BY t.Tu_ngay_thuc_hien", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        Public Function Insert_DeTaiNghienCuuKhoaHoc(ByVal obj As DeTaiNghienCuuKhoaHoc) As Integer
            ' Writes only the nine listed fields; no creator or creation time is set here. The
            ' ID_de_tai and ModifyUserName parameters go unused.
            Return UDB.Execute("INSERT INTO hrDeTaiNghienCuuKhoaHoc (Can_bo_tham_gia, Cap_thuc_hien_de_tai, Chu_nhiem_de_tai, Den_ngay_thuc_hien, Ghi_chu_de_tai, ID_can_bo, Ten_de_tai, Tu_ngay_thuc_hien, Ung_dung_de_tai) " & _
                "VALUES (@Can_bo_tham_gia, @Cap_thuc_hien_de_tai, @Chu_nhiem_de_tai, @Den_ngay_thuc_hien, @Ghi_chu_de_tai, @ID_can_bo, @Ten_de_tai, @Tu_ngay_thuc_hien, @Ung_dung_de_tai)", Params(obj))
        End Function

        Public Function Update_DeTaiNghienCuuKhoaHoc(ByVal obj As DeTaiNghienCuuKhoaHoc, ByVal ID_de_tai As Integer) As Integer
            ' Params reads the key from the object, so the key is copied in first; this also
            ' changes the caller's object.
            obj.ID_de_tai = ID_de_tai
            ' Replaces every listed column, ID_can_bo included, and stamps ModifyDate from the
            ' database clock.
            Return UDB.Execute("UPDATE hrDeTaiNghienCuuKhoaHoc SET Can_bo_tham_gia = @Can_bo_tham_gia, Cap_thuc_hien_de_tai = @Cap_thuc_hien_de_tai, Chu_nhiem_de_tai = @Chu_nhiem_de_tai, Den_ngay_thuc_hien = @Den_ngay_thuc_hien, Ghi_chu_de_tai = @Ghi_chu_de_tai, ID_can_bo = @ID_can_bo, Ten_de_tai = @Ten_de_tai, Tu_ngay_thuc_hien = @Tu_ngay_thuc_hien, Ung_dung_de_tai = @Ung_dung_de_tai, ModifyUserName = @ModifyUserName, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE ID_de_tai = @ID_de_tai", Params(obj))
        End Function

        Public Function Delete_DeTaiNghienCuuKhoaHoc(ByVal ID_de_tai As Integer) As Integer
            ' Deletes the single project with this id.
            Return UDB.Execute("DELETE FROM hrDeTaiNghienCuuKhoaHoc WHERE ID_de_tai = @ID_de_tai", hrPar("@ID_de_tai", ID_de_tai))
        End Function

        Private Function Params(ByVal obj As DeTaiNghienCuuKhoaHoc) As SqlParameter()
            ' Feeds all three write statements, so a field added to the table must be added both
            ' here and to each SQL that uses it.
            Return New SqlParameter() {hrPar("@Can_bo_tham_gia", obj.Can_bo_tham_gia), _
                hrPar("@Cap_thuc_hien_de_tai", obj.Cap_thuc_hien_de_tai), _
                hrPar("@Chu_nhiem_de_tai", obj.Chu_nhiem_de_tai), _
                hrPar("@Den_ngay_thuc_hien", obj.Den_ngay_thuc_hien), _
                hrPar("@Ghi_chu_de_tai", obj.Ghi_chu_de_tai), _
                hrPar("@ID_can_bo", obj.ID_can_bo), _
                hrPar("@ID_de_tai", obj.ID_de_tai), _
                hrPar("@Ten_de_tai", obj.Ten_de_tai), _
                hrPar("@Tu_ngay_thuc_hien", obj.Tu_ngay_thuc_hien), _
                hrPar("@Ung_dung_de_tai", obj.Ung_dung_de_tai), _
                hrPar("@ModifyUserName", obj.ModifyUserName)}
        End Function
    End Class
End Namespace

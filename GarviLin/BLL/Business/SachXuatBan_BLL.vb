Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>Books published by each person (hrSachXuatBan).</summary>
    Partial Public Class SachXuatBan_BLL
        Public Function Load_SachXuatBan_List(ByVal ID_can_bo As Integer) As DataTable
            ' Ordered by publication year, then by row ID.
            Return UDB.SelectTable("SELECT false AS Chon, s.* FROM hrSachXuatBan s WHERE s.ID_can_bo = @ID_can_bo ORDER BY s.Nam_xuat_ban, s.ID_sach_xuat_ban", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        Public Function Insert_SachXuatBan(ByVal obj As SachXuatBan) As Integer
            ' Params passes 0 for the ID, which the INSERT does not use.
            Return UDB.Execute("INSERT INTO hrSachXuatBan (ID_can_bo, Ten_sach, Nha_xuat_ban, Nam_xuat_ban, So_trang, Ghi_chu_sach_xuat_ban) " & _
                "VALUES (@ID_can_bo, @Ten_sach, @Nha_xuat_ban, @Nam_xuat_ban, @So_trang, @Ghi_chu_sach_xuat_ban)", Params(obj, 0))
        End Function

        Public Function Update_SachXuatBan(ByVal obj As SachXuatBan, ByVal ID_sach_xuat_ban As Integer) As Integer
            ' ID_can_bo is not updated, so a book stays with its person.
            Return UDB.Execute("UPDATE hrSachXuatBan SET Ten_sach = @Ten_sach, Nha_xuat_ban = @Nha_xuat_ban, Nam_xuat_ban = @Nam_xuat_ban, So_trang = @So_trang, " & _
                "Ghi_chu_sach_xuat_ban = @Ghi_chu_sach_xuat_ban WHERE ID_sach_xuat_ban = @ID_sach_xuat_ban", Params(obj, ID_sach_xuat_ban))
        End Function

        ''' <summary>
        ''' Removes one book by its ID.
        ''' </summary>
        Public Function Delete_SachXuatBan(ByVal ID_sach_xuat_ban As Integer) As Integer
            Return UDB.Execute("DELETE FROM hrSachXuatBan WHERE ID_sach_xuat_ban = @ID_sach_xuat_ban", hrPar("@ID_sach_xuat_ban", ID_sach_xuat_ban))
        End Function

        Private Function Params(ByVal obj As SachXuatBan, ByVal ID_sach_xuat_ban As Integer) As System.Data.SqlClient.SqlParameter()
            ' A year or page count of 0 is passed as Nothing instead of 0, while 250 stays 250.
            ' CObj gives both If branches the type Object.
            Return New System.Data.SqlClient.SqlParameter() {hrPar("@ID_sach_xuat_ban", ID_sach_xuat_ban), hrPar("@ID_can_bo", obj.ID_can_bo), _
                hrPar("@Ten_sach", obj.Ten_sach), hrPar("@Nha_xuat_ban", obj.Nha_xuat_ban), hrPar("@Nam_xuat_ban", If(obj.Nam_xuat_ban = 0, Nothing, CObj(obj.Nam_xuat_ban))), _
                hrPar("@So_trang", If(obj.So_trang = 0, Nothing, CObj(obj.So_trang))), hrPar("@Ghi_chu_sach_xuat_ban", obj.Ghi_chu_sach_xuat_ban)}
        End Function
    End Class
End Namespace

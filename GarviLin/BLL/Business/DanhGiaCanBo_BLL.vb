Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>A yearly evaluation of a staff members (hrDanhGiaCanBo): list, add, change, remove.</summary>
    Partial Public Class DanhGiaCanBo_BLL
        ''' <summary>
        ''' Gives one staff member's evaluations by year, each with its result name from
        ''' hrKetQuaDanhGia. The LEFT JOIN keeps an evaluation whose result id has no match, leaving
        ''' Ket_qua_danh_gia null.
        ''' </summary>
        Public Function Load_DanhGiaCanBo_Load(ByVal ID_can_bo As Integer) As DataTable
            Return UDB.SelectTable("SELECT false AS Chon, t.*, k.Ket_qua_danh_gia FROM hrDanhGiaCanBo t LEFT JOIN hrKetQuaDanhGia k ON k.ID_ket_qua_danh_gia = t.ID_ket_qua_danh_gia WHERE t.ID_can_bo = @ID_can_bo ORDER BY t.Nam_danh_gia", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        ''' <summary>
        ''' Gives the evaluations of staff in the departments of ID_phong_ban_list, ordered by staff
        ''' member and then year. An empty list skips the department test and returns every
        ''' evaluation. The database function hr_id_list turns the list text into what ANY tests
        ''' against. The inner join with hrHoSoChinh drops evaluations of staff who have no record
        ''' there.
        ''' </summary>
        Public Function Load_DanhGiaCanBo_List(ByVal ID_phong_ban_list As String) As DataTable
            Return UDB.SelectTable("SELECT t.*, k.Ket_qua_danh_gia FROM hrDanhGiaCanBo t JOIN hrHoSoChinh h ON h.ID_can_bo = t.ID_can_bo LEFT JOIN hrKetQuaDanhGia k ON k.ID_ket_qua_danh_gia = t.ID_ket_qua_danh_gia WHERE (@ID_phong_ban_list = '' OR h.ID_phong_ban = ANY (hr_id_list(@ID_phong_ban_list))) ORDER BY t.ID_can_bo, t.Nam_danh_gia", hrPar("@ID_phong_ban_list", ID_phong_ban_list))
        End Function

        ''' <summary>
        ''' Adds an evaluation with CreateDate taken from the database clock.
        ''' </summary>
        Public Function Insert_DanhGiaCanBo(ByVal obj As DanhGiaCanBo) As Integer
            Return UDB.Execute("INSERT INTO hrDanhGiaCanBo (CreateUserName, Ghi_chu_danh_gia, ID_can_bo, ID_ket_qua_danh_gia, Nam_danh_gia, Tong_diem_danh_gia, CreateDate) " & _
                "VALUES (@CreateUserName, @Ghi_chu_danh_gia, @ID_can_bo, @ID_ket_qua_danh_gia, @Nam_danh_gia, @Tong_diem_danh_gia, LOCALTIMESTAMP)", Params(obj))
        End Function

        ''' <summary>
        ''' Rows are matched by obj's staff member and year, not by ID_danh_gia_can_bo. As a result,
        ''' the ID_can_bo and Nam_danh_gia assignments rewrite the same values the match used.
        ''' </summary>
        Public Function Update_DanhGiaCanBo(ByVal obj As DanhGiaCanBo) As Integer
            Return UDB.Execute("UPDATE hrDanhGiaCanBo SET Ghi_chu_danh_gia = @Ghi_chu_danh_gia, ID_can_bo = @ID_can_bo, ID_ket_qua_danh_gia = @ID_ket_qua_danh_gia, ModifyUserName = @ModifyUserName, Nam_danh_gia = @Nam_danh_gia, Tong_diem_danh_gia = @Tong_diem_danh_gia, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE ID_can_bo = @ID_can_bo AND Nam_danh_gia = @Nam_danh_gia", Params(obj))
        End Function

        ''' <summary>
        ''' Removes the staff member's evaluation rows for that year, using the same key Update
        ''' matches on.
        ''' </summary>
        Public Function Delete_DanhGiaCanBo(ByVal ID_can_bo As Integer, ByVal Nam_danh_gia As Integer) As Integer
            Return UDB.Execute("DELETE FROM hrDanhGiaCanBo WHERE ID_can_bo = @ID_can_bo AND Nam_danh_gia = @Nam_danh_gia", hrPar("@ID_can_bo", ID_can_bo), hrPar("@Nam_danh_gia", Nam_danh_gia))
        End Function

        ''' <summary>
        ''' Parameters shared by Insert and Update, read from obj's fields.
        ''' </summary>
        Private Function Params(ByVal obj As DanhGiaCanBo) As SqlParameter()
            Return New SqlParameter() {hrPar("@CreateUserName", obj.CreateUserName), _
                hrPar("@Ghi_chu_danh_gia", obj.Ghi_chu_danh_gia), _
                hrPar("@ID_can_bo", obj.ID_can_bo), _
                hrPar("@ID_ket_qua_danh_gia", obj.ID_ket_qua_danh_gia), _
                hrPar("@ModifyUserName", obj.ModifyUserName), _
                hrPar("@Nam_danh_gia", obj.Nam_danh_gia), _
                hrPar("@Tong_diem_danh_gia", obj.Tong_diem_danh_gia), _
                hrPar("@ID_danh_gia_can_bo", obj.ID_danh_gia_can_bo)}
        End Function
    End Class
End Namespace

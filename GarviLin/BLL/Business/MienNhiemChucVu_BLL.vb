Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>Removals from a post (hrMienNhiemChucVu): at most one for each appointment.</summary>
    Partial Public Class MienNhiemChucVu_BLL
        ''' <summary>The removals of one person, with the post and the form of removal as text.</summary>
        Public Function Load_MienNhiemChucVu(ByVal ID_can_bo As Integer) As DataTable
            ' Hinh_thuc_mien_nhiem is compared as text: '0' shows as Từ chức, '1' as Miễn nhiệm,
            ' and any other value as an empty string. The left joins keep a removal whose
            ' appointment or post is missing, with a null Ten_chuc_vu.
            Return UDB.SelectTable("SELECT false AS Chon, m.*, cv.Ten_chuc_vu, " & _
                "CASE m.Hinh_thuc_mien_nhiem WHEN '0' THEN 'Từ chức' WHEN '1' THEN 'Miễn nhiệm' ELSE '' END AS HinhThuc_MienNhiem " & _
                "FROM hrMienNhiemChucVu m LEFT JOIN hrBoNhiemChucVu bn ON bn.ID_bo_nhiem_chuc_vu = m.ID_bo_nhiem_chuc_vu " & _
                "LEFT JOIN hrChucVu cv ON cv.ID_chuc_vu = bn.ID_chuc_vu WHERE m.ID_can_bo = @ID_can_bo ORDER BY m.Ngay_quyet_dinh_mien_nhiem", _
                hrPar("@ID_can_bo", ID_can_bo))
        End Function

        ''' <summary>
        ''' Returns True when a removal already exists for the appointment. This is the check behind
        ''' the rule of at most one removal per appointment, and it must be made before
        ''' Insert_MienNhiemChucVu, which does not check.
        ''' </summary>
        Public Function CheckExist_hrMienNhiemChucVu(ByVal ID_bo_nhiem_chuc_vu As Integer) As Boolean
            Return UDB.SelectTable("SELECT 1 FROM hrMienNhiemChucVu WHERE ID_bo_nhiem_chuc_vu = @ID_bo_nhiem_chuc_vu", _
                hrPar("@ID_bo_nhiem_chuc_vu", ID_bo_nhiem_chuc_vu)).Rows.Count > 0
        End Function

        ''' <summary>
        ''' CreateDate is taken from the database clock. The result of UDB.Execute is returned
        ''' unchanged.
        ''' </summary>
        Public Function Insert_MienNhiemChucVu(ByVal obj As MienNhiemChucVu) As Integer
            Return UDB.Execute("INSERT INTO hrMienNhiemChucVu (ID_can_bo, ID_bo_nhiem_chuc_vu, Hinh_thuc_mien_nhiem, So_quyet_dinh_mien_nhiem, Ngay_quyet_dinh_mien_nhiem, " & _
                "Nguoi_quyet_dinh_mien_nhiem, Co_quan_quyet_dinh_mien_nhiem, Ly_do_mien_nhiem, Ghi_chu_mien_nhiem, CreateUserName, CreateDate) VALUES (@ID_can_bo, @ID_bo_nhiem_chuc_vu, " & _
                "@Hinh_thuc_mien_nhiem, @So_quyet_dinh_mien_nhiem, @Ngay_quyet_dinh_mien_nhiem, @Nguoi_quyet_dinh_mien_nhiem, @Co_quan_quyet_dinh_mien_nhiem, @Ly_do_mien_nhiem, " & _
                "@Ghi_chu_mien_nhiem, @CreateUserName, LOCALTIMESTAMP)", Params(obj))
        End Function

        ''' <summary>The removal of the appointment obj.ID_bo_nhiem_chuc_vu.</summary>
        Public Function Update_MienNhiemChucVu(ByVal obj As MienNhiemChucVu) As Integer
            ' The row must match both the appointment and the staff member, so a mismatched pair
            ' changes nothing. Neither key column is in SET, so a removal cannot be moved to
            ' another appointment.
            Return UDB.Execute("UPDATE hrMienNhiemChucVu SET Hinh_thuc_mien_nhiem = @Hinh_thuc_mien_nhiem, So_quyet_dinh_mien_nhiem = @So_quyet_dinh_mien_nhiem, " & _
                "Ngay_quyet_dinh_mien_nhiem = @Ngay_quyet_dinh_mien_nhiem, Nguoi_quyet_dinh_mien_nhiem = @Nguoi_quyet_dinh_mien_nhiem, Co_quan_quyet_dinh_mien_nhiem = @Co_quan_quyet_dinh_mien_nhiem, " & _
                "Ly_do_mien_nhiem = @Ly_do_mien_nhiem, Ghi_chu_mien_nhiem = @Ghi_chu_mien_nhiem, ModifyUserName = @ModifyUserName, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE ID_bo_nhiem_chuc_vu = @ID_bo_nhiem_chuc_vu AND ID_can_bo = @ID_can_bo", Params(obj))
        End Function

        ''' <summary>
        ''' This deletes by the removal's own id, which Params never carries; callers take it from
        ''' the m.* columns of Load_MienNhiemChucVu.
        ''' </summary>
        Public Function Delete_MienNhiemChucVu(ByVal ID_mien_nhiem_chuc_vu As Integer) As Integer
            Return UDB.Execute("DELETE FROM hrMienNhiemChucVu WHERE ID_mien_nhiem_chuc_vu = @ID_mien_nhiem_chuc_vu", hrPar("@ID_mien_nhiem_chuc_vu", ID_mien_nhiem_chuc_vu))
        End Function

        ''' <summary>
        ''' One array serves both the insert and the update. CreateUserName is read only by the
        ''' insert, and ModifyUserName only by the update.
        ''' </summary>
        Private Function Params(ByVal obj As MienNhiemChucVu) As System.Data.SqlClient.SqlParameter()
            Return New System.Data.SqlClient.SqlParameter() {hrPar("@ID_can_bo", obj.ID_can_bo), hrPar("@ID_bo_nhiem_chuc_vu", obj.ID_bo_nhiem_chuc_vu), _
                hrPar("@Hinh_thuc_mien_nhiem", obj.Hinh_thuc_mien_nhiem), hrPar("@So_quyet_dinh_mien_nhiem", obj.So_quyet_dinh_mien_nhiem), _
                hrPar("@Ngay_quyet_dinh_mien_nhiem", obj.Ngay_quyet_dinh_mien_nhiem), hrPar("@Nguoi_quyet_dinh_mien_nhiem", obj.Nguoi_quyet_dinh_mien_nhiem), _
                hrPar("@Co_quan_quyet_dinh_mien_nhiem", obj.Co_quan_quyet_dinh_mien_nhiem), hrPar("@Ly_do_mien_nhiem", obj.Ly_do_mien_nhiem), _
                hrPar("@Ghi_chu_mien_nhiem", obj.Ghi_chu_mien_nhiem), hrPar("@CreateUserName", obj.CreateUserName), hrPar("@ModifyUserName", obj.ModifyUserName)}
        End Function
    End Class
End Namespace

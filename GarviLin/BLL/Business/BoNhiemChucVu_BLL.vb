Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>An appointment to a posts (hrBoNhiemChucVu): list, add, change, remove.</summary>
    Partial Public Class BoNhiemChucVu_BLL
        ''' <summary>A person's appointments to posts, the key and the post's name first (the removal tab lists them by their first two columns).</summary>
        Public Function Load_BoNhiemChucVu_List(ByVal ID_can_bo As Integer) As DataTable
            ' The LEFT JOINs keep appointments whose post, appointment kind or department row is
            ' missing, with NULL names. Chon is a literal false for a tick column. t.* repeats
            ' ID_bo_nhiem_chuc_vu after the two leading columns. Rows come earliest start date
            ' first.
            Return UDB.SelectTable("SELECT t.ID_bo_nhiem_chuc_vu, cv.Ten_chuc_vu, false AS Chon, t.*, ht.Hinh_thuc_bo_nhiem AS Ten_hinh_thuc_bo_nhiem, pb.Ten_phong_ban AS Ten_phong_ban_chuc_vu FROM hrBoNhiemChucVu t LEFT JOIN hrChucVu cv ON cv.ID_chuc_vu = t.ID_chuc_vu LEFT JOIN hrHinhThucBoNhiem ht ON ht.ID_hinh_thuc_bo_nhiem = t.ID_hinh_thuc_bo_nhiem LEFT JOIN hrPhongBan pb ON pb.ID_phong_ban = t.ID_phong_ban_chuc_vu WHERE t.ID_can_bo = @ID_can_bo ORDER BY t.Tu_ngay_bo_nhiem", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        Public Function Insert_BoNhiemChucVu(ByVal obj As BoNhiemChucVu) As Integer
            ' CreateDate comes from the database clock through LOCALTIMESTAMP. Params also
            ' supplies @ID_bo_nhiem_chuc_vu and @ModifyUserName, which this statement does not
            ' reference.
            Return UDB.Execute("INSERT INTO hrBoNhiemChucVu (Co_quan_quyet_dinh_bo_nhiem, CreateUserName, Den_ngay_bo_nhiem, Ghi_chu_chuc_vu, He_so_phu_cap_chuc_vu, ID_can_bo, ID_chuc_vu, ID_hinh_thuc_bo_nhiem, ID_phong_ban_chuc_vu, Kiem_nhiem, Ngay_quyet_dinh_bo_nhiem, Nguoi_quyet_dinh_bo_nhiem, So_quyet_dinh_bo_nhiem, Trang_thai_hieu_luc, Tu_ngay_bo_nhiem, CreateDate) " & _
                "VALUES (@Co_quan_quyet_dinh_bo_nhiem, @CreateUserName, @Den_ngay_bo_nhiem, @Ghi_chu_chuc_vu, @He_so_phu_cap_chuc_vu, @ID_can_bo, @ID_chuc_vu, @ID_hinh_thuc_bo_nhiem, @ID_phong_ban_chuc_vu, @Kiem_nhiem, @Ngay_quyet_dinh_bo_nhiem, @Nguoi_quyet_dinh_bo_nhiem, @So_quyet_dinh_bo_nhiem, @Trang_thai_hieu_luc, @Tu_ngay_bo_nhiem, LOCALTIMESTAMP)", Params(obj))
        End Function

        Public Function Update_BoNhiemChucVu(ByVal obj As BoNhiemChucVu, ByVal ID_bo_nhiem_chuc_vu As Integer) As Integer
            ' Params reads the key from obj, so it must be written into obj before Params is
            ' called. Without this line the WHERE would use whatever key obj already held. The
            ' caller's object is changed as a side effect.
            obj.ID_bo_nhiem_chuc_vu = ID_bo_nhiem_chuc_vu
            ' CreateUserName and CreateDate are left out of SET, so an edit keeps the creation
            ' stamp and writes only ModifyUserName and ModifyDate.
            Return UDB.Execute("UPDATE hrBoNhiemChucVu SET Co_quan_quyet_dinh_bo_nhiem = @Co_quan_quyet_dinh_bo_nhiem, Den_ngay_bo_nhiem = @Den_ngay_bo_nhiem, Ghi_chu_chuc_vu = @Ghi_chu_chuc_vu, He_so_phu_cap_chuc_vu = @He_so_phu_cap_chuc_vu, ID_can_bo = @ID_can_bo, ID_chuc_vu = @ID_chuc_vu, ID_hinh_thuc_bo_nhiem = @ID_hinh_thuc_bo_nhiem, ID_phong_ban_chuc_vu = @ID_phong_ban_chuc_vu, Kiem_nhiem = @Kiem_nhiem, ModifyUserName = @ModifyUserName, Ngay_quyet_dinh_bo_nhiem = @Ngay_quyet_dinh_bo_nhiem, Nguoi_quyet_dinh_bo_nhiem = @Nguoi_quyet_dinh_bo_nhiem, So_quyet_dinh_bo_nhiem = @So_quyet_dinh_bo_nhiem, Trang_thai_hieu_luc = @Trang_thai_hieu_luc, Tu_ngay_bo_nhiem = @Tu_ngay_bo_nhiem, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE ID_bo_nhiem_chuc_vu = @ID_bo_nhiem_chuc_vu", Params(obj))
        End Function

        Public Function Delete_BoNhiemChucVu(ByVal ID_bo_nhiem_chuc_vu As Integer) As Integer
            ' Removes one appointment by its key; it does not check any related row.
            Return UDB.Execute("DELETE FROM hrBoNhiemChucVu WHERE ID_bo_nhiem_chuc_vu = @ID_bo_nhiem_chuc_vu", hrPar("@ID_bo_nhiem_chuc_vu", ID_bo_nhiem_chuc_vu))
        End Function

        Public Function CheckExist_BoNhiemChucVu_HienTai(ByVal ID_can_bo As Integer, ByVal Tu_ngay_bo_nhiem As Date, ByVal So_quyet_dinh_bo_nhiem As String, ByVal Kiem_nhiem As Boolean) As Boolean
            ' True when the person already has a row with Trang_thai_hieu_luc = 1 and the same
            ' Kiem_nhiem flag that either starts on or after Tu_ngay_bo_nhiem or carries the same
            ' decision number. Example: an existing matching row that starts after the new date is
            ' found. A matching row that starts before the new date is found only if its decision
            ' number is the same.
            Return UDB.SelectTable("SELECT 1 FROM hrBoNhiemChucVu WHERE ID_can_bo = @ID_can_bo AND Trang_thai_hieu_luc = 1 AND Kiem_nhiem = @Kiem_nhiem AND (Tu_ngay_bo_nhiem >= @Tu_ngay_bo_nhiem OR So_quyet_dinh_bo_nhiem = @So_quyet_dinh_bo_nhiem)", hrPar("@ID_can_bo", ID_can_bo), hrPar("@Tu_ngay_bo_nhiem", Tu_ngay_bo_nhiem), hrPar("@So_quyet_dinh_bo_nhiem", So_quyet_dinh_bo_nhiem), hrPar("@Kiem_nhiem", Kiem_nhiem)).Rows.Count > 0
        End Function

        Public Function CheckExist_BoNhiemChucVu_HieuLuc(ByVal ID_can_bo As Integer, ByVal ID_bo_nhiem_chuc_vu As Integer) As Boolean
            ' Looks for another row of the person with Trang_thai_hieu_luc = 1 and Kiem_nhiem = 0.
            ' The row ID_bo_nhiem_chuc_vu is excluded, so a row being edited does not count
            ' against itself.
            Return UDB.SelectTable("SELECT 1 FROM hrBoNhiemChucVu WHERE ID_can_bo = @ID_can_bo AND Trang_thai_hieu_luc = 1 AND Kiem_nhiem = 0 AND ID_bo_nhiem_chuc_vu <> @ID_bo_nhiem_chuc_vu", hrPar("@ID_can_bo", ID_can_bo), hrPar("@ID_bo_nhiem_chuc_vu", ID_bo_nhiem_chuc_vu)).Rows.Count > 0
        End Function

        Public Function CheckExist_hrBoNhiemChucVu(ByVal So_quyet_dinh_bo_nhiem As String, ByVal ID_can_bo As Integer) As Boolean
            ' Decision numbers are matched per person, so two people may share one number without
            ' a clash.
            Return UDB.SelectTable("SELECT 1 FROM hrBoNhiemChucVu WHERE So_quyet_dinh_bo_nhiem = @So_quyet_dinh_bo_nhiem AND ID_can_bo = @ID_can_bo", hrPar("@So_quyet_dinh_bo_nhiem", So_quyet_dinh_bo_nhiem), hrPar("@ID_can_bo", ID_can_bo)).Rows.Count > 0
        End Function

        Public Function Update_BoNhiemChucVu_Theo_SoQuyetDinh(ByVal obj As BoNhiemChucVu) As Integer
            ' Rows are found by the pair (So_quyet_dinh_bo_nhiem, ID_can_bo) rather than by key,
            ' so every row of that person with that number is rewritten. Both fields are also in
            ' SET, with the same values the WHERE used. The key in obj is bound but not
            ' referenced.
            Return UDB.Execute("UPDATE hrBoNhiemChucVu SET Co_quan_quyet_dinh_bo_nhiem = @Co_quan_quyet_dinh_bo_nhiem, Den_ngay_bo_nhiem = @Den_ngay_bo_nhiem, Ghi_chu_chuc_vu = @Ghi_chu_chuc_vu, He_so_phu_cap_chuc_vu = @He_so_phu_cap_chuc_vu, ID_can_bo = @ID_can_bo, ID_chuc_vu = @ID_chuc_vu, ID_hinh_thuc_bo_nhiem = @ID_hinh_thuc_bo_nhiem, ID_phong_ban_chuc_vu = @ID_phong_ban_chuc_vu, Kiem_nhiem = @Kiem_nhiem, ModifyUserName = @ModifyUserName, Ngay_quyet_dinh_bo_nhiem = @Ngay_quyet_dinh_bo_nhiem, Nguoi_quyet_dinh_bo_nhiem = @Nguoi_quyet_dinh_bo_nhiem, So_quyet_dinh_bo_nhiem = @So_quyet_dinh_bo_nhiem, Trang_thai_hieu_luc = @Trang_thai_hieu_luc, Tu_ngay_bo_nhiem = @Tu_ngay_bo_nhiem, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE So_quyet_dinh_bo_nhiem = @So_quyet_dinh_bo_nhiem AND ID_can_bo = @ID_can_bo", Params(obj))
        End Function

        Private Function Params(ByVal obj As BoNhiemChucVu) As SqlParameter()
            ' Builds one parameter set shared by all three write statements. Each statement
            ' references only the names it needs, so the order here does not matter. A new array
            ' is made per call, so no SqlParameter is shared between commands.
            Return New SqlParameter() {hrPar("@Co_quan_quyet_dinh_bo_nhiem", obj.Co_quan_quyet_dinh_bo_nhiem), _
                hrPar("@CreateUserName", obj.CreateUserName), _
                hrPar("@Den_ngay_bo_nhiem", obj.Den_ngay_bo_nhiem), _
                hrPar("@Ghi_chu_chuc_vu", obj.Ghi_chu_chuc_vu), _
                hrPar("@He_so_phu_cap_chuc_vu", obj.He_so_phu_cap_chuc_vu), _
                hrPar("@ID_bo_nhiem_chuc_vu", obj.ID_bo_nhiem_chuc_vu), _
                hrPar("@ID_can_bo", obj.ID_can_bo), _
                hrPar("@ID_chuc_vu", obj.ID_chuc_vu), _
                hrPar("@ID_hinh_thuc_bo_nhiem", obj.ID_hinh_thuc_bo_nhiem), _
                hrPar("@ID_phong_ban_chuc_vu", obj.ID_phong_ban_chuc_vu), _
                hrPar("@Kiem_nhiem", obj.Kiem_nhiem), _
                hrPar("@ModifyUserName", obj.ModifyUserName), _
                hrPar("@Ngay_quyet_dinh_bo_nhiem", obj.Ngay_quyet_dinh_bo_nhiem), _
                hrPar("@Nguoi_quyet_dinh_bo_nhiem", obj.Nguoi_quyet_dinh_bo_nhiem), _
                hrPar("@So_quyet_dinh_bo_nhiem", obj.So_quyet_dinh_bo_nhiem), _
                hrPar("@Trang_thai_hieu_luc", obj.Trang_thai_hieu_luc), _
                hrPar("@Tu_ngay_bo_nhiem", obj.Tu_ngay_bo_nhiem)}
        End Function
    End Class
End Namespace

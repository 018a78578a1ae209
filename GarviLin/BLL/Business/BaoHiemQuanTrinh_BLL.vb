Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>An insurance period of a staff member (contributions, months, rates)s (hrBaoHiemQuanTrinh): list, add, change, remove.</summary>
    Partial Public Class BaoHiemQuanTrinh_BLL
        Public Function Load_BaoHiemQuanTrinh_List(ByVal ID_can_bo As Integer) As DataTable
            ' Adds a Chon column set to false on every row. Each period also carries its
            ' contribution type's name, and the list is sorted by start date.
            Return UDB.SelectTable("SELECT false AS Chon, t.*, ps.Ten_bao_hiem_loai_phat_sinh FROM hrBaoHiemQuanTrinh t LEFT JOIN hrBaoHiemLoaiPhatSinh ps ON ps.ID_bao_hiem_loai_phat_sinh = t.ID_loai_phat_sinh WHERE t.ID_can_bo = @ID_can_bo ORDER BY t.Tu_ngay_bao_hiem", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        Public Function Insert_BaoHiemQuanTrinh(ByVal obj As BaoHiemQuanTrinh) As Integer
            ' CreateDate is set from the server clock. Params runs first and may fill in
            ' So_thang_dong_bao_hiem.
            Return UDB.Execute("INSERT INTO hrBaoHiemQuanTrinh (CreateUserName, Den_ngay_bao_hiem, Dien_giai_bao_hiem, Dong_tai_don_vi, He_so_luong_dong_bhxh, ID_can_bo, ID_loai_phat_sinh, So_thang_dong_bao_hiem, So_tien_dong_bao_hiem, Tu_ngay_bao_hiem, Ty_le_dong_BHXH, Ty_le_dong_BHYT, CreateDate) " & _
                "VALUES (@CreateUserName, @Den_ngay_bao_hiem, @Dien_giai_bao_hiem, @Dong_tai_don_vi, @He_so_luong_dong_bhxh, @ID_can_bo, @ID_loai_phat_sinh, @So_thang_dong_bao_hiem, @So_tien_dong_bao_hiem, @Tu_ngay_bao_hiem, @Ty_le_dong_BHXH, @Ty_le_dong_BHYT, LOCALTIMESTAMP)", Params(obj))
        End Function

        Public Function Update_BaoHiemQuanTrinh(ByVal obj As BaoHiemQuanTrinh, ByVal ID_bao_hiem As Integer) As Integer
            ' Writes the key into the caller's object so that Params can pass it as @ID_bao_hiem.
            obj.ID_bao_hiem = ID_bao_hiem
            ' Leaves CreateUserName and CreateDate as they were.
            Return UDB.Execute("UPDATE hrBaoHiemQuanTrinh SET Den_ngay_bao_hiem = @Den_ngay_bao_hiem, Dien_giai_bao_hiem = @Dien_giai_bao_hiem, Dong_tai_don_vi = @Dong_tai_don_vi, He_so_luong_dong_bhxh = @He_so_luong_dong_bhxh, ID_can_bo = @ID_can_bo, ID_loai_phat_sinh = @ID_loai_phat_sinh, ModifyUserName = @ModifyUserName, So_thang_dong_bao_hiem = @So_thang_dong_bao_hiem, So_tien_dong_bao_hiem = @So_tien_dong_bao_hiem, Tu_ngay_bao_hiem = @Tu_ngay_bao_hiem, Ty_le_dong_BHXH = @Ty_le_dong_BHXH, Ty_le_dong_BHYT = @Ty_le_dong_BHYT, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE ID_bao_hiem = @ID_bao_hiem", Params(obj))
        End Function

        Public Function Delete_BaoHiemQuanTrinh(ByVal ID_bao_hiem As Integer) As Integer
            ' Returns 0 when no period has this id.
            Return UDB.Execute("DELETE FROM hrBaoHiemQuanTrinh WHERE ID_bao_hiem = @ID_bao_hiem", hrPar("@ID_bao_hiem", ID_bao_hiem))
        End Function

        Public Function CheckExist_BaoHiemQuanTrinh_ChuaKetThuc(ByVal ID_can_bo As Integer, ByVal ID_loai_phat_sinh As Integer) As Boolean
            ' True when this staff member already has a period of this contribution type with no
            ' end date.
            Return UDB.SelectTable("SELECT 1 FROM hrBaoHiemQuanTrinh WHERE ID_can_bo = @ID_can_bo AND ID_loai_phat_sinh = @ID_loai_phat_sinh AND Den_ngay_bao_hiem IS NULL", hrPar("@ID_can_bo", ID_can_bo), hrPar("@ID_loai_phat_sinh", ID_loai_phat_sinh)).Rows.Count > 0
        End Function

        Public Function CheckExist_BaoHiemQuanTrinh_NamNgoaiThoiGianDongGanNhat(ByVal ID_can_bo As Integer, ByVal ID_loai_phat_sinh As Integer, ByVal Tu_ngay_bao_hiem As Date) As Boolean
            ' True when some period of this type ends strictly after the given start date. A
            ' period ending on that day does not count. A period with a null end date never
            ' matches here; the open-period check above covers that case.
            Return UDB.SelectTable("SELECT 1 FROM hrBaoHiemQuanTrinh WHERE ID_can_bo = @ID_can_bo AND ID_loai_phat_sinh = @ID_loai_phat_sinh AND Den_ngay_bao_hiem > @Tu_ngay_bao_hiem", hrPar("@ID_can_bo", ID_can_bo), hrPar("@ID_loai_phat_sinh", ID_loai_phat_sinh), hrPar("@Tu_ngay_bao_hiem", Tu_ngay_bao_hiem)).Rows.Count > 0
        End Function

        Public Function CheckExist_BaoHiemQuanTrinh_LoaiPhatSinh(ByVal obj As BaoHiemQuanTrinh) As Boolean
            ' Matches on staff, type and start date, the same key that
            ' Update_BaoHiemQuanTrinh_Import uses. Calling Params here can also fill in the months
            ' on obj.
            Return UDB.SelectTable("SELECT 1 FROM hrBaoHiemQuanTrinh WHERE ID_can_bo = @ID_can_bo AND ID_loai_phat_sinh = @ID_loai_phat_sinh AND Tu_ngay_bao_hiem = @Tu_ngay_bao_hiem", Params(obj)).Rows.Count > 0
        End Function

        Public Function Update_BaoHiemQuanTrinh_Import(ByVal obj As BaoHiemQuanTrinh) As Integer
            ' Finds the row by staff, type and start date rather than by ID_bao_hiem. Those three
            ' columns also appear in SET with the same values, so they do not change.
            Return UDB.Execute("UPDATE hrBaoHiemQuanTrinh SET Den_ngay_bao_hiem = @Den_ngay_bao_hiem, Dien_giai_bao_hiem = @Dien_giai_bao_hiem, Dong_tai_don_vi = @Dong_tai_don_vi, He_so_luong_dong_bhxh = @He_so_luong_dong_bhxh, ID_can_bo = @ID_can_bo, ID_loai_phat_sinh = @ID_loai_phat_sinh, ModifyUserName = @ModifyUserName, So_thang_dong_bao_hiem = @So_thang_dong_bao_hiem, So_tien_dong_bao_hiem = @So_tien_dong_bao_hiem, Tu_ngay_bao_hiem = @Tu_ngay_bao_hiem, Ty_le_dong_BHXH = @Ty_le_dong_BHXH, Ty_le_dong_BHYT = @Ty_le_dong_BHYT, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE ID_can_bo = @ID_can_bo AND ID_loai_phat_sinh = @ID_loai_phat_sinh AND Tu_ngay_bao_hiem = @Tu_ngay_bao_hiem", Params(obj))
        End Function

        ''' <summary>The parameters of a period; a closed period given no months counts them from its first to its last month, both included.</summary>
        Private Function Params(ByVal obj As BaoHiemQuanTrinh) As SqlParameter()
            ' Fills in the months only when none are given, the start date is set, and the end
            ' date is after the start. Counting goes to the day after the end date, so whole
            ' months come out right. For example, 1 Jan to 31 Dec gives 12 months, and 15 Jan to
            ' 14 Mar gives 2. An unset end date fails the comparison, so the months stay 0. The
            ' change is written into obj.
            If obj.So_thang_dong_bao_hiem = 0 AndAlso obj.Tu_ngay_bao_hiem <> Nothing AndAlso obj.Den_ngay_bao_hiem > obj.Tu_ngay_bao_hiem Then obj.So_thang_dong_bao_hiem = CInt(DateDiff(DateInterval.Month, obj.Tu_ngay_bao_hiem, obj.Den_ngay_bao_hiem.AddDays(1)))
            ' One array serves every statement in the class; each statement reads only the names
            ' it uses.
            Return New SqlParameter() {hrPar("@CreateUserName", obj.CreateUserName), _
                hrPar("@Den_ngay_bao_hiem", obj.Den_ngay_bao_hiem), _
                hrPar("@Dien_giai_bao_hiem", obj.Dien_giai_bao_hiem), _
                hrPar("@Dong_tai_don_vi", obj.Dong_tai_don_vi), _
                hrPar("@He_so_luong_dong_bhxh", obj.He_so_luong_dong_bhxh), _
                hrPar("@ID_bao_hiem", obj.ID_bao_hiem), _
                hrPar("@ID_can_bo", obj.ID_can_bo), _
                hrPar("@ID_loai_phat_sinh", obj.ID_loai_phat_sinh), _
                hrPar("@ModifyUserName", obj.ModifyUserName), _
                hrPar("@So_thang_dong_bao_hiem", obj.So_thang_dong_bao_hiem), _
                hrPar("@So_tien_dong_bao_hiem", obj.So_tien_dong_bao_hiem), _
                hrPar("@Tu_ngay_bao_hiem", obj.Tu_ngay_bao_hiem), _
                hrPar("@Ty_le_dong_BHXH", obj.Ty_le_dong_BHXH), _
                hrPar("@Ty_le_dong_BHYT", obj.Ty_le_dong_BHYT)}
        End Function
    End Class
End Namespace

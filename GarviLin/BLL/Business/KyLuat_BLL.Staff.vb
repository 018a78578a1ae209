Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>A disciplinary measures (hrKyLuat): list, add, change, remove.</summary>
    Partial Public Class KyLuat_BLL
        Public Sub New()
        End Sub

        Public Function Load_KyLuat_List(ByVal ID_can_bo As Integer) As DataTable
            ' Adds a Chon column, false on every row. Level names come from hrCapKhenThuongKyLuat,
            ' the table reward records also use. LEFT JOINs keep records whose level or form id
            ' matches nothing, and rows run by decision date.
            Return UDB.SelectTable("SELECT false AS Chon, t.*, c.Ten_cap_khen_thuong_ky_luat AS Ten_cap_ky_luat, h.Hinh_thuc_ky_luat AS Ten_hinh_thuc_ky_luat FROM hrKyLuat t LEFT JOIN hrCapKhenThuongKyLuat c ON c.ID_cap_khen_thuong_ky_luat = t.ID_cap_ky_luat LEFT JOIN hrHinhThucKyLuat h ON h.ID_hinh_thuc_ky_luat = t.ID_hinh_thuc_ky_luat WHERE t.ID_can_bo = @ID_can_bo ORDER BY t.Ngay_QD_ky_luat", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        Public Function Load_KyLuat_List_All() As DataTable
            ' All staff members' records, without looked-up names, ordered by staff id and then by
            ' date.
            Return UDB.SelectTable("SELECT false AS Chon, t.* FROM hrKyLuat t ORDER BY t.ID_can_bo, t.Ngay_QD_ky_luat")
        End Function

        Public Function Load_KyLuat_SoQD_List(ByVal So_QD_ky_luat As String) As DataTable
            ' Only records whose staff has an hrHoSoChinh row appear, because that join is inner.
            ' Level, form, sex and department are optional, and rows follow ID_ky_luat.
            Return UDB.SelectTable("SELECT false AS Chon, t.*, h.Ma_can_bo, h.Ho_ten, h.Ngay_sinh, gt.Gioi_tinh, pb.Ten_phong_ban, c.Ten_cap_khen_thuong_ky_luat AS Ten_cap_ky_luat, hk.Hinh_thuc_ky_luat AS Ten_hinh_thuc_ky_luat FROM hrKyLuat t JOIN hrHoSoChinh h ON h.ID_can_bo = t.ID_can_bo LEFT JOIN hrCapKhenThuongKyLuat c ON c.ID_cap_khen_thuong_ky_luat = t.ID_cap_ky_luat LEFT JOIN hrHinhThucKyLuat hk ON hk.ID_hinh_thuc_ky_luat = t.ID_hinh_thuc_ky_luat LEFT JOIN hrGioiTinh gt ON gt.ID_gioi_tinh = h.ID_gioi_tinh LEFT JOIN hrPhongBan pb ON pb.ID_phong_ban = h.ID_phong_ban WHERE t.So_QD_ky_luat = @So_QD_ky_luat ORDER BY t.ID_ky_luat", hrPar("@So_QD_ky_luat", So_QD_ky_luat))
        End Function

        Public Function Load_KyLuat_CaoNhat(ByVal ID_can_bo As Integer) As DataTable
            ' Returns at most one row: the highest ID_cap_ky_luat, then the latest date on ties.
            ' Since DESC puts NULLs first in PostgreSQL, a record lacking a level, or a date among
            ' ties, comes out on top.
            Return UDB.SelectTable("SELECT false AS Chon, t.*, h.Hinh_thuc_ky_luat AS Ten_hinh_thuc_ky_luat FROM hrKyLuat t LEFT JOIN hrHinhThucKyLuat h ON h.ID_hinh_thuc_ky_luat = t.ID_hinh_thuc_ky_luat WHERE t.ID_can_bo = @ID_can_bo ORDER BY t.ID_cap_ky_luat DESC, t.Ngay_QD_ky_luat DESC LIMIT 1", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        Public Function Insert_KyLuat(ByVal obj As KyLuat) As Integer
            ' So_thang_khong_nang_luong is stored alongside the fields rewards have, and
            ' CreateDate comes from the server clock.
            Return UDB.Execute("INSERT INTO hrKyLuat (Co_quan_QD_ky_luat, CreateUserName, Ghi_chu_ky_luat, ID_can_bo, ID_cap_ky_luat, ID_hinh_thuc_ky_luat, Ly_do_ky_luat, Ngay_QD_ky_luat, Nguoi_ky_QD_ky_luat, So_QD_ky_luat, So_thang_khong_nang_luong, CreateDate) " & _
                "VALUES (@Co_quan_QD_ky_luat, @CreateUserName, @Ghi_chu_ky_luat, @ID_can_bo, @ID_cap_ky_luat, @ID_hinh_thuc_ky_luat, @Ly_do_ky_luat, @Ngay_QD_ky_luat, @Nguoi_ky_QD_ky_luat, @So_QD_ky_luat, @So_thang_khong_nang_luong, LOCALTIMESTAMP)", Params(obj))
        End Function

        Public Function Update_KyLuat(ByVal obj As KyLuat, ByVal ID_ky_luat As Integer) As Integer
            ' Set before Params(obj) so that @ID_ky_luat names the row to update.
            obj.ID_ky_luat = ID_ky_luat
            ' Leaves CreateUserName and CreateDate untouched and stamps ModifyDate with server
            ' time.
            Return UDB.Execute("UPDATE hrKyLuat SET Co_quan_QD_ky_luat = @Co_quan_QD_ky_luat, Ghi_chu_ky_luat = @Ghi_chu_ky_luat, ID_can_bo = @ID_can_bo, ID_cap_ky_luat = @ID_cap_ky_luat, ID_hinh_thuc_ky_luat = @ID_hinh_thuc_ky_luat, Ly_do_ky_luat = @Ly_do_ky_luat, ModifyUserName = @ModifyUserName, Ngay_QD_ky_luat = @Ngay_QD_ky_luat, Nguoi_ky_QD_ky_luat = @Nguoi_ky_QD_ky_luat, So_QD_ky_luat = @So_QD_ky_luat, So_thang_khong_nang_luong = @So_thang_khong_nang_luong, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE ID_ky_luat = @ID_ky_luat", Params(obj))
        End Function

        Public Function Delete_KyLuat(ByVal ID_ky_luat As Integer) As Integer
            Return UDB.Execute("DELETE FROM hrKyLuat WHERE ID_ky_luat = @ID_ky_luat", hrPar("@ID_ky_luat", ID_ky_luat))
        End Function

        ''' <summary>
        ''' Files obj (a decision's details) once for each staff id of dsID_can_bo (ids joined by commas)
        ''' and removes the records filed under So_QD_cu (none when it is empty), in one statement: when
        ''' it fails, the stored records stay as they were.
        ''' </summary>
        Public Function Replace_KyLuat_SoQD(ByVal So_QD_cu As String, ByVal obj As KyLuat, ByVal dsID_can_bo As String) As Integer
            ' Copied into a list because the array from Params cannot grow.
            Dim p As New List(Of SqlParameter)(Params(obj))
            p.Add(hrPar("@So_QD_cu", So_QD_cu))
            p.Add(hrPar("@dsID_can_bo", dsID_can_bo))
            ' Works as Replace_KhenThuong_SoQD does: the DELETE and INSERT share one snapshot, so
            ' rows just added are never deleted. An empty or NULL So_QD_cu makes this a plain
            ' insert, so So_QD_cu '' with dsID_can_bo '2,3,8' adds three records and removes none.
            Return UDB.Execute("WITH d AS (DELETE FROM hrKyLuat WHERE So_QD_ky_luat = @So_QD_cu AND @So_QD_cu <> '') " & _
                "INSERT INTO hrKyLuat (Co_quan_QD_ky_luat, CreateUserName, Ghi_chu_ky_luat, ID_can_bo, ID_cap_ky_luat, ID_hinh_thuc_ky_luat, Ly_do_ky_luat, Ngay_QD_ky_luat, Nguoi_ky_QD_ky_luat, So_QD_ky_luat, So_thang_khong_nang_luong, CreateDate) " & _
                "SELECT @Co_quan_QD_ky_luat, @CreateUserName, @Ghi_chu_ky_luat, x, @ID_cap_ky_luat, @ID_hinh_thuc_ky_luat, @Ly_do_ky_luat, @Ngay_QD_ky_luat, @Nguoi_ky_QD_ky_luat, @So_QD_ky_luat, @So_thang_khong_nang_luong, LOCALTIMESTAMP " & _
                "FROM unnest(hr_id_list(@dsID_can_bo)) x", p.ToArray())
        End Function

        Public Function CheckExist_hrKyLuat(ByVal So_QD_ky_luat As String, ByVal ID_can_bo As Integer) As Boolean
            ' Any record with this decision number for this staff id makes this true.
            ' Update_KyLuat_Import matches on the same pair.
            Return UDB.SelectTable("SELECT 1 FROM hrKyLuat WHERE So_QD_ky_luat = @So_QD_ky_luat AND ID_can_bo = @ID_can_bo", hrPar("@So_QD_ky_luat", So_QD_ky_luat), hrPar("@ID_can_bo", ID_can_bo)).Rows.Count > 0
        End Function

        Public Function Update_KyLuat_Import(ByVal obj As KyLuat) As Integer
            ' Updates every record with the given decision number and staff id, whatever its
            ' ID_ky_luat. The matched columns are rewritten with the same values.
            Return UDB.Execute("UPDATE hrKyLuat SET Co_quan_QD_ky_luat = @Co_quan_QD_ky_luat, Ghi_chu_ky_luat = @Ghi_chu_ky_luat, ID_can_bo = @ID_can_bo, ID_cap_ky_luat = @ID_cap_ky_luat, ID_hinh_thuc_ky_luat = @ID_hinh_thuc_ky_luat, Ly_do_ky_luat = @Ly_do_ky_luat, ModifyUserName = @ModifyUserName, Ngay_QD_ky_luat = @Ngay_QD_ky_luat, Nguoi_ky_QD_ky_luat = @Nguoi_ky_QD_ky_luat, So_QD_ky_luat = @So_QD_ky_luat, So_thang_khong_nang_luong = @So_thang_khong_nang_luong, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE So_QD_ky_luat = @So_QD_ky_luat AND ID_can_bo = @ID_can_bo", Params(obj))
        End Function

        ''' <summary>
        ''' Builds the parameter set for every insert, update and replace statement here,
        ''' So_thang_khong_nang_luong included.
        ''' </summary>
        Private Function Params(ByVal obj As KyLuat) As SqlParameter()
            Return New SqlParameter() {hrPar("@Co_quan_QD_ky_luat", obj.Co_quan_QD_ky_luat), _
                hrPar("@CreateUserName", obj.CreateUserName), _
                hrPar("@Ghi_chu_ky_luat", obj.Ghi_chu_ky_luat), _
                hrPar("@ID_can_bo", obj.ID_can_bo), _
                hrPar("@ID_cap_ky_luat", obj.ID_cap_ky_luat), _
                hrPar("@ID_hinh_thuc_ky_luat", obj.ID_hinh_thuc_ky_luat), _
                hrPar("@ID_ky_luat", obj.ID_ky_luat), _
                hrPar("@Ly_do_ky_luat", obj.Ly_do_ky_luat), _
                hrPar("@ModifyUserName", obj.ModifyUserName), _
                hrPar("@Ngay_QD_ky_luat", obj.Ngay_QD_ky_luat), _
                hrPar("@Nguoi_ky_QD_ky_luat", obj.Nguoi_ky_QD_ky_luat), _
                hrPar("@So_QD_ky_luat", obj.So_QD_ky_luat), _
                hrPar("@So_thang_khong_nang_luong", obj.So_thang_khong_nang_luong)}
        End Function
    End Class
End Namespace

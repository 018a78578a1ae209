Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>A rewards (hrKhenThuong): list, add, change, remove.</summary>
    Partial Public Class KhenThuong_BLL
        Public Function Load_KhenThuong_List(ByVal ID_can_bo As Integer) As DataTable
            ' Each row gets a Chon column set to false ahead of the record's columns. Level names
            ' come from hrCapKhenThuongKyLuat, which discipline records share. The form name is
            ' returned twice, as Hinh_thuc_khen_thuong and Ten_hinh_thuc_khen_thuong. LEFT JOINs
            ' keep records whose level or form id matches nothing, and rows run by decision date.
            Return UDB.SelectTable("SELECT false AS Chon, t.*, c.Ten_cap_khen_thuong_ky_luat AS Ten_cap_khen_thuong, h.Hinh_thuc_khen_thuong, h.Hinh_thuc_khen_thuong AS Ten_hinh_thuc_khen_thuong FROM hrKhenThuong t LEFT JOIN hrCapKhenThuongKyLuat c ON c.ID_cap_khen_thuong_ky_luat = t.ID_cap_khen_thuong LEFT JOIN hrHinhThucKhenThuong h ON h.ID_hinh_thuc_khen_thuong = t.ID_hinh_thuc_khen_thuong WHERE t.ID_can_bo = @ID_can_bo ORDER BY t.Ngay_QD_khen_thuong", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        Public Function Load_KhenThuong_List_All() As DataTable
            ' Every staff member's records without looked-up names, grouped by ID_can_bo and dated
            ' within each group.
            Return UDB.SelectTable("SELECT false AS Chon, t.* FROM hrKhenThuong t ORDER BY t.ID_can_bo, t.Ngay_QD_khen_thuong")
        End Function

        Public Function Load_KhenThuong_SoQD_List(ByVal So_QD_khen_thuong As String) As DataTable
            ' The inner JOIN drops any record whose ID_can_bo has no hrHoSoChinh row, while sex
            ' and department stay optional. Rows come in ID_khen_thuong order.
            Return UDB.SelectTable("SELECT false AS Chon, t.*, h.Ma_can_bo, h.Ho_ten, h.Ngay_sinh, gt.Gioi_tinh, pb.Ten_phong_ban FROM hrKhenThuong t JOIN hrHoSoChinh h ON h.ID_can_bo = t.ID_can_bo LEFT JOIN hrGioiTinh gt ON gt.ID_gioi_tinh = h.ID_gioi_tinh LEFT JOIN hrPhongBan pb ON pb.ID_phong_ban = h.ID_phong_ban WHERE t.So_QD_khen_thuong = @So_QD_khen_thuong ORDER BY t.ID_khen_thuong", hrPar("@So_QD_khen_thuong", So_QD_khen_thuong))
        End Function

        Public Function Load_KhenThuong_CaoNhat(ByVal ID_can_bo As Integer) As DataTable
            ' Returns at most one row: the largest ID_cap_khen_thuong, then the latest date among
            ' ties, so the ranking holds only if level ids grow with level. PostgreSQL sorts NULLs
            ' first under DESC, so a record with no level outranks every ranked one. A staff
            ' member with no records gives an empty table.
            Return UDB.SelectTable("SELECT false AS Chon, t.*, h.Hinh_thuc_khen_thuong AS Ten_hinh_thuc_khen_thuong FROM hrKhenThuong t LEFT JOIN hrHinhThucKhenThuong h ON h.ID_hinh_thuc_khen_thuong = t.ID_hinh_thuc_khen_thuong WHERE t.ID_can_bo = @ID_can_bo ORDER BY t.ID_cap_khen_thuong DESC, t.Ngay_QD_khen_thuong DESC LIMIT 1", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        Public Function Insert_KhenThuong(ByVal obj As KhenThuong) As Integer
            ' CreateDate is the server's LOCALTIMESTAMP, not a value from obj. Params supplies
            ' every field, and this statement takes the placeholders it names.
            Return UDB.Execute("INSERT INTO hrKhenThuong (Co_quan_QD_khen_thuong, CreateUserName, Ghi_chu_khen_thuong, ID_can_bo, ID_cap_khen_thuong, ID_hinh_thuc_khen_thuong, Ly_do_khen_thuong, Ngay_QD_khen_thuong, Nguoi_ky_QD_khen_thuong, So_QD_khen_thuong, CreateDate) " & _
                "VALUES (@Co_quan_QD_khen_thuong, @CreateUserName, @Ghi_chu_khen_thuong, @ID_can_bo, @ID_cap_khen_thuong, @ID_hinh_thuc_khen_thuong, @Ly_do_khen_thuong, @Ngay_QD_khen_thuong, @Nguoi_ky_QD_khen_thuong, @So_QD_khen_thuong, LOCALTIMESTAMP)", Params(obj))
        End Function

        Public Function Update_KhenThuong(ByVal obj As KhenThuong, ByVal ID_khen_thuong As Integer) As Integer
            ' Must come before Params(obj), which reads ID_khen_thuong into @ID_khen_thuong for
            ' the WHERE clause.
            obj.ID_khen_thuong = ID_khen_thuong
            ' CreateUserName and CreateDate keep their stored values, and ModifyDate takes the
            ' server time.
            Return UDB.Execute("UPDATE hrKhenThuong SET Co_quan_QD_khen_thuong = @Co_quan_QD_khen_thuong, Ghi_chu_khen_thuong = @Ghi_chu_khen_thuong, ID_can_bo = @ID_can_bo, ID_cap_khen_thuong = @ID_cap_khen_thuong, ID_hinh_thuc_khen_thuong = @ID_hinh_thuc_khen_thuong, Ly_do_khen_thuong = @Ly_do_khen_thuong, ModifyUserName = @ModifyUserName, Ngay_QD_khen_thuong = @Ngay_QD_khen_thuong, Nguoi_ky_QD_khen_thuong = @Nguoi_ky_QD_khen_thuong, So_QD_khen_thuong = @So_QD_khen_thuong, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE ID_khen_thuong = @ID_khen_thuong", Params(obj))
        End Function

        Public Function Delete_KhenThuong(ByVal ID_khen_thuong As Integer) As Integer
            Return UDB.Execute("DELETE FROM hrKhenThuong WHERE ID_khen_thuong = @ID_khen_thuong", hrPar("@ID_khen_thuong", ID_khen_thuong))
        End Function

        ''' <summary>
        ''' Files obj (a decision's details) once for each staff id of dsID_can_bo (ids joined by commas)
        ''' and removes the records filed under So_QD_cu (none when it is empty), in one statement: when
        ''' it fails, the stored records stay as they were.
        ''' </summary>
        Public Function Replace_KhenThuong_SoQD(ByVal So_QD_cu As String, ByVal obj As KhenThuong, ByVal dsID_can_bo As String) As Integer
            ' Params returns a fixed array, so it is copied into a list to take the two extra
            ' parameters.
            Dim p As New List(Of SqlParameter)(Params(obj))
            p.Add(hrPar("@So_QD_cu", So_QD_cu))
            p.Add(hrPar("@dsID_can_bo", dsID_can_bo))
            ' Both parts of this statement see the table as it was before it ran, so the DELETE
            ' never removes rows the INSERT adds, even when the new number equals So_QD_cu. With
            ' So_QD_cu '5', obj.So_QD_khen_thuong '5' and dsID_can_bo '4,9', the old '5' rows go
            ' and rows for staff 4 and 9 replace them. A NULL So_QD_cu deletes nothing, like an
            ' empty one. Each new row copies obj except ID_can_bo, which comes from the list.
            Return UDB.Execute("WITH d AS (DELETE FROM hrKhenThuong WHERE So_QD_khen_thuong = @So_QD_cu AND @So_QD_cu <> '') " & _
                "INSERT INTO hrKhenThuong (Co_quan_QD_khen_thuong, CreateUserName, Ghi_chu_khen_thuong, ID_can_bo, ID_cap_khen_thuong, ID_hinh_thuc_khen_thuong, Ly_do_khen_thuong, Ngay_QD_khen_thuong, Nguoi_ky_QD_khen_thuong, So_QD_khen_thuong, CreateDate) " & _
                "SELECT @Co_quan_QD_khen_thuong, @CreateUserName, @Ghi_chu_khen_thuong, x, @ID_cap_khen_thuong, @ID_hinh_thuc_khen_thuong, @Ly_do_khen_thuong, @Ngay_QD_khen_thuong, @Nguoi_ky_QD_khen_thuong, @So_QD_khen_thuong, LOCALTIMESTAMP " & _
                "FROM unnest(hr_id_list(@dsID_can_bo)) x", p.ToArray())
        End Function

        Public Function CheckExist_hrKhenThuong(ByVal So_QD_khen_thuong As String, ByVal ID_can_bo As Integer) As Boolean
            ' True when any record pairs this decision number with this staff id, the same pair
            ' that Update_KhenThuong_Import matches on.
            Return UDB.SelectTable("SELECT 1 FROM hrKhenThuong WHERE So_QD_khen_thuong = @So_QD_khen_thuong AND ID_can_bo = @ID_can_bo", hrPar("@So_QD_khen_thuong", So_QD_khen_thuong), hrPar("@ID_can_bo", ID_can_bo)).Rows.Count > 0
        End Function

        Public Function Update_KhenThuong_Import(ByVal obj As KhenThuong) As Integer
            ' Matches by decision number and staff id instead of ID_khen_thuong, so every record
            ' with that pair changes. Those two columns are set to the values they are matched on,
            ' so they stay the same.
            Return UDB.Execute("UPDATE hrKhenThuong SET Co_quan_QD_khen_thuong = @Co_quan_QD_khen_thuong, Ghi_chu_khen_thuong = @Ghi_chu_khen_thuong, ID_can_bo = @ID_can_bo, ID_cap_khen_thuong = @ID_cap_khen_thuong, ID_hinh_thuc_khen_thuong = @ID_hinh_thuc_khen_thuong, Ly_do_khen_thuong = @Ly_do_khen_thuong, ModifyUserName = @ModifyUserName, Ngay_QD_khen_thuong = @Ngay_QD_khen_thuong, Nguoi_ky_QD_khen_thuong = @Nguoi_ky_QD_khen_thuong, So_QD_khen_thuong = @So_QD_khen_thuong, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE So_QD_khen_thuong = @So_QD_khen_thuong AND ID_can_bo = @ID_can_bo", Params(obj))
        End Function

        ''' <summary>
        ''' One parameter per KhenThuong field, shared by the insert, update and replace statements.
        ''' </summary>
        Private Function Params(ByVal obj As KhenThuong) As SqlParameter()
            Return New SqlParameter() {hrPar("@Co_quan_QD_khen_thuong", obj.Co_quan_QD_khen_thuong), _
                hrPar("@CreateUserName", obj.CreateUserName), _
                hrPar("@Ghi_chu_khen_thuong", obj.Ghi_chu_khen_thuong), _
                hrPar("@ID_can_bo", obj.ID_can_bo), _
                hrPar("@ID_cap_khen_thuong", obj.ID_cap_khen_thuong), _
                hrPar("@ID_hinh_thuc_khen_thuong", obj.ID_hinh_thuc_khen_thuong), _
                hrPar("@ID_khen_thuong", obj.ID_khen_thuong), _
                hrPar("@Ly_do_khen_thuong", obj.Ly_do_khen_thuong), _
                hrPar("@ModifyUserName", obj.ModifyUserName), _
                hrPar("@Ngay_QD_khen_thuong", obj.Ngay_QD_khen_thuong), _
                hrPar("@Nguoi_ky_QD_khen_thuong", obj.Nguoi_ky_QD_khen_thuong), _
                hrPar("@So_QD_khen_thuong", obj.So_QD_khen_thuong)}
        End Function
    End Class
End Namespace

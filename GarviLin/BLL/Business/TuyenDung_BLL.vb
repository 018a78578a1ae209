Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>How each person was recruited (hrTuyenDung), one entry a person.</summary>
    Partial Public Class TuyenDung_BLL
        Private Const Fields As String = "Ngay_tuyen_dung, Ngay_bat_dau_lam_viec, Ngay_vao_nganh, ID_hinh_thuc_tuyen_dung, ID_doi_tuong_can_bo, ID_phong_ban_tuyen_dung, " & _
            "ID_chuc_vu_tuyen_dung, Don_vi_tuyen_dung, Nghe_nghiep_tuyen_dung, Cong_viec_duoc_giao, Linh_vuc_theo_doi"
        ''' <summary>
        ''' Leaves ID_can_bo, CreateUserName and CreateDate out, so an update keeps the entry's
        ''' person and creation data. ModifyDate takes the database clock, not a value from the
        ''' entry.
        ''' </summary>
        Private Const Sets As String = "Ngay_tuyen_dung = @Ngay_tuyen_dung, Ngay_bat_dau_lam_viec = @Ngay_bat_dau_lam_viec, Ngay_vao_nganh = @Ngay_vao_nganh, " & _
            "ID_hinh_thuc_tuyen_dung = @ID_hinh_thuc_tuyen_dung, ID_doi_tuong_can_bo = @ID_doi_tuong_can_bo, ID_phong_ban_tuyen_dung = @ID_phong_ban_tuyen_dung, " & _
            "ID_chuc_vu_tuyen_dung = @ID_chuc_vu_tuyen_dung, Don_vi_tuyen_dung = @Don_vi_tuyen_dung, Nghe_nghiep_tuyen_dung = @Nghe_nghiep_tuyen_dung, " & _
            "Cong_viec_duoc_giao = @Cong_viec_duoc_giao, Linh_vuc_theo_doi = @Linh_vuc_theo_doi, ModifyUserName = @ModifyUserName, ModifyDate = LOCALTIMESTAMP"

        ''' <summary>
        ''' Every column of the person's entries. The table is empty when the person has none.
        ''' </summary>
        Public Function Load_TuyenDung(ByVal ID_can_bo As Integer) As DataTable
            Return UDB.SelectTable("SELECT * FROM hrTuyenDung WHERE ID_can_bo = @ID_can_bo", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        ''' <summary>
        ''' True when at least one entry row exists for the person.
        ''' </summary>
        Public Function CheckExist_hrTuyenDung(ByVal ID_can_bo As Integer) As Boolean
            Return UDB.SelectTable("SELECT 1 FROM hrTuyenDung WHERE ID_can_bo = @ID_can_bo", hrPar("@ID_can_bo", ID_can_bo)).Rows.Count > 0
        End Function

        Public Function Insert_TuyenDung(ByVal obj As TuyenDung) As Integer
            ' The new key comes back through RETURNING ID_tuyen_dung. The 0 given to Params fills
            ' @ID_tuyen_dung, which this statement does not use.
            Return CInt(UDB.ExecuteScalar("INSERT INTO hrTuyenDung (ID_can_bo, " & Fields & ", CreateUserName, CreateDate) VALUES (@ID_can_bo, @" & _
                Fields.Replace(", ", ", @") & ", @CreateUserName, LOCALTIMESTAMP) RETURNING ID_tuyen_dung", Params(obj, 0)))
        End Function

        Public Function Update_TuyenDung(ByVal obj As TuyenDung, ByVal ID_tuyen_dung As Integer) As Integer
            ' Finds the row by ID_tuyen_dung. obj.ID_can_bo is passed but does not move the entry
            ' to another person.
            Return UDB.Execute("UPDATE hrTuyenDung SET " & Sets & " WHERE ID_tuyen_dung = @ID_tuyen_dung", Params(obj, ID_tuyen_dung))
        End Function

        ''' <summary>The entry of the person obj.ID_can_bo, from an import.</summary>
        Public Function Update_TuyenDung_Import_Data(ByVal obj As TuyenDung) As Integer
            ' Keyed by person, not by entry, so every row of obj.ID_can_bo is overwritten. A
            ' person with no row gets nothing, because no row is inserted here.
            Return UDB.Execute("UPDATE hrTuyenDung SET " & Sets & " WHERE ID_can_bo = @ID_can_bo", Params(obj, 0))
        End Function

        ''' <summary>
        ''' One array of fifteen parameters serves all three writes, and each statement uses only
        ''' some of them. A new column must be added here, in Fields and in Sets.
        ''' </summary>
        Private Function Params(ByVal obj As TuyenDung, ByVal ID_tuyen_dung As Integer) As System.Data.SqlClient.SqlParameter()
            Return New System.Data.SqlClient.SqlParameter() {hrPar("@ID_tuyen_dung", ID_tuyen_dung), hrPar("@ID_can_bo", obj.ID_can_bo), _
                hrPar("@Ngay_tuyen_dung", obj.Ngay_tuyen_dung), hrPar("@Ngay_bat_dau_lam_viec", obj.Ngay_bat_dau_lam_viec), hrPar("@Ngay_vao_nganh", obj.Ngay_vao_nganh), _
                hrPar("@ID_hinh_thuc_tuyen_dung", obj.ID_hinh_thuc_tuyen_dung), hrPar("@ID_doi_tuong_can_bo", obj.ID_doi_tuong_can_bo), _
                hrPar("@ID_phong_ban_tuyen_dung", obj.ID_phong_ban_tuyen_dung), hrPar("@ID_chuc_vu_tuyen_dung", obj.ID_chuc_vu_tuyen_dung), _
                hrPar("@Don_vi_tuyen_dung", obj.Don_vi_tuyen_dung), hrPar("@Nghe_nghiep_tuyen_dung", obj.Nghe_nghiep_tuyen_dung), _
                hrPar("@Cong_viec_duoc_giao", obj.Cong_viec_duoc_giao), hrPar("@Linh_vuc_theo_doi", obj.Linh_vuc_theo_doi), _
                hrPar("@CreateUserName", obj.CreateUserName), hrPar("@ModifyUserName", obj.ModifyUserName)}
        End Function
    End Class
End Namespace

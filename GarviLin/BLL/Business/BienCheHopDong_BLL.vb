Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>A staff member's contract or permanent post decisions (hrBienCheHopDong): list, add, change, remove.</summary>
    Partial Public Class BienCheHopDong_BLL
        Public Function Load_BienCheHopDong(ByVal ID_can_bo As Integer) As DataTable
            ' Adds a Chon column set to false on every row. Each record also carries its contract
            ' type's name, and the list is sorted by start date.
            Return UDB.SelectTable("SELECT false AS Chon, t.*, l.Loai_hop_dong FROM hrBienCheHopDong t LEFT JOIN hrLoaiHopDong l ON l.ID_loai_hop_dong = t.ID_loai_hop_dong WHERE t.ID_can_bo = @ID_can_bo ORDER BY t.Ngay_bat_dau_hop_dong", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        Public Function Insert_BienCheHopDong(ByVal obj As BienCheHopDong) As Integer
            ' The key column is not inserted. Unlike the insurance insert, no CreateDate is
            ' written here.
            Return UDB.Execute("INSERT INTO hrBienCheHopDong (Co_quan_quyet_dinh_hop_dong, Ghi_chu_hop_dong, Hieu_luc_hop_dong, ID_can_bo, ID_loai_hop_dong, Ngay_bat_dau_hop_dong, Ngay_ket_thuc_hop_dong, Ngay_quyet_dinh_hop_dong, So_quyet_dinh_hop_dong, Thoi_han_hop_dong, CreateUserName) " & _
                "VALUES (@Co_quan_quyet_dinh_hop_dong, @Ghi_chu_hop_dong, @Hieu_luc_hop_dong, @ID_can_bo, @ID_loai_hop_dong, @Ngay_bat_dau_hop_dong, @Ngay_ket_thuc_hop_dong, @Ngay_quyet_dinh_hop_dong, @So_quyet_dinh_hop_dong, @Thoi_han_hop_dong, @CreateUserName)", Params(obj))
        End Function

        Public Function Update_BienCheHopDong(ByVal obj As BienCheHopDong, ByVal ID_bien_che_hop_dong As Integer) As Integer
            ' Writes the key into the caller's object so that Params can pass it as
            ' @ID_bien_che_hop_dong.
            obj.ID_bien_che_hop_dong = ID_bien_che_hop_dong
            ' Leaves CreateUserName untouched and stamps ModifyDate from the server clock.
            Return UDB.Execute("UPDATE hrBienCheHopDong SET Co_quan_quyet_dinh_hop_dong = @Co_quan_quyet_dinh_hop_dong, Ghi_chu_hop_dong = @Ghi_chu_hop_dong, Hieu_luc_hop_dong = @Hieu_luc_hop_dong, ID_can_bo = @ID_can_bo, ID_loai_hop_dong = @ID_loai_hop_dong, Ngay_bat_dau_hop_dong = @Ngay_bat_dau_hop_dong, Ngay_ket_thuc_hop_dong = @Ngay_ket_thuc_hop_dong, Ngay_quyet_dinh_hop_dong = @Ngay_quyet_dinh_hop_dong, So_quyet_dinh_hop_dong = @So_quyet_dinh_hop_dong, Thoi_han_hop_dong = @Thoi_han_hop_dong, ModifyUserName = @ModifyUserName, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE ID_bien_che_hop_dong = @ID_bien_che_hop_dong", Params(obj))
        End Function

        Public Function Delete_BienCheHopDong(ByVal ID_bien_che_hop_dong As Integer) As Integer
            ' Returns 0 when no record has this id.
            Return UDB.Execute("DELETE FROM hrBienCheHopDong WHERE ID_bien_che_hop_dong = @ID_bien_che_hop_dong", hrPar("@ID_bien_che_hop_dong", ID_bien_che_hop_dong))
        End Function

        Public Function CheckExist_hrBienCheHopDong(ByVal ID_loai_hop_dong As Integer, ByVal ID_can_bo As Integer, ByVal Ngay_bat_dau_hop_dong As Date, ByVal So_quyet_dinh_hop_dong As String) As Boolean
            ' True when this staff member has a record of this contract type that shares either
            ' the start date or the decision number; one match is enough. For example, a different
            ' number on the same start date still returns true.
            Return UDB.SelectTable("SELECT 1 FROM hrBienCheHopDong WHERE ID_loai_hop_dong = @ID_loai_hop_dong AND ID_can_bo = @ID_can_bo AND (Ngay_bat_dau_hop_dong = @Ngay_bat_dau_hop_dong OR So_quyet_dinh_hop_dong = @So_quyet_dinh_hop_dong)", hrPar("@ID_loai_hop_dong", ID_loai_hop_dong), hrPar("@ID_can_bo", ID_can_bo), hrPar("@Ngay_bat_dau_hop_dong", Ngay_bat_dau_hop_dong), hrPar("@So_quyet_dinh_hop_dong", So_quyet_dinh_hop_dong)).Rows.Count > 0
        End Function

        Public Function CheckExist_hrBienCheHopDong_SoQD(ByVal ID_can_bo As Integer, ByVal So_quyet_dinh_hop_dong As String) As Boolean
            ' Checks the decision number across all contract types of this staff member.
            Return UDB.SelectTable("SELECT 1 FROM hrBienCheHopDong WHERE ID_can_bo = @ID_can_bo AND So_quyet_dinh_hop_dong = @So_quyet_dinh_hop_dong", hrPar("@ID_can_bo", ID_can_bo), hrPar("@So_quyet_dinh_hop_dong", So_quyet_dinh_hop_dong)).Rows.Count > 0
        End Function

        Public Function Update_BienCheHopDong_HieuLuc(ByVal ID_can_bo As Integer) As Integer
            ' Sets Hieu_luc_hop_dong to 0 on every record of this staff member, with no
            ' exceptions. Running it after saving a record in effect would clear that record too.
            Return UDB.Execute("UPDATE hrBienCheHopDong SET Hieu_luc_hop_dong = 0 WHERE ID_can_bo = @ID_can_bo", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        Public Function Update_BienCheHopDong_Theo_So_QuyetDinh_LoaiHopDong(ByVal obj As BienCheHopDong) As Integer
            ' Updates every record of this staff member that has the same decision number and
            ' contract type, which can be more than one row. The three key columns keep their
            ' values.
            Return UDB.Execute("UPDATE hrBienCheHopDong SET Co_quan_quyet_dinh_hop_dong = @Co_quan_quyet_dinh_hop_dong, Ghi_chu_hop_dong = @Ghi_chu_hop_dong, Hieu_luc_hop_dong = @Hieu_luc_hop_dong, ID_can_bo = @ID_can_bo, ID_loai_hop_dong = @ID_loai_hop_dong, Ngay_bat_dau_hop_dong = @Ngay_bat_dau_hop_dong, Ngay_ket_thuc_hop_dong = @Ngay_ket_thuc_hop_dong, Ngay_quyet_dinh_hop_dong = @Ngay_quyet_dinh_hop_dong, So_quyet_dinh_hop_dong = @So_quyet_dinh_hop_dong, Thoi_han_hop_dong = @Thoi_han_hop_dong, ModifyUserName = @ModifyUserName, ModifyDate = LOCALTIMESTAMP " & _
                "WHERE ID_can_bo = @ID_can_bo AND So_quyet_dinh_hop_dong = @So_quyet_dinh_hop_dong AND ID_loai_hop_dong = @ID_loai_hop_dong", Params(obj))
        End Function

        Private Function Params(ByVal obj As BienCheHopDong) As SqlParameter()
            ' Carries both CreateUserName and ModifyUserName; the insert reads only the first, and
            ' the updates read only the second.
            Return New SqlParameter() {hrPar("@Co_quan_quyet_dinh_hop_dong", obj.Co_quan_quyet_dinh_hop_dong), _
                hrPar("@Ghi_chu_hop_dong", obj.Ghi_chu_hop_dong), _
                hrPar("@Hieu_luc_hop_dong", obj.Hieu_luc_hop_dong), _
                hrPar("@ID_bien_che_hop_dong", obj.ID_bien_che_hop_dong), _
                hrPar("@ID_can_bo", obj.ID_can_bo), _
                hrPar("@ID_loai_hop_dong", obj.ID_loai_hop_dong), _
                hrPar("@Ngay_bat_dau_hop_dong", obj.Ngay_bat_dau_hop_dong), _
                hrPar("@Ngay_ket_thuc_hop_dong", obj.Ngay_ket_thuc_hop_dong), _
                hrPar("@Ngay_quyet_dinh_hop_dong", obj.Ngay_quyet_dinh_hop_dong), _
                hrPar("@So_quyet_dinh_hop_dong", obj.So_quyet_dinh_hop_dong), _
                hrPar("@Thoi_han_hop_dong", obj.Thoi_han_hop_dong), _
                hrPar("@CreateUserName", obj.CreateUserName), _
                hrPar("@ModifyUserName", obj.ModifyUserName)}
        End Function
    End Class
End Namespace

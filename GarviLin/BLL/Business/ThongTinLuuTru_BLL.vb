Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>Where each person's paper dossier is kept (hrThongTinLuuTru), one entry a person.</summary>
    Partial Public Class ThongTinLuuTru_BLL
        ''' <summary>
        ''' SELECT * returns every entry of the person with no order. The person id arrives here as
        ''' a String but as an Integer in the other methods.
        ''' </summary>
        Public Function Load_ThongTinLuuTru(ByVal ID_can_bo As String) As DataTable
            Return UDB.SelectTable("SELECT * FROM hrThongTinLuuTru WHERE ID_can_bo = @ID_can_bo", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        ''' <summary>
        ''' True when at least one entry of the person exists. Callers use this to choose between
        ''' Insert_ThongTinLuuTru and Update_ThongTinLuuTru.
        ''' </summary>
        Public Function CheckExist_ThongTinLuuTru(ByVal ID_can_bo As Integer) As Boolean
            Return UDB.SelectTable("SELECT 1 FROM hrThongTinLuuTru WHERE ID_can_bo = @ID_can_bo", hrPar("@ID_can_bo", ID_can_bo)).Rows.Count > 0
        End Function

        ''' <summary>
        ''' Takes all four values from Params.
        ''' </summary>
        Public Function Insert_ThongTinLuuTru(ByVal obj As ThongTinLuuTru) As Integer
            Return UDB.Execute("INSERT INTO hrThongTinLuuTru (ID_can_bo, Ten_kho, Dia_chi_kho, Thong_tin_luu_tru) VALUES (@ID_can_bo, @Ten_kho, @Dia_chi_kho, @Thong_tin_luu_tru)", Params(obj))
        End Function

        ''' <summary>
        ''' Keyed on ID_can_bo, so every entry of the person is overwritten with the same storage
        ''' values.
        ''' </summary>
        Public Function Update_ThongTinLuuTru(ByVal obj As ThongTinLuuTru) As Integer
            Return UDB.Execute("UPDATE hrThongTinLuuTru SET Ten_kho = @Ten_kho, Dia_chi_kho = @Dia_chi_kho, Thong_tin_luu_tru = @Thong_tin_luu_tru WHERE ID_can_bo = @ID_can_bo", Params(obj))
        End Function

        ''' <summary>
        ''' Shared by the insert and the update; the names must match both SQL texts.
        ''' </summary>
        Private Function Params(ByVal obj As ThongTinLuuTru) As System.Data.SqlClient.SqlParameter()
            Return New System.Data.SqlClient.SqlParameter() {hrPar("@ID_can_bo", obj.ID_can_bo), hrPar("@Ten_kho", obj.Ten_kho), _
                hrPar("@Dia_chi_kho", obj.Dia_chi_kho), hrPar("@Thong_tin_luu_tru", obj.Thong_tin_luu_tru)}
        End Function
    End Class
End Namespace

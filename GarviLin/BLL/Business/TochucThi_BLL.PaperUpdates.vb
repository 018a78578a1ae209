Imports System.Data.SqlClient
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>Writes of the exam dialogs of the marks part: a paper's sealing code and bag, a re-marking request.</summary>
    Partial Public Class TochucThi_BLL
        ''' <summary>Seals the candidate's paper under the code into the bag (bag 0: out of any bag).</summary>
        Public Function Update_TochucThiChiTiet_TuiThi(ByVal ID_ds_thi As Integer, ByVal So_phach As String, ByVal Tui_so As Integer) As Integer
            Return UDB.Execute("UPDATE svToChucThiChiTiet SET So_phach = @So_phach, Tui_so = @Tui_so WHERE ID_ds_thi = @ID_ds_thi",
                New SqlParameter("@So_phach", If(So_phach, "")), New SqlParameter("@Tui_so", If(Tui_so > 0, CObj(Tui_so), DBNull.Value)), New SqlParameter("@ID_ds_thi", ID_ds_thi))
        End Function

        ''' <summary>Keeps the student's re-marking request of the exam: the first and second mark and the note.</summary>
        Public Function Update_ToChucThiPhucKhao(ByVal ID_thi As Integer, ByVal ID_sv As Integer, ByVal Diem_cu As Object, ByVal Diem_moi As Object, ByVal Ly_do As String) As Integer
            Return UDB.Execute("INSERT INTO svToChucThiPhucKhao (ID_thi, ID_sv, Diem_cu, Diem_moi, Ly_do) VALUES (@ID_thi, @ID_sv, @Diem_cu, @Diem_moi, @Ly_do)" &
                " ON CONFLICT (ID_thi, ID_sv) DO UPDATE SET Diem_cu = EXCLUDED.Diem_cu, Diem_moi = EXCLUDED.Diem_moi, Ly_do = EXCLUDED.Ly_do",
                New SqlParameter("@ID_thi", ID_thi), New SqlParameter("@ID_sv", ID_sv), New SqlParameter("@Diem_cu", If(Diem_cu, DBNull.Value)),
                New SqlParameter("@Diem_moi", If(Diem_moi, DBNull.Value)), New SqlParameter("@Ly_do", If(Ly_do, "")))
        End Function
    End Class
End Namespace

Imports System.Data.SqlClient
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    Partial Public Class DanhSachTotNghiep_BLL
        ''' <summary>The graduates of a year whose average on the 10 scale reaches Diem_sv_tn, counted by class and class of degree.</summary>
        Public Function Load_DanhSachTotNghiep_TongHop(ByVal Nam_hoc As String, ByVal Diem_sv_tn As Double) As DataTable
            Return UDB.SelectTable("SELECT l.Ten_lop, d.Xep_loai, COUNT(*) AS So_sv FROM svDanhSachTotNghiep d INNER JOIN svSinhVien s ON s.ID_sv = d.ID_sv LEFT JOIN svLop l ON l.ID_lop = s.ID_lop" &
                " WHERE d.Nam_hoc = @Nam_hoc AND COALESCE(d.TBCHT10, 0) >= @Diem GROUP BY l.Ten_lop, d.Xep_loai ORDER BY l.Ten_lop, d.Xep_loai",
                New SqlParameter("@Nam_hoc", Nam_hoc), New SqlParameter("@Diem", Diem_sv_tn))
        End Function
    End Class
End Namespace

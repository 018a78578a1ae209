Imports System.Data.SqlClient
Imports GarviLin.Machine
Imports GarviLin.Entity.Entity

Namespace GarviLin.BLL.Business
    ''' <summary>Lecturers who may invigilate, by department.</summary>
    Partial Public Class GiaoVien_BLL
        ''' <summary>Lecturers of the department; department 0 gives every active lecturer.</summary>
        Public Function DanhSachGiaoVien_BoMon(ByVal ID_bm As Integer) As DataTable
            Return UDB.SelectTable("SELECT g.ID_cb, g.Ma_cb, g.Ho_ten FROM tkbGiaoVien g WHERE g.Not_active = 0" &
                " AND (@ID_bm = 0 OR EXISTS (SELECT 1 FROM tkbBoMonGiangVien b WHERE b.ID_cb = g.ID_cb AND b.ID_bm = @ID_bm)) ORDER BY g.Ho_ten",
                New SqlParameter("@ID_bm", ID_bm))
        End Function
    End Class
End Namespace

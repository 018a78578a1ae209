Imports System.Data.SqlClient
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>The exams of a term laid out for the exam-room and exam-bag trees of the marks part.</summary>
    Partial Public Class TochucThi_BLL
        Private Const ThiHocKy As String = "SELECT t.ID_he, h.Ten_he, t.ID_khoa, k.Ten_khoa, t.ID_thi, t.ID_mon, m.Ten_mon, t.Lan_thi, p.ID_phong_thi, p.Ten_phong{0}" &
            " FROM svToChucThi t INNER JOIN svMonHoc m ON m.ID_mon = t.ID_mon LEFT JOIN svHe h ON h.ID_he = t.ID_he LEFT JOIN svKhoa k ON k.ID_khoa = t.ID_khoa" &
            " LEFT JOIN svToChucThiPhong p ON p.ID_thi = t.ID_thi{1} WHERE t.Hoc_ky = @Hoc_ky AND t.Nam_hoc = @Nam_hoc AND (@ID_khoa = 0 OR t.ID_khoa = @ID_khoa)" &
            " ORDER BY t.ID_he, t.ID_khoa, m.Ten_mon, t.Lan_thi, t.ID_thi, p.Ten_phong, p.ID_phong_thi{2}"

        ''' <summary>Each exam of the term with each of its rooms (faculty 0: all).</summary>
        Public Function DanhSachPhongThiHocKy(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_khoa As Integer) As DataTable
            Return UDB.SelectTable(String.Format(ThiHocKy, "", "", ""),
                New SqlParameter("@Hoc_ky", Hoc_ky), New SqlParameter("@Nam_hoc", Nam_hoc), New SqlParameter("@ID_khoa", ID_khoa))
        End Function

        ''' <summary>Each exam of the term with each room and each bag its papers were sealed in.</summary>
        Public Function DanhSachTuiThiHocKy(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_khoa As Integer) As DataTable
            Return UDB.SelectTable(String.Format(ThiHocKy, ", b.Tui_so",
                " LEFT JOIN (SELECT DISTINCT ID_phong_thi, Tui_so FROM svToChucThiChiTiet WHERE Tui_so IS NOT NULL) b ON b.ID_phong_thi = p.ID_phong_thi", ", b.Tui_so"),
                New SqlParameter("@Hoc_ky", Hoc_ky), New SqlParameter("@Nam_hoc", Nam_hoc), New SqlParameter("@ID_khoa", ID_khoa))
        End Function
    End Class
End Namespace

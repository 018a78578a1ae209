Imports System.Data.SqlClient
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    Partial Public Class SuKienNguoiDung_BLL
        ''' <summary>The users' events from Tu_ngay up to (not including) Den_ngay, of the users whose name contains UserName, with the subsystem they came from.</summary>
        Public Function Load_SuKienNguoiDung_List(ByVal Tu_ngay As Date, ByVal Den_ngay As Date, ByVal UserName As String) As DataTable
            Return UDB.SelectTable("SELECT s.Thoi_diem, s.UserName, p.Ten_phan_he, s.May_tram, s.Chuc_nang, s.Noi_dung FROM htSuKienNguoiDung s " & _
                "LEFT JOIN htPhanHe p ON p.ID_ph = s.ID_phan_he WHERE s.Thoi_diem >= @Tu_ngay AND s.Thoi_diem < @Den_ngay " & _
                "AND s.UserName ILIKE '%' || @UserName || '%' ORDER BY s.Thoi_diem DESC", _
                New SqlParameter("@Tu_ngay", Tu_ngay), New SqlParameter("@Den_ngay", Den_ngay), New SqlParameter("@UserName", UserName))
        End Function
    End Class
End Namespace

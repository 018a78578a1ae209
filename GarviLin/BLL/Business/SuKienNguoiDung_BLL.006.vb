Imports System.Data.SqlClient
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    Partial Public Class SuKienNguoiDung_BLL
        ''' <summary>The events of subsystem ID_phan_he from Tu_ngay up to (not including) Den_ngay, of the users whose name contains UserName.</summary>
        Public Function Load_SuKienNguoiDung_List(ByVal ID_phan_he As Integer, ByVal Tu_ngay As Date, ByVal Den_ngay As Date, ByVal UserName As String) As DataTable
            Return UDB.SelectTable("SELECT Thoi_diem, UserName, May_tram, Chuc_nang, Noi_dung FROM htSuKienNguoiDung WHERE ID_phan_he = @ID_phan_he " & _
                "AND Thoi_diem >= @Tu_ngay AND Thoi_diem < @Den_ngay AND UserName ILIKE '%' || @UserName || '%' ORDER BY Thoi_diem DESC", _
                New SqlParameter("@ID_phan_he", ID_phan_he), New SqlParameter("@Tu_ngay", Tu_ngay), New SqlParameter("@Den_ngay", Den_ngay), _
                New SqlParameter("@UserName", UserName))
        End Function
    End Class
End Namespace

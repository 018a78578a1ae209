Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>The users' event log (htSuKienNguoiDung).</summary>
    Partial Public Class SuKienNguoiDung_BLL
        Public Function Insert_SuKienNguoiDung(ByVal obj As SuKienNguoiDung) As Integer
            ' Thoi_diem is taken from the object rather than the database clock.
            ' Load_SuKienNguoiDung_List filters and sorts on this value.
            Return UDB.Execute("INSERT INTO htSuKienNguoiDung (ID_phan_he, Su_kien, UserName, Thoi_diem, May_tram, Noi_dung, Chuc_nang) " & _
                "VALUES (@ID_phan_he, @Su_kien, @UserName, @Thoi_diem, @May_tram, @Noi_dung, @Chuc_nang)", _
                New SqlParameter("@ID_phan_he", obj.ID_phan_he), New SqlParameter("@Su_kien", obj.Su_kien), _
                New SqlParameter("@UserName", obj.UserName), New SqlParameter("@Thoi_diem", obj.Thoi_diem), _
                New SqlParameter("@May_tram", obj.May_tram), New SqlParameter("@Noi_dung", obj.Noi_dung), New SqlParameter("@Chuc_nang", obj.Chuc_nang))
        End Function
    End Class
End Namespace

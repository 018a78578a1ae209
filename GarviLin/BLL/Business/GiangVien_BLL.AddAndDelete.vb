Imports System.Data.SqlClient
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    Partial Public Class GiangVien_BLL
        Public Function CheckExist_MaGiangVien(ByVal Ma_cb As String) As Boolean
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM tkbGiaoVien WHERE Ma_cb = @Ma_cb", New SqlParameter("@Ma_cb", Ma_cb))) > 0
        End Function

        ''' <summary>The ID of the lecturer added last.</summary>
        Public Function GetMaxID_GiangVien() As Integer
            ' The highest ID_cb; COALESCE turns the null MAX of an empty table into 0.
            Return CInt(UDB.ExecuteScalar("SELECT COALESCE(MAX(ID_cb), 0) FROM tkbGiaoVien"))
        End Function

        ''' <summary>Removes the lecturer with his departments and subjects.</summary>
        Public Function Delete_GiangVien(ByVal ID_cb As Integer) As Integer
            ' The rows in tkbBoMonGiangVien and tkbGiaoVienMonDay that refer to the teacher go
            ' first, so none is left pointing at a removed teacher.
            UDB.Execute("DELETE FROM tkbBoMonGiangVien WHERE ID_cb = @ID_cb", New SqlParameter("@ID_cb", ID_cb))
            UDB.Execute("DELETE FROM tkbGiaoVienMonDay WHERE ID_cb = @ID_cb", New SqlParameter("@ID_cb", ID_cb))
            ' Only this count is returned: the number of teacher rows removed, 0 when no teacher
            ' had that ID.
            Return UDB.Execute("DELETE FROM tkbGiaoVien WHERE ID_cb = @ID_cb", New SqlParameter("@ID_cb", ID_cb))
        End Function
    End Class
End Namespace

Imports System.Data.SqlClient
Imports GarviLin.Machine
Imports GarviLin.Entity.Entity

Namespace GarviLin.BLL.Business
    ''' <summary>Lecturers of a department (tkbBoMonGiangVien).</summary>
    Partial Public Class BoMonGiangVIen_BLL
        ''' <summary>
        ''' Adds lecturer ID_cb to department ID_bm. ON CONFLICT DO NOTHING skips a row that would
        ''' collide with a unique key instead of raising an error, so adding a pair that is already
        ''' linked changes nothing.
        ''' </summary>
        Public Function Insert_BoMonGiangVien(ByVal obj As BoMonGiangVien) As Integer
            Return UDB.Execute("INSERT INTO tkbBoMonGiangVien (ID_bm, ID_cb) VALUES (@ID_bm, @ID_cb) ON CONFLICT DO NOTHING",
                New SqlParameter("@ID_bm", obj.ID_bm), New SqlParameter("@ID_cb", obj.ID_cb))
        End Function

        ''' <summary>
        ''' Both keys must match, so only this one link goes. The lecturer row and the department
        ''' row stay, and a pair that is not linked changes nothing.
        ''' </summary>
        Public Function Delete_BoMonGiangVien(ByVal ID_bm As Integer, ByVal ID_cb As Integer) As Integer
            Return UDB.Execute("DELETE FROM tkbBoMonGiangVien WHERE ID_bm = @ID_bm AND ID_cb = @ID_cb",
                New SqlParameter("@ID_bm", ID_bm), New SqlParameter("@ID_cb", ID_cb))
        End Function
    End Class
End Namespace

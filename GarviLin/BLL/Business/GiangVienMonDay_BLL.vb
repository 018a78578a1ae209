Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>The subjects each teacher teaches (tkbGiaoVienMonDay).</summary>
    Partial Public Class GiangVienMonDay_BLL
        Public Function CheckExist_GiangVienMonDay(ByVal ID_cb As Integer, ByVal ID_mon As Integer) As Boolean
            ' The teacher-subject pair is the key that this check and Delete_GiangVienMonDay match
            ' on. Calling it before Insert_GiangVienMonDay keeps a pair from being added twice.
            Return UDB.SelectTable("SELECT 1 FROM tkbGiaoVienMonDay WHERE ID_cb = @ID_cb AND ID_mon = @ID_mon", _
                New SqlParameter("@ID_cb", ID_cb), New SqlParameter("@ID_mon", ID_mon)).Rows.Count > 0
        End Function

        Public Function Insert_GiangVienMonDay(ByVal obj As GiangVienMonDay) As Integer
            ' ID_bm is stored with the pair but plays no part in the check or the delete.
            Return UDB.Execute("INSERT INTO tkbGiaoVienMonDay (ID_cb, ID_mon, ID_bm) VALUES (@ID_cb, @ID_mon, @ID_bm)", _
                New SqlParameter("@ID_cb", obj.ID_cb), New SqlParameter("@ID_mon", obj.ID_mon), New SqlParameter("@ID_bm", obj.ID_bm))
        End Function

        Public Function Delete_GiangVienMonDay(ByVal ID_cb As Integer, ByVal ID_mon As Integer) As Integer
            ' Removes the pair whatever its ID_bm and returns the rows removed, 0 when the pair
            ' was absent.
            Return UDB.Execute("DELETE FROM tkbGiaoVienMonDay WHERE ID_cb = @ID_cb AND ID_mon = @ID_mon", _
                New SqlParameter("@ID_cb", ID_cb), New SqlParameter("@ID_mon", ID_mon))
        End Function
    End Class
End Namespace

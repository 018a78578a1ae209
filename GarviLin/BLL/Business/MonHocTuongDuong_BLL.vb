Imports System.Data.SqlClient
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>Pairs of equivalent subjects (svMonHocTuongDuong) with their credits.</summary>
    Partial Public Class MonHocTuongDuong_BLL
        ''' <summary>
        ''' A Nothing value becomes DBNull.Value, so the parameter sends SQL NULL instead of being
        ''' left without a value. Boxed numbers are never Nothing and pass through unchanged.
        ''' </summary>
        Protected Shared Function P(ByVal Name As String, ByVal Value As Object) As SqlParameter
            Return New SqlParameter(Name, If(Value, DBNull.Value))
        End Function

        ''' <summary>
        ''' Both joins are inner, so a pair whose subject row is missing on either side is left out.
        ''' The second subject's columns carry the suffix 1.
        ''' </summary>
        Public Function Load_MonHocTuongDuong_List() As DataTable
            Return UDB.SelectTable("SELECT t.ID_mon, t.ID_mon1, a.Ky_hieu, a.Ten_mon, t.So_tin_chi, b.Ky_hieu AS Ky_hieu1, b.Ten_mon AS Ten_mon1, t.So_tin_chi1 " & _
                "FROM svMonHocTuongDuong t INNER JOIN svMonHoc a ON a.ID_mon=t.ID_mon INNER JOIN svMonHoc b ON b.ID_mon=t.ID_mon1 ORDER BY a.Ten_mon")
        End Function

        ''' <summary>
        ''' The pair is ordered: (5, 9) and (9, 5) are different keys, and only the direction given
        ''' is checked.
        ''' </summary>
        Public Function CheckExist_svMonHocTuongDuong(ByVal ID_mon As Integer, ByVal ID_mon1 As Integer) As Boolean
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svMonHocTuongDuong WHERE ID_mon=@ID_mon AND ID_mon1=@ID_mon1", P("@ID_mon", ID_mon), P("@ID_mon1", ID_mon1))) > 0
        End Function

        ''' <summary>
        ''' No existence check is made. Callers use CheckExist_svMonHocTuongDuong with the same
        ''' ordered pair first.
        ''' </summary>
        Public Function Insert_MonHocTuongDuong(ByVal ID_mon As Integer, ByVal ID_mon1 As Integer, ByVal So_tin_chi As Double, ByVal So_tin_chi1 As Double) As Integer
            Return UDB.Execute("INSERT INTO svMonHocTuongDuong (ID_mon, ID_mon1, So_tin_chi, So_tin_chi1) VALUES (@ID_mon, @ID_mon1, @So_tin_chi, @So_tin_chi1)", _
                P("@ID_mon", ID_mon), P("@ID_mon1", ID_mon1), P("@So_tin_chi", So_tin_chi), P("@So_tin_chi1", So_tin_chi1))
        End Function

        ''' <summary>
        ''' Only the two credit values change. The pair itself is the key and stays as it is.
        ''' </summary>
        Public Function Update_MonHocTuongDuong(ByVal ID_mon As Integer, ByVal ID_mon1 As Integer, ByVal So_tin_chi As Double, ByVal So_tin_chi1 As Double) As Integer
            Return UDB.Execute("UPDATE svMonHocTuongDuong SET So_tin_chi=@So_tin_chi, So_tin_chi1=@So_tin_chi1 WHERE ID_mon=@ID_mon AND ID_mon1=@ID_mon1", _
                P("@ID_mon", ID_mon), P("@ID_mon1", ID_mon1), P("@So_tin_chi", So_tin_chi), P("@So_tin_chi1", So_tin_chi1))
        End Function

        ''' <summary>
        ''' Deletes only the given direction; the reverse pair, if stored, remains.
        ''' </summary>
        Public Function Delete_MonHocTuongDuong(ByVal ID_mon As Integer, ByVal ID_mon1 As Integer) As Integer
            Return UDB.Execute("DELETE FROM svMonHocTuongDuong WHERE ID_mon=@ID_mon AND ID_mon1=@ID_mon1", P("@ID_mon", ID_mon), P("@ID_mon1", ID_mon1))
        End Function
    End Class
End Namespace

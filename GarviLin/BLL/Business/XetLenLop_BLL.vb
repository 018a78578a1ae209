Imports System.Data.SqlClient
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>Per class, how many students the year-system review let continue, stopped and dismissed.</summary>
    Partial Public Class XetLenLop_BLL
        Public Function XetLenLopTongHop(ByVal Nam_hoc As String, ByVal dsID_lop As String) As DataTable
            ' dsID_lop is a comma-separated list of class IDs; Nothing becomes "0", and any
            ' element that is not an integer makes the cast fail. The INNER JOIN to svSinhVien
            ' leaves out classes with no students. The LEFT JOIN keeps students with no review
            ' that year: they count in So_sv but in none of the three totals, since CASE without
            ' ELSE gives NULL and COUNT skips NULLs. Example: 30 students, 25 HT, 2 NH, none TH
            ' and 3 unreviewed give 30, 25, 2, 0.
            Return UDB.SelectTable("SELECT l.ID_lop, l.Ten_lop, COUNT(s.ID_sv) AS So_sv, COUNT(CASE WHEN x.Ket_qua='HT' THEN 1 END) AS Hoc_tiep, " & _
                "COUNT(CASE WHEN x.Ket_qua='NH' THEN 1 END) AS Ngung_hoc, COUNT(CASE WHEN x.Ket_qua='TH' THEN 1 END) AS Thoi_hoc " & _
                "FROM svLop l INNER JOIN svSinhVien s ON s.ID_lop=l.ID_lop LEFT JOIN svXetNienChe x ON x.ID_sv=s.ID_sv AND x.Nam_hoc=@Nam_hoc " & _
                "WHERE l.ID_lop = ANY(string_to_array(@dsID_lop, ',')::int[]) GROUP BY l.ID_lop, l.Ten_lop ORDER BY l.Ten_lop", _
                New SqlParameter("@Nam_hoc", Nam_hoc), New SqlParameter("@dsID_lop", If(dsID_lop, "0")))
        End Function
    End Class
End Namespace

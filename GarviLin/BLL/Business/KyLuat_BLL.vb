Imports System.Data.SqlClient
Imports GarviLin.Machine
Imports GarviLin.Entity.Entity

Namespace GarviLin.BLL.Business
    ''' <summary>Disciplinary records (svKyLuat) of the students of a list of classes.</summary>
    Partial Public Class KyLuat_BLL
        ''' <summary>
        ''' Loads the disciplinary records of every student whose class id is in the comma-separated
        ''' list given to the constructor, such as "3,7,12". Rows come ordered by student id, so a
        ''' student's several records sit together.
        ''' </summary>
        Private mdsID_lop As String

        Public Sub New(ByVal dsID_lop As String)
            mdsID_lop = dsID_lop
        End Sub

        Public Function Load_KyLuat() As DataTable
            Return UDB.SelectTable("SELECT k.* FROM svKyLuat k INNER JOIN svSinhVien s ON s.ID_sv = k.ID_sv" &
                " WHERE s.ID_lop = ANY (string_to_array(@dsID_lop, ',')::int[]) ORDER BY k.ID_sv", New SqlParameter("@dsID_lop", mdsID_lop))
        End Function
    End Class
End Namespace

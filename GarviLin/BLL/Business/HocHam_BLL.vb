Imports System.Data.SqlClient
Imports GarviLin.Machine
Imports GarviLin.Entity.Entity

Namespace GarviLin.BLL.Business
    ''' <summary>Academic ranks (svHocHam).</summary>
    Partial Public Class HocHam_BLL
        Public Function DanhMucHocHam() As DataTable
            ' Every rank's id and name, ordered by id and unfiltered, so the table is empty only
            ' when svHocHam is.
            Return UDB.SelectTable("SELECT ID_hoc_ham, Hoc_ham FROM svHocHam ORDER BY ID_hoc_ham")
        End Function
    End Class
End Namespace

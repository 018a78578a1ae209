Imports System.Data.SqlClient
Imports GarviLin.Machine
Imports GarviLin.Entity.Entity

Namespace GarviLin.BLL.Business
    ''' <summary>Staff titles (svChucDanh).</summary>
    Partial Public Class ChucDanhCanBo_BLL
        Public Function Load_ChucDanhCanBo_List() As DataTable
            ' Key and name of every title, sorted by name, with no filter.
            Return UDB.SelectTable("SELECT ID_chuc_danh, Chuc_danh FROM svChucDanh ORDER BY Chuc_danh")
        End Function
    End Class
End Namespace

Imports System.Data.SqlClient
Imports GarviLin.Machine
Imports GarviLin.Entity.Entity

Namespace GarviLin.BLL.Business
    ''' <summary>Academic degrees (svHocVi).</summary>
    Partial Public Class HocVi_BLL
        Public Function DanhMucHocVi() As DataTable
            ' Every degree's id and name, sorted by id with no filter, the same shape as
            ' DanhMucHocHam over another table.
            Return UDB.SelectTable("SELECT ID_hoc_vi, Hoc_vi FROM svHocVi ORDER BY ID_hoc_vi")
        End Function
    End Class
End Namespace

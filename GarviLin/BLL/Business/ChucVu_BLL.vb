Imports System.Data.SqlClient
Imports GarviLin.Machine
Imports GarviLin.Entity.Entity

Namespace GarviLin.BLL.Business
    ''' <summary>Positions (svChucVu).</summary>
    Partial Public Class ChucVu_BLL
        Public Function DanhMucChucVu() As DataTable
            ' Key and name of every position in svChucVu, sorted by name. This is a different
            ' table from hrChucVu, which the appointment code joins.
            Return UDB.SelectTable("SELECT ID_chuc_vu, Chuc_vu FROM svChucVu ORDER BY Chuc_vu")
        End Function
    End Class
End Namespace

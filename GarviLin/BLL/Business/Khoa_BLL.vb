Imports System.Data.SqlClient
Imports GarviLin.Machine
Imports GarviLin.Entity.Entity

Namespace GarviLin.BLL.Business
    ''' <summary>Faculties (svKhoa).</summary>
    Partial Public Class Khoa_BLL
        Public Function DanhMucKhoa() As DataTable
            ' All faculties with code and name, sorted by name rather than by id as the rank and
            ' degree lists are.
            Return UDB.SelectTable("SELECT ID_khoa, Ma_khoa, Ten_khoa FROM svKhoa ORDER BY Ten_khoa")
        End Function
    End Class
End Namespace

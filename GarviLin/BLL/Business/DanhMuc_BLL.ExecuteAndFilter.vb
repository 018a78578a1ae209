Imports System.Data.SqlClient
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    Partial Public Class DanhMuc_BLL
        ''' <summary>Runs a statement the caller built (the import adds missing catalogue entries this way).</summary>
        Public Function Execute(ByVal SQL As String) As Integer
            Return UDB.Execute(SQL)
        End Function

        ''' <summary>The rows of catalogue TableName whose FieldName equals Value.</summary>
        Public Function DanhMuc_Load_co_dieu_kien(ByVal TableName As String, ByVal FieldName As String, ByVal Value As Object) As DataTable
            Return UDB.SelectTable("SELECT * FROM " & TableName & " WHERE " & FieldName & " = @Value", New SqlParameter("@Value", Value))
        End Function
    End Class
End Namespace

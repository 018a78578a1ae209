Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    Partial Public Class DanhMuc_BLL
        ''' <summary>All rows of a catalogue table, ordered by FieldName.</summary>
        Public Function DanhMuc_Load_Sort(ByVal TableName As String, ByVal FieldName As String) As DataTable
            Return UDB.SelectTable("SELECT * FROM " & CheckName(TableName) & " ORDER BY " & CheckName(FieldName))
        End Function
    End Class
End Namespace

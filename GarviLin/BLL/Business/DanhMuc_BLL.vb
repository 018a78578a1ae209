Imports System.Data.SqlClient
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>
    ''' Lists for combos and grids: a catalogue table by name, or the rows of a given SELECT.
    ''' </summary>
    Partial Public Class DanhMuc_BLL
        ''' <summary>A SELECT statement is run as it is; a table name gives all its rows.</summary>
        Public Function DanhMuc_Load(ByVal TableOrSQL As String) As DataTable
            If TableOrSQL.TrimStart().StartsWith("SELECT", StringComparison.OrdinalIgnoreCase) Then
                Return UDB.SelectTable(TableOrSQL)
            End If
            Return UDB.SelectTable("SELECT * FROM " & CheckName(TableOrSQL))
        End Function

        ''' <summary>The ID and name columns of a catalogue table, ordered by name.</summary>
        Public Function DanhMuc_Load(ByVal TableName As String, ByVal IDField As String, ByVal NameField As String) As DataTable
            Return UDB.SelectTable("SELECT " & CheckName(IDField) & ", " & CheckName(NameField) & " FROM " & CheckName(TableName) & " ORDER BY " & CheckName(NameField))
        End Function

        Public Function LoadDanhMuc(ByVal SQL As String) As DataTable
            Return UDB.SelectTable(SQL)
        End Function

        Public Function GetDateServer() As Date
            Return CDate(UDB.ExecuteScalar("SELECT LOCALTIMESTAMP"))
        End Function

        ''' <summary>Table and column names go into the SQL text, so only plain names pass.</summary>
        Protected Shared Function CheckName(ByVal Name As String) As String
            If Not System.Text.RegularExpressions.Regex.IsMatch(Name & "", "^[\w.]+$") Then
                Throw New ArgumentException("Invalid name.", "Name")
            End If
            Return Name
        End Function
    End Class
End Namespace

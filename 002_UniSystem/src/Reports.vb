' Reads report lists and field settings straight from the database, each function building one
' SELECT and returning the DataTable from UDB.SelectTable. The class holds no state, so the calls
' can come in any order, and each error is rethrown to the caller.
Imports GarviLin.BLL
Imports GarviLin.Machine
Imports System.Data.SqlClient

Public Class Reports
    Public Sub New()
    End Sub

    Public Function Load_Report_List() As DataTable
        Try
            ' The LEFT JOIN keeps reports whose ReportGroup has no match in htNhomTruong; their
            ' group columns come back as DBNull.
            Return UDB.SelectTable("SELECT * FROM htBaoCaoFileWord a LEFT JOIN " & _
                                   "htNhomTruong b ON a.ReportGroup=b.FieldGroup")
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function Load_ReportGroup_List() As DataTable
        Try
            Return UDB.SelectTable("SELECT * FROM htNhomTruong")
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function Load_TruongHienThi_List(ByVal FieldGroup As Integer) As DataTable
        Try
            ' Chon is a constant 0 column put ahead of the table's own columns; FieldGroup is an
            ' Integer, so it adds digits only, such as 3 giving FieldGroup=3.
            Return UDB.SelectTable("SELECT 0 AS Chon, * FROM htHienThiTruong WHERE " & _
                                    "FieldGroup=" & FieldGroup.ToString & " ORDER BY STT")
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function Load_TruongTimKiem_List(ByVal FieldGroup As Integer) As DataTable
        Try
            Return UDB.SelectTable("SELECT 0 AS Chon, * FROM htTimKiemTruong WHERE " & _
                                    "FieldGroup=" & FieldGroup.ToString & " ORDER BY STT")
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function Load_File_List(ByVal TableName As String, ByVal RowID As Integer, ByVal ID_can_bo As Integer) As DataTable
        Try
            ' DATALENGTH/1024 is integer division in SQL Server, so 2047 bytes gives 1 and fewer
            ' than 1024 gives 0. PathName() is the FILESTREAM path function, so FileData must be a
            ' FILESTREAM column. Replace doubles each quote, turning a'b into a''b inside the
            ' literal.
            Return UDB.SelectTable("SELECT *, DATALENGTH(FileData)/1024  AS FileSize, FileData.PathName()  AS FilePath " & _
                                   "FROM htFileUpload WHERE TableName='" & Replace(TableName, "'", "''") & "' " & _
                                   "AND RowID=" & RowID.ToString & " AND ID_can_bo=" & ID_can_bo.ToString)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
End Class

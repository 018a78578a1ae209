' Runs the SQL for htTimKiemTruong through UDB: one schema-only SELECT, plus stored procedures for
' insert, update, delete and an existence check. Each method fills every slot of its SqlParameter
' array, and the parameter names must match those the procedure declares. Each error is rethrown
' to the caller.
Imports System.Data.SqlClient
Imports GarviLin.Catalogue
Imports GarviLin.Entity
Imports GarviLin.Machine
Imports GarviLin.BLL

Public Class TimKiemTruong_DAL
    Public Function Load_Table_TimKiemTruong(ByVal TableName As String) As DataTable
        Try
            ' WHERE 1=2 is never true, so the result has the table's columns and zero rows.
            ' TableName goes into the SQL as it stands, so it must be a valid table or view name.
            Return GarviLin.Machine.UDB.SelectTable("SELECT * FROM " & TableName & " WHERE 1=2")
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function Insert_TimKiemTruong(ByVal obj As TimKiemTruong) As Integer
        Try
            ' prams(10) declares 11 slots, indices 0 to 10, and each is filled below, so no entry
            ' is left as Nothing.
            Dim prams(10) As SqlParameter
            prams(0) = New SqlParameter("@FieldGroup", obj.FieldGroup)
            prams(1) = New SqlParameter("@STT", obj.STT)
            prams(2) = New SqlParameter("@FieldName", obj.FieldName)
            prams(3) = New SqlParameter("@FieldStatistic", obj.FieldStatistic)
            prams(4) = New SqlParameter("@FieldID", obj.FieldID)
            prams(5) = New SqlParameter("@FieldType", obj.FieldType)
            prams(6) = New SqlParameter("@DTable", obj.DTable)
            prams(7) = New SqlParameter("@DFieldID", obj.DFieldID)
            prams(8) = New SqlParameter("@DFieldName", obj.DFieldName)
            prams(9) = New SqlParameter("@WTable", obj.WTable)
            prams(10) = New SqlParameter("@FieldSelect", obj.FieldSelect)

            ' The result is whatever UDB.ExecuteSP returns, and the BLL passes it up unchanged.
            Return GarviLin.Machine.UDB.ExecuteSP("sp_htTimKiemTruong_Insert", prams)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function Update_TimKiemTruong(ByVal obj As TimKiemTruong, ByVal ID As Integer) As Integer
        Try
            ' Twelve slots: @ID comes first, then the same eleven values the insert sends.
            Dim prams(11) As SqlParameter
            prams(0) = New SqlParameter("@ID", ID)
            prams(1) = New SqlParameter("@FieldGroup", obj.FieldGroup)
            prams(2) = New SqlParameter("@STT", obj.STT)
            prams(3) = New SqlParameter("@FieldName", obj.FieldName)
            prams(4) = New SqlParameter("@FieldStatistic", obj.FieldStatistic)
            prams(5) = New SqlParameter("@FieldID", obj.FieldID)
            prams(6) = New SqlParameter("@FieldType", obj.FieldType)
            prams(7) = New SqlParameter("@DTable", obj.DTable)
            prams(8) = New SqlParameter("@DFieldID", obj.DFieldID)
            prams(9) = New SqlParameter("@DFieldName", obj.DFieldName)
            prams(10) = New SqlParameter("@WTable", obj.WTable)
            prams(11) = New SqlParameter("@FieldSelect", obj.FieldSelect)

            Return GarviLin.Machine.UDB.ExecuteSP("sp_htTimKiemTruong_Update", prams)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function Delete_TimKiemTruong(ByVal ID As Integer) As Integer
        Try
            Dim prams(0) As SqlParameter
            prams(0) = New SqlParameter("@ID", ID)

            Return GarviLin.Machine.UDB.ExecuteSP("sp_htTimKiemTruong_Delete", prams)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function CheckExist_TimKiemTruong(ByVal FieldID As String) As Boolean
        Try
            Dim prams(0) As SqlParameter
            prams(0) = New SqlParameter("@FieldID", FieldID)

            ' Returns True when the procedure gives back at least one row. Only @FieldID is sent,
            ' so nothing else can narrow the match.
            If GarviLin.Machine.UDB.SelectTableSP("sp_htTimKiemTruong_CheckExist", prams).Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function
End Class

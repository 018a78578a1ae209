' Runs the SQL for display-field records: it reads a view's column layout with a query that
' returns no rows, and calls the sp_htHienThiTruong_* stored procedures to insert, update, delete
' and check records keyed by FieldID. Every method sends its work through UDB and rethrows any
' exception to the caller. Insert and update send the same eleven named parameters and differ only
' in where @FieldID comes from.
Imports System.Data.SqlClient
Imports GarviLin.Machine
Public Class HienThiTruong_DAL

    Public Function Load_View_HienThiTruong(ByVal ViewName As String) As DataTable
        Try
            ' The view name is joined into the SQL text, so it is first limited to word
            ' characters, dots and square brackets, as in "dbo.[vw_X]". Appending "" turns a
            ' Nothing argument into a string before the regex runs.
            If Not System.Text.RegularExpressions.Regex.IsMatch(ViewName & "", "^[\w.\[\]]*$") Then
                Throw New ArgumentException("Invalid view name.", "ViewName")
            End If
            ' "WHERE 1=2" is never true, so the result has the view's columns but no rows.
            Dim strSQL As String = "SELECT * FROM " & ViewName & " WHERE 1=2"
            Return UDB.SelectTable(strSQL)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function Insert_HienThiTruong(ByVal obj As HienThiTruong) As Integer
        Try
            ' A VB array bound of 10 gives eleven slots, indexes 0 to 10, one per parameter.
            Dim arrParam(10) As SqlParameter

            arrParam(0) = New SqlParameter("@FieldID", obj.FieldID)
            arrParam(1) = New SqlParameter("@FieldGroup", obj.FieldGroup)
            arrParam(2) = New SqlParameter("@ColStatistic", obj.ColStatistic)
            arrParam(3) = New SqlParameter("@FieldName", obj.FieldName)
            arrParam(4) = New SqlParameter("@FieldStatistic", obj.FieldStatistic)
            arrParam(5) = New SqlParameter("@FieldGroupby", obj.FieldGroupby)
            arrParam(6) = New SqlParameter("@FieldSize", obj.FieldSize)
            arrParam(7) = New SqlParameter("@FieldType", obj.FieldType)
            arrParam(8) = New SqlParameter("@DTable", obj.DTable)
            arrParam(9) = New SqlParameter("@STT", obj.STT)
            arrParam(10) = New SqlParameter("@Align", obj.Align)

            Return UDB.ExecuteSP("sp_htHienThiTruong_Insert", arrParam)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function Update_HienThiTruong(ByVal obj As HienThiTruong, ByVal FieldID As String) As Integer
        Try
            Dim arrParam(10) As SqlParameter
            ' @FieldID comes from the separate argument rather than obj.FieldID, so the record to
            ' change is chosen by the caller's key and obj.FieldID is not sent.
            arrParam(0) = New SqlParameter("@FieldID", FieldID)
            arrParam(1) = New SqlParameter("@FieldGroup", obj.FieldGroup)
            arrParam(2) = New SqlParameter("@ColStatistic", obj.ColStatistic)
            arrParam(3) = New SqlParameter("@FieldName", obj.FieldName)
            arrParam(4) = New SqlParameter("@FieldStatistic", obj.FieldStatistic)
            arrParam(5) = New SqlParameter("@FieldGroupby", obj.FieldGroupby)
            arrParam(6) = New SqlParameter("@FieldSize", obj.FieldSize)
            arrParam(7) = New SqlParameter("@FieldType", obj.FieldType)
            arrParam(8) = New SqlParameter("@DTable", obj.DTable)
            arrParam(9) = New SqlParameter("@STT", obj.STT)
            arrParam(10) = New SqlParameter("@Align", obj.Align)
            Return UDB.ExecuteSP("sp_htHienThiTruong_Update", arrParam)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function Delete_HienThiTruong(ByVal FieldID As String) As Integer
        Try
            Dim arrParam(0) As SqlParameter
            arrParam(0) = New SqlParameter("@FieldID", FieldID)
            Return UDB.ExecuteSP("sp_htHienThiTruong_Delete", arrParam)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function CheckExist_HienThiTruong(ByVal FieldID As String) As Boolean
        Try
            Dim arrParam(0) As SqlParameter
            arrParam(0) = New SqlParameter("@FieldID", FieldID)
            ' Any returned row counts as existing. Only an empty result gives False.
            If UDB.SelectTableSP("sp_htHienThiTruong_CheckExist", arrParam).Rows.Count > 0 Then Return True
            Return False
        Catch ex As Exception
            Throw ex
        End Try
    End Function
End Class

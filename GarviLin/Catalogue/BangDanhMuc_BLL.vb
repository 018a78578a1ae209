Imports System.Data.SqlClient
Imports GarviLin.Machine

Namespace GarviLin.Catalogue
    ''' <summary>
    ''' The rows of one catalogue table, keyed by one serial column: list, duplicate check, insert,
    ''' update and delete. Table and column names go into the SQL text, so only plain names pass;
    ''' every value goes as a parameter. With FilterField set, only the rows holding FilterValue there
    ''' are listed and checked, and new rows get it.
    ''' </summary>
    Partial Public Class BangDanhMuc_BLL
        Private mTable As String
        Private mKey As String
        Public FilterField As String = ""
        Public FilterValue As Object = Nothing

        Public Sub New(ByVal TableName As String, ByVal KeyField As String)
            mTable = CheckName(TableName)
            mKey = CheckName(KeyField)
        End Sub

        ''' <summary>All rows in key order; SELECT may add looked-up names (e.g. "(SELECT ...) AS X").</summary>
        Public Function Load_List(Optional ByVal ExtraColumns As String = "") As DataTable
            Return UDB.SelectTable("SELECT t.*" & ExtraColumns & " FROM " & mTable & " t WHERE 1 = 1" & Filter() & " ORDER BY t." & mKey, FilterParams())
        End Function

        ''' <summary>True when another row (key other than ID) holds Value in Field, case aside.</summary>
        Public Function CheckExist(ByVal Field As String, ByVal Value As String, ByVal ID As Integer) As Boolean
            Dim n As Object = UDB.ExecuteScalar("SELECT COUNT(*) FROM " & mTable & " WHERE lower(trim(CAST(" & CheckName(Field) & " AS text))) = lower(trim(@Gia_tri)) AND " & mKey & " <> @ID" & Filter(), _
                                                FilterParams(New SqlParameter("@Gia_tri", Value), New SqlParameter("@ID", ID)))
            Return CInt(n) > 0
        End Function

        Public Function Insert(ByVal Fields As List(Of String), ByVal Values As List(Of Object)) As Integer
            Dim cols As New List(Of String)
            Dim pars As New List(Of String)
            If FilterField <> "" Then
                Fields = New List(Of String)(Fields)
                Fields.Add(FilterField)
                Values = New List(Of Object)(Values)
                Values.Add(FilterValue)
            End If
            For i As Integer = 0 To Fields.Count - 1
                cols.Add(CheckName(Fields(i)))
                pars.Add("@P" & i.ToString)
            Next
            Return CInt(UDB.ExecuteScalar("INSERT INTO " & mTable & " (" & String.Join(", ", cols) & ") VALUES (" & String.Join(", ", pars) & ") RETURNING " & mKey, MakeParams(Values, -1)))
        End Function

        Public Function Update(ByVal ID As Integer, ByVal Fields As List(Of String), ByVal Values As List(Of Object)) As Integer
            Dim sets As New List(Of String)
            For i As Integer = 0 To Fields.Count - 1
                sets.Add(CheckName(Fields(i)) & " = @P" & i.ToString)
            Next
            Return UDB.Execute("UPDATE " & mTable & " SET " & String.Join(", ", sets) & " WHERE " & mKey & " = @ID", MakeParams(Values, ID))
        End Function

        Public Function Delete(ByVal ID As Integer) As Integer
            Return UDB.Execute("DELETE FROM " & mTable & " WHERE " & mKey & " = @ID", New SqlParameter("@ID", ID))
        End Function

        Private Function Filter() As String
            If FilterField = "" Then Return ""
            Return " AND " & CheckName(FilterField) & " = @Loc"
        End Function

        Private Function FilterParams(ByVal ParamArray Params() As SqlParameter) As SqlParameter()
            Dim p As New List(Of SqlParameter)(Params)
            If FilterField <> "" Then p.Add(New SqlParameter("@Loc", FilterValue))
            Return p.ToArray()
        End Function

        Private Shared Function MakeParams(ByVal Values As List(Of Object), ByVal ID As Integer) As SqlParameter()
            Dim p As New List(Of SqlParameter)
            For i As Integer = 0 To Values.Count - 1
                p.Add(New SqlParameter("@P" & i.ToString, If(Values(i), DBNull.Value)))
            Next
            If ID >= 0 Then p.Add(New SqlParameter("@ID", ID))
            Return p.ToArray()
        End Function

        Private Shared Function CheckName(ByVal Name As String) As String
            If Not System.Text.RegularExpressions.Regex.IsMatch(Name & "", "^\w+$") Then
                Throw New ArgumentException("Invalid name.", "Name")
            End If
            Return Name
        End Function
    End Class
End Namespace

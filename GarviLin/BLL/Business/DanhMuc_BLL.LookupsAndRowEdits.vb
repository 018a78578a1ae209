Imports System.Data.SqlClient
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>What the marks part reads and writes through the catalogue class: exam shifts, a
    ''' function's name, a cohort's years, a procedure's rows, and rows of a catalogue table given as
    ''' column/value pairs (an empty column name ends the pairs).</summary>
    Partial Public Class DanhMuc_BLL
        ''' <summary>
        ''' Gives the exam shifts as Ca and Ten_ca, ordered by Ca.
        ''' </summary>
        Public Function DanhMuc_CaHoc_Load() As DataTable
            Return UDB.SelectTable("SELECT Ca, Ten_ca FROM svCaHoc ORDER BY Ca")
        End Function

        ''' <summary>The name of the right (function) ID_quyen, "" when none.</summary>
        Public Function Load_TenChucNang(ByVal ID_quyen As String) As String
            ' CInt throws on text that is not a number, before the database is reached.
            Dim o As Object = UDB.ExecuteScalar("SELECT Ten_quyen FROM htQuyen WHERE ID_quyen = @ID_quyen", New SqlParameter("@ID_quyen", CInt(ID_quyen)))
            ' A missing row and a null name both come back as an empty string.
            If o Is Nothing OrElse IsDBNull(o) Then Return ""
            Return o.ToString
        End Function

        ''' <summary>The years of study (e.g. "2021-2025") of a class of the cohort, "" when none.</summary>
        Public Function Get_Nien_Khoa(ByVal Khoa_hoc As Integer, ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal ID_chuyen_nganh As Integer) As String
            ' MAX picks one value when several classes of the cohort match and gives null when
            ' none do. A 0 faculty or major drops that filter. For example, ID_khoa 0 with
            ' ID_chuyen_nganh 5 matches classes of major 5 in any faculty.
            Dim o As Object = UDB.ExecuteScalar("SELECT MAX(Nien_khoa) FROM svLop WHERE Khoa_hoc = @Khoa_hoc AND ID_he = @ID_he AND (@ID_khoa = 0 OR ID_khoa = @ID_khoa)" &
                " AND (@ID_chuyen_nganh = 0 OR ID_chuyen_nganh = @ID_chuyen_nganh)", New SqlParameter("@Khoa_hoc", Khoa_hoc), New SqlParameter("@ID_he", ID_he),
                New SqlParameter("@ID_khoa", ID_khoa), New SqlParameter("@ID_chuyen_nganh", ID_chuyen_nganh))
            If o Is Nothing OrElse IsDBNull(o) Then Return ""
            Return o.ToString
        End Function

        ''' <summary>The rows of a stored procedure taking one parameter.</summary>
        Public Function DanhMuc_Load_SP(ByVal SPName As String, ByVal ParamName As String, ByVal Value As Object) As DataTable
            ' The procedure and parameter names both pass CheckName, which throws
            ' ArgumentException on anything but word characters and dots. The '@' is added here,
            ' so ParamName must come without it.
            Return UDB.SelectTableSP(CheckName(SPName), New SqlParameter("@" & CheckName(ParamName), Value))
        End Function

        ''' <summary>
        ''' True when at least one row has FieldName equal to Value. The names pass CheckName and
        ''' the value is sent as a parameter.
        ''' </summary>
        Public Function DanhMuc_CheckName(ByVal TableName As String, ByVal FieldName As String, ByVal Value As Object) As Boolean
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM " & CheckName(TableName) & " WHERE " & CheckName(FieldName) & " = @Value", New SqlParameter("@Value", Value))) > 0
        End Function

        Private Shared Function Cap(ByVal Pairs() As Object, ByRef Cols As List(Of String), ByRef Params As List(Of SqlParameter)) As Integer
            For i As Integer = 0 To Pairs.Length - 2 Step 2
                If Pairs(i) Is Nothing OrElse Pairs(i).ToString = "" Then Exit For
                Cols.Add(CheckName(Pairs(i).ToString))
                Params.Add(New SqlParameter("@p" & Params.Count.ToString, If(Pairs(i + 1), DBNull.Value)))
            Next
            Return Cols.Count
        End Function

        Public Function DanhMuc_Insert(ByVal TableName As String, ByVal ParamArray Pairs() As Object) As Integer
            Dim Cols As New List(Of String), Params As New List(Of SqlParameter)
            Cap(Pairs, Cols, Params)
            Return UDB.Execute("INSERT INTO " & CheckName(TableName) & " (" & String.Join(", ", Cols) & ") VALUES (" &
                String.Join(", ", Params.Select(Function(p) p.ParameterName)) & ")", Params.ToArray())
        End Function

        Public Function DanhMuc_Update(ByVal TableName As String, ByVal KeyField As String, ByVal KeyValue As Object, ByVal ParamArray Pairs() As Object) As Integer
            Dim Cols As New List(Of String), Params As New List(Of SqlParameter)
            Cap(Pairs, Cols, Params)
            Dim sets As New List(Of String)
            For i As Integer = 0 To Cols.Count - 1
                sets.Add(Cols(i) & " = " & Params(i).ParameterName)
            Next
            ' The key parameter is added after the SET loop, so Params(i) there still lines up
            ' with Cols(i).
            Params.Add(New SqlParameter("@Key", KeyValue))
            Return UDB.Execute("UPDATE " & CheckName(TableName) & " SET " & String.Join(", ", sets) & " WHERE " & CheckName(KeyField) & " = @Key", Params.ToArray())
        End Function

        ''' <summary>
        ''' Removes the rows whose KeyField equals KeyValue.
        ''' </summary>
        Public Function DanhMuc_Delete(ByVal TableName As String, ByVal KeyField As String, ByVal KeyValue As Object) As Integer
            Return UDB.Execute("DELETE FROM " & CheckName(TableName) & " WHERE " & CheckName(KeyField) & " = @Key", New SqlParameter("@Key", KeyValue))
        End Function
    End Class
End Namespace

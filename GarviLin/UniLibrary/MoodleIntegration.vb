Imports System.Collections.Specialized
Imports System.Net
Imports Newtonsoft.Json.Linq

Namespace GarviLin.UniLibrary
    ''' <summary>Calls a function of a Moodle web service (REST, JSON answers) at urlHost with token.</summary>
    Partial Public Class MoodleIntegration
        ''' <summary>The answer's text; Moodle answers "null" for functions that return nothing.</summary>
        Protected Shared Function CallFunction(ByVal urlHost As String, ByVal token As String, ByVal wsfunction As String, ByVal Values As NameValueCollection) As String
            Dim url As String = urlHost.TrimEnd("/"c) & "/webservice/rest/server.php?wstoken=" & Uri.EscapeDataString(token) & _
                "&wsfunction=" & wsfunction & "&moodlewsrestformat=json"
            Using wc As New WebClient()
                wc.Encoding = System.Text.Encoding.UTF8
                Return System.Text.Encoding.UTF8.GetString(wc.UploadValues(url, "POST", Values)).Trim
            End Using
        End Function

        ''' <summary>Moodle's error message when the answer is an exception, else "".</summary>
        Protected Shared Function ErrorMessage(ByVal Answer As String) As String
            If Not Answer.StartsWith("{") Then Return ""
            Dim o As JObject = JObject.Parse(Answer)
            If o("exception") Is Nothing Then Return ""
            Return o.Value(Of String)("message")
        End Function

        ''' <summary>A table of the given fields of each object of a JSON array.</summary>
        Protected Shared Function ToTable(ByVal Items As JArray, ByVal ParamArray Fields() As String) As DataTable
            Dim dt As New DataTable
            For Each f As String In Fields
                dt.Columns.Add(f, If(f = "id", GetType(Integer), GetType(String)))
            Next
            For Each o As JObject In Items
                Dim dr As DataRow = dt.NewRow
                For Each f As String In Fields
                    If o(f) IsNot Nothing Then dr(f) = o(f).ToObject(Of Object)()
                Next
                dt.Rows.Add(dr)
            Next
            dt.AcceptChanges()
            Return dt
        End Function
    End Class
End Namespace

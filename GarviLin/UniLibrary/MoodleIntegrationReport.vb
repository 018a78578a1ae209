Imports System.Collections.Specialized
Imports Newtonsoft.Json.Linq

Namespace GarviLin.UniLibrary
    ''' <summary>The marks of a course's grade items for a list of Moodle users.</summary>
    Partial Public Class MoodleIntegrationReport
        Inherits MoodleIntegration

        ''' <summary>
        ''' dtUsers with a column DiemTP&lt;id&gt; for each manual grade item and TongDiem for the
        ''' course total, filled from each user's grades; Items gets the course's grade items.
        ''' </summary>
        Public Function gradereport_user_get_grade_items(ByVal urlHost As String, ByVal token As String, ByVal courseId As String, _
                                                         ByVal dtUsers As DataTable, ByRef Items As List(Of Gradeitems)) As DataTable
            Items = New List(Of Gradeitems)
            If Not dtUsers.Columns.Contains("TongDiem") Then dtUsers.Columns.Add("TongDiem", GetType(Double))
            For Each dr As DataRow In dtUsers.Rows
                Dim answer As String = CallFunction(urlHost, token, "gradereport_user_get_grade_items", _
                    New NameValueCollection From {{"courseid", courseId}, {"userid", dr("id").ToString}})
                If ErrorMessage(answer) <> "" Then Throw New Exception(ErrorMessage(answer))
                For Each ug As JObject In CType(JObject.Parse(answer)("usergrades"), JArray)
                    For Each gi As JObject In CType(ug("gradeitems"), JArray)
                        Dim id As Integer = gi.Value(Of Integer)("id")
                        Dim type As String = gi.Value(Of String)("itemtype")
                        If Not Items.Exists(Function(x) x.id = id) Then Items.Add(New Gradeitems With {.id = id, .itemname = gi.Value(Of String)("itemname"), .itemtype = type})
                        Dim col As String = If(type = "course", "TongDiem", "DiemTP" & id)
                        If Not dtUsers.Columns.Contains(col) Then dtUsers.Columns.Add(col, GetType(Double))
                        If gi("graderaw") IsNot Nothing AndAlso gi("graderaw").Type <> JTokenType.Null Then dr(col) = gi.Value(Of Double)("graderaw")
                    Next
                Next
            Next
            dtUsers.AcceptChanges()
            Return dtUsers
        End Function
    End Class
End Namespace

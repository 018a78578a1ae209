Imports System.Collections.Specialized
Imports Newtonsoft.Json.Linq

Namespace GarviLin.UniLibrary
    ''' <summary>Moodle user accounts and cohorts.</summary>
    Partial Public Class MoodleIntegrationUser
        Inherits MoodleIntegration

        ''' <summary>The accounts whose idnumber is Value, with a Chon column for the grids.</summary>
        Public Function core_user_get_users_by_field(ByVal urlHost As String, ByVal token As String, ByVal Value As String) As DataTable
            ' Moodle takes the values as an indexed array; only one idnumber is sent, as
            ' values[0].
            Dim v As New NameValueCollection From {{"field", "idnumber"}, {"values[0]", Value}}
            Dim answer As String = CallFunction(urlHost, token, "core_user_get_users_by_field", v)
            ' The check runs before parsing because an exception answer is a JSON object, which
            ' JArray.Parse would reject.
            If ErrorMessage(answer) <> "" Then Throw New Exception(ErrorMessage(answer))
            ' A field missing from an account stays DBNull in its row; ToTable types id as Integer
            ' and every other field as String.
            Dim dt As DataTable = ToTable(JArray.Parse(answer), "id", "username", "firstname", "lastname", "fullname", "email", "department", "idnumber")
            ' Chon is moved to ordinal 0 so it is the first column, and the loop below starts each
            ' row unticked.
            dt.Columns.Add("Chon", GetType(Boolean)).SetOrdinal(0)
            For Each dr As DataRow In dt.Rows
                dr("Chon") = False
            Next
            ' AcceptChanges marks the rows Unchanged, so the only changes the table reports later
            ' are edits made after this return, such as ticking Chon.
            dt.AcceptChanges()
            Return dt
        End Function

        ''' <summary>Creates the account; the User returned has its id, or Moodle's message.</summary>
        Public Function core_user_create_users(ByVal urlHost As String, ByVal token As String, ByVal obj As User) As User
            ' The fields use Moodle's users[0][...] form for a single account; auth is always sent
            ' as manual, so the password given here is the account's password.
            Dim v As New NameValueCollection From {{"users[0][username]", obj.username}, {"users[0][password]", obj.password}, _
                {"users[0][firstname]", obj.firstname}, {"users[0][lastname]", obj.lastname}, {"users[0][email]", obj.email}, _
                {"users[0][department]", obj.department}, {"users[0][idnumber]", obj.idnumber}, {"users[0][auth]", "manual"}}
            Dim answer As String = CallFunction(urlHost, token, "core_user_create_users", v)
            ' The error message decides the outcome: when it is empty, the answer is an array
            ' whose first item carries the new id; otherwise id stays 0 and message holds Moodle's
            ' text.
            Dim result As New User With {.username = obj.username, .message = ErrorMessage(answer)}
            If result.message = "" Then result.id = CInt(JArray.Parse(answer)(0)("id"))
            Return result
        End Function

        Public Function core_user_delete_users(ByVal urlHost As String, ByVal token As String, ByVal id As Integer) As String
            ' Returns Moodle's raw answer without an error check, so the caller has to inspect it.
            Return CallFunction(urlHost, token, "core_user_delete_users", New NameValueCollection From {{"userids[0]", id.ToString}})
        End Function

        Public Function core_cohort_create_cohorts(ByVal urlHost As String, ByVal token As String, ByVal idnumber As String, ByVal name As String, ByVal description As String) As String
            ' Creates a system-level cohort, which is why the categorytype value is sent empty.
            Dim v As New NameValueCollection From {{"cohorts[0][categorytype][type]", "system"}, {"cohorts[0][categorytype][value]", ""}, _
                {"cohorts[0][name]", name}, {"cohorts[0][idnumber]", idnumber}, {"cohorts[0][description]", description}}
            Return CallFunction(urlHost, token, "core_cohort_create_cohorts", v)
        End Function

        Public Function core_cohort_add_cohort_members(ByVal urlHost As String, ByVal token As String, ByVal cohortIdnumber As String, ByVal username As String) As String
            ' The cohort is identified by its idnumber and the user by username, not by Moodle's
            ' numeric ids.
            Dim v As New NameValueCollection From {{"members[0][cohorttype][type]", "idnumber"}, {"members[0][cohorttype][value]", cohortIdnumber}, _
                {"members[0][usertype][type]", "username"}, {"members[0][usertype][value]", username}}
            Return CallFunction(urlHost, token, "core_cohort_add_cohort_members", v)
        End Function
    End Class
End Namespace

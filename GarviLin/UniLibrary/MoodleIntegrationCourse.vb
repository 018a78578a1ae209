Imports System.Collections.Specialized
Imports Newtonsoft.Json.Linq

Namespace GarviLin.UniLibrary
    ''' <summary>Moodle course categories, courses and manual enrolments.</summary>
    Partial Public Class MoodleIntegrationCourse
        Inherits MoodleIntegration

        ''' <summary>
        ''' The answer is parsed directly as an array, so a Moodle exception answer (a JSON object)
        ''' makes JArray.Parse throw instead of returning a table.
        ''' </summary>
        Public Function core_course_get_categories(ByVal urlHost As String, ByVal token As String) As DataTable
            Return ToTable(JArray.Parse(CallFunction(urlHost, token, "core_course_get_categories", New NameValueCollection)), "id", "name", "parent")
        End Function

        ''' <summary>
        ''' Filters on the category field, so categoryId must be a category id; the answer is an
        ''' object whose courses array becomes id, fullname and shortname rows.
        ''' </summary>
        Public Function core_course_get_courses_by_field(ByVal urlHost As String, ByVal token As String, ByVal categoryId As String) As DataTable
            Dim answer As String = CallFunction(urlHost, token, "core_course_get_courses_by_field", New NameValueCollection From {{"field", "category"}, {"value", categoryId}})
            Return ToTable(CType(JObject.Parse(answer)("courses"), JArray), "id", "fullname", "shortname")
        End Function

        ''' <summary>"null" when the user is enrolled in the course with the role.</summary>
        Public Function enrol_manual_enrol_users(ByVal urlHost As String, ByVal token As String, ByVal roleId As Integer, ByVal userId As Integer, ByVal courseId As Integer) As String
            Return CallFunction(urlHost, token, "enrol_manual_enrol_users", Enrolment(roleId, userId, courseId))
        End Function

        Public Function enrol_manual_unenrol_users(ByVal urlHost As String, ByVal token As String, ByVal roleId As Integer, ByVal userId As Integer, ByVal courseId As Integer) As String
            ' Sends the same single-enrolment fields as enrolling and returns Moodle's raw answer
            ' text for the caller to check.
            Return CallFunction(urlHost, token, "enrol_manual_unenrol_users", Enrolment(roleId, userId, courseId))
        End Function

        ''' <summary>
        ''' Builds Moodle's indexed form fields for one enrolment; for example, role 5, user 12 and
        ''' course 3 give enrolments[0][roleid]=5, enrolments[0][userid]=12 and
        ''' enrolments[0][courseid]=3.
        ''' </summary>
        Private Shared Function Enrolment(ByVal roleId As Integer, ByVal userId As Integer, ByVal courseId As Integer) As NameValueCollection
            Return New NameValueCollection From {{"enrolments[0][roleid]", roleId.ToString}, {"enrolments[0][userid]", userId.ToString}, _
                {"enrolments[0][courseid]", courseId.ToString}}
        End Function
    End Class
End Namespace

Namespace GarviLin.UniLibrary
    ''' <summary>A Moodle user account as sent to core_user_create_users; message holds Moodle's
    ''' error when the account was not made.</summary>
    Partial Public Class User
        Public id As Integer
        Public username As String = ""
        Public password As String = ""
        Public firstname As String = ""
        Public lastname As String = ""
        Public fullname As String = ""
        Public email As String = ""
        Public department As String = ""
        Public idnumber As String = ""
        Public message As String = ""

        Public Overrides Function ToString() As String
            Return If(message <> "", message, username)
        End Function
    End Class
End Namespace

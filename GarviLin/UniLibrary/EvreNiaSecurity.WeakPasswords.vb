Namespace GarviLin.UniLibrary
    Partial Public Class EvreNiaSecurity
        Private Shared ReadOnly MatKhauYeu() As String = {"123456", "1234567", "12345678", "123456789", "1234567890", "111111", "000000",
                                                          "password", "admin", "admin123", "abc123", "qwerty", "123123", "654321"}

        ''' <summary>False for a password that is empty, shorter than 6 characters or one of the
        ''' commonly guessed ones (123456, password, admin...).</summary>
        Public Shared Function ValidatePasswordSafe(ByVal PassWord As String) As Boolean
            If PassWord Is Nothing OrElse PassWord.Length < 6 Then Return False
            Return Not MatKhauYeu.Contains(PassWord.ToLower())
        End Function
    End Class
End Namespace

Imports System.Security.Cryptography

Namespace GarviLin.UniLibrary
    ''' <summary>The password rule and generated passwords.</summary>
    Partial Public Class EvreNiaSecurity
        ''' <summary>True when the password has at least MinLength characters and at least the given
        ''' numbers of upper-case letters, lower-case letters, digits and other characters.</summary>
        Public Shared Function ValidatePassword(ByVal PassWord As String, ByVal MinLength As Integer, ByVal NumUpper As Integer, _
                                                ByVal NumLower As Integer, ByVal NumNumbers As Integer, ByVal NumSpecial As Integer) As Boolean
            If PassWord Is Nothing OrElse PassWord.Length < MinLength Then Return False
            If PassWord.Count(Function(ch) Char.IsUpper(ch)) < NumUpper Then Return False
            If PassWord.Count(Function(ch) Char.IsLower(ch)) < NumLower Then Return False
            If PassWord.Count(Function(ch) Char.IsDigit(ch)) < NumNumbers Then Return False
            If PassWord.Count(Function(ch) Not Char.IsLetterOrDigit(ch)) < NumSpecial Then Return False
            Return True
        End Function

        ''' <summary>Ten random characters that meet the rule: upper and lower case letters and digits.</summary>
        Public Shared Function GeneratePassWord() As String
            Const Upper As String = "ABCDEFGHJKLMNPQRSTUVWXYZ", Lower As String = "abcdefghijkmnopqrstuvwxyz", Digits As String = "23456789"
            Dim sets() As String = {Upper, Lower, Digits, Upper & Lower & Digits}
            Dim chars As New List(Of Char)
            Using rng As New RNGCryptoServiceProvider()
                For i As Integer = 0 To 9
                    Dim s As String = sets(Math.Min(i, 3))
                    chars.Insert(RandomInt(rng, chars.Count + 1), s(RandomInt(rng, s.Length)))
                Next
            End Using
            Return New String(chars.ToArray)
        End Function

        Private Shared Function RandomInt(ByVal rng As RandomNumberGenerator, ByVal Max As Integer) As Integer
            Dim b(3) As Byte
            rng.GetBytes(b)
            Return CInt(BitConverter.ToUInt32(b, 0) Mod CUInt(Max))
        End Function
    End Class
End Namespace

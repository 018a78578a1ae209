Imports System.Globalization
Imports System.Text

Namespace GarviLin.UniLibrary
    Public Module mdlRemoveDiacritics
        ''' <summary>The text without its accents: "Nguyễn Đức" gives "Nguyen Duc".</summary>
        Public Function RemoveDiacritics(ByVal Text As String) As String
            If Text Is Nothing Then Return ""
            Dim sb As New StringBuilder
            For Each ch As Char In Text.Normalize(NormalizationForm.FormD)
                ' FormD splits "ễ" into "e" plus two combining marks; skipping the NonSpacingMark
                ' characters keeps only the "e".
                If CharUnicodeInfo.GetUnicodeCategory(ch) <> UnicodeCategory.NonSpacingMark Then sb.Append(ch)
            Next
            ' FormD does not split "Đ" and "đ", so they are mapped to D and d by hand.
            Return sb.ToString.Normalize(NormalizationForm.FormC).Replace("đ", "d").Replace("Đ", "D")
        End Function
    End Module
End Namespace

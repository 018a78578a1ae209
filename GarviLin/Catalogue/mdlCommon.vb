Imports GarviLin.Entity.Entity

Namespace GarviLin.Catalogue
    ''' <summary>The session values the library's forms read; each program copies its own in.</summary>
    Public Module mdlCommon
        Public gobjUser As New Users
        Public gFunctionID As Integer = 0
        Public gLang_tran As Boolean = False
    End Module
End Namespace

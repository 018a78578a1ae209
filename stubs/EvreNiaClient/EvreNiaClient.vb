' Stand-in for the client of the EvreNia licence server (GarviLin.Client.EvreNiaClient). The
' licence server can't be had here, so this client always refuses: it never connects, hands out
' no database login, names no licensee and sends no mail. Nothing may get around it.
Namespace GarviLin.Client
    Public Class EvreNiaClient
        Public Function ConnectIP(ByVal IP As String, ByVal Port As Integer) As Boolean
            Return False
        End Function

        Public Function ConnectHostName(ByVal HostName As String, ByVal Port As Integer) As Boolean
            Return False
        End Function

        Public Function UserNameDataBase() As String
            Return ""
        End Function

        Public Function PassWordDataBase() As String
            Return ""
        End Function

        Public Function Licensed_To() As String
            Return ""
        End Function

        Public Function SendEmail(ByVal FromAddress As String, ByVal ToAddress As String, ByVal Subject As String, ByVal Body As String) As Boolean
            Return False
        End Function
    End Class
End Namespace

Namespace GarviLin.Entity.Entity
    ''' <summary>A message left for a user (htMessage): title, text, sender, receiver and time.</summary>
    Partial Public Class Message
        Public Content As String = ""
        Public FromUser As String = ""
        Public SendDate As Date
        Public Title As String = ""
        Public ToUser As String = ""
    End Class
End Namespace

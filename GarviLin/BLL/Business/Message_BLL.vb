Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>Messages left for users (htMessage).</summary>
    Partial Public Class Message_BLL
        Public Function Insert_Message(ByVal obj As Message) As Integer
            ' SendDate comes from obj, not from the database clock, so the stored time is whatever
            ' the caller set.
            Return UDB.Execute("INSERT INTO htMessage (Title, Content, FromUser, ToUser, SendDate) VALUES (@Title, @Content, @FromUser, @ToUser, @SendDate)", _
                hrPar("@Title", obj.Title), hrPar("@Content", obj.Content), hrPar("@FromUser", obj.FromUser), hrPar("@ToUser", obj.ToUser), hrPar("@SendDate", obj.SendDate))
        End Function
    End Class
End Namespace

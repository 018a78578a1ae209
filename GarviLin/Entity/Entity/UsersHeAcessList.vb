Namespace GarviLin.Entity.Entity
    ''' <summary>The access scopes of a user; Remove takes the position in the list.</summary>
    Partial Public Class UsersHeAcessList
        Inherits List(Of UsersHeAcess)

        Public Overloads Sub Remove(ByVal idx As Integer)
            If idx >= 0 AndAlso idx < Count Then RemoveAt(idx)
        End Sub
    End Class
End Namespace

Namespace GarviLin.Entity.Entity
    ''' <summary>The roles of a user; Remove takes the position in the list.</summary>
    Partial Public Class VaiTroList
        Inherits List(Of VaiTro)

        Public Overloads Sub Remove(ByVal idx As Integer)
            If idx >= 0 AndAlso idx < Count Then RemoveAt(idx)
        End Sub
    End Class
End Namespace

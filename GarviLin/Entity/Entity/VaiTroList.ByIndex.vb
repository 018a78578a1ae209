Namespace GarviLin.Entity.Entity
    Partial Public Class VaiTroList
        ''' <summary>The role at position idx.</summary>
        Public Function VaiTro(ByVal idx As Integer) As GarviLin.Entity.Entity.VaiTro
            ' Unlike Remove, this does not check idx, so a position outside 0 to Count - 1 makes
            ' the list throw ArgumentOutOfRangeException.
            Return Me(idx)
        End Function
    End Class
End Namespace

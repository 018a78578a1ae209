Namespace GarviLin.Entity.Entity
    ''' <summary>The fields shown, in their order.</summary>
    Partial Public Class FieldShowList
        ''' <summary>
        ''' Protected, so a derived class can reach the List directly, while other callers only
        ''' append and read by position.
        ''' </summary>
        Protected mList As New List(Of FieldShow)

        Public ReadOnly Property Count() As Integer
            Get
                Return mList.Count
            End Get
        End Property

        ''' <summary>
        ''' Throws ArgumentOutOfRangeException for an index outside 0 to Count-1.
        ''' </summary>
        Public ReadOnly Property FieldShow(ByVal idx As Integer) As FieldShow
            Get
                Return mList(idx)
            End Get
        End Property

        ''' <summary>
        ''' Insertion order is the order in which the fields are kept.
        ''' </summary>
        Public Sub Add(ByVal obj As FieldShow)
            mList.Add(obj)
        End Sub
    End Class
End Namespace

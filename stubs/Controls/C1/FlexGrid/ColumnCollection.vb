' Stands in for C1.Win.C1FlexGrid.ColumnCollection: the grid's columns by position or name, the
' count of fixed (header) columns and of frozen columns after them.
Namespace C1.Win.C1FlexGrid

    Public Class ColumnCollection
        Private ReadOnly mGrid As C1FlexGrid

        Friend Sub New(ByVal grid As C1FlexGrid)
            mGrid = grid
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As Column
            Get
                Return mGrid.ColumnList(index)
            End Get
        End Property

        ''' <summary>The column of that name, Nothing if there is none.</summary>
        Default Public ReadOnly Property Item(ByVal name As String) As Column
            Get
                Dim i As Integer = IndexOf(name)
                Return If(i < 0, Nothing, mGrid.ColumnList(i))
            End Get
        End Property

        Public Property Count As Integer
            Get
                Return mGrid.ColumnList.Count
            End Get
            Set(ByVal value As Integer)
                mGrid.SetColumnCount(value)
            End Set
        End Property

        Public Property Fixed As Integer
            Get
                Return mGrid.FixedCols
            End Get
            Set(ByVal value As Integer)
                mGrid.SetFixedCols(value)
            End Set
        End Property

        Public Property Frozen As Integer
            Get
                Return mGrid.FrozenCols
            End Get
            Set(ByVal value As Integer)
                mGrid.FrozenCols = value
            End Set
        End Property

        Public Function IndexOf(ByVal name As String) As Integer
            Dim list As List(Of Column) = mGrid.ColumnList
            For i As Integer = 0 To list.Count - 1
                If String.Equals(list(i).Name, name, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function

        Public Function Contains(ByVal name As String) As Boolean
            Return IndexOf(name) >= 0
        End Function
    End Class

End Namespace

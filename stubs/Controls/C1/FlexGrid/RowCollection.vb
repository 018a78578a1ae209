' Stands in for C1.Win.C1FlexGrid.RowCollection: the grid's rows, the count of fixed (header) rows
' and the default row height. Bound to data, the count is the fixed rows plus the data rows.
Namespace C1.Win.C1FlexGrid

    Public Class RowCollection
        Private ReadOnly mGrid As C1FlexGrid

        Friend Sub New(ByVal grid As C1FlexGrid)
            mGrid = grid
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As Row
            Get
                If index < 0 OrElse index >= Count Then Throw New ArgumentOutOfRangeException("index")
                Return New Row(mGrid, index)
            End Get
        End Property

        Public Property Count As Integer
            Get
                Return mGrid.RowCount
            End Get
            Set(ByVal value As Integer)
                mGrid.SetRowCount(value)
            End Set
        End Property

        Public Property Fixed As Integer
            Get
                Return mGrid.FixedRows
            End Get
            Set(ByVal value As Integer)
                mGrid.SetFixedRows(value)
            End Set
        End Property

        Public Property DefaultSize As Integer
            Get
                Return mGrid.DefaultRowHeight
            End Get
            Set(ByVal value As Integer)
                mGrid.DefaultRowHeight = value
            End Set
        End Property
    End Class

End Namespace

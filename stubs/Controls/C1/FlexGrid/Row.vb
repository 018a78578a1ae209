' Stands in for C1.Win.C1FlexGrid.Row: one grid row's height and merging.
Namespace C1.Win.C1FlexGrid

    Public Class Row
        Private ReadOnly mGrid As C1FlexGrid

        Friend Sub New(ByVal grid As C1FlexGrid, ByVal index As Integer)
            mGrid = grid
            Me.Index = index
        End Sub

        ''' <summary>
        ''' Index is set once when the Row is made, whereas a C1FlexGrid Row's Index follows its row
        ''' as rows move.
        ''' </summary>
        Public ReadOnly Property Index As Integer

        Public Property Height As Integer
            Get
                Return mGrid.GetRowHeight(Index)
            End Get
            Set(ByVal value As Integer)
                mGrid.SetRowHeight(Index, value)
            End Set
        End Property

        Public Property AllowMerging As Boolean
            Get
                Return mGrid.RowMerging.Contains(Index)
            End Get
            Set(ByVal value As Boolean)
                If value Then mGrid.RowMerging.Add(Index) Else mGrid.RowMerging.Remove(Index)
                mGrid.Invalidate()
            End Set
        End Property
    End Class

End Namespace

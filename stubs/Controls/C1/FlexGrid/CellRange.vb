' Stands in for C1.Win.C1FlexGrid.CellRange: a block of cells given by its first and last row and column.
Namespace C1.Win.C1FlexGrid

    Public Class CellRange
        Public Sub New(ByVal topRow As Integer, ByVal leftCol As Integer, ByVal bottomRow As Integer, ByVal rightCol As Integer)
            Me.TopRow = topRow
            Me.LeftCol = leftCol
            Me.BottomRow = bottomRow
            Me.RightCol = rightCol
        End Sub

        Public ReadOnly Property TopRow As Integer
        Public ReadOnly Property LeftCol As Integer
        Public ReadOnly Property BottomRow As Integer
        Public ReadOnly Property RightCol As Integer
    End Class

End Namespace

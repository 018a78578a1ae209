' Stands in for C1.Win.C1FlexGrid.HitTestInfo: the grid cell under a point (-1 outside the cells).
Namespace C1.Win.C1FlexGrid

    Public Class HitTestInfo
        Public Sub New(ByVal row As Integer, ByVal column As Integer)
            Me.Row = row
            Me.Column = column
        End Sub

        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
    End Class

End Namespace

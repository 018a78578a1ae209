' Stands in for C1.Win.C1Chart.ChartData: the data of a chart group.
Namespace C1.Win.C1Chart

    Public Class ChartData
        Friend Sub New(ByVal changed As Action)
            SeriesList = New ChartDataSeriesCollection(changed)
        End Sub

        Public ReadOnly Property SeriesList As ChartDataSeriesCollection
    End Class

End Namespace

' Stands in for C1.Win.C1Chart.ChartDataSeriesCollection: the series of a chart group.
Namespace C1.Win.C1Chart

    ''' <summary>
    ''' Unlike the library collection, Add, Remove or Insert inherited from List raise no change
    ''' callback; only AddNewSeries and Clear do.
    ''' </summary>
    Public Class ChartDataSeriesCollection
        Inherits List(Of ChartDataSeries)

        Private ReadOnly mChanged As Action

        Friend Sub New(ByVal changed As Action)
            mChanged = changed
        End Sub

        Public Function AddNewSeries() As ChartDataSeries
            Dim s As New ChartDataSeries(mChanged)
            Add(s)
            mChanged()
            Return s
        End Function

        Public Shadows Sub Clear()
            MyBase.Clear()
            mChanged()
        End Sub
    End Class

End Namespace

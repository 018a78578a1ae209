' Stands in for C1.Win.C1Chart.ChartGroup: a group of series drawn the same way, as lines
' (XYPlot) or as bars.
Namespace C1.Win.C1Chart

    Public Class ChartGroup
        Private ReadOnly mChanged As Action
        Private mChartType As Chart2DTypeEnum = Chart2DTypeEnum.XYPlot

        Friend Sub New(ByVal changed As Action)
            mChanged = changed
            ChartData = New ChartData(changed)
        End Sub

        Public ReadOnly Property ChartData As ChartData

        Public Property ChartType As Chart2DTypeEnum
            Get
                Return mChartType
            End Get
            Set(ByVal value As Chart2DTypeEnum)
                mChartType = value
                mChanged()
            End Set
        End Property
    End Class

End Namespace

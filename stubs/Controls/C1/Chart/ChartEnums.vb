' Stands in for C1.Win.C1Chart.Chart2DTypeEnum: how a chart group draws its series.
Namespace C1.Win.C1Chart

    Public Enum Chart2DTypeEnum
        XYPlot
        Bar
    End Enum

End Namespace

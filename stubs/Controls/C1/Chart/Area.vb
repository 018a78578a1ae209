' Stands in for C1.Win.C1Chart.Area: the plotting area of a chart and its axes.
Namespace C1.Win.C1Chart

    Public Class Area
        Friend Sub New(ByVal changed As Action)
            AxisX = New Axis(changed)
            AxisY = New Axis(changed)
        End Sub

        Public ReadOnly Property AxisX As Axis
        Public ReadOnly Property AxisY As Axis
    End Class

End Namespace

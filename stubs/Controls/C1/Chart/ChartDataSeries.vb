' Stands in for C1.Win.C1Chart.ChartDataSeries: one series of a chart (its label and X/Y values).
Namespace C1.Win.C1Chart

    Public Class ChartDataSeries
        Private mLabel As String = ""
        Private ReadOnly mChanged As Action

        Friend Sub New(ByVal changed As Action)
            mChanged = changed
            X = New ChartDataArray(changed)
            Y = New ChartDataArray(changed)
        End Sub

        Public ReadOnly Property X As ChartDataArray
        Public ReadOnly Property Y As ChartDataArray

        Public Property Label As String
            Get
                Return mLabel
            End Get
            Set(ByVal value As String)
                mLabel = value
                mChanged()
            End Set
        End Property
    End Class

End Namespace

' Stands in for C1.Win.C1Chart.Legend: whether the series labels are listed beside the chart.
Namespace C1.Win.C1Chart

    Public Class Legend
        Private ReadOnly mChanged As Action
        Private mVisible As Boolean

        Friend Sub New(ByVal changed As Action)
            mChanged = changed
        End Sub

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                mVisible = value
                mChanged()
            End Set
        End Property
    End Class

End Namespace

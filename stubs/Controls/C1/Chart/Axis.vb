' Stands in for C1.Win.C1Chart.Axis: an axis's range; NaN means taken from the data.
Namespace C1.Win.C1Chart

    Public Class Axis
        Private ReadOnly mChanged As Action
        Private mMin As Double = Double.NaN
        Private mMax As Double = Double.NaN

        Friend Sub New(ByVal changed As Action)
            mChanged = changed
        End Sub

        Public Property Min As Double
            Get
                Return mMin
            End Get
            Set(ByVal value As Double)
                mMin = value
                mChanged()
            End Set
        End Property

        Public Property Max As Double
            Get
                Return mMax
            End Get
            Set(ByVal value As Double)
                mMax = value
                mChanged()
            End Set
        End Property
    End Class

End Namespace

' Stands in for C1.Win.C1Chart.ChartDataArray: the X or Y values of a chart series.
Namespace C1.Win.C1Chart

    Public Class ChartDataArray
        Private ReadOnly mChanged As Action
        Private mValues As Object() = New Object() {}

        Friend Sub New(ByVal changed As Action)
            mChanged = changed
        End Sub

        Public ReadOnly Property Length As Integer
            Get
                Return mValues.Length
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As Object
            Get
                Return mValues(index)
            End Get
        End Property

        ''' <summary>Takes the values of an array (numbers, dates or texts).</summary>
        Public Sub CopyDataIn(ByVal data As Object)
            Dim arr As Array = TryCast(data, Array)
            mValues = If(arr Is Nothing, New Object() {}, arr.Cast(Of Object)().ToArray())
            mChanged()
        End Sub
    End Class

End Namespace

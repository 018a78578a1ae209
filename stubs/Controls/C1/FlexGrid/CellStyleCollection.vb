' Stands in for C1.Win.C1FlexGrid.CellStyleCollection: the grid's named styles, with Normal for
' data cells and Fixed for header cells.
Namespace C1.Win.C1FlexGrid

    Public Class CellStyleCollection
        Private ReadOnly mGrid As C1FlexGrid
        Private ReadOnly mStyles As New Dictionary(Of String, CellStyle)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(ByVal grid As C1FlexGrid)
            mGrid = grid
            Normal = Add("Normal")
            Fixed = Add("Fixed")
        End Sub

        Public ReadOnly Property Normal As CellStyle
        Public ReadOnly Property Fixed As CellStyle

        Default Public ReadOnly Property Item(ByVal name As String) As CellStyle
            Get
                Dim s As CellStyle = Nothing
                mStyles.TryGetValue(name, s)
                Return s
            End Get
        End Property

        ''' <summary>Adds a style under a new name, or gives back the one already there.</summary>
        Public Function Add(ByVal name As String) As CellStyle
            Dim s As CellStyle = Item(name)
            If s Is Nothing Then
                s = New CellStyle(mGrid, name)
                mStyles(name) = s
            End If
            Return s
        End Function
    End Class

End Namespace

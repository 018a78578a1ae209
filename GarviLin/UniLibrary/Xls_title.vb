Namespace GarviLin.UniLibrary
    ''' <summary>A title written above an exported grid: text over the cells CellFrom:CellTo.</summary>
    Partial Public Class Xls_title
        Public CellFrom As String
        Public CellTo As String
        Public Text As String
        Public Font As Font
        Public Color As Color

        Public Sub New(ByVal CellFrom As String, ByVal CellTo As String, ByVal Text As String, ByVal Font As Font, ByVal Color As Color)
            Me.CellFrom = CellFrom
            Me.CellTo = CellTo
            Me.Text = Text
            Me.Font = Font
            Me.Color = Color
        End Sub
    End Class
End Namespace

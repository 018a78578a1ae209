' One line of text on a page of the C1.C1Report stand-in's Document.
Namespace C1.C1Report

    Public Class ReportLine
        Public Sub New(ByVal text As String, ByVal bold As Boolean)
            Me.Text = text
            Me.Bold = bold
        End Sub

        Public ReadOnly Property Text As String
        Public ReadOnly Property Bold As Boolean
    End Class

End Namespace

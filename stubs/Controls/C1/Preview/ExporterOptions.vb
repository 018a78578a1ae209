' Stands in for C1.Win.C1Preview.ExporterOptions: one export format offered by the preview.
Namespace C1.Win.C1Preview

    Public Class ExporterOptions
        Public Sub New(ByVal providerName As String, ByVal optionsFormName As String, ByVal enabled As Boolean, ByVal showOptions As Boolean, ByVal preview As Boolean)
            Me.ProviderName = providerName
            Me.OptionsFormName = optionsFormName
            Me.Enabled = enabled
            Me.ShowOptions = showOptions
            Me.Preview = preview
        End Sub

        Public Property ProviderName As String
        Public Property OptionsFormName As String
        Public Property Enabled As Boolean
        Public Property ShowOptions As Boolean
        Public Property Preview As Boolean
    End Class

End Namespace

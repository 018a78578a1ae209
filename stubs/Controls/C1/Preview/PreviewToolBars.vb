' Stands in for the ToolBars of C1.Win.C1Preview.C1PrintPreviewControl: the groups of buttons
' above the pages.
Namespace C1.Win.C1Preview

    Public Class PreviewToolBars
        Public ReadOnly Property File As New PreviewFileToolBar
        Public ReadOnly Property Navigation As New PreviewNavigationToolBar
        Public ReadOnly Property Page As New PreviewPageToolBar
        Public ReadOnly Property Text As New PreviewTextToolBar
        Public ReadOnly Property Zoom As New PreviewZoomToolBar
    End Class

End Namespace

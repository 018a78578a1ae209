' Stands in for the Navigation tool bar of C1.Win.C1Preview.C1PrintPreviewControl.
Namespace C1.Win.C1Preview

    Public Class PreviewNavigationToolBar
        Public ReadOnly Property GoFirst As New ToolStripButton("|<")
        Public ReadOnly Property GoPrev As New ToolStripButton("<")
        Public ReadOnly Property GoNext As New ToolStripButton(">")
        Public ReadOnly Property GoLast As New ToolStripButton(">|")
        Public ReadOnly Property HistoryPrev As New ToolStripButton("Back")
        Public ReadOnly Property HistoryNext As New ToolStripButton("Forward")
        Public ReadOnly Property LblPage As New ToolStripLabel("Page")
        Public ReadOnly Property LblOfPages As New ToolStripLabel("")
        Public Property ToolTipGoToFirstPage As String
        Public Property ToolTipGoToPrevPage As String
        Public Property ToolTipGoToNextPage As String
        Public Property ToolTipGoToLastPage As String
        Public Property ToolTipHistoryPrev As String
        Public Property ToolTipHistoryNext As String
        Public Property ToolTipPageNo As String
    End Class

End Namespace

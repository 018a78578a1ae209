' Stands in for the Text tool bar of C1.Win.C1Preview.C1PrintPreviewControl.
Namespace C1.Win.C1Preview

    Public Class PreviewTextToolBar
        Public ReadOnly Property Find As New ToolStripButton("Find")
        Public ReadOnly Property Hand As New ToolStripButton("Hand")
        Public ReadOnly Property SelectText As New ToolStripButton("Select")
        Public Property ToolTipFind As String
        Public Property ToolTipToolHand As String
        Public Property ToolTipToolTextSelect As String
    End Class

End Namespace

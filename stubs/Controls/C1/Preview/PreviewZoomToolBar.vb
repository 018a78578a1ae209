' Stands in for the Zoom tool bar of C1.Win.C1Preview.C1PrintPreviewControl.
Namespace C1.Win.C1Preview

    Public Class PreviewZoomToolBar
        Public ReadOnly Property ZoomIn As New ToolStripButton("+")
        Public ReadOnly Property ZoomOut As New ToolStripButton("-")
        Public ReadOnly Property ZoomTool As New ToolStripDropDownButton("Zoom")
        Public ReadOnly Property ZoomInTool As New ToolStripMenuItem("Zoom in")
        Public ReadOnly Property ZoomOutTool As New ToolStripMenuItem("Zoom out")
        Public Property ToolTipZoomIn As String
        Public Property ToolTipZoomOut As String
        Public Property ToolTipZoomTool As String
        Public Property ToolTipToolZoomIn As String
        Public Property ToolTipToolZoomOut As String
        Public Property ToolTipZoomFactor As String
    End Class

End Namespace

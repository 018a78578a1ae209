' Stands in for the Page (view mode) tool bar of C1.Win.C1Preview.C1PrintPreviewControl.
Namespace C1.Win.C1Preview

    Public Class PreviewPageToolBar
        Public ReadOnly Property [Single] As New ToolStripButton("Single")
        Public ReadOnly Property Continuous As New ToolStripButton("Continuous")
        Public ReadOnly Property Facing As New ToolStripButton("Facing")
        Public ReadOnly Property FacingContinuous As New ToolStripButton("Facing continuous")
        Public Property ToolTipViewSinglePage As String
        Public Property ToolTipViewContinuous As String
        Public Property ToolTipViewFacing As String
        Public Property ToolTipViewFacingContinuous As String
    End Class

End Namespace

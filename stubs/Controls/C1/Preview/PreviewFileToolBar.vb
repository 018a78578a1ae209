' Stands in for the File tool bar of C1.Win.C1Preview.C1PrintPreviewControl.
Namespace C1.Win.C1Preview

    Public Class PreviewFileToolBar
        Public ReadOnly Property Open As New ToolStripButton("Open")
        Public ReadOnly Property Save As New ToolStripButton("Save PDF")
        Public ReadOnly Property PageSetup As New ToolStripButton("Page setup")
        Public ReadOnly Property Print As New ToolStripButton("Print")
        Public ReadOnly Property Reflow As New ToolStripButton("Reflow")
        Public Property ToolTipFileOpen As String
        Public Property ToolTipFileSave As String
        Public Property ToolTipPageSetup As String
        Public Property ToolTipPrint As String
        Public Property ToolTipReflow As String
    End Class

End Namespace

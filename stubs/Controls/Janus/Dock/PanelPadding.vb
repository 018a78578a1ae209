' Stands in for the PanelPadding of Janus.Windows.UI.Dock.UIPanelManager: the space kept free
' around the docked panels of the container.
Namespace Janus.Windows.UI.Dock

    Public Class PanelPadding
        Public Property Left As Integer
        Public Property Top As Integer
        Public Property Right As Integer
        Public Property Bottom As Integer
    End Class

End Namespace

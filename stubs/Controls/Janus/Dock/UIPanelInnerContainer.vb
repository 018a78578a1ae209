' Stands in for Janus.Windows.UI.Dock.UIPanelInnerContainer: the client area of a UIPanel that
' holds the panel's controls.
Namespace Janus.Windows.UI.Dock

    Public Class UIPanelInnerContainer
        Inherits Panel
    End Class

End Namespace

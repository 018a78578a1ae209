' Stands in for the TabbedMdiSettings of Janus.Windows.UI.Dock.UIPanelManager.
Namespace Janus.Windows.UI.Dock

    Public Class TabbedMdiSettings
        Public Property GroupOrientation As MdiGroupOrientation
    End Class

End Namespace

' Stands in for the enums of Janus.Windows.UI.Dock (Janus dock panels) that the designers set.
Namespace Janus.Windows.UI.Dock

    Public Enum PanelVisualStyle
        Standard
        VS2005
        Office2003
        Office2007
    End Enum

    Public Enum PanelGroupStyle
        Tab
        OutlookNavigator
        HorizontalTiles
        VerticalTiles
    End Enum

    Public Enum PanelDockStyle
        Left
        Right
        Top
        Bottom
        Fill
    End Enum

    Public Enum MdiGroupOrientation
        Horizontal
        Vertical
    End Enum

End Namespace

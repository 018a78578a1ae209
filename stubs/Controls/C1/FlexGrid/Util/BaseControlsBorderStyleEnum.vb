' Stands in for C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum: the frame of the whole grid.
Namespace C1.Win.C1FlexGrid.Util.BaseControls

    Public Enum BorderStyleEnum
        None
        FixedSingle
        Fixed3D
        Light3D
    End Enum

End Namespace

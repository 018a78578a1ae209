' Stands in for the enums of C1.Win.C1FlexGrid (ComponentOne FlexGrid) that the forms use.
Namespace C1.Win.C1FlexGrid

    Public Enum TextAlignEnum
        LeftTop
        LeftCenter
        LeftBottom
        CenterTop
        CenterCenter
        CenterBottom
        RightTop
        RightCenter
        RightBottom
        GeneralTop
        GeneralCenter
        GeneralBottom
    End Enum

    ''' <summary>Which cells with equal neighbours are drawn as one.</summary>
    Public Enum AllowMergingEnum
        None
        Free
        FixedOnly
        Custom
    End Enum

    Public Enum AllowFreezingEnum
        None
        Columns
        Rows
        Both
    End Enum

    Public Enum AllowDraggingEnum
        None
        Columns
        Rows
        Both
    End Enum

    ''' <summary>Manual: the grid accepts drops and leaves them to the DragDrop handlers.</summary>
    Public Enum DropModeEnum
        None
        Manual
    End Enum

    Public Enum SelectionModeEnum
        [Default]
        Cell
        CellRange
        Row
        Column
        ListBox
    End Enum

    ''' <summary>Border of a cell style.</summary>
    Public Enum BorderStyleEnum
        None
        Flat
        [Double]
        Raised
        Inset
        Groove
        Fillet
        Dotted
    End Enum

    ''' <summary>Options of SaveExcel.</summary>
    <Flags>
    Public Enum FileFlags
        None = 0
        IncludeFixedCells = 1
        ExcludeEmptyRows = 2
        AsDisplayed = 4
        SaveMergedRanges = 8
        VisibleOnly = 16
        SelectedRowsOnly = 32
        NoFreezing = 64
    End Enum

End Namespace

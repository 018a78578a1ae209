' Stands in for the enums of C1.C1Report (ComponentOne Reports) that the report code sets.
Namespace C1.C1Report

    ''' <summary>Sections by their place in a report's Sections collection.</summary>
    Public Enum SectionTypeEnum
        Detail = 0
        Header = 1
        Footer = 2
        PageHeader = 3
        PageFooter = 4
    End Enum

    Public Enum FieldAlignEnum
        LeftTop
        CenterTop
        RightTop
        JustTop
        LeftMiddle
        CenterMiddle
        RightMiddle
        JustMiddle
        LeftBottom
        CenterBottom
        RightBottom
        JustBottom
        General
    End Enum

    Public Enum BorderStyleEnum
        Transparent
        Solid
        Dash
        Dot
        DashDot
        DashDotDot
    End Enum

    Public Enum LineSlantEnum
        NoSlant
        Up
        Down
    End Enum

    Public Enum TextDirectionEnum
        Normal
        Up
        Down
    End Enum

End Namespace

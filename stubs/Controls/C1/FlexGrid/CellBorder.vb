' Stands in for C1.Win.C1FlexGrid.CellBorder: the border colour and kind of a CellStyle.
Namespace C1.Win.C1FlexGrid

    Public Class CellBorder
        Private ReadOnly mOwner As CellStyle
        Private mColor As Color = SystemColors.ControlDark
        Private mStyle As BorderStyleEnum = BorderStyleEnum.Flat

        Friend Sub New(ByVal owner As CellStyle)
            mOwner = owner
        End Sub

        Public Property Color As Color
            Get
                Return mColor
            End Get
            Set(ByVal value As Color)
                mColor = value
                mOwner.Changed()
            End Set
        End Property

        Public Property Style As BorderStyleEnum
            Get
                Return mStyle
            End Get
            Set(ByVal value As BorderStyleEnum)
                mStyle = value
                mOwner.Changed()
            End Set
        End Property
    End Class

End Namespace

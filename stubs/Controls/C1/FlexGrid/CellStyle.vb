' Stands in for C1.Win.C1FlexGrid.CellStyle: colours, font, alignment and border given to grid cells.
' A property left unset (Nothing) falls back to the grid's Normal or Fixed style.
Namespace C1.Win.C1FlexGrid

    Public Class CellStyle
        Private ReadOnly mGrid As C1FlexGrid
        Private mBackColor As Color
        Private mForeColor As Color
        Private mFont As Font
        Private mTextAlign As TextAlignEnum?
        Private mWordWrap As Boolean?
        Private mFormat As String

        Friend Sub New(ByVal grid As C1FlexGrid, ByVal name As String)
            mGrid = grid
            Me.Name = name
            Border = New CellBorder(Me)
        End Sub

        Public ReadOnly Property Name As String
        Public ReadOnly Property Border As CellBorder

        Public Property BackColor As Color
            Get
                Return mBackColor
            End Get
            Set(ByVal value As Color)
                mBackColor = value
                Changed()
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return mForeColor
            End Get
            Set(ByVal value As Color)
                mForeColor = value
                Changed()
            End Set
        End Property

        Public Property Font As Font
            Get
                Return mFont
            End Get
            Set(ByVal value As Font)
                mFont = value
                Changed()
            End Set
        End Property

        Public Property TextAlign As TextAlignEnum
            Get
                Return If(mTextAlign, TextAlignEnum.GeneralCenter)
            End Get
            Set(ByVal value As TextAlignEnum)
                mTextAlign = value
                Changed()
            End Set
        End Property

        Public Property WordWrap As Boolean
            Get
                Return If(mWordWrap, False)
            End Get
            Set(ByVal value As Boolean)
                mWordWrap = value
                Changed()
            End Set
        End Property

        Public Property Format As String
            Get
                Return mFormat
            End Get
            Set(ByVal value As String)
                mFormat = value
                Changed()
            End Set
        End Property

        Friend Sub Changed()
            If mGrid IsNot Nothing Then mGrid.StyleChanged(Me)
        End Sub

        ''' <summary>Writes what this style sets onto a WinForms cell style.</summary>
        Friend Sub ApplyTo(ByVal target As DataGridViewCellStyle)
            If Not mBackColor.IsEmpty Then target.BackColor = mBackColor
            If Not mForeColor.IsEmpty Then target.ForeColor = mForeColor
            If mFont IsNot Nothing Then target.Font = mFont
            If mTextAlign.HasValue Then target.Alignment = ToAlignment(mTextAlign.Value)
            If mWordWrap.HasValue Then target.WrapMode = If(mWordWrap.Value, DataGridViewTriState.True, DataGridViewTriState.False)
            If mFormat IsNot Nothing Then target.Format = mFormat
        End Sub

        Friend Shared Function ToAlignment(ByVal align As TextAlignEnum) As DataGridViewContentAlignment
            Select Case align
                Case TextAlignEnum.LeftTop, TextAlignEnum.GeneralTop : Return DataGridViewContentAlignment.TopLeft
                Case TextAlignEnum.LeftBottom, TextAlignEnum.GeneralBottom : Return DataGridViewContentAlignment.BottomLeft
                Case TextAlignEnum.CenterTop : Return DataGridViewContentAlignment.TopCenter
                Case TextAlignEnum.CenterCenter : Return DataGridViewContentAlignment.MiddleCenter
                Case TextAlignEnum.CenterBottom : Return DataGridViewContentAlignment.BottomCenter
                Case TextAlignEnum.RightTop : Return DataGridViewContentAlignment.TopRight
                Case TextAlignEnum.RightCenter : Return DataGridViewContentAlignment.MiddleRight
                Case TextAlignEnum.RightBottom : Return DataGridViewContentAlignment.BottomRight
                ' General alignments all fall to the left here (GeneralCenter gives MiddleLeft)
                ' whatever the cell holds, unlike FlexGrid, which puts General numbers on the
                ' right and text on the left.
                Case Else : Return DataGridViewContentAlignment.MiddleLeft
            End Select
        End Function
    End Class

End Namespace

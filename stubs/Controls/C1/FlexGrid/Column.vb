' Stands in for C1.Win.C1FlexGrid.Column: one grid column (name, caption, width, visibility,
' alignment, format, merging). Width 0 hides the column as Visible = False does.
Namespace C1.Win.C1FlexGrid

    Public Class Column
        Private ReadOnly mGrid As C1FlexGrid
        Private mVisible As Boolean = True
        Private mWidth As Integer = -1
        Private mCaption As String
        Private mAllowMerging As Boolean

        Friend Sub New(ByVal grid As C1FlexGrid, ByVal dgvColumn As DataGridViewColumn, ByVal dataField As String)
            mGrid = grid
            Me.DgvColumn = dgvColumn
            Me.DataField = dataField
            mCaption = dataField
            Style = New CellStyle(grid, Nothing)
        End Sub

        Friend ReadOnly Property DgvColumn As DataGridViewColumn
        ''' <summary>The data column shown, Nothing for an unbound column.</summary>
        Friend ReadOnly Property DataField As String

        ''' <summary>The column's own style (for its scrollable cells).</summary>
        Public ReadOnly Property Style As CellStyle

        ''' <summary>
        ''' Style is made in the constructor, so it is never Nothing in this stub and StyleNew
        ''' returns that same object. In C1FlexGrid, Style is Nothing until StyleNew creates one.
        ''' </summary>
        Public ReadOnly Property StyleNew As CellStyle
            Get
                Return Style
            End Get
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return DgvColumn.Index
            End Get
        End Property

        Public Property Name As String
            Get
                Return DgvColumn.Name
            End Get
            Set(ByVal value As String)
                DgvColumn.Name = value
            End Set
        End Property

        ''' <summary>The text of the column in the first fixed row.</summary>
        Public Property Caption As String
            Get
                Return mCaption
            End Get
            Set(ByVal value As String)
                mCaption = value
                If mGrid.Rows.Fixed > 0 Then mGrid(0, Index) = value
            End Set
        End Property

        Friend ReadOnly Property DefaultCaption As String
            Get
                Return mCaption
            End Get
        End Property

        Public Property Width As Integer
            Get
                Return If(mWidth < 0, DgvColumn.Width, mWidth)
            End Get
            Set(ByVal value As Integer)
                mWidth = value
                ' DataGridView throws on a width below its MinimumWidth, so smaller widths are
                ' raised to it. Width still returns the value set: Width = 2 shows 5 under the
                ' default minimum but reads back 2.
                If value > 0 Then DgvColumn.Width = Math.Max(value, DgvColumn.MinimumWidth)
                UpdateVisible()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                mVisible = value
                UpdateVisible()
            End Set
        End Property

        Public Property AllowMerging As Boolean
            Get
                Return mAllowMerging
            End Get
            Set(ByVal value As Boolean)
                mAllowMerging = value
                mGrid.Invalidate()
            End Set
        End Property

        Public Property TextAlign As TextAlignEnum
            Get
                Return Style.TextAlign
            End Get
            Set(ByVal value As TextAlignEnum)
                Style.TextAlign = value
            End Set
        End Property

        Public Property Format As String
            Get
                Return Style.Format
            End Get
            Set(ByVal value As String)
                Style.Format = value
            End Set
        End Property

        Private Sub UpdateVisible()
            DgvColumn.Visible = mVisible AndAlso mWidth <> 0
        End Sub
    End Class

End Namespace

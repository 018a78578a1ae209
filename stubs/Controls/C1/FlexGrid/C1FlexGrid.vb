' Stands in for C1.Win.C1FlexGrid.C1FlexGrid (ComponentOne FlexGrid), built on a DataGridView in
' virtual mode. Grid cells are addressed (row, col) from the top-left, fixed (header) rows and
' columns included. Bound to a DataView or DataTable, the grid shows the fixed rows, then one row
' per data row, and the fixed columns, then one column per data column; reading or writing a data
' cell reads or writes the data row. Other cells (headers, numbering, unbound grids) keep their own
' values. Equal neighbouring cells are drawn merged as AllowMerging and the rows' and columns'
' AllowMerging say.
Imports System.ComponentModel
Imports System.IO

Namespace C1.Win.C1FlexGrid

    ''' <summary>
    ''' Unlike the library grid, which is not a DataGridView, this class keeps every DataGridView
    ''' member that is not shadowed here public, and those members act directly on the underlying
    ''' view.
    ''' </summary>
    Public Class C1FlexGrid
        Inherits DataGridView

        Private ReadOnly mColumns As New List(Of Column)
        Private ReadOnly mCells As New Dictionary(Of Point, Object)
        Private ReadOnly mCellStyles As New Dictionary(Of Point, CellStyle)
        Private ReadOnly mRowHeights As New Dictionary(Of Integer, Integer)
        Private mFixedRows As Integer = 1
        Private mFixedCols As Integer = 1
        Private mFrozenCols As Integer
        Private mDefaultRowHeight As Integer = 20
        Private mDataSource As Object
        Private mView As DataView
        Private mAllowMerging As AllowMergingEnum = AllowMergingEnum.None
        Private mAllowMergingFixed As AllowMergingEnum = AllowMergingEnum.None
        Private mSelectionMode As SelectionModeEnum = SelectionModeEnum.Default
        Private mBorderStyle As Util.BaseControls.BorderStyleEnum = Util.BaseControls.BorderStyleEnum.Fixed3D
        Private mDropMode As DropModeEnum
        Private mAllowDragging As AllowDraggingEnum = AllowDraggingEnum.Columns

        Public Sub New()
            VirtualMode = True
            RowHeadersVisible = False
            ColumnHeadersVisible = False
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            AllowUserToResizeRows = False
            BackgroundColor = SystemColors.Window
            RowTemplate.Height = mDefaultRowHeight
            Styles = New CellStyleCollection(Me)
            Styles.Fixed.BackColor = SystemColors.Control
            Cols = New ColumnCollection(Me)
            Rows = New RowCollection(Me)
            SetColumnCount(10)
            SetRowCount(50)
        End Sub

#Region "Members the forms use"
        Public ReadOnly Property Cols As ColumnCollection
        Public Shadows ReadOnly Property Rows As RowCollection
        Public ReadOnly Property Styles As CellStyleCollection
        ''' <summary>
        ''' AllowFreezing is only stored here and changes nothing, whereas in the library it lets
        ''' the user freeze rows or columns by dragging.
        ''' </summary>
        Public Property AllowFreezing As AllowFreezingEnum
        ''' <summary>Style text the designer keeps in the form's resources; the styles here are set in code.</summary>
        Public Property StyleInfo As String

        ''' <summary>The cell value at (row, col); a data cell reads the bound row (DBNull when empty).</summary>
        Default Public Shadows Property Item(ByVal row As Integer, ByVal col As Integer) As Object
            Get
                CheckCell(row, col)
                Return GetCell(row, col)
            End Get
            Set(ByVal value As Object)
                CheckCell(row, col)
                SetCell(row, col, value)
            End Set
        End Property

        Default Public Shadows Property Item(ByVal row As Integer, ByVal colName As String) As Object
            Get
                Return Item(row, ColumnIndex(colName))
            End Get
            Set(ByVal value As Object)
                Item(row, ColumnIndex(colName)) = value
            End Set
        End Property

        ''' <summary>The DataView or DataTable shown, as it was given.</summary>
        Public Shadows Property DataSource As Object
            Get
                Return mDataSource
            End Get
            Set(ByVal value As Object)
                Bind(value)
            End Set
        End Property

        ''' <summary>The row of the current cell, -1 when there is none.</summary>
        Public ReadOnly Property Row As Integer
            Get
                Return If(CurrentCell Is Nothing, -1, CurrentCell.RowIndex)
            End Get
        End Property

        ''' <summary>The selected block (its first and last row and column).</summary>
        Public ReadOnly Property Selection As CellRange
            Get
                Dim top As Integer = Integer.MaxValue, left As Integer = Integer.MaxValue
                Dim bottom As Integer = -1, right As Integer = -1
                For Each c As DataGridViewCell In SelectedCells
                    top = Math.Min(top, c.RowIndex) : bottom = Math.Max(bottom, c.RowIndex)
                    left = Math.Min(left, c.ColumnIndex) : right = Math.Max(right, c.ColumnIndex)
                Next
                If bottom < 0 Then
                    Dim r As Integer = Row
                    Dim c As Integer = If(CurrentCell Is Nothing, -1, CurrentCell.ColumnIndex)
                    Return New CellRange(r, c, r, c)
                End If
                Return New CellRange(top, left, bottom, right)
            End Get
        End Property

        Public Property AllowEditing As Boolean
            Get
                Return Not [ReadOnly]
            End Get
            Set(ByVal value As Boolean)
                [ReadOnly] = Not value
            End Set
        End Property

        Public Property AllowMerging As AllowMergingEnum
            Get
                Return mAllowMerging
            End Get
            Set(ByVal value As AllowMergingEnum)
                mAllowMerging = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Merging of the fixed cells, on top of AllowMerging.</summary>
        Public Property AllowMergingFixed As AllowMergingEnum
            Get
                Return mAllowMergingFixed
            End Get
            Set(ByVal value As AllowMergingEnum)
                mAllowMergingFixed = value
                Invalidate()
            End Set
        End Property

        Public Property AllowDragging As AllowDraggingEnum
            Get
                Return mAllowDragging
            End Get
            Set(ByVal value As AllowDraggingEnum)
                mAllowDragging = value
                ' Only column dragging is honoured here: Both lets the user reorder columns but
                ' never rows, while the library also lets rows be dragged.
                AllowUserToOrderColumns = (value = AllowDraggingEnum.Columns OrElse value = AllowDraggingEnum.Both)
            End Set
        End Property

        ''' <summary>Manual lets things be dropped on the grid; the form's DragDrop handler does the rest.</summary>
        Public Property DropMode As DropModeEnum
            Get
                Return mDropMode
            End Get
            Set(ByVal value As DropModeEnum)
                mDropMode = value
                AllowDrop = (value <> DropModeEnum.None)
            End Set
        End Property

        Public Shadows Property SelectionMode As SelectionModeEnum
            Get
                Return mSelectionMode
            End Get
            Set(ByVal value As SelectionModeEnum)
                mSelectionMode = value
                Select Case value
                    Case SelectionModeEnum.Row, SelectionModeEnum.ListBox
                        MyBase.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                    Case Else
                        MyBase.SelectionMode = DataGridViewSelectionMode.CellSelect
                End Select
                MultiSelect = (value <> SelectionModeEnum.Cell)
            End Set
        End Property

        Public Shadows Property BorderStyle As Util.BaseControls.BorderStyleEnum
            Get
                Return mBorderStyle
            End Get
            Set(ByVal value As Util.BaseControls.BorderStyleEnum)
                mBorderStyle = value
                Select Case value
                    Case Util.BaseControls.BorderStyleEnum.None : MyBase.BorderStyle = System.Windows.Forms.BorderStyle.None
                    Case Util.BaseControls.BorderStyleEnum.FixedSingle : MyBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                    Case Else : MyBase.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
                End Select
            End Set
        End Property

        Public Sub SetCellStyle(ByVal row As Integer, ByVal col As Integer, ByVal style As CellStyle)
            CheckCell(row, col)
            If style Is Nothing Then mCellStyles.Remove(New Point(col, row)) Else mCellStyles(New Point(col, row)) = style
            InvalidateCell(col, row)
        End Sub

        ''' <summary>The cell under a point of the grid's client area.</summary>
        Public Shadows Function HitTest(ByVal x As Integer, ByVal y As Integer) As Global.C1.Win.C1FlexGrid.HitTestInfo
            Dim h As DataGridView.HitTestInfo = MyBase.HitTest(x, y)
            Return New Global.C1.Win.C1FlexGrid.HitTestInfo(h.RowIndex, h.ColumnIndex)
        End Function

        ''' <summary>
        ''' Writes the grid's cells to an Excel workbook (Office Open XML, whatever the file's
        ''' extension), one sheet named sheetName. Fixed cells go in with IncludeFixedCells, hidden
        ''' columns stay out with VisibleOnly.
        ''' </summary>
        Public Sub SaveExcel(ByVal fileName As String, ByVal sheetName As String, ByVal flags As FileFlags)
            Dim firstRow As Integer = If((flags And FileFlags.IncludeFixedCells) <> 0, 0, mFixedRows)
            Dim firstCol As Integer = If((flags And FileFlags.IncludeFixedCells) <> 0, 0, mFixedCols)
            Using wb As New ClosedXML.Excel.XLWorkbook()
                Dim ws As ClosedXML.Excel.IXLWorksheet = wb.Worksheets.Add(If(String.IsNullOrEmpty(sheetName), "Sheet1", sheetName))
                Dim outCol As Integer = 0
                For c As Integer = firstCol To mColumns.Count - 1
                    If (flags And FileFlags.VisibleOnly) <> 0 AndAlso Not MyBase.Columns(c).Visible Then Continue For
                    outCol += 1
                    ws.Column(outCol).Width = Math.Max(MyBase.Columns(c).Width / 7.0, 2)
                    Dim outRow As Integer = 0
                    For r As Integer = firstRow To RowCount - 1
                        outRow += 1
                        Dim v As Object = GetCell(r, c)
                        If v Is Nothing OrElse IsDBNull(v) Then Continue For
                        If TypeOf v Is String Then
                            ws.Cell(outRow, outCol).SetValue(CStr(v))
                        Else
                            ws.Cell(outRow, outCol).Value = v
                        End If
                    Next
                Next
                Using fs As New FileStream(fileName, FileMode.Create)
                    wb.SaveAs(fs)
                End Using
            End Using
        End Sub
#End Region

#Region "Model"
        Friend ReadOnly Property ColumnList As List(Of Column)
            Get
                Return mColumns
            End Get
        End Property

        Friend ReadOnly Property RowMerging As New HashSet(Of Integer)

        Friend ReadOnly Property FixedRows As Integer
            Get
                Return mFixedRows
            End Get
        End Property

        Friend ReadOnly Property FixedCols As Integer
            Get
                Return mFixedCols
            End Get
        End Property

        Friend Property FrozenCols As Integer
            Get
                Return mFrozenCols
            End Get
            Set(ByVal value As Integer)
                mFrozenCols = value
                ApplyFrozenCols()
            End Set
        End Property

        Friend Property DefaultRowHeight As Integer
            Get
                Return mDefaultRowHeight
            End Get
            Set(ByVal value As Integer)
                mDefaultRowHeight = value
                RowTemplate.Height = Math.Max(value, 2)
                ApplyRowLayout()
            End Set
        End Property

        Private Function ColumnIndex(ByVal name As String) As Integer
            Dim i As Integer = Cols.IndexOf(name)
            If i < 0 Then Throw New ArgumentException("Column '" & name & "' not found.")
            Return i
        End Function

        Private Sub CheckCell(ByVal row As Integer, ByVal col As Integer)
            If row < 0 OrElse row >= RowCount Then Throw New IndexOutOfRangeException("Invalid row index " & row & ".")
            If col < 0 OrElse col >= mColumns.Count Then Throw New IndexOutOfRangeException("Invalid column index " & col & ".")
        End Sub

        Private Function DataRowAt(ByVal row As Integer) As DataRowView
            If mView Is Nothing OrElse row < mFixedRows OrElse row - mFixedRows >= mView.Count Then Return Nothing
            Return mView(row - mFixedRows)
        End Function

        Friend Function GetCell(ByVal row As Integer, ByVal col As Integer) As Object
            Dim field As String = If(col < mColumns.Count, mColumns(col).DataField, Nothing)
            If field IsNot Nothing Then
                Dim drv As DataRowView = DataRowAt(row)
                If drv IsNot Nothing Then Return drv(field)
            End If
            Dim v As Object = Nothing
            If mCells.TryGetValue(New Point(col, row), v) Then Return v
            If row = 0 AndAlso mFixedRows > 0 AndAlso col < mColumns.Count Then Return mColumns(col).DefaultCaption
            Return Nothing
        End Function

        Friend Sub SetCell(ByVal row As Integer, ByVal col As Integer, ByVal value As Object)
            Dim field As String = mColumns(col).DataField
            Dim drv As DataRowView = If(field Is Nothing, Nothing, DataRowAt(row))
            If drv IsNot Nothing Then
                drv(field) = If(value Is Nothing OrElse (TypeOf value Is String AndAlso CStr(value) = "" AndAlso drv.Row.Table.Columns(field).DataType IsNot GetType(String)), DBNull.Value, value)
            Else
                mCells(New Point(col, row)) = value
            End If
            If row < RowCount AndAlso col < ColumnCount Then InvalidateCell(col, row)
        End Sub

        Private Function NewColumn(ByVal name As String, ByVal dataField As String, ByVal valueType As Type) As Column
            Dim dc As New DataGridViewTextBoxColumn
            dc.Name = name
            dc.SortMode = DataGridViewColumnSortMode.NotSortable
            dc.MinimumWidth = 2
            dc.Width = 75
            If valueType IsNot Nothing Then dc.ValueType = valueType
            Return New Column(Me, dc, dataField)
        End Function

        ''' <summary>Rebuilds the columns: the fixed ones, then one per data column (or up to count unbound).</summary>
        Private Sub RebuildColumns(ByVal table As DataTable, ByVal count As Integer)
            MyBase.Rows.Clear()
            MyBase.Columns.Clear()
            mColumns.Clear()
            mCells.Clear()
            mCellStyles.Clear()
            If table IsNot Nothing Then
                For i As Integer = 0 To mFixedCols - 1
                    mColumns.Add(NewColumn("", Nothing, Nothing))
                Next
                For Each dc As DataColumn In table.Columns
                    mColumns.Add(NewColumn(dc.ColumnName, dc.ColumnName, dc.DataType))
                Next
            Else
                For i As Integer = 0 To count - 1
                    mColumns.Add(NewColumn("", Nothing, Nothing))
                Next
            End If
            MyBase.Columns.AddRange(mColumns.Select(Function(c) c.DgvColumn).ToArray())
            ApplyFrozenCols()
        End Sub

        ''' <summary>
        ''' Only a DataView or a DataTable is bound here. Any other source, such as a DataSet, a
        ''' list or an array, which the library would bind, leaves the grid unbound, showing just
        ''' the fixed rows and columns.
        ''' </summary>
        Private Sub Bind(ByVal value As Object)
            If mView IsNot Nothing Then RemoveHandler mView.ListChanged, AddressOf DataListChanged
            mDataSource = value
            If TypeOf value Is DataView Then
                mView = DirectCast(value, DataView)
            ElseIf TypeOf value Is DataTable Then
                mView = DirectCast(value, DataTable).DefaultView
            Else
                mView = Nothing
            End If
            If mView IsNot Nothing Then
                RebuildColumns(mView.Table, 0)
                AddHandler mView.ListChanged, AddressOf DataListChanged
                SyncRowCount()
            Else
                RebuildColumns(Nothing, mFixedCols)
                SetRowCount(mFixedRows)
            End If
        End Sub

        Private Sub DataListChanged(ByVal sender As Object, ByVal e As ListChangedEventArgs)
            If e.ListChangedType = ListChangedType.ItemChanged Then
                If e.NewIndex + mFixedRows < RowCount Then InvalidateRow(e.NewIndex + mFixedRows)
            ElseIf e.ListChangedType = ListChangedType.PropertyDescriptorAdded OrElse e.ListChangedType = ListChangedType.PropertyDescriptorDeleted Then
                Bind(mDataSource)
            Else
                SyncRowCount()
            End If
        End Sub

        Private Sub SyncRowCount()
            SetRowCountCore(mFixedRows + mView.Count)
            Invalidate()
        End Sub

        Friend Sub SetRowCount(ByVal value As Integer)
            If mView IsNot Nothing Then Return
            SetRowCountCore(value)
        End Sub

        Private Sub SetRowCountCore(ByVal value As Integer)
            If mColumns.Count = 0 Then value = 0
            If RowCount <> value Then MyBase.RowCount = value
            ApplyRowLayout()
        End Sub

        Friend Sub SetColumnCount(ByVal value As Integer)
            If mView IsNot Nothing Then Return
            Dim rowsBefore As Integer = RowCount
            If mColumns.Count = 0 Then
                RebuildColumns(Nothing, value)
                SetRowCountCore(rowsBefore)
                Return
            End If
            While mColumns.Count > value
                MyBase.Columns.Remove(mColumns(mColumns.Count - 1).DgvColumn)
                mColumns.RemoveAt(mColumns.Count - 1)
            End While
            While mColumns.Count < value
                Dim c As Column = NewColumn("", Nothing, Nothing)
                mColumns.Add(c)
                MyBase.Columns.Add(c.DgvColumn)
            End While
            If mColumns.Count = 0 Then SetRowCountCore(0)
            ApplyFrozenCols()
        End Sub

        Friend Sub SetFixedRows(ByVal value As Integer)
            mFixedRows = value
            If mView IsNot Nothing Then
                SyncRowCount()
            ElseIf RowCount < value Then
                SetRowCountCore(value)
            Else
                ApplyRowLayout()
            End If
            Invalidate()
        End Sub

        Friend Sub SetFixedCols(ByVal value As Integer)
            If value = mFixedCols Then Return
            mFixedCols = value
            If mView IsNot Nothing Then
                Bind(mDataSource)
            Else
                If mColumns.Count < value Then SetColumnCount(value)
                ApplyFrozenCols()
            End If
            Invalidate()
        End Sub

        Friend Function GetRowHeight(ByVal index As Integer) As Integer
            Dim h As Integer
            If mRowHeights.TryGetValue(index, h) Then Return h
            Return -1
        End Function

        Friend Sub SetRowHeight(ByVal index As Integer, ByVal value As Integer)
            If value < 0 Then mRowHeights.Remove(index) Else mRowHeights(index) = value
            If index < RowCount Then MyBase.Rows(index).Height = If(value < 0, Math.Max(mDefaultRowHeight, 2), Math.Max(value, 2))
        End Sub

        ''' <summary>Freezes the fixed rows at the top and gives each row its height.</summary>
        Private Sub ApplyRowLayout()
            For i As Integer = 0 To RowCount - 1
                Dim r As DataGridViewRow = MyBase.Rows(i)
                r.Frozen = (i < mFixedRows)
                Dim h As Integer = GetRowHeight(i)
                r.Height = Math.Max(If(h < 0, mDefaultRowHeight, h), 2)
            Next
        End Sub

        Private Sub ApplyFrozenCols()
            For i As Integer = 0 To MyBase.Columns.Count - 1
                MyBase.Columns(i).Frozen = (i < mFixedCols + mFrozenCols)
            Next
        End Sub

        Friend Sub StyleChanged(ByVal style As CellStyle)
            If style Is Styles.Normal Then GridColor = style.Border.Color
            Invalidate()
        End Sub

        Private Function IsFixed(ByVal row As Integer, ByVal col As Integer) As Boolean
            Return row < mFixedRows OrElse col < mFixedCols
        End Function
#End Region

#Region "Showing the cells"
        Protected Overrides Sub OnCellValueNeeded(ByVal e As DataGridViewCellValueEventArgs)
            If e.RowIndex < RowCount AndAlso e.ColumnIndex < mColumns.Count Then e.Value = GetCell(e.RowIndex, e.ColumnIndex)
            MyBase.OnCellValueNeeded(e)
        End Sub

        Protected Overrides Sub OnCellValuePushed(ByVal e As DataGridViewCellValueEventArgs)
            SetCell(e.RowIndex, e.ColumnIndex, e.Value)
            MyBase.OnCellValuePushed(e)
        End Sub

        Protected Overrides Sub OnCellBeginEdit(ByVal e As DataGridViewCellCancelEventArgs)
            If IsFixed(e.RowIndex, e.ColumnIndex) Then e.Cancel = True
            MyBase.OnCellBeginEdit(e)
        End Sub

        Protected Overrides Sub OnDataError(ByVal displayErrorDialogIfNoHandler As Boolean, ByVal e As DataGridViewDataErrorEventArgs)
            MyBase.OnDataError(False, e)
        End Sub

        Protected Overrides Sub OnBackColorChanged(ByVal e As EventArgs)
            MyBase.OnBackColorChanged(e)
            BackgroundColor = BackColor
        End Sub

        ''' <summary>Normal or Fixed style, then the column's style (scrollable cells), then the cell's own.</summary>
        Protected Overrides Sub OnCellFormatting(ByVal e As DataGridViewCellFormattingEventArgs)
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso e.ColumnIndex < mColumns.Count Then
                Dim fixedCell As Boolean = IsFixed(e.RowIndex, e.ColumnIndex)
                Styles.Normal.ApplyTo(e.CellStyle)
                If fixedCell Then
                    Styles.Fixed.ApplyTo(e.CellStyle)
                    e.CellStyle.SelectionBackColor = e.CellStyle.BackColor
                    e.CellStyle.SelectionForeColor = e.CellStyle.ForeColor
                Else
                    mColumns(e.ColumnIndex).Style.ApplyTo(e.CellStyle)
                End If
                Dim own As CellStyle = Nothing
                If mCellStyles.TryGetValue(New Point(e.ColumnIndex, e.RowIndex), own) Then own.ApplyTo(e.CellStyle)
            End If
            MyBase.OnCellFormatting(e)
        End Sub

        ''' <summary>
        ''' Scrollable cells merge here only under Free, and Custom merges nothing, whereas the
        ''' library also merges scrollable cells under its restricted merging modes and lets an
        ''' override decide the merged range under Custom.
        ''' </summary>
        Private Function CanMerge(ByVal row As Integer, ByVal col As Integer) As Boolean
            If IsFixed(row, col) Then
                If mAllowMergingFixed <> AllowMergingEnum.None AndAlso mAllowMergingFixed <> AllowMergingEnum.Custom Then Return True
                Return mAllowMerging <> AllowMergingEnum.None AndAlso mAllowMerging <> AllowMergingEnum.Custom
            End If
            Return mAllowMerging = AllowMergingEnum.Free
        End Function

        Private Function CellText(ByVal row As Integer, ByVal col As Integer) As String
            Dim v As Object = GetCell(row, col)
            Return If(v Is Nothing OrElse IsDBNull(v), "", Convert.ToString(v))
        End Function

        ''' <summary>
        ''' The block of equal cells drawn as one with (row, col): along the row when the row may
        ''' merge, else down the column when the column may merge. Hidden columns are passed over.
        ''' </summary>
        Private Function MergedRange(ByVal row As Integer, ByVal col As Integer) As Rectangle
            Dim one As New Rectangle(col, row, 1, 1)
            If Not CanMerge(row, col) Then Return one
            Dim text As String = CellText(row, col)
            If text = "" Then Return one
            If RowMerging.Contains(row) Then
                Dim l As Integer = col, r As Integer = col
                Dim k As Integer = col - 1
                While k >= 0
                    If MyBase.Columns(k).Visible Then
                        If Not CanMerge(row, k) OrElse CellText(row, k) <> text Then Exit While
                        l = k
                    End If
                    k -= 1
                End While
                k = col + 1
                While k < mColumns.Count
                    If MyBase.Columns(k).Visible Then
                        If Not CanMerge(row, k) OrElse CellText(row, k) <> text Then Exit While
                        r = k
                    End If
                    k += 1
                End While
                If r > l Then Return New Rectangle(l, row, r - l + 1, 1)
            End If
            If mColumns(col).AllowMerging Then
                Dim t As Integer = row, b As Integer = row
                While t > 0 AndAlso CanMerge(t - 1, col) AndAlso IsFixed(t - 1, col) = IsFixed(row, col) AndAlso CellText(t - 1, col) = text
                    t -= 1
                End While
                While b < RowCount - 1 AndAlso CanMerge(b + 1, col) AndAlso IsFixed(b + 1, col) = IsFixed(row, col) AndAlso CellText(b + 1, col) = text
                    b += 1
                End While
                If b > t Then Return New Rectangle(col, t, 1, b - t + 1)
            End If
            Return one
        End Function

        ''' <summary>Draws a cell of a merged block: each cell paints its part of the whole block.</summary>
        Protected Overrides Sub OnCellPainting(ByVal e As DataGridViewCellPaintingEventArgs)
            MyBase.OnCellPainting(e)
            If e.Handled OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse e.ColumnIndex >= mColumns.Count Then Return
            Dim rng As Rectangle = MergedRange(e.RowIndex, e.ColumnIndex)
            If rng.Width = 1 AndAlso rng.Height = 1 Then Return
            Dim b As Rectangle = e.CellBounds
            For c As Integer = rng.Left To rng.Right - 1
                If c = e.ColumnIndex OrElse Not MyBase.Columns(c).Visible Then Continue For
                If c < e.ColumnIndex Then b.X -= MyBase.Columns(c).Width
                b.Width += MyBase.Columns(c).Width
            Next
            For r As Integer = rng.Top To rng.Bottom - 1
                If r = e.RowIndex Then Continue For
                If r < e.RowIndex Then b.Y -= MyBase.Rows(r).Height
                b.Height += MyBase.Rows(r).Height
            Next
            Dim g As Graphics = e.Graphics
            Dim oldClip As Region = g.Clip
            g.SetClip(e.CellBounds)
            Dim selected As Boolean = (e.State And DataGridViewElementStates.Selected) <> 0
            Using back As New SolidBrush(If(selected, e.CellStyle.SelectionBackColor, e.CellStyle.BackColor))
                g.FillRectangle(back, b)
            End Using
            Dim flags As TextFormatFlags = TextFormatFlags.VerticalCenter Or TextFormatFlags.HorizontalCenter Or TextFormatFlags.WordBreak
            Select Case e.CellStyle.Alignment
                Case DataGridViewContentAlignment.MiddleLeft, DataGridViewContentAlignment.TopLeft, DataGridViewContentAlignment.BottomLeft
                    flags = TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.WordBreak
                Case DataGridViewContentAlignment.MiddleRight, DataGridViewContentAlignment.TopRight, DataGridViewContentAlignment.BottomRight
                    flags = TextFormatFlags.VerticalCenter Or TextFormatFlags.Right Or TextFormatFlags.WordBreak
            End Select
            TextRenderer.DrawText(g, Convert.ToString(e.FormattedValue), e.CellStyle.Font, b, If(selected, e.CellStyle.SelectionForeColor, e.CellStyle.ForeColor), flags)
            Using pen As New Pen(GridColor)
                g.DrawLine(pen, b.Left, b.Bottom - 1, b.Right - 1, b.Bottom - 1)
                g.DrawLine(pen, b.Right - 1, b.Top, b.Right - 1, b.Bottom - 1)
            End Using
            g.Clip = oldClip
            e.Handled = True
        End Sub
#End Region
    End Class

End Namespace

Imports System.Reflection

''' <summary>
''' The steps of a marks form's AutoTest, run with fixed marks: each grid row's edit is committed
''' as a person's typing is (the AutoTest helpers leave the DataRowView edits pending, which Mono
''' does not commit as .NET does, so a save may miss rows).
''' </summary>
Friend Module NhapLuoi
    ''' <summary>Calls a form's own method: an event handler with (Nothing, EventArgs.Empty), else with no arguments.</summary>
    Friend Sub Goi(ByVal f As Form, ByVal Ten As String)
        Dim m As MethodInfo = f.GetType().GetMethod(Ten, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
        m.Invoke(f, If(m.GetParameters().Length = 2, New Object() {Nothing, EventArgs.Empty}, Nothing))
    End Sub

    ''' <summary>Sets a field of a form (Loader and the like).</summary>
    Friend Sub Dat(ByVal f As Form, ByVal Ten As String, ByVal Gia_tri As Object)
        f.GetType().GetField(Ten, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).SetValue(f, Gia_tri)
    End Sub

    ''' <summary>Types a value into the given columns of every row of a mark grid, row by row.</summary>
    Friend Sub Ghi(ByVal g As DataGridView, ByVal Gia_tri As Func(Of DataRowView, Object), ByVal ParamArray Cot() As String)
        Dim dv As DataView = CType(g.DataSource, DataView)
        For i As Integer = 0 To dv.Count - 1
            For Each c As String In Cot
                dv(i)(c) = Gia_tri(dv(i))
            Next
            dv(i).EndEdit()
        Next
    End Sub

    ''' <summary>Types a value into the given columns of every row through the grid's cells (raising the grid's
    ''' change events, as typing does), each row's edit committed.</summary>
    Friend Sub Go(ByVal g As DataGridView, ByVal Gia_tri As Func(Of DataRowView, Object), ByVal ParamArray Cot() As String)
        For Each r As DataGridViewRow In g.Rows
            For Each c As String In Cot
                r.Cells(c).Value = Gia_tri(CType(r.DataBoundItem, DataRowView))
            Next
            CType(r.DataBoundItem, DataRowView).EndEdit()
        Next
    End Sub

    ''' <summary>Clicks the cell of a grid's row bound to column Cot with the left button, as a person's click reaches the grid.</summary>
    Friend Sub Bam(ByVal g As DataGridView, ByVal Hang As Integer, ByVal Cot As String)
        g.Focus()
        Dim r As Rectangle = g.GetCellDisplayRectangle(g.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.DataPropertyName = Cot).Index, Hang, False)
        Dim m As New MouseEventArgs(MouseButtons.Left, 1, r.X + r.Width \ 2, r.Y + r.Height \ 2, 0)
        For Each Ten As String In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            g.GetType().GetMethod(Ten, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(g, {m})
        Next
    End Sub

    ''' <summary>What a grid shows in a column, row by row ("" for an empty cell, else the number with one decimal).</summary>
    Friend Function Hien(ByVal g As DataGridView, ByVal Cot As String) As String
        Return String.Join(" ", g.Rows.Cast(Of DataGridViewRow)().Select(Function(r) If(IsNumeric(r.Cells(Cot).Value), CDbl(r.Cells(Cot).Value).ToString("0.0", Globalization.CultureInfo.InvariantCulture), "")))
    End Function

    ''' <summary>The component-mark columns (TP + ID_thanh_phan) of a mark grid that the form shows.</summary>
    Friend Function Cot_thanh_phan(ByVal g As DataGridView) As String()
        Return g.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.DataPropertyName.StartsWith("TP") AndAlso c.Visible).Select(Function(c) c.DataPropertyName).ToArray()
    End Function
End Module

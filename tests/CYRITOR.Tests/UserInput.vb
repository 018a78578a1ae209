Imports System.Reflection

''' <summary>
''' A user's mouse and keyboard, as the X server hands them to a control: the window messages go
''' through the control's own message handler, and keys go to the control that has the focus.
''' </summary>
Public NotInheritable Class UserInput
    Private Shared Sub Send(ByVal c As Control, ByVal msg As Integer, ByVal w As Integer, ByVal l As Integer)
        Dim m As System.Windows.Forms.Message = System.Windows.Forms.Message.Create(c.Handle, msg, New IntPtr(w), New IntPtr(l))
        GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {m})
        Application.DoEvents()
    End Sub

    ''' <summary>A left click at p; the control clicked takes the focus first, as under X.</summary>
    Public Shared Sub Click(ByVal c As Control, ByVal p As Point)
        c.Focus()
        Send(c, &H201, 1, (p.Y << 16) Or p.X)
        Send(c, &H202, 0, (p.Y << 16) Or p.X)
    End Sub

    Public Shared Sub ClickCell(ByVal grd As DataGridView, ByVal Column As String, ByVal Row As Integer)
        Dim r As Rectangle = grd.GetCellDisplayRectangle(grd.Columns(Column).Index, Row, False)
        Click(grd, New Point(r.X + r.Width \ 2, r.Y + r.Height \ 2))
    End Sub

    ''' <summary>Clicks the cell in Column of the row whose cell in that column shows Text.</summary>
    Public Shared Sub ClickCell(ByVal grd As DataGridView, ByVal Column As String, ByVal Text As String)
        ClickCell(grd, Column, RowOf(grd, Column, Text))
    End Sub

    ''' <summary>The index of the row of grd whose cell in Column shows Text.</summary>
    Public Shared Function RowOf(ByVal grd As DataGridView, ByVal Column As String, ByVal Text As String) As Integer
        Return grd.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells(Column).FormattedValue.ToString = Text).Index
    End Function

    Public Shared Sub ClickTab(ByVal tc As TabControl, ByVal Page As TabPage)
        Dim r As Rectangle = tc.GetTabRect(tc.TabPages.IndexOf(Page))
        Click(tc, New Point(r.X + r.Width \ 2, r.Y + r.Height \ 2))
    End Sub

    ''' <summary>A key (Delete, say) pressed and let go on c, which takes the focus first.</summary>
    Public Shared Sub Key(ByVal c As Control, ByVal k As Keys)
        c.Focus()
        Send(c, &H100, k, 0)
        Send(c, &H101, k, 0)
    End Sub

    ''' <summary>Types text, each key to whichever control of frm has the focus at that moment.</summary>
    Public Shared Sub Type(ByVal frm As Form, ByVal Text As String)
        For Each ch As Char In Text
            Dim c As Control = Focused(frm)
            Send(c, &H100, AscW(Char.ToUpper(ch)), 0)
            Send(c, &H102, AscW(ch), 0)
            Send(c, &H101, AscW(Char.ToUpper(ch)), 0)
        Next
    End Sub

    Private Shared Function Focused(ByVal c As Control) As Control
        If c.Focused Then Return c
        For Each x As Control In c.Controls
            Dim f As Control = Focused(x)
            If f IsNot Nothing Then Return f
        Next
        Return Nothing
    End Function
End Class

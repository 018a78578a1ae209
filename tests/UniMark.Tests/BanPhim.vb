Imports System.Reflection

''' <summary>A user's mouse and keys on a control, as the X server hands them over: the window messages go
''' through the control's own message handler.</summary>
Friend Module BanPhim
    Private Sub Gui(ByVal c As Control, ByVal msg As Integer, ByVal w As Integer, ByVal l As Integer)
        GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {Message.Create(c.Handle, msg, New IntPtr(w), New IntPtr(l))})
        Application.DoEvents()
    End Sub

    ''' <summary>A left click at (x, y) of the control, which takes the focus first.</summary>
    Friend Sub Nhan(ByVal c As Control, ByVal x As Integer, ByVal y As Integer)
        c.Focus()
        Gui(c, &H201, 1, (y << 16) Or x)
        Gui(c, &H202, 0, (y << 16) Or x)
    End Sub

    ''' <summary>Types the text into the control; "›" stands for the Right arrow key.</summary>
    Friend Sub Danh(ByVal c As Control, ByVal Text As String)
        For Each ch As Char In Text
            Dim k As Integer = If(ch = "›"c, Keys.Right, AscW(Char.ToUpper(ch)))
            Gui(c, &H100, k, 0)
            If ch <> "›"c Then Gui(c, &H102, AscW(ch), 0)
            Gui(c, &H101, k, 0)
        Next
    End Sub

    ''' <summary>A date typed into a picker with a tick box, as a user does: the box ticked, then day › month › year.</summary>
    Friend Sub GoNgay(ByVal d As DateTimePicker, ByVal Ngay As Date)
        If d.ShowCheckBox AndAlso Not d.Checked Then Nhan(d, 8, d.Height \ 2)
        Nhan(d, 30, d.Height \ 2)
        Danh(d, Ngay.ToString("dd") & "›" & Ngay.ToString("MM") & "›" & Ngay.ToString("yyyy"))
    End Sub
End Module

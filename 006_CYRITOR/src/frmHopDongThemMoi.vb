' Paints the form's background as a vertical gradient between the shared colors gBgColor1 and
' gBgColor2; the Load and KeyDown handlers are empty.
Imports ThienAn.UniLibrary
Imports ThienAn.BLL

Public Class frmHopDongThemMoi
    Private Sub frmHopDongThem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frmHopDongThem_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim oBrush As System.Drawing.Brush
        Dim myRectangle As New Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 degrees runs the gradient from top to bottom.
        oBrush = New System.Drawing.Drawing2D.LinearGradientBrush(myRectangle, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(oBrush, 0, 0, Me.Width, Me.Height)
        ' Paint fires on every redraw, so each new brush is disposed here to release its GDI+
        ' resources.
        oBrush.Dispose()
    End Sub

    Private Sub frmHopDongThem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

    End Sub
End Class

' Form that asks its BangDieuKhienMain control to load its data when shown, and paints its whole
' background as a vertical gradient between gBgColor1 and gBgColor2.
Imports Janus.Windows.UI.Dock
Imports System.Drawing.Drawing2D

Public Class frmBangDieuKhien

    Private Sub frmBanLamViec_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Load data
        Me.BangDieuKhienMain.Load_dulieu()

    End Sub
    Private Sub frmBanLamViec_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim b As Brush
        ' Angle 90 runs the gradient top to bottom over the form's current size.
        b = New LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        b.Dispose()
    End Sub

End Class

' Shows a modal dialog that displays a formula string and its data string: the ShowDialog overload
' stores both in fields, the Load handler copies them into two text boxes, and Paint fills the
' background with a gradient.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D

Public Class frmCongThucTinhDiemTBCHP

    Dim mCong_thuc_tinh_diem As String = ""
    Dim mDu_lieu_tinh_diem As String = ""

    Public Overloads Sub ShowDialog(ByVal Cong_thuc_tinh_diem As String, _
                           ByVal Du_lieu_tinh_diem As String)
        ' The fields must be set before Me.ShowDialog, because Load runs during that call and
        ' reads them.
        mCong_thuc_tinh_diem = Cong_thuc_tinh_diem
        mDu_lieu_tinh_diem = Du_lieu_tinh_diem

        Me.ShowDialog()
    End Sub

    Private Sub frmCongThucTinhDiemTBCHP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtCong_thuc_tinh_diem.Text = mCong_thuc_tinh_diem
        txtDu_lieu_tinh_diem.Text = mDu_lieu_tinh_diem
    End Sub

    Private Sub frmCongThucTinhDiemTBCHP_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim gBrush As Brush
        Dim rect As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 runs the gradient top to bottom, from gBgColor1 to gBgColor2.
        gBrush = New Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(gBrush, 0, 0, Me.Width, Me.Height)
        ' A new brush is made on every Paint, so each one is disposed here.
        gBrush.Dispose()
    End Sub
End Class

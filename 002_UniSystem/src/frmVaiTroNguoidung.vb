' Modal window that lists the users of one role in a Janus grid over a vertical gradient
' background. Callers use the ShowDialog(ID_vai_tro) overload, which loads and binds the list and
' then shows the form.
Imports Janus.Windows.GridEX
Imports System.Drawing.Drawing2D
Imports GarviLin.BLL.Business
Public Class frmVaiTroNguoidung
    Private Sub frmVaiTroNguoidung_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetUpDataGridView(grdViewNguoidung)
    End Sub
    Private Sub frmVaiTroNguoidung_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim r As System.Drawing.Rectangle
        Dim gbr As System.Drawing.Brush

        r = New System.Drawing.Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 degrees runs the gradient from gBgColor1 at the top to gBgColor2 at the
        ' bottom.
        gbr = New LinearGradientBrush(r, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(gbr, 0, 0, Me.Width, Me.Height)
        gbr.Dispose()
    End Sub
    Public Overloads Sub ShowDialog(ByVal ID_vai_tro As Integer)
        Dim obj As New VaiTro_BLL
        Dim dv As DataView = obj.Load_VaiTroNguoiDung_List(ID_vai_tro).DefaultView

        SetUpDataGridView(grdViewNguoidung)
        grdViewNguoidung.DataSource = dv

        ' The Load handler runs during this call, after DataSource has been set, so
        ' SetUpDataGridView runs a second time on the bound grid.
        ShowDialog()
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

End Class

' Shows a user's functions in a grid and filters them by the subsystem picked in a combo. Callers
' must open it through the ShowDialog overload that takes a user ID, which binds the grid to a
' DataView before the form loads. The combo handler then sets that view's RowFilter on its ID_ph
' column.
#Region "Imports"
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Business
#End Region

Public Class frmUsersFunction

#Region "Control Events"
    Private Sub frmUsersFunction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mdlCommon.SetUpDataGridView(grdViewChucNang)
        Dim objVaiTro_bll As New VaiTro_BLL
        ' Filling the combo can raise SelectedIndexChanged, which expects the grid to be bound
        ' already by the ShowDialog overload.
        Call FillCombo(cmbPhan_he, objVaiTro_bll.Load_PhanHe_List(gobjUser.UserID, gobjUser.UserGroup))
    End Sub

    Private Sub frmUsersFunction_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            Call HandleCombo_Delkey(Me)
        End If
    End Sub

    Private Sub frmUsersFunction_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim grBrush As System.Drawing.Brush
        Dim gR As System.Drawing.Rectangle
        gR = New Rectangle(0, 0, Me.Width, Me.Height)
        ' A 90 degree angle makes a vertical gradient running from gBgColor1 at the top to
        ' gBgColor2 at the bottom.
        grBrush = New System.Drawing.Drawing2D.LinearGradientBrush(gR, gBgColor1, gBgColor2, 90.0!)
        e.Graphics.FillRectangle(grBrush, 0, 0, Me.Width, Me.Height)
        grBrush.Dispose()
    End Sub

    Public Overloads Sub ShowDialog(ByVal UserID As Integer)
        Dim objUser_bll As New Users_BLL
        Dim dvwChucNang As DataView
        dvwChucNang = objUser_bll.Load_UsersFunction_List(UserID).DefaultView
        mdlCommon.SetUpDataGridView(grdViewChucNang)
        grdViewChucNang.DataSource = dvwChucNang
        ' The base modal ShowDialog runs after binding, so Load and the combo filter find a
        ' DataView.
        ShowDialog()
    End Sub

#End Region

    Private Sub cmbPhan_he_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPhan_he.SelectedIndexChanged
        Dim ChucNangList As DataView
        ChucNangList = grdViewChucNang.DataSource
        grdViewChucNang.EndEdit() ' Mono's grid keeps no rows if a filter empties it while a cell is in edit
        ' A selected value of 3, for example, gives the filter "ID_ph=3". Empty combo text clears
        ' the filter and shows every row.
        If cmbPhan_he.Text <> "" Then
            ChucNangList.RowFilter = "ID_ph=" & cmbPhan_he.SelectedValue.ToString
        Else
            ChucNangList.RowFilter = ""
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class

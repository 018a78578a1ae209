' Fills the unit and department combo boxes, then keeps HoSoChinh's ID_phong_ban matched to the
' selected department. On load, the lists are filled before the ID is copied and
' Load_ThongTinChinh(0) runs. Errors go to Thongbao as a message instead of propagating.
Imports ThienAn.UniLibrary
Imports ThienAn.BLL

Public Class frmNhanSuThemMoi
    Private Sub frmNhanSuThemThem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Load_danh_muc()
            ' This relies on Load_danh_muc having filled cmbPhong_ban. Without that step, there
            ' would be no selection to copy.
            HoSoChinh.ID_phong_ban = cmbPhong_ban.SelectedValue
            HoSoChinh.Load_ThongTinChinh(0)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmNhanSuThemThem_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim oBrush As System.Drawing.Brush
        Dim myRectangle As New Rectangle(0, 0, Me.Width, Me.Height)
        oBrush = New System.Drawing.Drawing2D.LinearGradientBrush(myRectangle, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(oBrush, 0, 0, Me.Width, Me.Height)
        oBrush.Dispose()
    End Sub

    Private Sub frmNhanSuThemThem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' The Delete key is handed to HandleCombo_Delkey with the whole form.
            HandleCombo_Delkey(Me)
        End If
    End Sub

    Private Sub Load_danh_muc()
        ' Each call passes a combo box, a table name, a key column and a display column.
        Danh_muc(cmbDon_vi, "hrDonVi", "ID_don_vi", "Ten_don_vi")
        Danh_muc(cmbPhong_ban, "hrPhongBan", "ID_phong_ban", "Ten_phong_ban")
    End Sub

    Private Sub cmbPhong_ban_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPhong_ban.SelectedIndexChanged
        Try
            ' When there is no selection, the previously stored department ID is left unchanged.
            If cmbPhong_ban.SelectedValue IsNot Nothing Then
                HoSoChinh.ID_phong_ban = cmbPhong_ban.SelectedValue
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class

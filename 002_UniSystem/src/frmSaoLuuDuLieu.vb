' A form that lists past database backups in a grid and lets the user start a new backup. Both
' actions go through one shared ThamSoHeThong_BLL instance. After each successful backup, the
' history is reloaded so the grid reflects the result.
Imports GarviLin.Entity
Imports GarviLin.BLL.Business

Public Class frmSaoLuuDuLieu

    Dim Loaded As Boolean = False
    Dim ClsThamsohethong As New ThamSoHeThong_BLL
    Dim dtBackupdata As New DataTable

    Private Sub Load_data()

        ' Each call replaces the table with a fresh query result and rebinds its view, so the grid
        ' never keeps stale rows.
        dtBackupdata = ClsThamsohethong.Load_LichSu_SaoLuu("", "")
        grdViewBackup.DataSource = dtBackupdata.DefaultView

    End Sub

    Private Sub SaoLuuDuLieu()

        ClsThamsohethong.SaoLuuDuLieu("", "", "")

    End Sub

    Private Sub frmThamSoQuyChe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        mdlCommon.SetUpDataGridView(grdViewBackup)
        Load_data()
        Loaded = True
        mdlCommon.SetQuyenTruyCap(Nothing, cmdSave, Nothing, Nothing)
    End Sub

    Private Sub frmThamSoQuyChe_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim FormRect As New Rectangle(0, 0, Width, Height)
        ' The 90-degree gradient runs vertically across the whole form, and Using disposes the
        ' brush after every paint.
        Using Brush As Brush = New Drawing2D.LinearGradientBrush(FormRect, gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(Brush, 0, 0, Width, Height)
        End Using
    End Sub
    Private Sub frmThamSoQuyChe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Try
            Me.Cursor = Cursors.WaitCursor
            SaoLuuDuLieu()
            ' This runs only when the backup did not throw, so a failed backup leaves the grid
            ' unchanged.
            Load_data()
            Me.Cursor = Cursors.Default

            Thongbao("Đã sao lưu xong CSDL !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        Catch ex As Exception
            ' The cursor must also be reset here, because an exception skips the reset in the Try
            ' block.
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class

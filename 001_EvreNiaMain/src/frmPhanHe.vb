Imports GarviLin.BLL.Business

''' <summary>The subsystems of the installation (htPhanHe), with their web addresses; F2 opens it.</summary>
Public Class frmPhanHe
    Inherits Form

    Friend WithEvents grdViewPhanHe As DataGridView
    Friend WithEvents cmdClose As Button

    Public Sub New()
        Text = "Phân hệ"
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(640, 360)
        ' Docked to the top at 316 px high, the grid leaves the bottom 44 px of the 360 px client
        ' area for the close button at y 326. It is read-only and has no new-row line, so it only
        ' displays.
        grdViewPhanHe = New DataGridView With {.Name = "grdViewPhanHe", .Dock = DockStyle.Top, .Height = 316, .ReadOnly = True, .AllowUserToAddRows = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
        cmdClose = New Button With {.Name = "cmdClose", .Text = "Đóng", .Location = New Point(552, 326), .Size = New Size(80, 26)}
        Controls.Add(grdViewPhanHe)
        Controls.Add(cmdClose)
    End Sub

    Private Sub frmPhanHe_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            ' The grid binds straight to what DanhMuc_Load returns for htPhanHe. A failed load
            ' shows its message and leaves the grid empty rather than closing the form.
            grdViewPhanHe.DataSource = New DanhMuc_BLL().DanhMuc_Load("htPhanHe")
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Close()
    End Sub
End Class

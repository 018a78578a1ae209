Imports GarviLin.BLL.Business

''' <summary>Log lookup (menu 4705): what the users did in the programs between two dates.</summary>
Public Class frmTraCuuLog
    Inherits System.Windows.Forms.Form

    Friend WithEvents dtpTu_ngay As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "dd/MM/yyyy", .Width = 110}
    Friend WithEvents dtpDen_ngay As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "dd/MM/yyyy", .Width = 110}
    Friend WithEvents txtUserName As New TextBox With {.Width = 140}
    Friend WithEvents cmdSearch As New Button With {.Text = "Tìm kiếm"}
    Friend WithEvents grdViewLog As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}

    Public Sub New()
        Dim pnl As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 34}
        pnl.Controls.AddRange(New Control() {New Label With {.Text = "Từ ngày", .AutoSize = True}, dtpTu_ngay, New Label With {.Text = "Đến ngày", .AutoSize = True}, dtpDen_ngay, _
            New Label With {.Text = "Người dùng", .AutoSize = True}, txtUserName, cmdSearch})
        ' The grid is added before the panel, so the panel is docked first and takes the top, and
        ' the grid fills what is left.
        Me.Controls.Add(grdViewLog)
        Me.Controls.Add(pnl)
        ' The range starts 30 days before today; the end picker keeps its default value of now.
        dtpTu_ngay.Value = Today.AddDays(-30)
        Me.Name = "frmTraCuuLog"
        Me.Text = "Tra cứu nhật ký"
        Me.ClientSize = New Size(1000, 600)
    End Sub

    ''' <summary>
    ''' Also handles Load, so the log for the default range appears as soon as the form opens.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSearch.Click, MyBase.Load
        Try
            ' Both dates are cut to midnight, and the end moves on by one day so that the whole
            ' end day is covered; for example, 01/03 to 05/03 asks from 01/03 00:00 to 06/03
            ' 00:00.
            grdViewLog.DataSource = New SuKienNguoiDung_BLL().Load_SuKienNguoiDung_List(dtpTu_ngay.Value.Date, dtpDen_ngay.Value.Date.AddDays(1), txtUserName.Text.Trim).DefaultView
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class

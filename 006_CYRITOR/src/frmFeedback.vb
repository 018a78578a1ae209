''' <summary>Feedback to the vendor (Help menu): a subject and a message mailed through the licence client.</summary>
Public Class frmFeedback
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtTieu_de As New TextBox With {.Dock = DockStyle.Top}
    Friend WithEvents txtNoi_dung As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .ScrollBars = ScrollBars.Vertical}
    ''' <summary>
    ''' Both buttons dock right in one panel. cmdClose comes later in the collection, so it takes
    ''' the far right and cmdSend sits to its left.
    ''' </summary>
    Friend WithEvents cmdSend As New Button With {.Text = "Gửi", .Dock = DockStyle.Right}
    Friend WithEvents cmdClose As New Button With {.Text = "Đóng", .Dock = DockStyle.Right}

    Public Sub New()
        Dim pnl As New Panel With {.Dock = DockStyle.Bottom, .Height = 32}
        pnl.Controls.AddRange(New Control() {cmdSend, cmdClose})
        ' Among the top-docked controls the label comes later, so it docks first, above the
        ' subject box. The message box, first in the collection, fills the rest.
        Me.Controls.AddRange(New Control() {txtNoi_dung, txtTieu_de, New Label With {.Text = "Tiêu đề / nội dung phản hồi", .Dock = DockStyle.Top}, pnl})
        Me.Name = "frmFeedback"
        Me.Text = "Phản hồi nhà cung cấp"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(520, 360)
    End Sub

    Private Sub cmdSend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSend.Click
        ' Only the message is required. An empty subject still sends, with the subject "[CYRITOR]
        ' " alone.
        If txtNoi_dung.Text.Trim = "" Then
            Thongbao("Bạn hãy nhập nội dung phản hồi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        ' The form closes only when SendEmail reports success. On failure it stays open with the
        ' text kept, so the user can try again.
        If clsClient.SendEmail(gobjUser.Email, "", "[CYRITOR] " & txtTieu_de.Text.Trim, txtNoi_dung.Text) Then
            Thongbao("Đã gửi phản hồi, cảm ơn bạn !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Me.Close()
        Else
            Thongbao("Không gửi được phản hồi, hãy thử lại sau !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class

''' <summary>About UniMark: the program, its version and the school it serves.</summary>
Public Class frmEvreNiaInfo
    Inherits Form
    Friend WithEvents lblThongTin As New Label
    Friend WithEvents cmdClose As New Button

    Public Sub New()
        Me.Text = "Thông tin phần mềm"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(380, 150)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        lblThongTin.Name = "lblThongTin"
        lblThongTin.SetBounds(12, 12, 356, 90)
        ' The program and school names come from gTen_ph and gTen_truong; the version is the
        ' assembly's ProductVersion.
        lblThongTin.Text = gTen_ph & " - Quản lý điểm và kết quả học tập" & vbCrLf & "Phiên bản: " & Application.ProductVersion & vbCrLf & "Đơn vị sử dụng: " & gTen_truong
        cmdClose.Name = "cmdClose" : cmdClose.Text = "Đóng" : cmdClose.SetBounds(288, 112, 80, 28)
        Me.Controls.AddRange(New Control() {lblThongTin, cmdClose})
        ' Both Enter and Esc close the dialog through the one button.
        Me.AcceptButton = cmdClose
        Me.CancelButton = cmdClose
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class

Imports GarviLin.BLL.Business
''' <summary>Stores a report layout file (the report definition XML) under the report's name (txtTen_cao_cao).</summary>
Public Class frmReportImport
    Inherits Form
    Friend WithEvents txtTen_cao_cao As New TextBox
    Friend WithEvents txtFile As New TextBox
    Friend WithEvents cmdBrowse As New Button
    Friend WithEvents cmdImport As New Button
    Friend WithEvents cmdClose As New Button

    Public Sub New()
        Me.Text = "Bổ sung báo cáo"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(520, 110)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Dim l1 As New Label With {.Text = "Tên báo cáo"}
        l1.SetBounds(8, 11, 90, 20)
        txtTen_cao_cao.Name = "txtTen_cao_cao" : txtTen_cao_cao.SetBounds(100, 8, 410, 21)
        Dim l2 As New Label With {.Text = "Tệp báo cáo"}
        l2.SetBounds(8, 39, 90, 20)
        txtFile.Name = "txtFile" : txtFile.SetBounds(100, 36, 330, 21)
        ' The path can be picked here or typed directly into txtFile.
        cmdBrowse.Name = "cmdBrowse" : cmdBrowse.Text = "..." : cmdBrowse.SetBounds(436, 35, 74, 23)
        cmdImport.Name = "cmdImport" : cmdImport.Text = "Ghi" : cmdImport.SetBounds(340, 72, 80, 28)
        cmdClose.Name = "cmdClose" : cmdClose.Text = "Đóng" : cmdClose.SetBounds(430, 72, 80, 28)
        Me.Controls.AddRange(New Control() {l1, txtTen_cao_cao, l2, txtFile, cmdBrowse, cmdImport, cmdClose})
        ' Esc now clicks cmdClose.
        Me.CancelButton = cmdClose
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBrowse.Click
        ' The filter offers XML files first, then all files.
        Using dlg As New OpenFileDialog With {.Filter = "Report (*.xml)|*.xml|*.*|*.*"}
            If dlg.ShowDialog() = DialogResult.OK Then txtFile.Text = dlg.FileName
        End Using
    End Sub

    Private Sub cmdImport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdImport.Click
        Try
            ' Or evaluates both tests. File.Exists is False for an empty or missing path, so both
            ' cases get the same message.
            If txtTen_cao_cao.Text.Trim = "" Or Not System.IO.File.Exists(txtFile.Text) Then
                Thongbao("Bạn phải nhập tên báo cáo và chọn tệp báo cáo !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim Noi_dung As String = System.IO.File.ReadAllText(txtFile.Text)
            Dim doc As New Xml.XmlDocument
            doc.XmlResolver = Nothing
            ' The parse only checks that the text is well-formed XML. A failure jumps to Catch,
            ' nothing is stored and the dialog stays open.
            doc.LoadXml(Noi_dung)
            Dim cls As New ReportView_BLL
            ' The file's text is stored exactly as read, under the trimmed name. A name already in
            ' use gets the new text.
            cls.Update_ReportNote(txtTen_cao_cao.Text.Trim, Noi_dung)
            Thongbao("Đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ' The dialog closes only after the text is stored.
            Me.Close()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class

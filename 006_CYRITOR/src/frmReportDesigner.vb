''' <summary>Shows what a report is made of: its name, its four headings and the rows it prints.</summary>
Public Class frmReportDesigner
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtReportName As New TextBox With {.Dock = DockStyle.Top, .ReadOnly = True}
    Friend WithEvents lstTieuDe As New ListBox With {.Dock = DockStyle.Top, .Height = 70}
    Friend WithEvents grdViewData As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}

    Public Sub New()
        ' Docking is laid out from the last control in the collection to the first, so the name
        ' box ends up at the very top, the heading list sits below it, and the grid fills the
        ' rest.
        Me.Controls.AddRange(New Control() {grdViewData, lstTieuDe, txtReportName})
        Me.Name = "frmReportDesigner"
        Me.Text = "Thiết kế báo cáo"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(800, 500)
    End Sub

    Public Overloads Sub ShowDialog(ByVal ReportName As String, ByVal ReportData As Object, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, _
                                    ByVal Tieu_de3 As String, ByVal Tieu_de4 As String)
        txtReportName.Text = ReportName
        ' Concatenating "" turns a Nothing heading into an empty string, so the list always gets
        ' four entries in heading order.
        lstTieuDe.Items.AddRange(New Object() {Tieu_de1 & "", Tieu_de2 & "", Tieu_de3 & "", Tieu_de4 & ""})
        ' Data of any other type leaves the grid unbound and empty.
        If TypeOf ReportData Is DataTable OrElse TypeOf ReportData Is DataView Then grdViewData.DataSource = ReportData
        MyBase.ShowDialog()
    End Sub
End Class

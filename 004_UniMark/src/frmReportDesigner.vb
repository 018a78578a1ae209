Imports GarviLin.BLL.Business
Imports C1.C1Report
''' <summary>
''' Edits a report's layout: the stored definition (XML) is shown as text; Xem lays the report out
''' again with the data and titles given, Ghi stores the text under the report's name. report holds
''' the last layout made, for the caller's preview.
''' </summary>
Public Class frmReportDesigner
    Inherits Form
    ''' <summary>
    ''' Each Xem replaces this with a new instance, so after the dialog the caller gets the last
    ''' layout built.
    ''' </summary>
    Public report As New C1Report
    ''' <summary>
    ''' This is set only when ShowDialog receives non-Nothing data, so a Nothing argument keeps an
    ''' earlier value.
    ''' </summary>
    Public mdtData As Object
    Public mdtData_sub As Object
    Private mReportName As String = ""
    ''' <summary>
    ''' Slot i feeds report field Tieu_de(i+1).
    ''' </summary>
    Private mTieu_de() As String

    Friend WithEvents txtNoi_dung As New TextBox
    Friend WithEvents ToolStrip1 As New ToolStrip
    Friend WithEvents cmdXem As New ToolStripButton("Xem")
    Friend WithEvents cmdSave As New ToolStripButton("Ghi")
    Friend WithEvents cmdClose As New ToolStripButton("Đóng")

    Public Sub New()
        Me.Text = "Thiết kế báo cáo"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(800, 560)
        cmdXem.Name = "cmdXem" : cmdSave.Name = "cmdSave" : cmdClose.Name = "cmdClose"
        ToolStrip1.Items.AddRange(New ToolStripItem() {cmdXem, cmdSave, cmdClose})
        txtNoi_dung.Name = "txtNoi_dung"
        txtNoi_dung.Multiline = True
        txtNoi_dung.ScrollBars = ScrollBars.Both
        txtNoi_dung.WordWrap = False
        txtNoi_dung.Dock = DockStyle.Fill
        Me.Controls.AddRange(New Control() {txtNoi_dung, ToolStrip1})
    End Sub

    Public Overloads Sub ShowDialog(ByVal DocumentName As String, ByVal Data As Object, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Tieu_de4 As String, ByVal ReportName As String)
        ' An empty ReportName falls back to DocumentName. For example, ("DiemThi", …, "") edits
        ' "DiemThi".
        mReportName = If(ReportName = "", DocumentName, ReportName)
        If Data IsNot Nothing Then mdtData = Data
        mTieu_de = New String() {Tieu_de1, Tieu_de2, Tieu_de3, Tieu_de4}
        Me.Text = "Thiết kế báo cáo " & mReportName
        txtNoi_dung.Text = New ReportView_BLL().LoadReportNote(mReportName)
        ' When a definition is stored, the report is built once before showing, so report is ready
        ' even if Xem is never pressed.
        If txtNoi_dung.Text <> "" Then cmdXem_Click(Nothing, Nothing)
        MyBase.ShowDialog()
    End Sub

    Private Sub cmdXem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdXem.Click
        Try
            Dim doc As New Xml.XmlDocument
            ' With no resolver, external entities and DTDs named in the text are not fetched while
            ' parsing.
            doc.XmlResolver = Nothing
            doc.LoadXml(txtNoi_dung.Text)
            report = New C1Report
            ' The report with mReportName is taken from the definition, then bound to mdtData.
            report.Load(doc, mReportName)
            report.DataSource.Recordset = mdtData
            For i As Integer = 0 To 3
                ' Title i goes into field Tieu_de(i+1); for example, mTieu_de(0) fills Tieu_de1.
                ' An empty title, or a field missing from the layout, leaves the layout's own
                ' text.
                If mTieu_de(i) <> "" AndAlso report.Fields.Contains("Tieu_de" & (i + 1).ToString) Then report.Fields("Tieu_de" & (i + 1).ToString).Text = mTieu_de(i)
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click
        Try
            Dim doc As New Xml.XmlDocument
            doc.XmlResolver = Nothing
            ' Parsing first makes malformed text throw before Update_ReportNote runs, so nothing
            ' is stored and the message shows the parse error.
            doc.LoadXml(txtNoi_dung.Text)
            Call New ReportView_BLL().Update_ReportNote(mReportName, txtNoi_dung.Text)
            ' The preview is rebuilt from the text just stored.
            cmdXem_Click(Nothing, Nothing)
            Thongbao("Đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class

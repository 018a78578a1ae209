Imports System.IO
Imports GarviLin.UniLibrary

Namespace GarviLin.hrUniLibrary
    ''' <summary>
    ''' The Word report templates: the list with their groups, Thêm mẫu (store a chosen .doc/.docx
    ''' under the name and group given), Tải về (save the selected template) and Xoá.
    ''' </summary>
    Partial Public Class frmReportWordList
        Inherits Form

        ''' <summary>
        ''' WithEvents lets the Handles clauses attach the handlers below.
        ''' </summary>
        Friend WithEvents grdViewReport As DataGridView
        Friend WithEvents txtReportName As TextBox
        Friend WithEvents cmbReportGroup As ComboBox
        Friend WithEvents cmdAdd As Button
        Friend WithEvents cmdDownload As Button
        Friend WithEvents cmdDelete As Button
        Friend WithEvents cmdClose As Button
        Friend dlgOpenFile As OpenFileDialog
        Friend dlgSaveFile As SaveFileDialog

        Public Sub New()
            Name = "frmReportWordList"
            Text = "Danh sách báo cáo Word"
            ClientSize = New Size(760, 480)
            ' Read-only with single full-row selection, so CurrentRow is the one template that Tải
            ' về and Xoá act on.
            grdViewReport = New DataGridView With {.Name = "grdViewReport", .Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .MultiSelect = False, _
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill, .RowHeadersWidth = 24}
            Dim pnl As New Panel With {.Name = "pnlEdit", .Dock = DockStyle.Bottom, .Height = 80}
            pnl.Controls.Add(New Label With {.Text = "Tên báo cáo", .Location = New Point(12, 13), .Size = New Size(90, 20)})
            txtReportName = New TextBox With {.Name = "txtReportName", .Location = New Point(105, 10), .Size = New Size(260, 22)}
            pnl.Controls.Add(New Label With {.Text = "Nhóm", .Location = New Point(380, 13), .Size = New Size(60, 20)})
            ' DropDownList keeps the user to the listed groups, so no typed text can become the
            ' group.
            cmbReportGroup = New ComboBox With {.Name = "cmbReportGroup", .DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(440, 10), .Size = New Size(200, 22)}
            cmdAdd = New Button With {.Name = "cmdAdd", .Text = "Thêm mẫu", .Location = New Point(12, 42), .Size = New Size(90, 28)}
            cmdDownload = New Button With {.Name = "cmdDownload", .Text = "Tải về", .Location = New Point(112, 42), .Size = New Size(90, 28)}
            cmdDelete = New Button With {.Name = "cmdDelete", .Text = "Xoá", .Location = New Point(212, 42), .Size = New Size(90, 28)}
            cmdClose = New Button With {.Name = "cmdClose", .Text = "Đóng", .Location = New Point(312, 42), .Size = New Size(90, 28)}
            pnl.Controls.AddRange(New Control() {txtReportName, cmbReportGroup, cmdAdd, cmdDownload, cmdDelete, cmdClose})
            ' Only .doc and .docx files are offered when adding a template.
            dlgOpenFile = New OpenFileDialog With {.Filter = "Word|*.doc;*.docx"}
            dlgSaveFile = New SaveFileDialog
            ' The grid is added before the panel because docking starts from the last control in
            ' the collection: the panel takes the bottom 80 pixels first and the Fill grid gets
            ' the rest above it.
            Controls.Add(grdViewReport)
            Controls.Add(pnl)
        End Sub

        Private Sub frmReportWordList_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
            Try
                ' The groups are bound before the list loads, with FieldGroup as the value that
                ' AddReport stores as the template's group.
                cmbReportGroup.DataSource = (New Reports).Load_ReportGroup_List()
                cmbReportGroup.DisplayMember = "GroupName"
                cmbReportGroup.ValueMember = "FieldGroup"
                Load_Report_List()
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        End Sub

        Private Sub Load_Report_List()
            ' Each call rebinds a fresh table, so the headers are set again; ID and ReportGroup
            ' are hidden yet stay in the rows, where SelectedID reads ID.
            grdViewReport.DataSource = (New Reports).Load_Report_List().DefaultView
            For Each col As DataGridViewColumn In grdViewReport.Columns
                Select Case col.DataPropertyName.ToLower()
                    Case "reportname" : col.HeaderText = "Tên báo cáo"
                    Case "groupname" : col.HeaderText = "Nhóm"
                    Case "filename" : col.HeaderText = "Tên file"
                    Case Else : col.Visible = False
                End Select
            Next
        End Sub

        ''' <summary>
        ''' 0 means nothing is selected: no current row, or a row not bound to a DataRowView; the
        ''' handlers stop on 0.
        ''' </summary>
        Private Function SelectedID() As Integer
            If grdViewReport.CurrentRow Is Nothing Then Return 0
            Dim drv As DataRowView = TryCast(grdViewReport.CurrentRow.DataBoundItem, DataRowView)
            If drv Is Nothing Then Return 0
            Return CInt(drv("ID"))
        End Function

        Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAdd.Click
            ' A name is required before the file dialog opens; the trimmed name is what gets
            ' stored.
            If txtReportName.Text.Trim() = "" Then
                Thongbao("Bạn phải nhập tên báo cáo !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                txtReportName.Focus()
                Exit Sub
            End If
            If dlgOpenFile.ShowDialog() = DialogResult.OK Then AddReport(dlgOpenFile.FileName)
        End Sub

        ''' <summary>Stores the template file under the name and group in the boxes and lists it.</summary>
        Public Sub AddReport(ByVal FilePath As String)
            Try
                Dim group As Integer = 0
                ' With no group selected, as when htNhomTruong has no rows, the template is stored
                ' with group 0.
                If cmbReportGroup.SelectedValue IsNot Nothing Then group = CInt(cmbReportGroup.SelectedValue)
                ' The new ID is not used, and the name box is not cleared, so it still holds this
                ' name for the next template.
                Call (New Reports).StoreFile_Report(txtReportName.Text.Trim(), group, FilePath)
                Load_Report_List()
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        End Sub

        Private Sub cmdDownload_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDownload.Click
            If SelectedID() = 0 Then Exit Sub
            ' The template's stored file name is offered as the default.
            dlgSaveFile.FileName = CType(grdViewReport.CurrentRow.DataBoundItem, DataRowView)("FileName").ToString()
            If dlgSaveFile.ShowDialog() = DialogResult.OK Then SaveReport(dlgSaveFile.FileName)
        End Sub

        ''' <summary>Writes the selected template's bytes to FilePath.</summary>
        Public Sub SaveReport(ByVal FilePath As String)
            Try
                Dim sFileName As String = ""
                Dim bytes() As Byte = Nothing
                ' The selection is read again here; when the template has no stored bytes nothing
                ' is written and no message is shown.
                Call (New Reports).DownloadFile_Report(SelectedID(), sFileName, bytes)
                If bytes IsNot Nothing Then File.WriteAllBytes(FilePath, bytes)
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        End Sub

        Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDelete.Click
            Try
                If SelectedID() = 0 Then Exit Sub
                ' Nothing is deleted unless the user answers Yes.
                If Thongbao("Bạn có chắc chắn muốn xoá báo cáo đang chọn không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) <> MsgBoxResult.Yes Then Exit Sub
                Call (New Reports).Delete_Report(SelectedID())
                ' Reloading from the database drops the deleted row from the grid.
                Load_Report_List()
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        End Sub

        Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
            Me.Close()
        End Sub
    End Class
End Namespace

Imports System.IO
Imports GarviLin.UniLibrary

Namespace GarviLin.hrUniLibrary
    ''' <summary>
    ''' The documents attached to a staff member: the list, Tải lên (store a chosen file), Tải về
    ''' (save the selected one to a chosen place) and Xoá. With mUpLoad_Hoso the list is the whole
    ''' dossier (every table's documents of mID_can_bo); otherwise only those filed under mTableName.
    ''' </summary>
    Partial Public Class FileUploadDocument
        Inherits UserControl

        ''' <summary>
        ''' When True the list shows the staff member's documents from every table, because
        ''' Load_FileUpload_CanBo then passes "" as the table name; uploads still go under
        ''' mTableName either way.
        ''' </summary>
        Public mUpLoad_Hoso As Boolean = False
        ''' <summary>
        ''' 0 means no staff member is loaded yet, and cmdUpload_Click refuses to upload while it is
        ''' 0; Load_FileUpload_CanBo sets it and every refresh reuses it.
        ''' </summary>
        Public mID_can_bo As Integer = 0
        Public mTableName As String = "hrHoSo"
        ''' <summary>
        ''' Saved as the FileType of each uploaded document; it plays no part in which documents are
        ''' listed.
        ''' </summary>
        Public mFileType As String = ""
        ''' <summary>
        ''' The uploader's name written with each new document; only Load_FileUpload_CanBo sets it,
        ''' so that call must come before any upload.
        ''' </summary>
        Private mUserName As String = ""

        ''' <summary>
        ''' WithEvents lets the Handles clauses below attach the Click handlers; the two dialogs
        ''' handle no events and are plain fields.
        ''' </summary>
        Friend WithEvents grdViewFile As DataGridView
        Friend WithEvents cmdUpload As Button
        Friend WithEvents cmdDownload As Button
        Friend WithEvents cmdDelete As Button
        Friend dlgOpenFile As OpenFileDialog
        Friend dlgSaveFile As SaveFileDialog

        Public Sub New()
            Size = New Size(600, 250)
            ' Anchored on all four sides, the grid grows with the control, while the buttons,
            ' anchored bottom-left, stay under it.
            grdViewFile = New DataGridView With {.Name = "grdViewFile", .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right, _
                .Location = New Point(3, 3), .Size = New Size(594, 206), .ReadOnly = True, .AllowUserToAddRows = False, .MultiSelect = False, _
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill, .RowHeadersWidth = 24}
            cmdUpload = New Button With {.Name = "cmdUpload", .Text = "Tải lên", .Anchor = AnchorStyles.Bottom Or AnchorStyles.Left, .Location = New Point(3, 215), .Size = New Size(90, 28)}
            cmdDownload = New Button With {.Name = "cmdDownload", .Text = "Tải về", .Anchor = AnchorStyles.Bottom Or AnchorStyles.Left, .Location = New Point(99, 215), .Size = New Size(90, 28)}
            cmdDelete = New Button With {.Name = "cmdDelete", .Text = "Xoá", .Anchor = AnchorStyles.Bottom Or AnchorStyles.Left, .Location = New Point(195, 215), .Size = New Size(90, 28)}
            dlgOpenFile = New OpenFileDialog
            dlgSaveFile = New SaveFileDialog
            Controls.AddRange(New Control() {grdViewFile, cmdUpload, cmdDownload, cmdDelete})
        End Sub

        ''' <summary>
        ''' Remembers the staff member and user for later uploads and refreshes, then rebinds the
        ''' grid; each rebind builds new columns, so the headers are set again on every call.
        ''' </summary>
        Public Sub Load_FileUpload_CanBo(ByVal ID_can_bo As Integer, ByVal UserName As String)
            Try
                mID_can_bo = ID_can_bo
                mUserName = UserName
                Dim dt As DataTable = (New Reports).Load_File_List(If(mUpLoad_Hoso, "", mTableName), ID_can_bo)
                grdViewFile.DataSource = dt.DefaultView
                For Each col As DataGridViewColumn In grdViewFile.Columns
                    ' Names are compared in lower case, so "FileName" and "filename" both match.
                    Select Case col.DataPropertyName.ToLower()
                        Case "filename" : col.HeaderText = "Tên file"
                        Case "filetype" : col.HeaderText = "Loại"
                        Case "filesize" : col.HeaderText = "Kích thước (KB)"
                        Case "username" : col.HeaderText = "Người tải lên"
                        Case "createdate" : col.HeaderText = "Ngày tải lên"
                        ' Hidden columns such as ID_file stay in the bound rows, which is where
                        ' SelectedID reads the key.
                        Case Else : col.Visible = False
                    End Select
                Next
            Catch ex As Exception
                ' A failed load is shown, not thrown, and the grid keeps whatever it showed
                ' before.
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        End Sub

        ''' <summary>The ID of the selected document, 0 when none.</summary>
        Private Function SelectedID() As Integer
            ' 0 stands for nothing selected: no current row, or a row not bound to a DataRowView.
            If grdViewFile.CurrentRow Is Nothing Then Return 0
            Dim drv As DataRowView = TryCast(grdViewFile.CurrentRow.DataBoundItem, DataRowView)
            If drv Is Nothing Then Return 0
            Return CInt(drv("ID_file"))
        End Function

        Private Sub cmdUpload_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdUpload.Click
            If mID_can_bo = 0 Then
                Thongbao("Bạn phải chọn cán bộ trước !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' Cancelling the dialog uploads nothing.
            If dlgOpenFile.ShowDialog() = DialogResult.OK Then UpLoadFile(dlgOpenFile.FileName)
        End Sub

        ''' <summary>Stores the file under mTableName for mID_can_bo and lists it.</summary>
        Public Sub UpLoadFile(ByVal FilePath As String)
            Try
                ' The new ID returned by StoreFile is not used; reloading the list is what shows
                ' the new row.
                Call (New Reports).StoreFile(mTableName, mID_can_bo, FilePath, mFileType, mUserName)
                Load_FileUpload_CanBo(mID_can_bo, mUserName)
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        End Sub

        Private Sub cmdDownload_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDownload.Click
            If SelectedID() = 0 Then Exit Sub
            ' The stored file name is offered as the default name to save under.
            dlgSaveFile.FileName = CType(grdViewFile.CurrentRow.DataBoundItem, DataRowView)("FileName").ToString()
            If dlgSaveFile.ShowDialog() = DialogResult.OK Then DownLoadFile(dlgSaveFile.FileName)
        End Sub

        ''' <summary>Writes the selected document's bytes to FilePath.</summary>
        Public Sub DownLoadFile(ByVal FilePath As String)
            Try
                Dim sFileName As String = ""
                Dim bytes() As Byte = Nothing
                ' The selection is read again here, so a direct call writes whichever row is
                ' current; if no bytes are stored, bytes stays Nothing and nothing is written,
                ' with no message.
                Call (New Reports).DownloadFile(SelectedID(), sFileName, bytes)
                If bytes IsNot Nothing Then File.WriteAllBytes(FilePath, bytes)
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        End Sub

        Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDelete.Click
            Try
                If SelectedID() = 0 Then Exit Sub
                If Thongbao("Bạn có chắc chắn muốn xoá file đang chọn không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) <> MsgBoxResult.Yes Then Exit Sub
                Call (New Reports).DeleteFile(SelectedID())
                ' Reloading from the database drops the deleted row from the grid.
                Load_FileUpload_CanBo(mID_can_bo, mUserName)
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        End Sub
    End Class
End Namespace

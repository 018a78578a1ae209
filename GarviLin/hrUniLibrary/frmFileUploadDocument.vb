Namespace GarviLin.hrUniLibrary
    ''' <summary>A window around FileUploadDocument for the documents filed under one table.</summary>
    Partial Public Class frmFileUploadDocument
        Inherits Form

        Friend WithEvents FileUploadDocument1 As FileUploadDocument

        Public Sub New()
            Name = "frmFileUploadDocument"
            ClientSize = New Size(640, 320)
            StartPosition = FormStartPosition.CenterParent
            FileUploadDocument1 = New FileUploadDocument With {.Name = "FileUploadDocument1", .Dock = DockStyle.Fill}
            Controls.Add(FileUploadDocument1)
        End Sub

        ''' <summary>Lists and files documents of ID_can_bo under TableName, with FileType as their kind.</summary>
        Public Overloads Function ShowDialog(ByVal TableName As String, ByVal ID_can_bo As Integer, ByVal Caption As String, ByVal FileType As String, ByVal UserName As String) As DialogResult
            Text = Caption
            FileUploadDocument1.mTableName = TableName
            FileUploadDocument1.mFileType = FileType
            FileUploadDocument1.Load_FileUpload_CanBo(ID_can_bo, UserName)
            Return MyBase.ShowDialog()
        End Function
    End Class
End Namespace

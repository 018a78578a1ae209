Imports System.Data.SqlClient
Imports System.IO
Imports GarviLin.Machine

Namespace GarviLin.hrUniLibrary
    ''' <summary>
    ''' Files kept in the database as bytes: a staff member's photo (hrHoSoAnh, one per staff
    ''' member), the documents attached to a staff member's records (htFileUpload, by table name)
    ''' and the Word report templates (htBaoCaoFileWord).
    ''' </summary>
    Partial Public Class Reports
        ''' <summary>
        ''' An instance holds no state; callers create a new one for each call.
        ''' </summary>
        Public Sub New()
        End Sub

#Region "Photo"
        ''' <summary>Stores the file as the staff member's photo, replacing the one stored before.</summary>
        Public Sub StoreFile_HoSoAnh(ByVal FilePath As String, ByVal ID_can_bo As Integer, ByVal UserName As String)
            ' ON CONFLICT (ID_can_bo) turns a second photo for the same staff member into an
            ' update of the existing row, which needs a unique constraint or index on ID_can_bo;
            ' EXCLUDED holds the values the insert tried, so the update also refreshes
            ' Ngay_cap_nhat. Only the file name, not its folder, is kept, and the whole file is
            ' read into memory before anything is sent.
            UDB.Execute("INSERT INTO hrHoSoAnh (ID_can_bo, FileName, FileData, UserName, Ngay_cap_nhat) VALUES (@ID_can_bo, @FileName, @FileData, @UserName, LOCALTIMESTAMP) " & _
                        "ON CONFLICT (ID_can_bo) DO UPDATE SET FileName = EXCLUDED.FileName, FileData = EXCLUDED.FileData, UserName = EXCLUDED.UserName, Ngay_cap_nhat = EXCLUDED.Ngay_cap_nhat", _
                        New SqlParameter("@ID_can_bo", ID_can_bo), New SqlParameter("@FileName", Path.GetFileName(FilePath)), _
                        New SqlParameter("@FileData", File.ReadAllBytes(FilePath)), New SqlParameter("@UserName", UserName))
        End Sub

        ''' <summary>The photo's file name and bytes; FileData stays Nothing when none is stored.</summary>
        Public Sub DownloadFile_HoSoAnh(ByVal ID_can_bo As Integer, ByRef FileName As String, ByRef FileData As Byte())
            ' FileData is reset first so the caller never keeps older bytes; FileName is written
            ' only when a photo with data exists, otherwise it keeps the caller's value. Only the
            ' first row is read.
            Dim dt As DataTable = UDB.SelectTable("SELECT FileName, FileData FROM hrHoSoAnh WHERE ID_can_bo = @ID_can_bo", New SqlParameter("@ID_can_bo", ID_can_bo))
            FileData = Nothing
            If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)("FileData")) Then
                FileName = dt.Rows(0)("FileName").ToString()
                FileData = CType(dt.Rows(0)("FileData"), Byte())
            End If
        End Sub
#End Region

#Region "Documents"
        ''' <summary>The staff member's documents (without their bytes); TableName "" gives all of them.</summary>
        Public Function Load_File_List(ByVal TableName As String, ByVal ID_can_bo As Integer) As DataTable
            ' octet_length(FileData) / 1024 divides integers, so sizes are whole kilobytes rounded
            ' down: 1536 bytes gives 1 and 500 bytes gives 0. The (@TableName = '' OR ...) test
            ' makes an empty TableName match every table.
            Return UDB.SelectTable("SELECT ID_file, TableName, FileName, FileType, octet_length(FileData) / 1024 AS FileSize, UserName, CreateDate FROM htFileUpload " & _
                                   "WHERE ID_can_bo = @ID_can_bo AND (@TableName = '' OR TableName = @TableName) ORDER BY ID_file", _
                                   New SqlParameter("@ID_can_bo", ID_can_bo), New SqlParameter("@TableName", TableName))
        End Function

        Public Function StoreFile(ByVal TableName As String, ByVal ID_can_bo As Integer, ByVal FilePath As String, ByVal FileType As String, ByVal UserName As String) As Integer
            ' @ID_can_bo fills both RowID and ID_can_bo. RETURNING ID_file hands back the new
            ' row's key, which CInt turns into the result; CreateDate comes from the database
            ' clock, not the client's.
            Return CInt(UDB.ExecuteScalar("INSERT INTO htFileUpload (TableName, RowID, ID_can_bo, FileName, FileType, FileData, UserName, CreateDate) " & _
                                          "VALUES (@TableName, @ID_can_bo, @ID_can_bo, @FileName, @FileType, @FileData, @UserName, LOCALTIMESTAMP) RETURNING ID_file", _
                                          New SqlParameter("@TableName", TableName), New SqlParameter("@ID_can_bo", ID_can_bo), _
                                          New SqlParameter("@FileName", Path.GetFileName(FilePath)), New SqlParameter("@FileType", FileType), _
                                          New SqlParameter("@FileData", File.ReadAllBytes(FilePath)), New SqlParameter("@UserName", UserName)))
        End Function

        Public Sub DownloadFile(ByVal ID_file As Integer, ByRef FileName As String, ByRef FileData As Byte())
            ' Same contract as DownloadFile_HoSoAnh: FileData is Nothing when the ID has no row or
            ' no bytes, and FileName then keeps the caller's value.
            Dim dt As DataTable = UDB.SelectTable("SELECT FileName, FileData FROM htFileUpload WHERE ID_file = @ID_file", New SqlParameter("@ID_file", ID_file))
            FileData = Nothing
            If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)("FileData")) Then
                FileName = dt.Rows(0)("FileName").ToString()
                FileData = CType(dt.Rows(0)("FileData"), Byte())
            End If
        End Sub

        Public Sub DeleteFile(ByVal ID_file As Integer)
            UDB.Execute("DELETE FROM htFileUpload WHERE ID_file = @ID_file", New SqlParameter("@ID_file", ID_file))
        End Sub
#End Region

#Region "Word reports"
        ''' <summary>The Word report templates with their group names (without their bytes).</summary>
        Public Function Load_Report_List() As DataTable
            ' The LEFT JOIN keeps templates whose ReportGroup has no row in htNhomTruong, and
            ' their GroupName comes back null; rows are sorted by group number, then by name.
            Return UDB.SelectTable("SELECT a.ID, a.ReportName, a.ReportGroup, b.GroupName, a.FileName FROM htBaoCaoFileWord a " & _
                                   "LEFT JOIN htNhomTruong b ON a.ReportGroup = b.FieldGroup ORDER BY a.ReportGroup, a.ReportName")
        End Function

        Public Function Load_ReportGroup_List() As DataTable
            ' FieldGroup is the key that htBaoCaoFileWord.ReportGroup refers to; frmReportWordList
            ' binds it as the combo's value and GroupName as its text.
            Return UDB.SelectTable("SELECT FieldGroup, GroupName FROM htNhomTruong ORDER BY FieldGroup")
        End Function

        Public Function StoreFile_Report(ByVal ReportName As String, ByVal ReportGroup As Integer, ByVal FilePath As String) As Integer
            ' Unlike htFileUpload, no user or date is recorded, and ReportGroup is stored as
            ' given, 0 included.
            Return CInt(UDB.ExecuteScalar("INSERT INTO htBaoCaoFileWord (ReportName, ReportGroup, FileName, FileData) VALUES (@ReportName, @ReportGroup, @FileName, @FileData) RETURNING ID", _
                                          New SqlParameter("@ReportName", ReportName), New SqlParameter("@ReportGroup", ReportGroup), _
                                          New SqlParameter("@FileName", Path.GetFileName(FilePath)), New SqlParameter("@FileData", File.ReadAllBytes(FilePath))))
        End Function

        Public Sub DownloadFile_Report(ByVal ID As Integer, ByRef FileName As String, ByRef FileData As Byte())
            ' FileData comes back Nothing when the ID has no row or a null FileData, as in the
            ' other download methods.
            Dim dt As DataTable = UDB.SelectTable("SELECT FileName, FileData FROM htBaoCaoFileWord WHERE ID = @ID", New SqlParameter("@ID", ID))
            FileData = Nothing
            If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)("FileData")) Then
                FileName = dt.Rows(0)("FileName").ToString()
                FileData = CType(dt.Rows(0)("FileData"), Byte())
            End If
        End Sub

        Public Sub Delete_Report(ByVal ID As Integer)
            UDB.Execute("DELETE FROM htBaoCaoFileWord WHERE ID = @ID", New SqlParameter("@ID", ID))
        End Sub
#End Region
    End Class
End Namespace

Imports System.IO
Imports GarviLin.BLL.Business
Imports GarviLin.UniLibrary
''' <summary>
''' Imports the students of one class from a workbook laid out as the DanhSachSinhVienMau template
''' (field names in row 3: Ma_sv, Ho_ten, Ngay_sinh, Email); Import is True once some were saved.
''' </summary>
Public Class frmDanhSachLopImportExcel
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set only after every row has been sent and the log written. An exception part-way leaves it
    ''' False even though earlier rows were already saved.
    ''' </summary>
    Public Import As Boolean = False
    Private mID_lop As Integer
    Private xlsFileName As String = ""
    Friend WithEvents lblTen_lop As New Label With {.AutoSize = True}
    Friend WithEvents cmdDownloadFile As New Button With {.Text = "Tải file mẫu"}
    Friend WithEvents cmdOpen As New Button With {.Text = "Chọn file"}
    Friend WithEvents cmbChonFile As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents grdDanhSachSinhVien As New DataGridView
    Friend WithEvents cmdSave As New Button With {.Text = "Lưu"}
    Friend WithEvents cmdClose As New Button With {.Text = "Đóng"}
    Friend dlgOpenFile As New OpenFileDialog With {.Filter = "Tệp file Excel|*.xlsx"}
    Friend dlgSaveFile As New SaveFileDialog With {.Filter = "Tệp file Excel|*.xlsx", .FileName = "DanhSachSinhVienMau"}

    Public Sub New()
        Text = "Nhập danh sách sinh viên từ Excel"
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(700, 460)
        lblTen_lop.Location = New Point(12, 15)
        cmdDownloadFile.SetBounds(250, 10, 110, 28)
        cmdOpen.SetBounds(370, 10, 95, 28)
        cmbChonFile.SetBounds(475, 12, 213, 24)
        grdDanhSachSinhVien.SetBounds(12, 48, 676, 360)
        cmdSave.SetBounds(488, 418, 95, 30)
        cmdClose.SetBounds(593, 418, 95, 30)
        Controls.AddRange(New Control() {lblTen_lop, cmdDownloadFile, cmdOpen, cmbChonFile, grdDanhSachSinhVien, cmdSave, cmdClose})
        SetUpDataGridView(grdDanhSachSinhVien)
        grdDanhSachSinhVien.AutoGenerateColumns = True
    End Sub

    ''' <summary>
    ''' Stores the class before the modal dialog opens, because Save inserts every student into
    ''' mID_lop. The inherited ShowDialog would leave it 0.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal ID_lop As Integer, ByVal Ten_lop As String)
        mID_lop = ID_lop
        lblTen_lop.Text = "Lớp: " & Ten_lop
        ShowDialog()
    End Sub

    ''' <summary>Shows the sheets of workbook FileName and the students of its first sheet.</summary>
    Public Sub Open_File(ByVal FileName As String)
        xlsFileName = FileName
        ' The combo lists the workbook's sheets. xlsFileName is set first because selecting index
        ' 0 raises SelectedIndexChanged, which loads that sheet and needs the file name.
        FillCombo(cmbChonFile, New ExportToExcel().GetSheetNameTable(FileName).DefaultView, "SheetName", "SheetName1")
        ' A workbook with no sheets makes this throw. When called from cmdOpen, the error is shown
        ' as a message.
        cmbChonFile.SelectedIndex = 0
    End Sub

    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        Try
            If dlgOpenFile.ShowDialog = DialogResult.OK Then Open_File(dlgOpenFile.FileName)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbChonFile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbChonFile.SelectedIndexChanged
        Try
            If cmbChonFile.SelectedIndex < 0 OrElse xlsFileName = "" Then Exit Sub
            ' Row 3 of the sheet supplies the column names, matching the template's layout.
            Dim dt As DataTable = New ExportToExcel().GetDataTable(xlsFileName, cmbChonFile.Text, 3)
            ' Ma_sv and Ho_ten are required. Ngay_sinh and Email are optional and are checked for
            ' again at save time.
            If Not dt.Columns.Contains("Ma_sv") OrElse Not dt.Columns.Contains("Ho_ten") Then
                Thongbao("File mẫu dữ liệu không đúng, bạn hãy tài file mẫu và nhập liệu để import !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' Drops rows with no code or no name, and any row whose name is the caption "Họ và
            ' tên", so only student rows are shown and saved.
            dt.DefaultView.RowFilter = "Ma_sv<>'' AND Ho_ten<>'' AND Ho_ten<>'Họ và tên'"
            grdDanhSachSinhVien.DataSource = dt.DefaultView
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Dim dv As DataView = grdDanhSachSinhVien.DataSource
            If dv Is Nothing OrElse dv.Count = 0 Then
                Thongbao("Bạn hãy chọn file dữ liệu danh sách sinh viên để cập nhật vào lớp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim cls As New DanhSachSinhVien_BLL
            Dim Insert As Integer = 0
            ' Only rows passing the filter are visited, because dv indexes the view, not the
            ' table.
            For i As Integer = 0 To dv.Count - 1
                Dim Ngay_sinh As Object = DBNull.Value
                ' A missing column, or text that IsDate rejects, leaves the birth date as DBNull
                ' rather than failing the row.
                If dv.Table.Columns.Contains("Ngay_sinh") AndAlso IsDate(dv(i)("Ngay_sinh").ToString) Then Ngay_sinh = CDate(dv(i)("Ngay_sinh").ToString)
                Dim Email As String = If(dv.Table.Columns.Contains("Email"), dv(i)("Email").ToString.Trim, "")
                ' The returned values are summed. The message below treats the sum as new students
                ' and the rest as updates, so 40 rows summing to 35 report 35 added and 5 updated.
                Insert += cls.Insert_SinhVien_Lop(dv(i)("Ma_sv").ToString.Trim, dv(i)("Ho_ten").ToString.Trim, Ngay_sinh, Email, mID_lop)
            Next
            SaveLog(LoaiSuKien.Them, "Nhập " & dv.Count & " sinh viên vào lớp " & mID_lop)
            Thongbao("Đã thêm mới " & Insert & " sinh viên và cập nhật " & (dv.Count - Insert) & " sinh viên thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Import = True
            Me.Close()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdDownloadFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownloadFile.Click
        Try
            If dlgSaveFile.ShowDialog = DialogResult.OK Then
                ' Writes the template held in the project's resources byte for byte, giving users
                ' the layout the import reads.
                File.WriteAllBytes(dlgSaveFile.FileName, My.Resources.Resources.DanhSachSinhVienMau)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class

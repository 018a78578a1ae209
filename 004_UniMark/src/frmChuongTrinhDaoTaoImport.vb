Imports GarviLin.BLL.Business
''' <summary>
''' Imports the subjects of a curriculum from an Excel sheet laid out as the template: from row 2,
''' column A the subject code, B the term, C the credits. Subjects whose code is unknown are listed
''' and skipped. Tag is "1" once something was imported.
''' </summary>
Public Class frmChuongTrinhDaoTaoImport
    Inherits Form
    Private mclsCTDT As ChuongTrinhDaoTao_BLL

    Friend WithEvents cmbID_dt As New ComboBox
    Friend WithEvents txtFile As New TextBox
    Friend WithEvents cmdBrowse As New Button
    Friend WithEvents cmdFileMau As New Button
    Friend WithEvents cmdImport As New Button
    Friend WithEvents cmdClose As New Button

    Public Sub New()
        Me.Text = "Nhập chương trình đào tạo từ Excel"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(560, 130)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Dim l1 As New Label With {.Text = "Chương trình"}
        l1.SetBounds(8, 11, 100, 20)
        cmbID_dt.Name = "cmbID_dt" : cmbID_dt.SetBounds(110, 8, 440, 21) : cmbID_dt.DropDownStyle = ComboBoxStyle.DropDownList
        Dim l2 As New Label With {.Text = "Tệp Excel"}
        l2.SetBounds(8, 41, 100, 20)
        txtFile.Name = "txtFile" : txtFile.SetBounds(110, 38, 360, 21)
        cmdBrowse.Name = "cmdBrowse" : cmdBrowse.Text = "..." : cmdBrowse.SetBounds(476, 37, 74, 23)
        cmdFileMau.Name = "cmdFileMau" : cmdFileMau.Text = "File mẫu" : cmdFileMau.SetBounds(8, 92, 90, 28)
        cmdImport.Name = "cmdImport" : cmdImport.Text = "Nhập" : cmdImport.SetBounds(380, 92, 80, 28)
        cmdClose.Name = "cmdClose" : cmdClose.Text = "Đóng" : cmdClose.SetBounds(470, 92, 80, 28)
        Me.Controls.AddRange(New Control() {l1, cmbID_dt, l2, txtFile, cmdBrowse, cmdFileMau, cmdImport, cmdClose})
        Me.CancelButton = cmdClose
    End Sub

    Public Overloads Sub ShowDialog(ByVal clsCTDT As ChuongTrinhDaoTao_BLL)
        mclsCTDT = clsCTDT
        ' Only the curricula listed in gobjUser.dsID_dt are offered.
        Dim dt As DataTable = mclsCTDT.Load_ChuongTrinhDaoTao_List(gobjUser.dsID_dt)
        ' An expression column computed by the DataTable itself gives each combo label as "Ten_he
        ' - Ten_khoa - Khoa_hoc - Ten_chuyen_nganh (So)".
        dt.Columns.Add("Ten_ctdt", GetType(String), "Ten_he + ' - ' + Ten_khoa + ' - ' + Khoa_hoc + ' - ' + Ten_chuyen_nganh + ' (' + So + ')'")
        FillCombo(cmbID_dt, dt, "ID_dt", "Ten_ctdt")
        ' Cleared before showing; only an import that adds at least one subject sets it to "1".
        Me.Tag = ""
        MyBase.ShowDialog()
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBrowse.Click
        Using dlg As New OpenFileDialog With {.Filter = "Excel (*.xlsx)|*.xlsx"}
            If dlg.ShowDialog() = DialogResult.OK Then txtFile.Text = dlg.FileName
        End Using
    End Sub

    Private Sub cmdFileMau_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdFileMau.Click
        ' The template holds only the header row, with code, term and credits in columns A to C,
        ' matching the columns the import reads from row 2.
        Using dlg As New SaveFileDialog With {.Filter = "Excel (*.xlsx)|*.xlsx", .FileName = "ChuongTrinhDaoTaoFileMauNhapKhau"}
            If dlg.ShowDialog() = DialogResult.OK Then
                Using wb As New ClosedXML.Excel.XLWorkbook()
                    Dim ws = wb.Worksheets.Add("CTDT")
                    ws.Cell(1, 1).Value = My.Resources.Ky_hieu
                    ws.Cell(1, 2).Value = My.Resources.Ky_thu
                    ws.Cell(1, 3).Value = My.Resources.So_tin_chi
                    wb.SaveAs(dlg.FileName)
                End Using
            End If
        End Using
    End Sub

    Private Sub cmdImport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdImport.Click
        Try
            ' File.Exists is false for an empty or missing path, so both a missing curriculum and
            ' a bad path give the same message.
            If cmbID_dt.SelectedValue Is Nothing Or Not System.IO.File.Exists(txtFile.Text) Then
                Thongbao("Bạn phải chọn chương trình đào tạo và tệp Excel !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim n As Integer = 0
            Dim Loi As String = ""
            ' The workbook is opened and disposed within Using; only the first sheet is read.
            Using wb As New ClosedXML.Excel.XLWorkbook(txtFile.Text)
                Dim ws = wb.Worksheet(1)
                ' Row 1 is the header; a sheet with only the header makes the loop run zero times
                ' and reports 0 imported.
                For r As Integer = 2 To ws.LastRowUsed().RowNumber()
                    Dim Ky_hieu As String = ws.Cell(r, 1).GetString().Trim
                    ' Rows with a blank code are skipped without being listed as failures.
                    If Ky_hieu = "" Then Continue For
                    Dim Ky_thu As String = ws.Cell(r, 2).GetString()
                    Dim So_hoc_trinh As String = ws.Cell(r, 3).GetString()
                    ' IsNumeric guards CInt and CDbl, and AndAlso calls the import only when both
                    ' pass; a non-numeric term or credit, or an import returning 0 or less, puts
                    ' the code in the failure list.
                    If IsNumeric(Ky_thu) AndAlso IsNumeric(So_hoc_trinh) AndAlso
                       mclsCTDT.Import_ChuongTrinhDaoTaoChiTiet(cmbID_dt.SelectedValue, Ky_hieu, CInt(Ky_thu), CDbl(So_hoc_trinh), gobjUser.UserName) > 0 Then
                        n += 1
                    Else
                        ' Failed codes are joined with ", ": codes X and Y failing give "X, Y".
                        Loi &= IIf(Loi = "", "", ", ") & Ky_hieu
                    End If
                Next
            End Using
            ' The dialog stays open after an import, so a second file can follow; Tag keeps "1"
            ' once any import succeeded.
            If n > 0 Then Me.Tag = "1"
            Thongbao("Đã nhập " & n.ToString & " học phần." & IIf(Loi = "", "", " Không nhập được: " & Loi), MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            ' An exception, e.g. from opening the workbook, ends the import; rows imported before
            ' it stay and this run does not set Tag.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class

' Imports a lecturer list from an Excel workbook into the department passed to ShowDialog. Opening
' an .xlsx file fills the sheet combo, and picking a sheet loads it into the grid, skipping rows
' with no name. Saving looks up each staff code to decide between insert and update, maps the
' gender text, writes each row and then its login details. The form keeps the file path, the
' department and the Loader flag between these steps, and sets Import so the caller can tell that
' data was saved.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity
Imports GarviLin.Entity.Entity
Imports GarviLin.UniLibrary
Imports GarviLin.BLL

Imports Janus.Windows.GridEX
Imports System.Drawing.Drawing2D
Imports System.IO

Public Class frmDanhSachGiangVienImportExcel
    ''' <summary>
    ''' Gate for cmbChonFile_SelectedIndexChanged; it is cleared while a sheet reloads, so any
    ''' selection events raised during the reload are ignored.
    ''' </summary>
    Dim Loader As Boolean = False
    Dim xlsFileName As String = ""
    Dim mID_khoa As Integer = 0
    Dim mTen_khoa As String = ""
    ''' <summary>
    ''' Set to True only after at least one lecturer is inserted or updated; the caller reads it
    ''' after the modal dialog returns.
    ''' </summary>
    Public Import As Boolean = False
    ''' <summary>
    ''' The department ID and name must be stored before the base ShowDialog runs, because the Load
    ''' handler reads mTen_khoa for the label and every saved row takes mID_khoa.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal ID_khoa As Integer, ByVal Ten_khoa As String)
        mID_khoa = ID_khoa
        mTen_khoa = Ten_khoa
        Me.ShowDialog()
    End Sub

    Private Sub frmNhapDiemExcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mdlCommon.SetUpDataGridView(grdDanhSachSinhVien)
        lblTen_khoa.Text = mTen_khoa
        Loader = True
    End Sub

    Private Sub frmNhapDiemExcel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 makes the gradient run vertically, from gBgColor1 at the top to gBgColor2
        ' at the bottom, across the whole client area.
        Dim brush As Brush = New Drawing2D.LinearGradientBrush(rect, mdlCommon.gBgColor1, mdlCommon.gBgColor2, 90)
        e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        brush.Dispose()
    End Sub


    Private Sub frmNhapDiemExcel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            mdlCommon.HandleCombo_Delkey(Me)
        End If
    End Sub


    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        With dlgOpenFile
            .Filter = "Tệp file Excel|*.xlsx"
            .FilterIndex = 1
        End With
        If dlgOpenFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            xlsFileName = dlgOpenFile.FileName
            Try
                Dim xls As New ExportToExcel
                ' Fills the combo from the workbook's sheet-name table. Setting SelectedIndex to 0
                ' raises SelectedIndexChanged while Loader is True, so the first sheet loads into
                ' the grid straight away.
                FillCombo(Me.cmbChonFile, xls.GetSheetNameTable(xlsFileName).DefaultView, "SheetName", "SheetName1")
                Me.cmbChonFile.SelectedIndex = 0
                Loader = True
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub cmbChonFile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbChonFile.SelectedIndexChanged
        If Loader = False Then Exit Sub
        If Me.cmbChonFile.SelectedIndex >= 0 Then
            Me.Cursor = Cursors.WaitCursor
            If xlsFileName.Trim <> "" Then
                Try
                    Loader = False
                    Me.grdDanhSachSinhVien.DataSource = Nothing
                    Dim xls As New ExportToExcel
                    Dim dtXls As New DataTable
                    ' The third argument, 3, is passed through to GetDataTable unchanged.
                    dtXls = xls.GetDataTable(xlsFileName, Me.cmbChonFile.Text, 3)
                    ' Drops rows with an empty name and any row whose name is the header text
                    ' itself, so a repeated header line is not imported. The count shown next is
                    ' taken after this filter.
                    dtXls.DefaultView.RowFilter = "Ho_ten<>'' AND Ho_ten<>'Họ và tên'"
                    Me.grdDanhSachSinhVien.DataSource = dtXls.DefaultView
                    Me.txtSo_sv.Text = CStr(dtXls.DefaultView.Count)
                    ' The result is not used here, so a bad layout only raises a warning;
                    ' cmdSave_Click checks again and stops there.
                    Check_valid(dtXls)
                    Loader = True
                Catch ex As Exception
                    Loader = True
                    Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End Try
            End If
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Dim objGV As New GiangVien_BLL
            ' The grid's source is the filtered view set when the sheet was loaded. It is Nothing
            ' if no sheet has been loaded, which leads to the "choose a file" message below.
            Dim dtvGV As DataView = CType(Me.grdDanhSachSinhVien.DataSource, DataView)
            Me.Cursor = Cursors.WaitCursor
            If dtvGV IsNot Nothing Then
                Dim Mstream As New IO.MemoryStream()
                If Not Check_valid(dtvGV.Table) Then
                    Exit Sub

                End If
                ' Adds and fills the ID_cb and ID_gioi_tinh columns on the underlying table; the
                ' loop below reads both, so it must run first.
                CapNhatIDGiangVien(dtvGV.Table)
                Dim Insert As Integer = 0
                Dim Update As Integer = 0
                ' Walks the filtered view, so rows hidden by the name filter are never saved.
                For i As Integer = 0 To dtvGV.Count - 1
                    Dim mObj As New GiangVien()
                    mObj.ID_cb = CInt(dtvGV(i)("ID_cb"))
                    mObj.Ma_cb = dtvGV(i)("Ma_cb").ToString.Trim
                    mObj.Ho_ten = dtvGV(i)("Ho_ten").ToString.Trim
                    ' A blank or unparsable date leaves Ngay_sinh at whatever value a new
                    ' GiangVien object starts with.
                    If dtvGV(i)("Ngay_sinh").ToString.Trim = "" OrElse Not IsDate(dtvGV(i)("Ngay_sinh").ToString.Trim) Then
                    Else
                        mObj.Ngay_sinh = CDate(dtvGV(i)("Ngay_sinh").ToString.Trim)
                    End If
                    ' The value is -1 when CapNhatIDGiangVien could not recognise the gender text.
                    mObj.ID_gioi_tinh = CInt(dtvGV(i)("ID_gioi_tinh").ToString)
                    mObj.So_dien_thoai = dtvGV(i)("So_dien_thoai").ToString
                    mObj.Email = dtvGV(i)("Email").ToString.Trim
                    mObj.Ten_dang_nhap = dtvGV(i)("Ten_dang_nhap").ToString.Trim
                    mObj.Mat_khau = dtvGV(i)("Mat_khau").ToString.Trim
                    mObj.ID_khoa = mID_khoa

                    ' A positive ID_cb means the staff code already exists; 0 (a blank or unknown
                    ' code) means a new record.
                    If dtvGV(i)("ID_cb") > 0 Then ' update
                        objGV.Update_GiangVien(mObj)
                        Update += 1
                    Else ' insert
                        ' The new ID returned by the insert replaces 0, so the login update below
                        ' targets the record just created.
                        mObj.ID_cb = objGV.Insert_GiangVien(mObj)
                        Insert += 1
                    End If
                    objGV.Update_GiangVien_User(mObj.ID_cb, mObj.Ten_dang_nhap, mObj.Mat_khau)
                Next
                ' Example: three rows, two with known staff codes, report 1 added and 2 updated.
                ' An empty view reports nothing saved and keeps the form open.
                If Insert > 0 Or Update > 0 Then
                    Thongbao("Đã thêm mới " & Insert.ToString & " giảng viên và cập nhật " & Update.ToString & " giảng viên thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Import = True
                    Me.Close()
                Else
                    Thongbao("Bạn hãy chọn file dữ liệu danh sách giảng viên để cập nhật vào lớp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Bạn hãy chọn file dữ liệu danh sách giảng viên để cập nhật vào lớp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub


    Private Sub cmdDownloadFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownloadFile.Click
        Try
            With dlgSaveFile
                .Filter = "Tệp file Excel|*.xlsx"
                .FilterIndex = 1
                .FileName = "DanhSachGiangVienMau"
            End With
            If dlgSaveFile.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim Path As String = dlgSaveFile.FileName
                ' The template workbook is stored as a byte resource and copied unchanged to the
                ' chosen path.
                Dim Mstream As New MemoryStream(My.Resources.Resources.DanhSachGiangVienMau)
                Dim Fstream As FileStream = File.Create(Path)
                Mstream.WriteTo(Fstream)
                Fstream.Close()
                If Thongbao("Đã tải file mẫu thành công, bạn có muốn mở file không?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                    ' Opens the saved file with whatever program the system associates with .xlsx.
                    System.Diagnostics.Process.Start(Path)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Writes through the table's DefaultView, so the values land in the same rows that
    ''' cmdSave_Click then reads through its view.
    ''' </summary>
    Private Sub CapNhatIDGiangVien(ByVal dtSV As DataTable)
        Dim objGV As New GiangVien_BLL
        Dim ID As Integer = 0
        If dtSV.Columns.Contains("ID_cb") = False Then
            dtSV.Columns.Add("ID_cb", GetType(Integer))
        End If
        If dtSV.Columns.Contains("ID_gioi_tinh") = False Then
            dtSV.Columns.Add("ID_gioi_tinh", GetType(Integer))
        End If
        For i As Integer = 0 To dtSV.DefaultView.Count - 1
            If dtSV.DefaultView(i)("Ma_cb").ToString.Trim <> "" Then
                ' Looks up the existing staff ID by the trimmed code. A blank code skips the
                ' lookup and gives 0, so the row is inserted.
                ID = objGV.GetID_CB(dtSV.DefaultView(i)("Ma_cb").ToString.Trim)
            Else
                ID = 0
            End If
            dtSV.DefaultView(i)("ID_cb") = ID
            ' Starts every row at -1, then overrides it only if a Gioi_tinh column exists and its
            ' text matches.
            dtSV.DefaultView(i)("ID_gioi_tinh") = -1
            If dtSV.Columns.Contains("Gioi_tinh") Then
                ' The text is matched in upper case: "Nam" becomes NAM and gives 0; "Nữ" becomes
                ' NỮ and "Nu" becomes NU, both giving 1. Any other text keeps -1.
                If dtSV.DefaultView(i)("Gioi_tinh").ToString.ToUpper.Contains("NAM") Then
                    dtSV.DefaultView(i)("ID_gioi_tinh") = 0
                End If
                If dtSV.DefaultView(i)("Gioi_tinh").ToString.ToUpper.Contains("NU") Or dtSV.DefaultView(i)("Gioi_tinh").ToString.ToUpper.Contains("NỮ") Then
                    dtSV.DefaultView(i)("ID_gioi_tinh") = 1
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Finds a province by a substring LIKE match, doubling any quotes in the name. It returns the
    ''' first matching ID_tinh as text, or "0" if none matches, and it leaves the filter set on the
    ''' view it was given.
    ''' </summary>
    Private Function GetID_tinh(ByVal dvDM As DataView, ByVal Ten_tinh As String) As String
        Try
            dvDM.RowFilter = "Ten_tinh LIKE '%" & Replace(Ten_tinh, "'", "''") & "%'"
            If dvDM.Count > 0 Then
                Return dvDM(0)("ID_tinh").ToString
            Else
                Return "0"
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function

    ''' <summary>
    ''' The only check is that a Ho_ten column exists; the cell values themselves are not validated.
    ''' </summary>
    Private Function Check_valid(ByVal dt As DataTable) As Boolean
        Try
            If Not dt.Columns.Contains("Ho_ten") Then
                Thongbao("File mẫu dữ liệu không đúng, bạn hãy tài file mẫu và nhập liệu để import !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return False
            End If
            Return True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function


End Class

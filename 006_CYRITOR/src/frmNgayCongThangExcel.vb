' Imports monthly working-day figures for staff from an Excel workbook into the database. Opening
' a file lists its sheets, and choosing a sheet loads it into the grid and offers its column names
' in two pickers, one for the staff code and one for the day count. Saving walks the grid rows in
' order, resolves each code to a staff ID, and inserts or updates one record per staff member for
' the chosen month and year. The Loader flag gates the sheet-change handler, so a sheet loads only
' after the form has loaded and never while another sheet load is in progress.
Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports System.IO
Imports GarviLin.BLL.Business
Imports GarviLin.UniLibrary
Imports GarviLin.hrUniLibrary
Public Class frmNgayCongThangExcel
    ''' <summary>
    ''' Set to True only by the close button, so code holding the form can tell that path apart from
    ''' other ways the form closes.
    ''' </summary>
    Public isClose As Boolean = False
    ''' <summary>
    ''' While False, cmbChonFile_SelectedIndexChanged does nothing; it is set True at form load and
    ''' again after each sheet load, whether the load succeeds or fails.
    ''' </summary>
    Private Loader As Boolean = False
    ''' <summary>
    ''' Path of the last workbook picked; the sheet handler skips loading while it is blank.
    ''' </summary>
    Dim xlsFileName As String = ""
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        isClose = True
        Me.Close()
    End Sub

    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        With dlgOpenFile
            .Filter = "Tệp file Excel|*.xlsx"
            .FilterIndex = 1
        End With
        If dlgOpenFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            xlsFileName = dlgOpenFile.FileName

            Try
                Dim objcls_ExportToExcel As ExportToExcel = New ExportToExcel
                ' Because Loader is already True from form load, selecting index 0 on the next
                ' line can raise the sheet handler and load the first sheet at once.
                FillCombo(cmbChonFile, objcls_ExportToExcel.GetSheetNameTable(xlsFileName).DefaultView, "SheetName", "SheetName1")
                cmbChonFile.SelectedIndex = 0
                Loader = True
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub cmbChonFile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbChonFile.SelectedIndexChanged
        Try
            If Loader Then
                If cmbChonFile.SelectedIndex >= 0 Then
                    Me.Cursor = Cursors.WaitCursor
                    If xlsFileName.Trim() <> "" Then
                        Try
                            ' Cleared so that selection events raised while the grid and pickers
                            ' are rebuilt cannot start a nested load.
                            Loader = False

                            ' The old grid and pickers are emptied first, so a failed read leaves
                            ' nothing from the previous sheet behind.
                            grdViewExcel.DataSource = Nothing

                            cmbCot_ma.Items.Clear()
                            cmbCot_diem.Items.Clear()

                            Dim objcls_ExportToExcel As ExportToExcel = New ExportToExcel
                            Dim dvSource As New DataTable
                            dvSource = objcls_ExportToExcel.GetDataTable(xlsFileName, cmbChonFile.Text, 1)
                            grdViewExcel.DataSource = dvSource.DefaultView

                            ' Each column name goes into both pickers, so the user can map any
                            ' column to the code or the value, and the columns are made writable
                            ' so the grid allows edits.
                            If dvSource.Columns.Count > 0 Then
                                For i = 0 To dvSource.Columns.Count - 1
                                    cmbCot_ma.Items.Add(dvSource.Columns(i).ColumnName)
                                    cmbCot_diem.Items.Add(dvSource.Columns(i).ColumnName)
                                    dvSource.Columns(i).ReadOnly = False
                                Next
                            End If
                            Loader = True

                        Catch ex As Exception
                            Loader = True
                            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        End Try
                    End If
                    Me.Cursor = Cursors.Default
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' These checks run in order and stop at the first failure, before any database work
            ' starts.
            If cmbThang.Text = "" Then
                Thongbao("Bạn phải chọn tháng để lưu!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If cmbNam.Text = "" Then
                Thongbao("Bạn phải chọn năm để lưu!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If txtSo_ngay_cong_thang.Text = "" Then
                Thongbao("Bạn phải nhập số ngày công của tháng!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If (txtSo_ngay_cong_thang.Text.Trim() <> "" AndAlso IsNumeric(txtSo_ngay_cong_thang.Text.Trim()) = False) Then
                Thongbao("Bạn phải nhập số ngày công của tháng là một số!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' CInt rounds the text, so an entry such as 0.4 becomes 0 and is rejected here.
            If (txtSo_ngay_cong_thang.Text.Trim() <> "" AndAlso IsNumeric(txtSo_ngay_cong_thang.Text.Trim())) And CInt(txtSo_ngay_cong_thang.Text.Trim()) <= 0 Then
                Thongbao("Bạn phải nhập số ngày công của tháng là một số > 0!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            Dim objNgayCongThang_BLL As NgayCongThang_BLL = New NgayCongThang_BLL
            ' The grid's current view is read, so edits made in the grid are what get saved.
            Dim dv As DataView = grdViewExcel.DataSource
            For i = 0 To dv.Count - 1
                ' An empty code stops the loop here. Rows before it are already saved, and the
                ' success message below is not shown.
                If dv(i).Item(cmbCot_ma.Text).ToString() = "" Then
                    Me.Cursor = Cursors.Default
                    Thongbao("Tồn tại cán bộ không có mã trên file excel!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If

                Dim ID_can_bo As Integer = 0
                Dim ID_ngay_cong_thang As Integer = 0
                ' A code with no match stops the whole import at this row, and the rows before it
                ' stay saved.
                ID_can_bo = getID_can_bo(dv(i).Item(cmbCot_ma.Text).ToString())
                If ID_can_bo = 0 Then
                    Me.Cursor = Cursors.Default
                    Thongbao("Không tìm thấy cán bộ có mã " & dv(i).Item(cmbCot_ma.Text).ToString() & " trong hồ sơ!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
                ' The returned value picks the branch below: greater than 0 updates that record,
                ' and anything else inserts a new one.
                ID_ngay_cong_thang = CInt(objNgayCongThang_BLL.CheckExist_NgayCongThang(ID_can_bo, CInt(cmbThang.Text), CInt(cmbNam.Text)))

                Dim objNgayCongThang As NgayCongThang = New NgayCongThang
                ' Rows with an empty value cell are skipped and leave the database untouched.
                If dv(i).Item(cmbCot_diem.Text).ToString() <> "" Then
                    objNgayCongThang.ID_ngay_cong_thang = ID_ngay_cong_thang
                    objNgayCongThang.ID_can_bo = ID_can_bo
                    objNgayCongThang.Thang = CInt(cmbThang.Text.Trim)
                    objNgayCongThang.Nam = CInt(cmbNam.Text.Trim)
                    ' The small offset pushes exact midpoints upward: a cell holding 7.125 becomes
                    ' 7.1251 and rounds to 7.13, while Math.Round on 7.125 alone would round half
                    ' to even and give 7.12.
                    objNgayCongThang.So_ngay_cong_thuc_te = Math.Round(CDbl(dv(i).Item(cmbCot_diem.Text)) + 0.0001, 2)
                    ' The same total for the month is stored on every row saved in this run.
                    objNgayCongThang.So_ngay_cong_thang = CInt(txtSo_ngay_cong_thang.Text.Trim)
                    objNgayCongThang.CreateUserName = gobjUser.UserName

                    If objNgayCongThang.ID_ngay_cong_thang > 0 Then
                        objNgayCongThang_BLL.Update_NgayCongThang(objNgayCongThang)
                    Else
                        objNgayCongThang_BLL.Insert_NgayCongThang(objNgayCongThang)
                    End If
                End If
            Next
            Me.Cursor = Cursors.Default
            Thongbao("Nhập dữ liệu ngày công theo tháng thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Returns 0 when no staff record has this code. If the lookup throws, the exception is passed
    ''' on to the caller.
    ''' </summary>
    Private Function getID_can_bo(ByVal Ma_can_bo As String) As Integer
        Try
            Dim ID As Integer = 0
            Dim objDanhMuc_BLL As DanhMuc_BLL = New DanhMuc_BLL
            ' The lookup matches the code in the Ma_can_bo column of hrHoSoChinh, and if several
            ' rows match, only the first one's ID is used.
            Dim dt As DataTable = objDanhMuc_BLL.DanhMuc_Load_co_dieu_kien("hrHoSoChinh", "Ma_can_bo", Ma_can_bo)
            If dt.Rows.Count > 0 Then
                ID = CInt(dt.Rows(0).Item("ID_can_bo"))
            End If
            Return ID
        Catch ex As Exception
            Throw
        End Try
    End Function 'getID_can_bo


    Private Sub frmNgayCongThangExcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The year list is filled first, and Loader is then set before the month selection, so
            ' that later sheet selections are allowed to load.
            Call Add_Nam(cmbNam)
            Loader = True
            cmbThang.SelectedIndex = 0
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class

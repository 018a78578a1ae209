' Imports an Excel sheet of graduate thesis defense council members and saves each row as a member
' of a per-student council. The user opens an .xlsx file and picks a sheet in cmbChonFile. That
' sheet is loaded into a DataTable, student codes are resolved to IDs, rows without a usable code
' are dropped, and the result is shown in the grid. On save, teacher codes are resolved and each
' row is written as a council member; a council is created once per student name, code and
' academic year, and linked to the student's thesis record. The shared Loader flag stops sheet
' reloads while the combo is being filled or a sheet is loading.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Imports System.IO

Public Class frmXetLuanVanHoiDongImportExcel
    ''' <summary>
    ''' Gate for cmbChonFile_SelectedIndexChanged: while False, selection changes do not reload the
    ''' sheet.
    ''' </summary>
    Dim Loader As Boolean = False
    Dim xlsFileName As String = ""
    Dim mLan_thu As Integer = 0
    Dim mNam_hoc As String = ""
    Public Import As Boolean = False

    ''' <summary>
    ''' Stores the round and year before opening the form modally; the save path reads the year from
    ''' cmbNam_hoc rather than from mNam_hoc.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal Lan_thu As Integer, ByVal Nam_hoc As String)
        mLan_thu = Lan_thu
        mNam_hoc = Nam_hoc
        ShowDialog()
    End Sub
    Private Sub frmXetLuanVanDeTaiCaoHocImportExcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loader is set only after the grid and year combo are prepared, so their setup cannot
        ' trigger a sheet load.
        Call SetUpDataGridView(grdViewDeTai)
        Call Add_Namhoc(cmbNam_hoc)
        Loader = True
    End Sub

    Private Sub frmXetLuanVanDeTaiCaoHocImportExcel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        ' At an angle of 90 degrees the gradient runs vertically from gBgColor1 to gBgColor2; the
        ' brush is disposed after each paint.
        Dim b As Brush = New Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        b.Dispose()
    End Sub

    Private Sub frmXetLuanVanDeTaiCaoHocImportExcel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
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
                Dim Data As New GarviLin.UniLibrary.ExportToExcel
                ' The sheet list fills cmbChonFile, and selecting index 0 fires
                ' SelectedIndexChanged while Loader is True, so the first sheet loads at once.
                Dim dtSheet As DataTable = Data.GetSheetNameTable(xlsFileName)
                FillCombo(cmbChonFile, dtSheet.DefaultView, "SheetName", "SheetName1")
                cmbChonFile.SelectedIndex = 0
                Loader = True

            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try

            Me.Cursor = Cursors.Default
        End If

    End Sub
    Private Sub cmbChonFile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbChonFile.SelectedIndexChanged
        If Loader = False Then Exit Sub
        If cmbChonFile.SelectedIndex < 0 Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        If xlsFileName.Trim <> "" Then
            Try
                ' Loader is cleared while loading so that changes raised by rebinding the grid do
                ' not start a nested load. It is restored on both the success and the error path.
                Loader = False
                grdViewDeTai.DataSource = Nothing

                Dim Data As New GarviLin.UniLibrary.ExportToExcel
                Dim dtSinhVien As New DataTable
                ' Reads the chosen sheet by its name; the 3 is passed unchanged to the library
                ' call.
                dtSinhVien = Data.GetDataTable(xlsFileName, cmbChonFile.Text, 3)
                Call CapNhatIDSinhVien(dtSinhVien)
                grdViewDeTai.DataSource = dtSinhVien.DefaultView
                ' Shows the row count left after CapNhatIDSinhVien has removed rows without a
                ' student code.
                txtSo_sv.Text = dtSinhVien.DefaultView.Count
                ' At this point the result only triggers a warning message; the grid stays filled
                ' even when required columns are missing.
                Call Check_valid(dtSinhVien)
                Loader = True
            Catch ex As Exception
                Loader = True
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click
        Try
            Dim objHoSo As New HoSo_BLL
            Dim objDanhMuc As New DanhSach_BLL
            Dim objKetQuaXetLuanVan As New QuanLyDeTaiTotNghiepCaoHoc_BLL
            Dim Loai_cv As Integer
            Dim ID_can_bo As Integer
            Dim Hoc_ham, Chuc_vu, Don_vi_cong_tac, Ho_ten_cb As String

            Dim objHoiDongBaoVeLuanVan As New HoiDongBaoVeLuanVanTotNghiep
            Dim dvData As DataView = grdViewDeTai.DataSource

            Me.Cursor = Cursors.WaitCursor
            If Not dvData Is Nothing Then
                Dim objQuanLyDeTai As New QuanLyDeTaiTotNghiepCaoHoc_BLL
                Dim mstream As New MemoryStream()

                ' Validation is repeated here because the grid may hold any sheet, and the save
                ' must not run without the Ma_sv and Ma_cb columns.
                If Check_valid(dvData.Table) = False Then Exit Sub
                Call CapNhatIDGiangVien(dvData.Table)
                Dim i As Integer
                For i = 0 To dvData.Count - 1
                    objHoiDongBaoVeLuanVan = New HoiDongBaoVeLuanVanTotNghiep
                    With objHoiDongBaoVeLuanVan
                        .Nam_hoc = cmbNam_hoc.Text
                        ' The council name is built from the student's name and code, and it
                        ' doubles as the lookup key for an existing council. For example, two rows
                        ' for the same student with Ma_sv "HV01" give the same name, so the second
                        ' row finds the council created by the first.
                        objHoiDongBaoVeLuanVan.Ten_hoi_dong = "Hội đồng bảo vệ luận văn học viên " & dvData(i)("Ho_ten").ToString & " (" & dvData(i)("Ma_sv").ToString & ")"
                        If dvData.Table.Columns.Contains("SoQD_hoi_dong") Then .SoQD_hoi_dong = dvData(i)("SoQD_hoi_dong").ToString
                        If dvData.Table.Columns.Contains("NgayQD_hoi_dong") Then .NgayQD_hoi_dong = dvData(i)("NgayQD_hoi_dong").ToString
                        If dvData.Table.Columns.Contains("Ngay_bao_ve") Then .Ngay_bao_ve = dvData(i)("Ngay_bao_ve").ToString
                        If dvData.Table.Columns.Contains("Dia_diem_bao_ve") Then .Dia_diem_bao_ve = dvData(i)("Dia_diem_bao_ve").ToString

                        ID_can_bo = dvData(i)("ID_cb").ToString()
                        If dvData.Table.Columns.Contains("Ho_ten_cb") Then Ho_ten_cb = dvData(i)("Ho_ten_cb").ToString()
                        If dvData.Table.Columns.Contains("Hoc_ham") Then Hoc_ham = dvData(i)("Hoc_ham").ToString()
                        If dvData.Table.Columns.Contains("Chuc_danh") Then Chuc_vu = dvData(i)("Chuc_danh").ToString().Trim()
                        If dvData.Table.Columns.Contains("Don_vi_cong_tac") Then Don_vi_cong_tac = dvData(i)("Don_vi_cong_tac").ToString()

                        ' The first matching test wins. A title containing "CHỦ" gets 1 even if it
                        ' also contains "VIÊN"; a title containing "PHẢN" and "2" but no "1" gets
                        ' 3; a title containing "THƯ" gets 5 before "VIÊN" is checked.
                        Loai_cv = 0
                        If Chuc_vu.ToUpper().Contains("CHỦ") Then
                            Loai_cv = 1
                        ElseIf Chuc_vu.ToUpper().Contains("PHẢN") AndAlso Chuc_vu.ToUpper().Contains("1") Then
                            Loai_cv = 2
                        ElseIf Chuc_vu.ToUpper().Contains("PHẢN") AndAlso Chuc_vu.ToUpper().Contains("2") Then
                            Loai_cv = 3
                        ElseIf Chuc_vu.ToUpper().Contains("THƯ") Then
                            Loai_cv = 5
                        ElseIf Chuc_vu.ToUpper().Contains("VIÊN") Then
                            Loai_cv = 4
                        End If

                        ' Rows whose student ID is not positive are skipped entirely, so no
                        ' council or member is written for them.
                        If dvData(i)("ID_sv") > 0 Then
                            Dim ID_hoiDong As Integer = objKetQuaXetLuanVan.CheckExist_svHoiDongBaoVeLuanVanTotNghiep(objHoiDongBaoVeLuanVan.Nam_hoc, objHoiDongBaoVeLuanVan.Ten_hoi_dong)
                            ' A new council is created and linked to the student's thesis record
                            ' only when none exists for this year and name. Later rows for the
                            ' same student only add members.
                            If ID_hoiDong = 0 Then
                                ID_hoiDong = objKetQuaXetLuanVan.Insert_HoiDongBaoVeLuanVanTotNghiep(objHoiDongBaoVeLuanVan)
                                objQuanLyDeTai.DanhSachLuanVan_CapNhatHoiDong(dvData(i)("ID_sv"), 1, cmbNam_hoc.Text, ID_hoiDong)
                            End If

                            ' Adds or updates one member row in the council, using the role code
                            ' from the title mapping above.
                            objQuanLyDeTai.Update_HoiDongBaoVeLuanVanTotNghiep_ThanhVien(ID_hoiDong, Loai_cv, Ho_ten_cb, Chuc_vu, Don_vi_cong_tac)
                        End If
                    End With
                Next
                Thongbao("Đã cập nhật đề tài thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn hãy chọn file dữ liệu danh sách học viên để cập nhật !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub cmdDownloadFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDownloadFile.Click
        Try
            With dlgSaveFile
                .Filter = "Tệp file Excel|*.xlsx"
                .FilterIndex = 1
                .FileName = "FileMauHoiDongBaoVeDeTaiTotNghiep"
            End With

            If dlgSaveFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim FilePath As String = dlgSaveFile.FileName
                ' The template is an embedded resource; its bytes are copied as they are into the
                ' file the user chose.
                Dim datastream As MemoryStream = New MemoryStream(My.Resources.FileMauHoiDongBaoVeDeTaiTotNghiep)
                Dim WriteStream As FileStream = File.Create(FilePath)
                datastream.WriteTo(WriteStream)
                WriteStream.Close()
                If Thongbao("Đã tải file mẫu thành công, bạn có muốn mở file không?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                    ' Opens the saved file with the program the shell associates with .xlsx.
                    Process.Start(FilePath)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub CapNhatIDSinhVien(ByVal dtDeTai As DataTable)
        Dim objHoSo As New HoSo_BLL
        Dim objDM As New DanhMuc_BLL
        Dim i As Integer = 0

        ' Adds the ID column when the sheet lacks it, so IDs can be written back into the same
        ' table that the grid binds.
        If Not dtDeTai.Columns.Contains("ID_sv") Then dtDeTai.Columns.Add("ID_sv", GetType(Integer))

        ' Walks backward, and Delete only marks rows until AcceptChanges, so Rows(i) still points
        ' at the same row throughout the loop.
        For i = dtDeTai.DefaultView.Count - 1 To 0 Step -1
            ' Drops blank codes and any repeated header row whose cell holds the literal text "Mã
            ' học viên".
            If dtDeTai.Rows(i)("Ma_sv").ToString().Trim() <> "" And dtDeTai.Rows(i)("Ma_sv").ToString().Trim() <> "Mã học viên" Then
                dtDeTai.Rows(i)("ID_sv") = objHoSo.GetID_SV(dtDeTai.Rows(i)("Ma_sv").ToString().Trim())
            Else
                dtDeTai.Rows(i).Delete()
            End If
        Next
        ' Commits the deletions so the marked rows leave the table before it is bound to the grid.
        dtDeTai.AcceptChanges()
    End Sub

    Private Sub CapNhatIDGiangVien(ByVal dtDeTai As DataTable)
        Dim objDM As New GiangVien_BLL
        ' Loads the teacher list once and then filters it per row, instead of querying once per
        ' row.
        Dim dvGiangVien As DataView = objDM.DanhSachGiaoVienList().DefaultView
        Dim i As Integer = 0

        If Not dtDeTai.Columns.Contains("ID_cb") Then dtDeTai.Columns.Add("ID_cb", GetType(Integer))
        For i = 0 To dtDeTai.DefaultView.Count - 1
            If dtDeTai.DefaultView(i)("Ma_cb").ToString().Trim() <> "" Then
                ' Single quotes are doubled so that a code containing an apostrophe stays a valid
                ' RowFilter string literal.
                dvGiangVien.RowFilter = "Ma_cb='" & dtDeTai.DefaultView(i)("Ma_cb").ToString().Trim().Replace("'", "''") & "'"
                If dvGiangVien.Count > 0 Then
                    dtDeTai.DefaultView(i)("ID_cb") = dvGiangVien(0)("ID_cb")
                    ' On a match, the sheet's teacher name is overwritten with the name from the
                    ' teacher list.
                    dtDeTai.DefaultView(i)("Ho_ten_cb") = dvGiangVien(0)("Ho_ten").ToString()
                Else
                    ' Unknown or blank teacher codes get ID 0 instead of staying null.
                    dtDeTai.DefaultView(i)("ID_cb") = 0
                End If
            Else
                dtDeTai.DefaultView(i)("ID_cb") = 0
            End If
        Next
    End Sub

    'Kiểm tra và lấy mã tỉnh
    Private Function GetID_tinh(ByVal dvDM As DataView, ByVal Ten_tinh As String) As String
        Dim strID As String
        Try
            ' A substring LIKE match: the first row whose Ten_tinh contains the given text wins,
            ' and "0" is returned when nothing matches.
            dvDM.RowFilter = "Ten_tinh LIKE '%" & Ten_tinh.Replace("'", "''") & "%'"
            If dvDM.Count > 0 Then
                strID = dvDM(0)("ID_tinh").ToString()
            Else
                strID = "0"
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

        Return strID
    End Function

    Private Function Check_valid(ByVal dt As DataTable) As Boolean
        Dim Valid As Boolean
        Try
            ' Only these two columns are required; other columns are read on save only when they
            ' are present.
            If Not dt.Columns.Contains("Ma_sv") OrElse Not dt.Columns.Contains("Ma_cb") Then
                Thongbao("File mẫu dữ liệu không đúng, bạn hãy tài file mẫu và nhập liệu để import !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Valid = False
                ' Exit Function leaves the function's implicit return value at its default, so the
                ' caller gets False.
                Exit Function
            End If
            Valid = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Return Valid
    End Function
End Class

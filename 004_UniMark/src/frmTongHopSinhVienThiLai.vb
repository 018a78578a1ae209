''' <summary>
''' Loads a list of students' course results for the chosen training selection and display mode,
''' binds it to the grid, and fills the course combo from a per-course summary. The grid is then
''' narrowed through the bound DataView's RowFilter, built from the base filter in Fillter plus the
''' text and combo inputs. The print buttons pass that same filtered view to frmReportView with
''' title strings, and the Excel button exports the grid. Two registration buttons walk the checked
''' rows and insert or update records after a dialog supplies the target semester and year.
''' cmdTongHop has to run first, because filtering, printing and registering all read the grid's
''' DataSource.
''' </summary>
Public Class frmTongHopSinhVienThiLai
    ''' <summary>
    ''' cmdTongHop replaces this with a new instance for each load, so the F5 timings and the QuyChe
    ''' values always come from the most recent load.
    ''' </summary>
    Dim clsDiemCore As New GarviLin.MarkCore.Business.DiemMonHoc
    Dim dsID_lop As String = "0"
    Dim dsID_dt As String = "0"
    ''' <summary>
    ''' Base RowFilter for the grid. Each user filter is ANDed onto it, so conditions built into the
    ''' loaded view are kept. It is reset to "1=1" (all rows) on each load, and modes 2 and 3 leave
    ''' it there.
    ''' </summary>
    Dim Fillter As String = "1=1"
    Dim mdtDanhSachSinhVien As New DataTable
    ''' <summary>
    ''' Stays False until the Load handler finishes, and Add_MonHoc does nothing while it is False.
    ''' If Load throws before the last step, the course combo is never filled for the life of the
    ''' form.
    ''' </summary>
    Dim Loader As Boolean = False

    ''' <summary>
    ''' Copied from the global at load time and compared against one unit value in cmdTongHop, where
    ''' it relaxes the faculty/cohort requirement.
    ''' </summary>
    Dim Don_vi_su_dung As String = ""

#Region " Private Methods "
    ''' <summary>
    ''' Leaves both combos with SelectedIndex -1 and empty text, so the filter handler's "&gt;= 0"
    ''' and "&lt;&gt; """ checks add no semester or year condition until the user picks one.
    ''' </summary>
    Private Sub LoadComboBoxHocKyNamHoc()
        Try
            Add_Hocky(cmbHoc_ky)
            cmbHoc_ky.SelectedIndex = -1
            cmbHoc_ky.SelectedIndex = -1

            Add_Namhoc(cmbNam_hoc)
            cmbNam_hoc.SelectedIndex = -1
            cmbNam_hoc.SelectedIndex = -1

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Binds the course combo with ID_mon as value and Ten_mon as display text. The registration
    ''' buttons later use SelectedValue as the course ID passed to the class-picker dialog.
    ''' </summary>
    Private Sub Add_MonHoc(ByVal dvMonHoc As DataView)
        Try
            If Loader = False Then Exit Sub
            FillCombo(cmbID_mon, dvMonHoc, "ID_mon", "Ten_mon")
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region


#Region " Event Control"
    ''' <summary>
    ''' Initialises the selection control, the combos, grid setup and report display first, and sets
    ''' Loader last. Any Add_MonHoc reached during this setup is therefore ignored. The display mode
    ''' starts at index 0.
    ''' </summary>
    Private Sub frmTongHopSinhVienThiLai_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            HeKhoaKhoaLop1.Load_HeKhoaKhoa()
            LoadComboBoxHocKyNamHoc()

            cmbHienThi.SelectedIndex = 0

            SetUpDataGridView(grdViewDanhsachChitiet)
            ThietLapHienThiBaoCao(cmdPrint, Nothing)
            ' Suggest mode lists matching course names while typing. Each keystroke also raises
            ' TextChanged, which re-runs the grid filter.
            cmbID_mon.AutoCompleteMode = AutoCompleteMode.Suggest
            cmbID_mon.AutoCompleteSource = AutoCompleteSource.ListItems

            Don_vi_su_dung = gDon_vi_su_dung
            Loader = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' A LinearGradientBrush at 90 degrees runs vertically from gBgColor1 at the top to gBgColor2
    ''' at the bottom of the whole form. The brush is disposed right after the fill because a new
    ''' one is made on every paint.
    ''' </summary>
    Private Sub frmTongHopSinhVienThiLai_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)

        Dim brush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        brush.Dispose()

    End Sub

    ''' <summary>
    ''' Escape closes the form, and Delete is handed to HandleCombo_Delkey with the form. F5 shows
    ''' total, database and processing seconds from the current clsDiemCore, which are the figures
    ''' for the last load.
    ''' </summary>
    Private Sub frmTongHopSinhVienThiLai_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

        If e.KeyCode = Keys.F5 Then
            Dim time1 As Double
            Dim time2 As Double
            Dim time3 As Double
            time1 = clsDiemCore.TotalSeconds
            time2 = clsDiemCore.TotalSeconds_Database
            time3 = clsDiemCore.TotalSeconds_Process
            Thongbao("Tổng thời gian xử lý là: " & time1.ToString & " giây" & " - Trong đó Truy vấn dữ liệu: " & time2.ToString & " giây; Xử lý nghiệp vụ: " & time3.ToString & " giây", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub
    ''' <summary>
    ''' Handles change events from seven controls and is also called directly by cmdTongHop with
    ''' Nothing arguments. It rebuilds the whole filter from scratch each time, so clearing a box
    ''' drops that condition.
    ''' </summary>
    Private Sub cmbID_mon_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_mon.TextChanged, cmbLan_hoc.SelectedIndexChanged, txtHo_ten.TextChanged, cmbID_mon.SelectedIndexChanged, cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged, txtTen_lop_tc.TextChanged
        Try
            Dim dtHocPhanThiLai As DataView = grdViewDanhsachChitiet.DataSource
            ' No view is bound before the first load, so input changes made earlier do nothing.
            If dtHocPhanThiLai Is Nothing Then Exit Sub

            ' Example: with Fillter "1=1", name box "An", course text "Toan" and semester index 1,
            ' the result is "1=1 AND (Ma_sv='An' OR Ho_ten like '%An%') AND Ten_mon LIKE 'Toan%'
            ' AND Hoc_ky_hp = 2".
            Dim sFillter As String = Fillter

            ' The one box matches either an exact student code or any part of the name. Single
            ' quotes are doubled so a quote in the input stays a literal inside the RowFilter
            ' string.
            If txtHo_ten.Text <> "" Then sFillter &= " AND (Ma_sv='" & txtHo_ten.Text.Trim.Replace("'", "''") & "' OR Ho_ten like '%" & txtHo_ten.Text.Trim.Replace("'", "''") & "%')"

            ' Course matching is by name prefix, not by ID, so partially typed text still narrows
            ' the rows.
            If cmbID_mon.Text <> "" Then sFillter &= " AND Ten_mon LIKE '" & cmbID_mon.Text.Trim.Replace("'", "''") & "%'"
            If txtTen_lop_tc.Text <> "" Then sFillter &= " AND Ten_lop_tc LIKE '%" & txtTen_lop_tc.Text.Replace("'", "''") & "%'"

            ' Combo positions map to 1-based stored values, so index 0 filters Lan_hoc_hp = 1.
            ' This assumes the items are listed in ascending order from 1.
            If cmbLan_hoc.SelectedIndex >= 0 Then sFillter &= " AND Lan_hoc_hp = " & (cmbLan_hoc.SelectedIndex + 1).ToString
            If cmbHoc_ky.SelectedIndex >= 0 Then sFillter &= " AND Hoc_ky_hp = " & (cmbHoc_ky.SelectedIndex + 1).ToString

            ' The year is compared as a quoted string taken straight from the combo text.
            If cmbNam_hoc.Text <> "" Then sFillter &= " AND Nam_hoc_hp = '" & cmbNam_hoc.Text & "'"
            dtHocPhanThiLai.RowFilter = sFillter
            ' Count reflects the filter just applied, so the label shows how many rows are
            ' visible, not the loaded total.
            labSo_sv.Text = dtHocPhanThiLai.Count
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Sets Chon on each row the current filter leaves visible. Rows hidden by the filter keep
    ''' their previous value.
    ''' </summary>
    Private Sub chkAllSV_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllSV.CheckedChanged
        Try
            Dim dtData As DataView = grdViewDanhsachChitiet.DataSource
            If dtData.Count <= 0 Then Exit Sub
            Cursor = Cursors.WaitCursor

            For i As Integer = 0 To dtData.Count - 1
                dtData(i)("Chon") = chkAllSV.Checked

            Next
            Cursor = Cursors.Default
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


#Region "   Print   "


    ''' <summary>
    ''' Requires a course picked in the combo, not just typed. The report receives the filtered
    ''' view, so it prints exactly the rows on screen.
    ''' </summary>
    Private Sub cmdPrint_Mon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_TungHocPhan.Click

        Try
            If cmbID_mon.SelectedIndex < 0 Then
                Thongbao("Bạn phải chọn học phần để in !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim dtData As DataView = grdViewDanhsachChitiet.DataSource
            If dtData.Count <= 0 Then
                Thongbao("Không có dữ liệu sinh viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            Dim sTieugiaode1 As String

            ' The main title follows display modes 0–3 only. For any other index sTieugiaode1 is
            ' left unassigned.
            If cmbHienThi.SelectedIndex = 0 Then sTieugiaode1 = "DANH SÁCH SINH VIÊN THI LẠI"
            If cmbHienThi.SelectedIndex = 1 Then sTieugiaode1 = "DANH SÁCH SINH VIÊN HỌC LẠI"
            If cmbHienThi.SelectedIndex = 2 Then sTieugiaode1 = "DANH SÁCH SINH VIÊN THIẾU ĐIỂM THI"
            If cmbHienThi.SelectedIndex = 3 Then sTieugiaode1 = "DANH SÁCH SINH VIÊN THIẾU ĐIỂM THÀNH PHẦN"
            ' The second title line comes from the selection control's Tieu_de.
            Dim sTieugiaode2 As String = HeKhoaKhoaLop1.Tieu_de
            Dim sTieugiaode3 As String = "Học phần: " & cmbID_mon.Text

            Dim frm As New frmReportView
            frm.ShowDialog("DanhSachThiLaiTungHocPhan", dtData, sTieugiaode1, sTieugiaode2, sTieugiaode3, "", False)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Needs no course selection. Only modes 0 and 1 set a main title, and the third title is left
    ''' unassigned.
    ''' </summary>
    Private Sub cmdPrint_NhieuHocPhan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_NhieuHocPhan.Click

        Try

            Dim dtData As DataView = grdViewDanhsachChitiet.DataSource
            If dtData.Count <= 0 Then
                Thongbao("Không có dữ liệu sinh viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            Dim sTieugiaode1 As String
            Dim sTieugiaode3 As String
            If cmbHienThi.SelectedIndex = 0 Then sTieugiaode1 = "DANH SÁCH SINH VIÊN THI LẠI"
            If cmbHienThi.SelectedIndex = 1 Then sTieugiaode1 = "DANH SÁCH SINH VIÊN HỌC LẠI"
            Dim sTieugiaode2 As String = HeKhoaKhoaLop1.Tieu_de

            Dim frm As New frmReportView
            frm.ShowDialog("DanhSachThiLaiNhieuHocPhan", dtData, sTieugiaode1, sTieugiaode2, sTieugiaode3, "", False)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Always titled as the retake-learning list, whatever the display mode. It exits without a
    ''' message when the view is missing or empty.
    ''' </summary>
    Private Sub cmdPrint_hoc_lai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintHocLaiTungHocPhan.Click
        Try
            If cmbID_mon.SelectedIndex < 0 Then
                Thongbao("Bạn phải chọn học phần để in !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim dtData As DataView = grdViewDanhsachChitiet.DataSource
            If dtData Is Nothing Then Exit Sub

            If dtData.Count <= 0 Then
                Exit Sub
            End If

            Dim sTieugiaode1 As String = "DANH SÁCH SINH VIÊN HỌC LẠI"
            Dim sTieugiaode2 As String = HeKhoaKhoaLop1.Tieu_de
            Dim sTieugiaode3 As String = "Học phần: " & cmbID_mon.Text

            Dim frm As New frmReportView
            frm.ShowDialog("DanhSachHocLaiTungHocPhan", dtData, sTieugiaode1, sTieugiaode2, sTieugiaode3, "", False)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Same data as the per-course retake report but uses the multi-course report layout. It shows
    ''' a message only for an empty view, not for a missing one.
    ''' </summary>
    Private Sub cmdPrintHocLaiNhieuHocPhan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintHocLaiNhieuHocPhan.Click

        Try

            Dim dtData As DataView = grdViewDanhsachChitiet.DataSource
            If dtData Is Nothing Then Exit Sub

            If dtData.Count <= 0 Then
                Thongbao("Không có dữ liệu sinh viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            Dim sTieugiaode1 As String = "DANH SÁCH SINH VIÊN HỌC LẠI"
            Dim sTieugiaode2 As String = HeKhoaKhoaLop1.Tieu_de
            Dim sTieugiaode3 As String = "Học phần: " & cmbID_mon.Text

            Dim frm As New frmReportView
            frm.ShowDialog("DanhSachHocLaiNhieuHocPhan", dtData, sTieugiaode1, sTieugiaode2, sTieugiaode3, "", False)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Both summary reports send the row-level filtered view. Any per-course counting is left to
    ''' the named report layout.
    ''' </summary>
    Private Sub cmdPrintTongHopHocPhanThiLai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintTongHopHocPhanThiLai.Click
        Try
            Dim dtData As DataView = grdViewDanhsachChitiet.DataSource
            If dtData Is Nothing Then Exit Sub

            If dtData.Count <= 0 Then
                Exit Sub
            End If

            Dim sTieugiaode1 As String = "BẢNG TỔNG HỢP SỐ LƯỢNG SINH VIÊN THI LẠI CÁC HỌC PHẦN"
            Dim sTieugiaode2 As String = HeKhoaKhoaLop1.Tieu_de
            Dim sTieugiaode3 As String = "Học phần: " & cmbID_mon.Text

            Dim frm As New frmReportView
            frm.ShowDialog("TongHopSinhVienThiLaiCacHocPhan", dtData, sTieugiaode1, sTieugiaode2, sTieugiaode3, "", False)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdPrintTongHopHocPhanHocLai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintTongHopHocPhanHocLai.Click
        Try
            Dim dtData As DataView = grdViewDanhsachChitiet.DataSource
            If dtData Is Nothing Then Exit Sub

            If dtData.Count <= 0 Then
                Exit Sub
            End If

            Dim sTieugiaode1 As String = "BẢNG TỔNG HỢP SỐ LƯỢNG SINH VIÊN HỌC LẠI CÁC HỌC PHẦN"
            Dim sTieugiaode2 As String = HeKhoaKhoaLop1.Tieu_de
            Dim sTieugiaode3 As String = "Học phần: " & cmbID_mon.Text

            Dim frm As New frmReportView
            frm.ShowDialog("TongHopSinhVienHocLaiCacHocPhan", dtData, sTieugiaode1, sTieugiaode2, sTieugiaode3, "", False)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' The cursor reset sits after the Try block, so it runs whether or not the export throws. The
    ''' export starts at row 1, column 1 in 12-point Times New Roman.
    ''' </summary>
    Private Sub cmdExcel_Chitiet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExcel.Click
        Cursor = Cursors.WaitCursor
        Try
            Dim clsExportToExcel As New GarviLin.UniLibrary.ExportToExcel
            clsExportToExcel.ExportFromDataGridViewToExcel(grdViewDanhsachChitiet, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

        Cursor = Cursors.Default
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

#End Region

#Region " Hoc phan thi lai, hoc lai "

    ''' <summary>
    ''' Loads data for the selected display mode, then re-applies the current filter inputs to it.
    ''' Modes 0, 1, 4, 5 and 6 use one detail loader and differ only in the boolean arguments, and
    ''' their summary is derived from the detail view. Modes 2 and 3 have their own detail and
    ''' summary loaders, driven by the QuyChe pass mark and retake count.
    ''' </summary>
    Private Sub cmdTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTongHop.Click
        Dim dtChiTiet As DataView
        Dim dtTongHop As DataView
        Try
            ' Needs a training system, plus a faculty or cohort, except for the "BELVITIX" unit,
            ' where the system alone is enough.
            If HeKhoaKhoaLop1.ID_he > 0 And (HeKhoaKhoaLop1.ID_khoa > 0 Or HeKhoaKhoaLop1.Khoa_hoc > 0 Or Don_vi_su_dung = "BELVITIX") And cmbHienThi.SelectedIndex >= 0 Then
                Cursor = Cursors.WaitCursor
                ' A new instance built for the chosen ID_he, so the QuyChe values read in modes 2
                ' and 3 belong to that instance.
                clsDiemCore = New GarviLin.MarkCore.Business.DiemMonHoc(HeKhoaKhoaLop1.ID_he)
                ' Reset before branching, so modes 2 and 3 filter from "all rows" instead of a
                ' filter left over from an earlier load.
                Fillter = "1=1"

                If cmbHienThi.SelectedIndex = 0 Then
                    dtChiTiet = clsDiemCore.Load_DanhSachHocPhan_ThiLai_HocLai_ChiTietNhieuMon(HeKhoaKhoaLop1.objLop, True, 0, False, False, False)
                    ' The loaded view's own RowFilter is captured as the base before binding. User
                    ' filters are then appended to it rather than replacing it.
                    Fillter = dtChiTiet.RowFilter

                    grdViewDanhsachChitiet.DataSource = dtChiTiet

                    ' The summary is derived from the detail view just loaded, and its courses
                    ' populate the course combo.
                    dtTongHop = clsDiemCore.Load_DanhSachHocPhan_ThiLai_HocLai_TongHop(dtChiTiet)
                    Add_MonHoc(dtTongHop)

                ElseIf cmbHienThi.SelectedIndex = 1 Then
                    dtChiTiet = clsDiemCore.Load_DanhSachHocPhan_ThiLai_HocLai_ChiTietNhieuMon(HeKhoaKhoaLop1.objLop, False, 0, False, False, False)
                    Fillter = dtChiTiet.RowFilter

                    grdViewDanhsachChitiet.DataSource = dtChiTiet

                    dtTongHop = clsDiemCore.Load_DanhSachHocPhan_ThiLai_HocLai_TongHop(dtChiTiet)
                    Add_MonHoc(dtTongHop)

                ElseIf cmbHienThi.SelectedIndex = 2 Then
                    ' The pass mark and the retake count from the rules object are passed to both
                    ' the detail and the summary loader, so the two lists stay consistent.
                    grdViewDanhsachChitiet.DataSource = clsDiemCore.Load_DanhSachHocPhan_ThiCaiThien_ChiTietNhieuMon(HeKhoaKhoaLop1.objLop, clsDiemCore.QuyChe.Diem_hoc_phan_dat, clsDiemCore.QuyChe.So_lan_thi_lai)
                    dtTongHop = clsDiemCore.Load_DanhSachHocPhan_ThiCaiThien_TongHop(HeKhoaKhoaLop1.objLop, clsDiemCore.QuyChe.Diem_hoc_phan_dat, clsDiemCore.QuyChe.So_lan_thi_lai)
                    Add_MonHoc(dtTongHop)
                ElseIf cmbHienThi.SelectedIndex = 3 Then
                    grdViewDanhsachChitiet.DataSource = clsDiemCore.Load_DanhSachHocPhan_HocCaiThien_ChiTietNhieuMon(HeKhoaKhoaLop1.objLop, clsDiemCore.QuyChe.Diem_hoc_phan_dat, clsDiemCore.QuyChe.So_lan_thi_lai)
                    dtTongHop = clsDiemCore.Load_DanhSachHocPhan_HocCaiThien_TongHop(HeKhoaKhoaLop1.objLop, clsDiemCore.QuyChe.Diem_hoc_phan_dat, clsDiemCore.QuyChe.So_lan_thi_lai)
                    Add_MonHoc(dtTongHop)
                ElseIf cmbHienThi.SelectedIndex = 4 Then
                    dtChiTiet = clsDiemCore.Load_DanhSachHocPhan_ThiLai_HocLai_ChiTietNhieuMon(HeKhoaKhoaLop1.objLop, False, 0, True, False, False)
                    Fillter = dtChiTiet.RowFilter

                    grdViewDanhsachChitiet.DataSource = dtChiTiet

                    dtTongHop = clsDiemCore.Load_DanhSachHocPhan_ThiLai_HocLai_TongHop(dtChiTiet)
                    Add_MonHoc(dtTongHop)
                ElseIf cmbHienThi.SelectedIndex = 5 Then
                    dtChiTiet = clsDiemCore.Load_DanhSachHocPhan_ThiLai_HocLai_ChiTietNhieuMon(HeKhoaKhoaLop1.objLop, False, 0, False, True, False)
                    Fillter = dtChiTiet.RowFilter

                    grdViewDanhsachChitiet.DataSource = dtChiTiet

                    dtTongHop = clsDiemCore.Load_DanhSachHocPhan_ThiLai_HocLai_TongHop(dtChiTiet)
                    Add_MonHoc(dtTongHop)
                ElseIf cmbHienThi.SelectedIndex = 6 Then
                    dtChiTiet = clsDiemCore.Load_DanhSachHocPhan_ThiLai_HocLai_ChiTietNhieuMon(HeKhoaKhoaLop1.objLop, False, 0, False, False, True)
                    Fillter = dtChiTiet.RowFilter

                    grdViewDanhsachChitiet.DataSource = dtChiTiet

                    dtTongHop = clsDiemCore.Load_DanhSachHocPhan_ThiLai_HocLai_TongHop(dtChiTiet)
                    Add_MonHoc(dtTongHop)
                End If

                ' Called by hand so the filter inputs still on screen apply to the new view and
                ' the row count label updates.
                cmbID_mon_SelectedIndexChanged(Nothing, Nothing)
                Cursor = Cursors.Default
            Else
                Thongbao("Bạn phải chọn hệ đào tạo, khoa, khóa học và loại tổng hợp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            ' Restores the cursor here because the normal reset above is skipped when a loader
            ' throws.
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Allowed only in display mode 1 with a course selected. The class-picker dialog gets the
    ''' course ID and, after closing, supplies class name, class ID, semester and year.
    ''' </summary>
    Private Sub cmdDangKyHocLai_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDangKyHocLai.Click
        Try

            If cmbHienThi.SelectedIndex = 1 Then

                ' Moving focus away from the grid ends any pending cell edit, so a checkbox just
                ' clicked is in the view before the loop reads Chon.
                chkAllSV.Focus()

                If cmbID_mon.SelectedIndex >= 0 Then
                    Dim dtData As DataView = grdViewDanhsachChitiet.DataSource

                    Dim Ten_lop_hoc_lai As String = ""
                    Dim ID_lop_hoc_lai As Integer = 0
                    Dim Hoc_ky As Integer = 0
                    Dim Nam_hoc As String = ""

                    Dim frm As New frmDanhSachLopHocLai(CInt(cmbID_mon.SelectedValue))
                    frm.ShowDialog()
                    Ten_lop_hoc_lai = frm.mTen_lop_hoc_lai.ToString
                    ID_lop_hoc_lai = frm.mID_lop_hoc_lai
                    Hoc_ky = frm.mHoc_ky
                    Nam_hoc = frm.mNam_hoc

                    Dim DanhSachHocLai_BLL As New GarviLin.BLL.Business.DanhSachHocLai_BLL
                    Dim nCount_Add As Integer = 0


                    ' An empty class name aborts before any write, even if the dialog's flag is
                    ' set.
                    If Ten_lop_hoc_lai = "" Then
                        Thongbao("Bạn phải nhập tên lớp học lại !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If

                    ' Writes happen only when the dialog's flag is True. nCount_Add counts checked
                    ' rows, not successful writes.
                    If frm.flag Then
                        For i As Integer = 0 To dtData.Count - 1
                            If CBool(dtData(i)("Chon")) = True Then
                                nCount_Add += 1

                                ' The existence check also matches on class name, but the update
                                ' is keyed only on semester, year, student and course. ID_mon is
                                ' read from each row, not from the combo, so checked rows of any
                                ' course still visible are written.
                                If DanhSachHocLai_BLL.CheckExist_svDanhSachHocLai(Hoc_ky, Nam_hoc, CInt(dtData(i)("ID_sv")), CInt(dtData(i)("ID_mon")), Ten_lop_hoc_lai) = True Then

                                    Dim objDanhSachHocLai As New GarviLin.Entity.Entity.DanhSachHocLai
                                    objDanhSachHocLai.Hoc_ky = Hoc_ky
                                    objDanhSachHocLai.Nam_hoc = Nam_hoc
                                    objDanhSachHocLai.ID_mon = dtData(i)("ID_mon")
                                    objDanhSachHocLai.So_hoc_trinh = dtData(i)("So_hoc_trinh")
                                    objDanhSachHocLai.ID_sv = dtData(i)("ID_sv")
                                    objDanhSachHocLai.ID_lop = ID_lop_hoc_lai
                                    objDanhSachHocLai.Ten_lop_hoc_lai = Ten_lop_hoc_lai

                                    DanhSachHocLai_BLL.Update_DanhSachHocLai(objDanhSachHocLai, objDanhSachHocLai.Hoc_ky, objDanhSachHocLai.Nam_hoc, objDanhSachHocLai.ID_sv, objDanhSachHocLai.ID_mon)

                                Else
                                    Dim objDanhSachHocLai As New GarviLin.Entity.Entity.DanhSachHocLai
                                    objDanhSachHocLai.Hoc_ky = Hoc_ky
                                    objDanhSachHocLai.Nam_hoc = Nam_hoc
                                    objDanhSachHocLai.ID_mon = dtData(i)("ID_mon")
                                    objDanhSachHocLai.So_hoc_trinh = dtData(i)("So_hoc_trinh")
                                    objDanhSachHocLai.ID_sv = dtData(i)("ID_sv")
                                    objDanhSachHocLai.ID_lop = ID_lop_hoc_lai
                                    objDanhSachHocLai.Ten_lop_hoc_lai = Ten_lop_hoc_lai

                                    DanhSachHocLai_BLL.Insert_DanhSachHocLai(objDanhSachHocLai)

                                End If

                            End If

                        Next
                        If nCount_Add > 0 Then
                            Thongbao("Đã đăng ký học lại thành công, bạn kiểm tra trong danh sách đăng ký học lại !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Else
                            Thongbao("Bạn phải chọn sinh viên để đăng ký học lại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        End If
                    End If

                Else
                    Thongbao("Bạn phải chọn học phần để đăng !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If

            Else
                Thongbao("Bạn phải chọn tổng hợp danh sách học lại !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Allowed only in display mode 2 with a course selected. Writes happen only when the
    ''' semester/year dialog sets Tag to 1.
    ''' </summary>
    Private Sub cmdDangKyThiNangDiem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDangKyThiNangDiem.Click
        Try

            If cmbHienThi.SelectedIndex = 2 Then

                chkAllSV.Focus()

                If cmbID_mon.SelectedIndex >= 0 Then
                    Dim dtData As DataView = grdViewDanhsachChitiet.DataSource

                    Dim Hoc_ky As Integer = 0
                    Dim Nam_hoc As String = ""

                    Dim frm As New frmHocKyDangKyCaiThien
                    frm.ShowDialog()

                    Hoc_ky = frm.mHoc_ky
                    Nam_hoc = frm.mNam_hoc

                    Dim nCount_Add As Integer = 0
                    Dim DanhSachCaiThien_BLL As New GarviLin.BLL.Business.DanhSachThiCaiThien_BLL

                    If frm.Tag = 1 Then
                        For i As Integer = 0 To dtData.Count - 1
                            If CBool(dtData(i)("Chon")) = True Then
                                nCount_Add += 1

                                ' Update when a record already exists for that semester, year,
                                ' student and course, otherwise insert. In both cases So_hoc_trinh
                                ' is fixed at 1 rather than read from the row.
                                If DanhSachCaiThien_BLL.CheckExist_svDanhSachThiCaiThien(Hoc_ky, Nam_hoc, CInt(dtData(i)("ID_sv")), CInt(dtData(i)("ID_mon"))) = True Then
                                    Dim objDanhSachHocLai As New GarviLin.Entity.Entity.DanhSachThiCaiThien
                                    objDanhSachHocLai.Hoc_ky = Hoc_ky
                                    objDanhSachHocLai.Nam_hoc = Nam_hoc
                                    objDanhSachHocLai.ID_mon = dtData(i)("ID_mon")
                                    objDanhSachHocLai.So_hoc_trinh = 1
                                    objDanhSachHocLai.ID_sv = dtData(i)("ID_sv")

                                    DanhSachCaiThien_BLL.Update_DanhSachThiCaiThien(objDanhSachHocLai, objDanhSachHocLai.Hoc_ky, objDanhSachHocLai.Nam_hoc, objDanhSachHocLai.ID_sv, objDanhSachHocLai.ID_mon)

                                Else
                                    Dim objDanhSachHocLai As New GarviLin.Entity.Entity.DanhSachThiCaiThien
                                    objDanhSachHocLai.Hoc_ky = Hoc_ky
                                    objDanhSachHocLai.Nam_hoc = Nam_hoc
                                    objDanhSachHocLai.ID_mon = dtData(i)("ID_mon")
                                    objDanhSachHocLai.So_hoc_trinh = 1
                                    objDanhSachHocLai.ID_sv = dtData(i)("ID_sv")

                                    DanhSachCaiThien_BLL.Insert_DanhSachThiCaiThien(objDanhSachHocLai)

                                End If

                            End If

                        Next
                        If nCount_Add > 0 Then
                            Thongbao("Đã đăng ký thi cải thiện  thành công, bạn kiểm tra trong danh sách đăng ký thi cải thiện  !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Else
                            Thongbao("Bạn phải chọn sinh viên để đăng ký thi cải thiện !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        End If
                    End If

                Else
                    Thongbao("Bạn phải chọn học phần để đăng !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If

            Else
                Thongbao("Bạn phải chọn tổng hợp danh sách thi cải thiện  !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The semester and year are set as properties only when their combos have text, but are always
    ''' passed again as ShowDialog arguments, together with the user's class list.
    ''' </summary>
    Private Sub cmdDSDaDangKyHocLai_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDSDaDangKyHocLai.Click
        Dim frm As frmDanhSachDangKyHocLai = New frmDanhSachDangKyHocLai
        If cmbHoc_ky.Text <> "" Then frm.mHoc_ky = CInt(cmbHoc_ky.SelectedValue)
        If cmbNam_hoc.Text <> "" Then frm.mNam_hoc = cmbNam_hoc.Text
        frm.ShowDialog(gobjUser.dsID_lop, CInt(cmbHoc_ky.SelectedValue), cmbNam_hoc.Text)
    End Sub

    ''' <summary>
    ''' Opens the registered-improvement list scoped only to the current user's class list, with no
    ''' semester or year passed.
    ''' </summary>
    Private Sub cmdDSDaDangKyThiCaiThien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDSDaDangKyThiCaiThien.Click
        Dim frm As frmDanhSachDangKyThiCaiThien = New frmDanhSachDangKyThiCaiThien
        frm.ShowDialog(gobjUser.dsID_lop)
    End Sub

#End Region
End Class

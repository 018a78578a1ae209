' Drives a WinForms screen that runs the year-end review of a class selection and shows the
' results in four grids: a summary and the HocTiep, ThoiHoc and NgungHoc lists. The class selector
' control HeKhoaKhoaLop1 and the year combo supply the inputs for every query. DiemHocVu runs the
' review and returns the lists, which are bound directly to the grids and counted into labels.
' Every button handler picks its grid from TabControl1.SelectedIndex, using a fixed tab order: 0
' is the summary, 1 HocTiep, 2 ThoiHoc and 3 NgungHoc. The review button runs the process and then
' reloads; the decision button opens a dialog for the ticked rows and reloads only when that
' dialog reports success.
Imports GarviLin.BLL.Business

Public Class frmXetHocTiepThoiHocNgungHoc
    ''' <summary>
    ''' Class-id argument handed to XetLenLopTongHop by the statistics print. It is initialised to
    ''' "0".
    ''' </summary>
    Private dsID_lop As String = "0"
    Private mdtDanhSachSinhVien As New DataTable
    Private clsDSXetLenLop As DanhSachXetLenLop_BLL
    ''' <summary>
    ''' mdvNgungHoc and mdvThoiHoc receive the matching grid's data view after the decision dialog
    ''' closes.
    ''' </summary>
    Private mdvHocTiep, mdvNgungHoc, mdvThoiHoc As DataView
    ''' <summary>
    ''' Becomes True only at the end of form Load, after the combos and grids have been set up.
    ''' </summary>
    Private Loader As Boolean = False

    ''' <summary>
    ''' Refreshes all four grids for the chosen year and class selection. Each list comes from a new
    ''' DiemHocVu built for the selected ID_he and the current user.
    ''' </summary>
    Public Sub Load_DanhSach_DaXet()
        Try
            ' If nothing is selected yet in the class control, there is nothing to query, so the
            ' grids keep their previous contents.
            If HeKhoaKhoaLop1.ID_lop_list Is Nothing Then Exit Sub
            Dim objDiem As New GarviLin.MarkCore.Business.DiemHocVu(HeKhoaKhoaLop1.ID_he, gobjUser.UserName)
            grdViewMain.DataSource = objDiem.Load_DanhSachTongHop_HocTiep_NgungHoc_ThoiHoc_NienChe(cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop)
            grdViewHocTiep.DataSource = objDiem.Load_DanhSachSinhVien_HocTiep_NienChe(cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop)
            ' Count is late-bound on the returned source, so each loader must return something
            ' with a Count, such as a DataView. The number is written to the label as text.
            lblSV_hoctiep.Text = grdViewHocTiep.DataSource.Count
            grdViewThoiHoc.DataSource = objDiem.Load_DanhSachSinhVien_ThoiHoc_NienChe(cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop)
            lblSV_ThoiHoc.Text = grdViewThoiHoc.DataSource.Count
            grdViewNgungHoc.DataSource = objDiem.Load_DanhSachSinhVien_NgungHoc_NienChe(cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop)
            lblSV_ngunghoc.Text = grdViewNgungHoc.DataSource.Count
        Catch ex As Exception
            ' Any load failure is reported in a message box rather than passed to the caller, and
            ' this includes a source that lacks Count.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the review for the selected course and year, then writes a log entry and confirms. It
    ''' does not refresh the grids; cmdTongHop does that right after calling it.
    ''' </summary>
    Public Sub XetLenLop()
        Try
            ' A Khoa_hoc of 0 or less means no course was picked, so the review is refused with a
            ' message.
            If HeKhoaKhoaLop1.Khoa_hoc > 0 Then
                ' A blank or whitespace-only year is rejected before the review starts.
                If cmbNam_hoc.Text.Trim <> "" Then
                    Me.Cursor = Cursors.WaitCursor
                    Dim objDiem As New GarviLin.MarkCore.Business.DiemHocVu(HeKhoaKhoaLop1.ID_he, gobjUser.UserName)
                    ' The review stores its results through DiemHocVu. The grids show them only
                    ' after Load_DanhSach_DaXet runs.
                    objDiem.XetNgungHocThoiHocNienChe(cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop, gobjUser.UserName)
                    Me.Cursor = Cursors.Default
                    ' The log entry combines the year and the selection title and is saved as an
                    ' add event.
                    Dim sLog As String = "Xét ngừng học, thôi học năm học " & cmbNam_hoc.Text & HeKhoaKhoaLop1.Tieu_de
                    SaveLog(LoaiSuKien.Them, sLog)
                    Thongbao("Đã tổng hợp xong danh sách ngừng học, thôi học !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Chọn học kỳ và năm học trước khi xét thôi học !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Bạn phải chọn đến khóa đào tạo !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmXetHocTiepThoiHocNgungHoc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Handling of the Delete key is delegated to the shared HandleCombo_Delkey helper, which
        ' receives this form.
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub

    Private Sub frmXetHocTiepThoiHocNgungHoc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The class selector is filled first, so its properties are ready before any query button
        ' can be used.
        Me.HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        SetUpDataGridView(grdViewMain)
        SetUpDataGridView(grdViewHocTiep)
        SetUpDataGridView(grdViewNgungHoc)
        SetUpDataGridView(grdViewThoiHoc)

        ' Year choices come from the shared Add_Namhoc helper. cmbNam_hoc.Text is the value later
        ' passed to every query.
        Add_Namhoc(cmbNam_hoc)
        ' Access rights are applied to the decision button in the first three slots, with Nothing
        ' in the fourth.
        SetQuyenTruyCap(cmdNhapQuyetDinh, cmdNhapQuyetDinh, cmdNhapQuyetDinh, Nothing)
        ThietLapHienThiBaoCao(cmdPrint, Nothing)
        Loader = True
    End Sub

    Private Sub frmXetHocTiepThoiHocNgungHoc_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Fills the whole form with a gradient from gBgColor1 to gBgColor2. An angle of 90 degrees
        ' makes the gradient run from top to bottom.
        Dim rec As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim br As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(rec, gBgColor1, gBgColor2, 90S)
        e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        ' A new brush is created on every paint, so disposing it here stops GDI handles from
        ' piling up.
        br.Dispose()
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        ' Shows the stored results without running the review again.
        Load_DanhSach_DaXet()
    End Sub

    Private Sub cmdTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTongHop.Click
        ' The reload runs even when XetLenLop refused or failed, so the grids show the latest
        ' stored lists either way.
        XetLenLop()
        Load_DanhSach_DaXet()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        ' Exports the grid of the current tab to Excel. As in the print and decision handlers,
        ' index 2 maps to ThoiHoc and index 3 to NgungHoc. Errors during export are swallowed
        ' without any message.
        Try
            Dim clsExportToExcel As New GarviLin.UniLibrary.ExportToExcel
            Select Case TabControl1.SelectedIndex
                Case 0
                    If Not grdViewMain.DataSource Is Nothing Then
                        clsExportToExcel.ExportFromDataGridViewToExcel(grdViewMain, Nothing, 1, 1, "Times New Roman", 12)
                    Else
                        Thongbao("Chưa có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                Case 1
                    If Not grdViewHocTiep.DataSource Is Nothing Then
                        clsExportToExcel.ExportFromDataGridViewToExcel(grdViewHocTiep, Nothing, 1, 1, "Times New Roman", 12)
                    Else
                        Thongbao("Chưa có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                Case 3
                    If Not grdViewNgungHoc.DataSource Is Nothing Then
                        clsExportToExcel.ExportFromDataGridViewToExcel(grdViewNgungHoc, Nothing, 1, 1, "Times New Roman", 12)
                    Else
                        Thongbao("Chưa có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                Case 2
                    If Not grdViewThoiHoc.DataSource Is Nothing Then
                        clsExportToExcel.ExportFromDataGridViewToExcel(grdViewThoiHoc, Nothing, 1, 1, "Times New Roman", 12)
                    Else
                        Thongbao("Chưa có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
            End Select
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdNhapQuyetDinh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNhapQuyetDinh.Click
        Try
            TabControl1.Focus()
            Dim frmQuyetDinhThoiHoc As New frmQuyetDinhThoiHoc
            ' The dialog receives the new class-id list, and its add button is hidden before it is
            ' shown.
            frmQuyetDinhThoiHoc.mID_lops = HeKhoaKhoaLop1.ID_lop_list_new
            frmQuyetDinhThoiHoc.cmdAdd.Visible = False
            Dim dtThuyenChuyen As DataTable
            Dim clsDSNgungHoc As New DanhSachXetLenLop_BLL
            ' Subtracting one maps tab 1 to case 0 (refused with a message), tab 2 to case 1
            ' (ThoiHoc) and tab 3 to case 2 (NgungHoc). Tab 0 gives -1 and matches no case.
            Select Case TabControl1.SelectedIndex - 1
                Case 0
                    Thongbao("Bạn không nhập được quyết ngừng học, thôi học", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Select
                Case 2
                    If Not grdViewNgungHoc.DataSource Is Nothing Then
                        ' An empty list skips the dialog without any message; only a missing
                        ' source produces one.
                        If grdViewNgungHoc.DataSource.Count > 0 Then
                            ' Danh_sach_sinh_vien_chon builds a table from the grid's view. The
                            ' dialog is then shown modally on that table's default view.
                            dtThuyenChuyen = clsDSNgungHoc.Danh_sach_sinh_vien_chon(grdViewNgungHoc.DataSource)
                            ' The decision-type combo in the dialog is filled with codes 1 and 2
                            ' before the dialog opens.
                            FillLoai_QD(frmQuyetDinhThoiHoc.cmbLoai_qd)
                            frmQuyetDinhThoiHoc.ShowDialog(dtThuyenChuyen.DefaultView)
                            mdvNgungHoc = grdViewNgungHoc.DataSource
                        End If
                    Else
                        Thongbao("Chưa có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                Case 1
                    If Not grdViewThoiHoc.DataSource Is Nothing Then
                        If grdViewThoiHoc.DataSource.Count > 0 Then
                            dtThuyenChuyen = clsDSNgungHoc.Danh_sach_sinh_vien_chon(grdViewThoiHoc.DataSource)
                            FillLoai_QD(frmQuyetDinhThoiHoc.cmbLoai_qd)
                            frmQuyetDinhThoiHoc.ShowDialog(dtThuyenChuyen.DefaultView)
                            mdvThoiHoc = grdViewThoiHoc.DataSource
                        End If
                    Else
                        Thongbao("Chưa có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If

            End Select
            ' Subtracting two maps case 0 to tab 2 and case 1 to tab 3, so only the tabs that can
            ' open the dialog reload. A Tag of 1 after the dialog closes is treated as the signal
            ' to refresh.
            Select Case TabControl1.SelectedIndex - 2
                Case 0
                    If frmQuyetDinhThoiHoc.Tag = 1 Then
                        Load_DanhSach_DaXet()
                    End If
                Case 1
                    If frmQuyetDinhThoiHoc.Tag = 1 Then
                        Load_DanhSach_DaXet()
                    End If
            End Select
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a two-row table with Loai_QD codes 1 and 2 and their display names, then passes it to
    ''' the shared FillCombo helper for binding.
    ''' </summary>
    Private Sub FillLoai_QD(ByVal cmb As ComboBox)
        Dim dt As New DataTable, R As DataRow
        dt.Columns.Add("Loai_QD", GetType(Integer))
        dt.Columns.Add("Ten_loai", GetType(String))
        R = dt.NewRow : R("Loai_QD") = 1 : R("Ten_loai") = "Ngừng học" : dt.Rows.Add(R)
        R = dt.NewRow : R("Loai_QD") = 2 : R("Ten_loai") = "Thôi học" : dt.Rows.Add(R)
        FillCombo(cmb, dt)
    End Sub

    ''' <summary>
    ''' Rebuilds the NgungHoc grid columns from scratch. The Ly_do1 and Ly_do2 arguments only set
    ''' the header texts of the two reason columns.
    ''' </summary>
    Private Sub FormatDataView_NgungHoc(ByVal Ly_do1 As String, ByVal Ly_do2 As String)
        Try
            ' Clearing the columns first stops repeated calls from adding duplicate columns.
            grdViewNgungHoc.Columns.Clear()
            Dim Chon As New DataGridViewCheckBoxColumn
            With Chon
                .Name = "Chon"
                ' Chon is the only editable column. It binds to the same field that the select-all
                ' handler writes.
                .DataPropertyName = "Chon"
                .HeaderText = "Chọn"
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewNgungHoc.Columns.Add(Chon)

            Dim Ma_hv As New DataGridViewTextBoxColumn
            With Ma_hv
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã hv"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewNgungHoc.Columns.Add(Ma_hv)

            Dim Ho_ten As New DataGridViewTextBoxColumn
            With Ho_ten
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 200
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewNgungHoc.Columns.Add(Ho_ten)

            Dim Ngay_sinh As New DataGridViewTextBoxColumn
            With Ngay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                ' The dd/MM/yyyy format applies only when the bound value is a date; text values
                ' are shown unchanged.
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .Width = 95
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewNgungHoc.Columns.Add(Ngay_sinh)

            Dim Ten_lop As New DataGridViewTextBoxColumn
            With Ten_lop
                .Name = "Ten_lop"
                .DataPropertyName = "Ten_lop"
                .HeaderText = "Tên lớp"
                .Width = 120
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewNgungHoc.Columns.Add(Ten_lop)

            Dim Ly_do11 As New DataGridViewTextBoxColumn
            With Ly_do11
                .Name = "Ly_do1"
                .DataPropertyName = "Ly_do1"
                ' The header comes from the caller, while the bound field name stays Ly_do1.
                .HeaderText = Ly_do1
                .Width = 200
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewNgungHoc.Columns.Add(Ly_do11)

            Dim Ly_do21 As New DataGridViewTextBoxColumn
            With Ly_do21
                .Name = "Ly_do2"
                .DataPropertyName = "Ly_do2"
                .HeaderText = Ly_do2
                .Width = 300
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewNgungHoc.Columns.Add(Ly_do21)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same layout as the NgungHoc version but with narrower name and class columns and
    ''' three reason columns. Ly_do1 has a fixed header, and the caller's two texts label Ly_do2 and
    ''' Ly_do3.
    ''' </summary>
    Private Sub FormatDataView_ThoiHoc(ByVal Ly_do1 As String, ByVal Ly_do2 As String)
        Try
            grdViewThoiHoc.Columns.Clear()
            Dim Chon As New DataGridViewCheckBoxColumn
            With Chon
                .Name = "Chon"
                .DataPropertyName = "Chon"
                .HeaderText = "Chọn"
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewThoiHoc.Columns.Add(Chon)

            Dim Ma_hv As New DataGridViewTextBoxColumn
            With Ma_hv
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã hv"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewThoiHoc.Columns.Add(Ma_hv)

            Dim Ho_ten As New DataGridViewTextBoxColumn
            With Ho_ten
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewThoiHoc.Columns.Add(Ho_ten)

            Dim Ngay_sinh As New DataGridViewTextBoxColumn
            With Ngay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .Width = 95
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewThoiHoc.Columns.Add(Ngay_sinh)

            Dim Ten_lop As New DataGridViewTextBoxColumn
            With Ten_lop
                .Name = "Ten_lop"
                .DataPropertyName = "Ten_lop"
                .HeaderText = "Tên lớp"
                .Width = 90
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewThoiHoc.Columns.Add(Ten_lop)

            Dim Ly_do11 As New DataGridViewTextBoxColumn
            With Ly_do11
                .Name = "Ly_do1"
                .DataPropertyName = "Ly_do1"
                .HeaderText = "Thời gian ht CTrĐT"
                .Width = 150
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewThoiHoc.Columns.Add(Ly_do11)

            Dim Ly_do21 As New DataGridViewTextBoxColumn
            With Ly_do21
                .Name = "Ly_do2"
                .DataPropertyName = "Ly_do2"
                ' Here the first argument labels the Ly_do2 field, one column later than in the
                ' NgungHoc grid.
                .HeaderText = Ly_do1
                .Width = 150
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewThoiHoc.Columns.Add(Ly_do21)

            Dim Ly_do31 As New DataGridViewTextBoxColumn
            With Ly_do31
                .Name = "Ly_do3"
                .DataPropertyName = "Ly_do3"
                .HeaderText = Ly_do2
                .Width = 300
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewThoiHoc.Columns.Add(Ly_do31)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the list on the current tab. Tab 0 keeps the default report name, and tabs 1 to 3
    ''' each set their own report template and title.
    ''' </summary>
    Private Sub cmdPrint_ds_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint_ds.Click
        Try
            Dim RpName = "ThongKeThoiHocNgungHoc", Title As String, Tieu_de_khoa As String, dtReport As DataView

            ' The faculty title is upper-cased only when it is present; an empty title is passed
            ' through unchanged.
            If HeKhoaKhoaLop1.Tieu_de <> "" Then
                Tieu_de_khoa = HeKhoaKhoaLop1.Tieu_de.ToUpper
            Else : Tieu_de_khoa = HeKhoaKhoaLop1.Tieu_de
            End If
            Select Case TabControl1.SelectedIndex
                Case 0
                    Title = "TỔNG HỢP XÉT SINH VIÊN HỌC TIẾP NĂM HỌC " & cmbNam_hoc.Text
                    dtReport = grdViewMain.DataSource
                Case 1
                    Title = "DANH SÁCH SINH VIÊN HỌC TIẾP NĂM HỌC " & cmbNam_hoc.Text
                    dtReport = grdViewHocTiep.DataSource
                    If HeKhoaKhoaLop1.ID_he = 4 Then
                        RpName = "DanhSachSinhVienHocTiepMau1"
                    Else : RpName = "DanhSachSinhVienHocTiepMau1"
                    End If
                Case 3
                    Title = "DANH SÁCH SINH VIÊN NGỪNG HỌC NĂM HỌC " & cmbNam_hoc.Text
                    dtReport = grdViewNgungHoc.DataSource
                    If HeKhoaKhoaLop1.ID_he = 4 Then
                        RpName = "DanhSachSinhVienNgungHocMau25"
                    Else : RpName = "DanhSachSinhVienNgungHocMau25"
                    End If
                Case 2
                    Title = "DANH SÁCH SINH VIÊN THÔI HỌC NĂM HỌC " & cmbNam_hoc.Text
                    dtReport = grdViewThoiHoc.DataSource
                    If HeKhoaKhoaLop1.ID_he = 4 Then
                        RpName = "DanhSachSinhVienThoiHocMau25"
                    Else : RpName = "DanhSachSinhVienThoiHocMau25"
                    End If
            End Select
            ' Nothing is shown when the list is empty. Any error, including a grid with no bound
            ' source, is swallowed without a message.
            If dtReport.Count > 0 Then
                Dim frm = New frmReportView
                frm.ShowDialog(RpName, dtReport, Title, Tieu_de_khoa, "", "", False)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds the year-level promotion statistics, adds a percentage column and prints the result.
    ''' </summary>
    Private Sub cmdPrint_thong_ke_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint_thong_ke.Click
        Try
            Dim ObjXetLenLop As New XetLenLop_BLL, dt As DataTable
            ' XetLenLop_BLL returns one row per group, and the loop below reads Hoc_tiep and So_sv
            ' from each row.
            dt = ObjXetLenLop.XetLenLopTongHop(cmbNam_hoc.Text, dsID_lop)
            ' The column is added without a type, so it becomes a String column and the rounded
            ' number is stored as text.
            If Not dt.Columns.Contains("Phan_tram_len_lop") Then dt.Columns.Add("Phan_tram_len_lop")
            For Each r As DataRow In dt.Rows
                ' Gives the share of continuing students to one decimal place. For example,
                ' Hoc_tiep 2 and So_sv 3 give 66.666…, which rounds to 66.7.
                r("Phan_tram_len_lop") = Math.Round(r("Hoc_tiep") / r("So_sv") * 100, 1)
            Next
            ' The year goes into the second title line, and the class title line is left empty.
            Dim Title As String = "BẢNG THỐNG KÊ XÉT LÊN LỚP ", Tieu_de_khoa As String = "NĂM HỌC " & cmbNam_hoc.Text, Tieu_de_lop As String = ""
            Dim frm = New frmReportView()
            frm.ShowDialog("DanhSachTongHopXetLenLop", dt.DefaultView, Title, Tieu_de_khoa, Tieu_de_lop, "", False)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Both select-all boxes share this handler. The ThoiHoc tab takes chkAll's state and the
    ''' NgungHoc tab takes chkAll1's, whichever box raised the event.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged, chkAll1.CheckedChanged
        TabControl1.Focus()
        Dim dv As DataView
        ' Uses the same minus-one mapping as the decision button: case 1 is tab 2, case 2 is tab
        ' 3, and tab 1 does nothing.
        Select Case TabControl1.SelectedIndex - 1
            Case 0
                Exit Select
            Case 2
                If Not grdViewNgungHoc.DataSource Is Nothing Then
                    If grdViewNgungHoc.DataSource.Count > 0 Then
                        dv = grdViewNgungHoc.DataSource
                        For i = 0 To dv.Count - 1
                            ' Writes straight into the bound rows. The decision button passes this
                            ' same view on, so these ticks decide which students it receives.
                            dv(i)("Chon") = chkAll1.Checked
                        Next
                        ' The same view is bound again, and the label shows the total row count,
                        ' not the number of ticked rows.
                        grdViewNgungHoc.DataSource = dv
                        lblSV_ngunghoc.Text = dv.Count
                    End If
                Else
                    Thongbao("Chưa có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Case 1
                If Not grdViewThoiHoc.DataSource Is Nothing Then
                    If grdViewThoiHoc.DataSource.Count > 0 Then
                        dv = grdViewThoiHoc.DataSource
                        For i = 0 To dv.Count - 1
                            dv(i)("Chon") = chkAll.Checked
                        Next
                        grdViewThoiHoc.DataSource = dv
                        lblSV_ThoiHoc.Text = dv.Count
                    End If
                Else
                    Thongbao("Chưa có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If

        End Select
    End Sub
End Class

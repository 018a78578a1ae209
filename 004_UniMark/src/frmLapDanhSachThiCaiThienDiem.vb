' Windows form for registering students for a grade-improvement exam and managing those
' registrations. The left grid shows one student's whole-course grade sheet; rows ticked in its
' Chon column are registered for the term and year chosen in the combo boxes. The right grid loads
' existing registrations for the classes picked in HeKhoaKhoaLop1, and its ticked rows can be
' deleted, approved or unapproved. Both grids are bound to DataViews that share one row filter
' built from the subject and student text boxes. Loader becomes True only at the end of form load,
' and most handlers do nothing until then.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Imports GarviLin.MarkCore.Business
Public Class frmLapDanhSachThiCaiThienDiem
    Private dsID_lop As String = "0"
    Private dsID_dt As String = "0"
    Private mNien_khoa As String = ""
    ''' <summary>
    ''' Set to True as the last step of form load, so handlers that check it ignore events raised
    ''' while the combos and class picker are still being filled.
    ''' </summary>
    Private Loader As Boolean = False
    ''' <summary>
    ''' Business object shared by the add, delete, approve, unapprove and search handlers; each one
    ''' passes the student, term, year and subject of a row to it.
    ''' </summary>
    Private clsTCTDangKyThiCaiThien As New ToChucThiDangKyCaiThienDiem_BLL
    Private clsCTDT As ChuongTrinhDaoTao_BLL
    ''' <summary>
    ''' Fills the term and year combos. Add and search read the term as SelectedIndex + 1, so the
    ''' first item in the term list must stand for term 1.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Add_Hocky(cmbHoc_ky)
            Add_Namhoc(cmbNam_hoc)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the grade-sheet columns from scratch. The columns are cleared first so that a
    ''' repeated call does not add them twice. The image column has no DataPropertyName, so it is
    ''' not bound to data.
    ''' </summary>
    Private Sub FormatDataView()
        Try
            grdDanhSachSinhVien.Columns.Clear()
            Dim imgLock As New DataGridViewImageColumn
            With imgLock
                .Name = "imgLock"
                .HeaderText = "TT"
                .Width = 30
                .ReadOnly = True
            End With
            ' Name and DataPropertyName match on the text columns, so the Ma_sv and Ho_ten fields
            ' of the bound view fill them directly.
            grdDanhSachSinhVien.Columns.Add(imgLock)
            Dim Ma_sv As New DataGridViewTextBoxColumn
            With Ma_sv
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã sinh viên"
                .Width = 90
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(Ma_sv)
            Dim Ten_sv As New DataGridViewTextBoxColumn
            With Ten_sv
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 180
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(Ten_sv)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' The order matters: the combos and class picker are loaded before Loader is set, so their
    ''' change events during loading are ignored.
    ''' </summary>
    Private Sub frmNhapDiemThi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LoadComboBox()
            HeKhoaKhoaLop1.Load_HeKhoaKhoa()
            SetUpDataGridView(grdDanhSachSinhVien)
            SetUpDataGridView(grdDanhSachThiCaiThien)
            Loader = True
            ' Passes the add and delete buttons to the access check; the two Nothing arguments
            ' supply no control for those positions.
            SetQuyenTruyCap(Nothing, cmdThem, Nothing, cmdXoa)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Paints the form background with a gradient from gBgColor1 to gBgColor2 at 90 degrees, so the
    ''' colour runs from top to bottom. The brush is disposed after every paint.
    ''' </summary>
    Private Sub frmNhapDiemThiLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim MainRect As New Rectangle(0, 0, Width, Height)
        Using mainGradientBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(MainRect, gBgColor1, gBgColor2, 90)
            e.Graphics.FillRectangle(mainGradientBrush, 0, 0, Width, Height)
        End Using
    End Sub
    ''' <summary>
    ''' Copies the picker's class list, program list and cohort only after load has finished and
    ''' only when a class list exists. Otherwise the earlier values, starting at "0" and empty, are
    ''' kept.
    ''' </summary>
    Private Sub HeKhoaKhoaLop1_HeKhoaKhoaChuyenNganhLop_Selected_() Handles HeKhoaKhoaLop1.HeKhoaKhoaChuyenNganhLop_Selected_
        Try
            If Loader Then
                If HeKhoaKhoaLop1.ID_lop_list IsNot Nothing Then
                    dsID_lop = HeKhoaKhoaLop1.ID_lop_list
                    dsID_dt = HeKhoaKhoaLop1.ID_dt_list
                    mNien_khoa = HeKhoaKhoaLop1.Nien_khoa
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Turns the typed student code into the internal ID through GetID_SV, loads that student's
    ''' info to get ID_dt, then loads the full-course grade sheet for the picker's ID_he. The add
    ''' and select-all handlers cast DataSource to DataView, so this result has to be one.
    ''' </summary>
    Private Sub cmdLietkeBangdiem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLietkeBangdiem.Click
        Try
            If txtMa_ten_sv.Text <> "" Then
                Dim clsHoSo As New HoSo_BLL
                Dim Ma_sv As Integer = clsHoSo.GetID_SV(txtMa_ten_sv.Text)
                Dim clsThongTinSinhVien As New ThongTinSinhVien_BLL(Ma_sv, False)
                Dim clsDiemSinhVien As New DiemSinhVien(HeKhoaKhoaLop1.ID_he, Ma_sv, clsThongTinSinhVien.ThongTinSinhVien.ID_dt)
                grdDanhSachSinhVien.DataSource = clsDiemSinhVien.Load_BangDiemToanKhoa()
                ' Reapplies the current text filters to the newly bound view.
                Fillter_data(Nothing, Nothing)
            Else
                Thongbao("Bạn hãy nhập mã sinh viên để liệt kê bảng điểm", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                txtMa_ten_sv.Focus()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Creates one unapproved registration per ticked row that is visible in the grade-sheet view.
    ''' Ticked rows hidden by the row filter are not registered, because a DataView indexes only the
    ''' rows that pass its filter.
    ''' </summary>
    Private Sub cmdThem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThem.Click
        Try
            Try
                Dim dtDangKy As DataView
                If Loader Then
                    Dim iRow As Integer
                    If grdDanhSachSinhVien.CurrentRow Is Nothing Then
                        Exit Sub
                    End If
                    dtDangKy = CType(grdDanhSachSinhVien.DataSource, DataView)
                    Dim bFlag As Boolean = False
                    For iRow = 0 To dtDangKy.Count - 1
                        ' A row whose Chon value is DBNull makes CBool throw, which ends the loop.
                        ' Rows registered before that point stay inserted.
                        If CBool(dtDangKy(iRow)("Chon")) Then
                            Dim clsTCTThiLai As New ToChucThiDangKyCaiThienDiem
                            clsTCTThiLai.ID_sv = CInt(dtDangKy(iRow)("ID_sv"))
                            ' Hoc_ky and Nam_hoc from the row identify the sitting that is being
                            ' improved. Hoc_ky and Nam_hoc set from the combos identify the term
                            ' in which the new exam is taken.
                            clsTCTThiLai.Hoc_ky_thi = CInt(dtDangKy(iRow)("Hoc_ky"))
                            clsTCTThiLai.Nam_hoc_thi = CStr(dtDangKy(iRow)("Nam_hoc"))
                            clsTCTThiLai.Hoc_ky = cmbHoc_ky.SelectedIndex + 1
                            clsTCTThiLai.Nam_hoc = cmbNam_hoc.Text
                            clsTCTThiLai.ID_mon = CInt(dtDangKy(iRow)("ID_mon"))
                            clsTCTThiLai.Duyet = 0
                            'Neu chua co dang ky thi cai thien thi them vao
                            If Not clsTCTDangKyThiCaiThien.CheckExist_ToChucThiDangKyCaiThienDiem(CInt(dtDangKy(iRow)("ID_sv")), clsTCTThiLai.Hoc_ky, clsTCTThiLai.Nam_hoc, clsTCTThiLai.ID_mon) Then
                                clsTCTDangKyThiCaiThien.Insert_ToChucThiDangKyCaiThienDiem(clsTCTThiLai)
                            End If
                            bFlag = True
                        End If
                    Next
                    If Not bFlag Then
                        Thongbao("Bạn hãy chọn sinh viên để đăng ký thi cải thiện", MsgBoxStyle.Exclamation, "Thông báo", ContentAlignment.MiddleCenter)
                    Else
                        Thongbao("Đã đăng ký thi cải thiện điểm cho sinh viên thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                Else
                    Thongbao("Bạn hãy chọn học phần để đăng ký !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the registrations for ticked rows in the registration grid. As with add, only rows
    ''' that pass the current filter are visited.
    ''' </summary>
    Private Sub cmdXoa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXoa.Click
        Try
            Try
                Dim dtDangKyThi As DataView
                If Loader Then
                    Dim iRow As Integer
                    If grdDanhSachThiCaiThien.CurrentRow Is Nothing Then
                        Exit Sub
                    End If
                    dtDangKyThi = CType(grdDanhSachThiCaiThien.DataSource, DataView)
                    ' These starting values come from the combos, but each ticked row replaces
                    ' them with its own Hoc_ky and Nam_hoc. So the key of every delete comes from
                    ' the row, not from the combos.
                    Dim Hoc_ky_thi As Integer = CInt(cmbHoc_ky.SelectedValue)
                    Dim Nam_hoc_thi As String = cmbNam_hoc.Text
                    Dim bFlag As Boolean = False
                    For iRow = 0 To dtDangKyThi.Count - 1
                        If CBool(dtDangKyThi(iRow)("Chon")) Then
                            Hoc_ky_thi = CInt(dtDangKyThi(iRow)("Hoc_ky"))
                            Nam_hoc_thi = CStr(dtDangKyThi(iRow)("Nam_hoc"))
                            clsTCTDangKyThiCaiThien.Delete_ToChucThiDangKyCaiThienDiem(CInt(dtDangKyThi(iRow)("ID_sv")), Hoc_ky_thi, Nam_hoc_thi, CInt(dtDangKyThi(iRow)("ID_mon")))
                            bFlag = True
                        End If
                    Next
                    If Not bFlag Then
                        Thongbao("Bạn hãy chọn sinh viên để xóa đăng ký thi cải thiện", MsgBoxStyle.Exclamation, "Thông báo", ContentAlignment.MiddleCenter)
                    Else
                        Thongbao("Đã xóa đăng ký sinh viên thi cải thiện điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                End If
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Ticks or unticks Chon for every row currently visible in the grade-sheet view. Rows hidden
    ''' by the filter keep their previous value.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Dim dtAll As DataView = CType(grdDanhSachSinhVien.DataSource, DataView)
        If dtAll IsNot Nothing Then
            For iRow As Integer = 0 To dtAll.Count - 1
                dtAll(iRow)("Chon") = chkAll.Checked
            Next
        End If
    End Sub


    ''' <summary>
    ''' Does the same for the visible rows of the registration view.
    ''' </summary>
    Private Sub chkAll1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll1.CheckedChanged
        Dim dtAll As DataView = CType(grdDanhSachThiCaiThien.DataSource, DataView)
        If dtAll IsNot Nothing Then
            For iRow As Integer = 0 To dtAll.Count - 1
                dtAll(iRow)("Chon") = chkAll1.Checked
            Next
        End If
    End Sub
    ''' <summary>
    ''' Builds a single DataView filter and applies it to both grids. Both bound tables therefore
    ''' need the Ky_hieu, Ten_mon and Ma_sv columns; a missing one makes RowFilter throw, and the
    ''' error is shown in the catch block. This runs when either text box loses focus and after each
    ''' reload.
    ''' </summary>
    Private Sub Fillter_data(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMa_ten_hoc_phan.Leave, txtMa_ten_sv.Leave
        Try
            If Loader Then
                Dim dtSinhVien As DataView = CType(grdDanhSachSinhVien.DataSource, DataView)
                Dim dtThiCaiThien As DataView = CType(grdDanhSachThiCaiThien.DataSource, DataView)
                ' Starting from "1=1" means each condition can simply be added with " AND ", and
                ' with no text the filter matches every row.
                Dim strFilter As String = "1=1"
                If txtMa_ten_hoc_phan.Text.Trim <> "" Then
                    ' Single quotes are doubled for the DataView expression syntax, so O'Neil
                    ' becomes 'O''Neil'. The subject text matches either the exact Ky_hieu or any
                    ' part of Ten_mon through LIKE with % on both sides.
                    strFilter += " AND (Ky_hieu ='" + txtMa_ten_hoc_phan.Text.Trim.Replace("'", "''") + "' OR Ten_mon like '%" + txtMa_ten_hoc_phan.Text.Trim.Replace("'", "''") + "%')"
                End If
                If txtMa_ten_sv.Text.Trim <> "" Then
                    ' The student filter compares Ma_sv for exact equality only, so text that
                    ' matches part of a code or a name hides every row.
                    strFilter += " AND (Ma_sv ='" + txtMa_ten_sv.Text.Trim.Replace("'", "''") + "')"
                End If
                If dtSinhVien IsNot Nothing Then
                    dtSinhVien.RowFilter = strFilter
                End If
                If dtThiCaiThien IsNot Nothing Then
                    dtThiCaiThien.RowFilter = strFilter
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the registrations for the combo term (index + 1), the year text and the picker's class
    ''' list. The grid is bound to the table's DefaultView, so the filter and the handlers that cast
    ''' to DataView all work on the same view.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Try
            Dim DtThiCaiThien As New DataTable
            DtThiCaiThien = clsTCTDangKyThiCaiThien.Load_DanhsachDangKyCaiThienDiem(cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, HeKhoaKhoaLop1.ID_lop_list)
            grdDanhSachThiCaiThien.DataSource = DtThiCaiThien.DefaultView

            Fillter_data(Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Approves each visible ticked registration and records the current user name. Unlike delete,
    ''' the term and year come from the combos for every row, not from the row itself.
    ''' </summary>
    Private Sub cmdDuyet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDuyet_dang_ky.Click
        Try
            Dim dtDangKyThi As DataView
            If Loader Then
                Dim iRow As Integer
                If grdDanhSachThiCaiThien.CurrentRow Is Nothing Then
                    Exit Sub
                End If
                dtDangKyThi = CType(grdDanhSachThiCaiThien.DataSource, DataView)
                ' The term here is read from SelectedValue, while add and search use SelectedIndex
                ' + 1. Both must give the same number for approval to reach the rows that were
                ' added.
                Dim Hoc_ky_thi As Integer = CInt(cmbHoc_ky.SelectedValue)
                Dim Nam_hoc_thi As String = cmbNam_hoc.Text
                Dim bFlag As Boolean = False
                For iRow = 0 To dtDangKyThi.Count - 1
                    If CBool(dtDangKyThi(iRow)("Chon")) Then
                        clsTCTDangKyThiCaiThien.Duyet_ToChucThiDangKyCaiThienDiem(CInt(dtDangKyThi(iRow)("ID_sv")), Hoc_ky_thi, Nam_hoc_thi, CInt(dtDangKyThi(iRow)("ID_mon")), gobjUser.UserName, True)
                        bFlag = True
                    End If
                Next
                If bFlag Then
                    Thongbao("Duyệt đăng ký thi cải thiện thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Bạn phải chọn sinh viên để duyệt !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors approval but passes False, using the same combo-based term and year and the same
    ''' user name.
    ''' </summary>
    Private Sub cmdHuy_duyet_dang_ky_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHuy_duyet_dang_ky.Click
        Try
            Dim dtDangKyThi As DataView
            If Loader Then
                Dim iRow As Integer
                If grdDanhSachThiCaiThien.CurrentRow Is Nothing Then
                    Exit Sub
                End If
                dtDangKyThi = CType(grdDanhSachThiCaiThien.DataSource, DataView)
                Dim Hoc_ky_thi As Integer = CInt(cmbHoc_ky.SelectedValue)
                Dim Nam_hoc_thi As String = cmbNam_hoc.Text
                Dim bFlag As Boolean = False
                For iRow = 0 To dtDangKyThi.Count - 1
                    If CBool(dtDangKyThi(iRow)("Chon")) Then
                        clsTCTDangKyThiCaiThien.Duyet_ToChucThiDangKyCaiThienDiem(CInt(dtDangKyThi(iRow)("ID_sv")), Hoc_ky_thi, Nam_hoc_thi, CInt(dtDangKyThi(iRow)("ID_mon")), gobjUser.UserName, False)
                        bFlag = True
                    End If
                Next
                If bFlag Then
                    Thongbao("Hủy duyệt đăng ký thi cải thiện thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Bạn phải chọn sinh viên để hủy duyệt !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the registration setup form modally; this form waits until it is closed.
    ''' </summary>
    Private Sub cmdLich_dang_ky_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLich_dang_ky.Click
        Try
            Dim frmSetup As New frmQuyDinhDangKyThiCaiThienDiem
            frmSetup.ShowDialog()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Sends dtData.Table, the whole underlying table, to the report. Rows hidden by the current
    ''' filter are therefore still printed.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Dim dtData As DataView = CType(grdDanhSachThiCaiThien.DataSource, DataView)
        If dtData Is Nothing Then Exit Sub
        Dim strTitle As String = "DANH SÁCH SINH VIÊN ĐĂNG KÝ THI CẢI THIỆN ĐIỂM"
        Dim strSubTitle As String = ""
        ' The Using block disposes the report form once its modal display returns.
        Using frmReport As New frmReportView
            frmReport.ShowDialog("DanhSachThiCaiThienDiem", dtData.Table, strTitle, strSubTitle, "", "", False)
        End Using
    End Sub

    ''' <summary>
    ''' Exports the registration grid as it is displayed, starting at row 1, column 1, in Times New
    ''' Roman 12.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Cursor = Cursors.WaitCursor
        Try
            Dim clsExcel As New GarviLin.UniLibrary.ExportToExcel
            Dim NoiDung As String = ""
            clsExcel.ExportFromDataGridViewToExcel(grdDanhSachThiCaiThien, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        ' This line sits after Try because every exception is caught, so the wait cursor is always
        ' reset.
        Cursor = Cursors.Default
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class

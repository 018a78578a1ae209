' Drives the exam-organisation list form: one grid of exam rooms and a second grid of the students
' in the selected room. Load fills the combos, applies unit-specific layout and access rights, and
' only then sets Loader, which gates every filter and click handler. Filter controls rebuild a
' RowFilter on the room view already bound to the grid. A room click copies that row's keys into
' form-level fields and loads its students through clsTCThi. The add and delete buttons work on
' those same fields and the Chon column, then refresh the grids.
Imports System.Windows.Forms
Imports GarviLin.MarkCore.Business
Imports C1.Win.C1FlexGrid
Imports GarviLin.BLL.Business
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing
Partial Public Class frmToChucThiList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adjusts the layout to the unit code held in gDon_vi_su_dung by hiding or showing buttons and
    ''' student-grid columns, or renaming two supervisor headers. A code with no matching case keeps
    ''' the designer defaults. It runs after LoadComboBox during Load.
    ''' </summary>
    Private Sub TuyBienTheoDonViSuDung()
        Select Case gDon_vi_su_dung
            Case "DHSPHN"
                cmdLapKeHoachThi.Visible = False
            Case "DHDAINAM"
                grdViewDanhSachSinhVien.Columns("Hoc_ky_thi").Visible = True
                grdViewDanhSachSinhVien.Columns("Nam_hoc_thi").Visible = True
                grdViewDanhSachSinhVien.Columns("Chuyen_nganh").Visible = True
                grdViewDanhSachSinhVien.Columns("Khoa_hoc").Visible = True
            Case "CDVNSING"
                cmdKeHoachGiangDay.Visible = True
                cmdLuuSoBaiThi.Visible = True
            Case "CDKTKTTS"
                grdViewDanhSachSinhVien.Columns("Ten_giam_thi3").HeaderText = "Chấm thi 1"
                grdViewDanhSachSinhVien.Columns("Ten_giam_thi4").HeaderText = "Chấm thi 2"
        End Select
    End Sub
    ''' <summary>
    ''' Fills the term, school-year and attempt combos. The attempt count comes from
    ''' clsTCThi.So_lan_thi_lai, so clsTCThi must already be set when Load runs. Any failure is
    ''' shown as a message and does not stop the rest of Load.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Add_Hocky(cmbHoc_ky)
            Add_Namhoc(cmbNam_hoc)
            Add_LanThi(cmbLan_thi, clsTCThi.So_lan_thi_lai)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Maps cmbOrder to a DataView sort: index 0 sorts by exam number, 1 by student code, 2 by
    ''' class then student code, 3 by given name then middle name. Any other index, including -1,
    ''' clears the sort.
    ''' </summary>
    Private Sub SapXepDanhSachSinhVien(ByVal dvSinhVien As DataView)
        'Sắp xếp acsending
        If cmbOrder.SelectedIndex = 0 Then
            dvSinhVien.Sort = "So_bao_danh"
        ElseIf cmbOrder.SelectedIndex = 1 Then
            dvSinhVien.Sort = "Ma_sv"
        ElseIf cmbOrder.SelectedIndex = 2 Then
            dvSinhVien.Sort = "Ten_lop, Ma_sv"
        ElseIf cmbOrder.SelectedIndex = 3 Then
            dvSinhVien.Sort = "Ten, Ho_dem"
        Else
            dvSinhVien.Sort = ""
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the whole filter string on each call, starting from "1=1" so every condition can be
    ''' appended as " AND ...". Nothing runs until Load has finished and a room view is bound. For
    ''' example, choosing the second round with the first attempt gives "1=1 AND Dot_thi=2 AND
    ''' Lan_thi=1".
    ''' </summary>
    Private Sub LocToChucThi()
        Try
            If Loader = True And grdViewDanhSachPhongThi.DataSource IsNot Nothing Then
                Dim dvTCThi As DataView
                dvTCThi = grdViewDanhSachPhongThi.DataSource
                Dim strFilter As String = "1=1"
                'mon chung
                If chkMon_chung.Checked = True Then
                    ' The common-subject box forces ID_khoa=0 and also suppresses the faculty and
                    ' specialisation conditions below, because those would conflict with it.
                    strFilter &= " AND ID_khoa=0"
                End If
                'he
                If HeKhoaKhoaLop1.ID_he > 0 Then
                    strFilter &= " AND ID_he=" & HeKhoaKhoaLop1.ID_he.ToString()
                End If
                'khoa
                If HeKhoaKhoaLop1.ID_khoa > 0 And chkMon_chung.Checked = False Then
                    strFilter &= " AND ID_khoa=" & HeKhoaKhoaLop1.ID_khoa.ToString()
                End If
                'khoa hoc
                If HeKhoaKhoaLop1.Khoa_hoc > 0 Then
                    strFilter &= " AND Khoa_hoc=" & HeKhoaKhoaLop1.Khoa_hoc.ToString()
                End If
                'chuyen nganh
                If HeKhoaKhoaLop1.ID_chuyen_nganh > 0 And chkMon_chung.Checked = False Then
                    strFilter &= " AND ID_chuyen_nganh=" & HeKhoaKhoaLop1.ID_chuyen_nganh.ToString()
                End If
                'dot thi
                If cmbDot_thi.SelectedIndex >= 0 Then
                    ' Round and attempt are stored 1-based, so the combo index is shifted by one.
                    ' The session filter below uses the raw index, so index 0 filters Ca_thi=0.
                    strFilter &= " AND Dot_thi=" & (cmbDot_thi.SelectedIndex + 1).ToString()
                End If
                'lan thi
                If cmbLan_thi.SelectedIndex >= 0 Then
                    strFilter &= " AND Lan_thi=" & (cmbLan_thi.SelectedIndex + 1).ToString()
                End If
                'ca thi
                If cmbCa.SelectedIndex >= 0 Then
                    strFilter &= " AND Ca_thi=" & cmbCa.SelectedIndex.ToString()
                End If
                'ngay thi
                If dtpNgay_thi.Checked = True Then strFilter &= " AND " & String.Format("Ngay_thi='{0:dd/MM/yyyy}'", dtpNgay_thi.Value)
                'mon thi
                If txtTen_mon.Text <> "" Then
                    ' Matches either part of the subject name or the exact subject symbol. Single
                    ' quotes are doubled so typed text cannot break the filter literal.
                    strFilter &= " AND (Ten_mon Like '%" & txtTen_mon.Text.Replace("'", "''") & "%' OR Ky_hieu='" & txtTen_mon.Text.Replace("'", "''") & "')"
                End If
                If dtpTu_ngay.Checked Then
                    ' The from and to bounds use the current culture's short date pattern, while
                    ' the single-date filter above uses a fixed dd/MM/yyyy format.
                    strFilter &= " AND Ngay_thi>='" & dtpTu_ngay.Value.ToShortDateString & "'"
                End If
                If dtpDen_ngay.Checked Then
                    strFilter &= " AND Ngay_thi<='" & dtpDen_ngay.Value.ToShortDateString & "'"
                End If
                dvTCThi.RowFilter = strFilter
                ' Only an empty result clears the student grid. Otherwise the previous room's
                ' students stay shown until another room is clicked.
                If dvTCThi.Count = 0 Then grdViewDanhSachSinhVien.DataSource = Nothing
                lblSo_phong.Text = dvTCThi.Count
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub frmToChucThiList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Passes the form to HandleCombo_Delkey whenever Delete is pressed anywhere on the form.
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub
    ''' <summary>
    ''' The order of steps matters. Setting the combo indexes raises change events, and those are
    ''' ignored because Loader is still False. Loader is set last, so if any step throws, filtering
    ''' and room clicks stay disabled for the life of the form.
    ''' </summary>
    Private Sub frmToChucThiList_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            Dim objMonHoc As New DiemMonHoc()
            ' Caches the score-symbol list in mdtDiemKyHieu for use elsewhere in the form.
            mdtDiemKyHieu = objMonHoc.Load_DiemKyHieu_List()
            LoadComboBox()
            TuyBienTheoDonViSuDung()
            HeKhoaKhoaLop1.Load_HeKhoaKhoa()
            If HeKhoaKhoaLop1.cmbID_he.Items.Count > 0 Then HeKhoaKhoaLop1.cmbID_he.SelectedIndex = 0
            cmbDot_thi.SelectedIndex = 0
            cmbOrder.SelectedIndex = 0
            cmbHienThiSV.SelectedIndex = 0
            'Thiet lap Gird
            SetUpDataGridView(grdViewDanhSachPhongThi)
            SetUpDataGridView(grdViewDanhSachSinhVien)
            'Thiet lap quyen 
            SetQuyenTruyCap(Me.cmdLapKeHoachThi, Nothing, Nothing, cmdDeletePhongThi)
            SetQuyenTruyCap(Me.cmdSuaTheoMonThi, Nothing, Nothing, Me.cmdDeleteMonThi)
            SetQuyenTruyCap(Me.cmdSuaTheoPhongThi, Nothing, Nothing, Nothing)
            SetQuyenTruyCap(Me.cmdGanPhongThucTe, Nothing, Nothing, Nothing)
            SetQuyenTruyCap(Me.cmdPhanGiamThi, Nothing, Nothing, Nothing)
            SetQuyenTruyCap(Nothing, Me.cmdLapDanhSachThi, Nothing, Nothing)
            SetQuyenTruyCap(Nothing, Me.cmdCapNhatDieuKienThi, Nothing, Nothing)
            SetQuyenTruyCap(Nothing, Me.cmdPhucKhao, Nothing, Nothing)
            SetQuyenTruyCap(Nothing, Me.btnLapSBD, Nothing, Nothing)
            SetQuyenTruyCap(Nothing, Me.btnAdd_sinh_vien, Nothing, Nothing)
            SetQuyenTruyCap(Nothing, Me.btnLuuSBD, Nothing, Nothing)
            SetQuyenTruyCap(Nothing, Me.btnDelete_sinh_vien, Nothing, Nothing)
            'Thiet lap hien thi bao cao
            ThietLapHienThiBaoCao(Me.cmdPrint, Nothing)
            'Dinh dang luoi hien thi
            FormatGridview_ToChucThi_List(grdViewDanhSachPhongThi)
            'phan quyen
            If gobjUser.ID_khoa > 0 Then HeKhoaKhoaLop1.cmbID_khoa.Enabled = False
            Loader = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Paints the whole client area with a vertical gradient from gBgColor1 to gBgColor2. The Using
    ''' block disposes the brush after each paint.
    ''' </summary>
    Private Sub frmToChucThiList_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        Using br As Brush = New Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub
    ''' <summary>
    ''' One handler serves all the simple filter controls, so any change re-runs the full filter.
    ''' </summary>
    Private Sub cmbLan_thi_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLan_thi.SelectedIndexChanged, cmbCa.SelectedIndexChanged, dtpNgay_thi.ValueChanged, txtTen_mon.TextChanged, cmbDot_thi.SelectedIndexChanged, chkMon_chung.CheckedChanged
        Try
            If Loader = True Then
                LocToChucThi()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Re-filters when the hierarchy control reports a new selection. The same Loader gate applies.
    ''' </summary>
    Private Sub trvLop_Select() Handles HeKhoaKhoaLop1.HeKhoaKhoaChuyenNganhLop_Selected_
        Try
            If Loader = True Then
                LocToChucThi()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Replaces clsTCThi with a new business object bound to the given exam, subject and room. A
    ''' room id of zero or less returns every student in the exam instead of one room.
    ''' </summary>
    Private Function Load_danh_sach_sinh_vien_phong_thi(ByVal ID_thi As Integer, ByVal ID_phong_thi As Integer, ByVal ID_mon As Integer) As DataTable
        clsTCThi = New TochucThi_BLL(ID_thi, ID_mon, False, ID_phong_thi)
        If ID_phong_thi > 0 Then
            Return clsTCThi.DanhSachSinhVienTheoPhongThi(ID_thi, ID_phong_thi)
        Else
            Return clsTCThi.DanhSachSinhVienTheoDotThi(ID_thi)
        End If
    End Function
    ''' <summary>
    ''' Reads the row from CurrentCell, not from the event arguments. This lets the add buttons call
    ''' it with Nothing to refresh the current room. The wait cursor is restored on every exit path,
    ''' including the catch.
    ''' </summary>
    Private Sub grdViewDanhSachPhongThi_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grdViewDanhSachPhongThi.CellClick
        Try
            If Loader = True Then
                Cursor = Cursors.WaitCursor
                Dim dvTCThi As DataView
                dvTCThi = grdViewDanhSachPhongThi.DataSource
                If dvTCThi Is Nothing Then
                    Cursor = Cursors.Default
                    Exit Sub
                End If
                If dvTCThi.Count = 0 Then
                    Cursor = Cursors.Default
                    Exit Sub
                End If
                Dim so_dong = grdViewDanhSachPhongThi.CurrentCell.RowIndex
                If so_dong >= 0 Then
                    ' The fields set here (term, year, subject, attempt, round, exam, room,
                    ' faculty, names) are form-level state. Other actions on the form rely on them
                    ' describing the last clicked room.
                    mHoc_ky = cmbHoc_ky.SelectedIndex + 1
                    mNam_hoc = cmbNam_hoc.Text
                    mID_mon = dvTCThi(so_dong)("ID_mon")
                    mLan_thi = dvTCThi(so_dong)("Lan_thi")
                    mDot_thi = CInt(dvTCThi(so_dong)("Dot_thi"))
                    mID_thi = dvTCThi(so_dong)("ID_thi")
                    ' An empty cell (DBNull gives "") resets the room id to zero and leaves the
                    ' previous row's room and student count in place instead of overwriting them.
                    If dvTCThi(so_dong)("ID_phong_thi").ToString() <> "" Then mID_phong_thi = dvTCThi(so_dong)("ID_phong_thi") Else mID_phong_thi = 0
                    If dvTCThi(so_dong)("ID_phong").ToString() <> "" Then mID_phong = dvTCThi(so_dong)("ID_phong")
                    If dvTCThi(so_dong)("So_sv").ToString() <> "" Then mSo_sv_phong = dvTCThi(so_dong)("So_sv")
                    mID_khoa = dvTCThi(so_dong)("ID_khoa")
                    mTen_khoa = dvTCThi(so_dong)("Ten_khoa").ToString()
                    mTen_mon = dvTCThi(so_dong)("Ten_mon").ToString()
                    mPhong_thi = dvTCThi(so_dong)("Ten_phong").ToString()
                    If mID_thi > 0 Then
                        ' Loads students for the current exam and room. When mID_phong_thi is 0
                        ' the previous room id is not used, because it was reset above.
                        Dim dvDanhSachSV As DataView = clsTCThi.Load_DanhsachSinhVien_PhongThi(mID_thi, mID_phong_thi).DefaultView
                        ' For this unit only, each exam number made only of digits is copied as an
                        ' integer into So_bao_danh_excel; for example "0123" becomes 123. Blank or
                        ' non-numeric numbers leave that column untouched.
                        If gDon_vi_su_dung = "DHSPHN" Then
                            For i As Integer = 0 To dvDanhSachSV.Count - 1
                                Dim numericFlag As Integer
                                If (dvDanhSachSV(i)("So_bao_danh").ToString() <> "") Then
                                    If (IsNumeric(dvDanhSachSV(i)("So_bao_danh").ToString())) Then
                                        numericFlag = 1
                                    Else
                                        numericFlag = 0
                                    End If
                                Else
                                    numericFlag = 0
                                End If
                                If numericFlag = 1 Then
                                    dvDanhSachSV(i)("So_bao_danh_excel") = CInt(dvDanhSachSV(i)("So_bao_danh").ToString())
                                End If
                            Next
                        End If
                        ' Index 1 hides students with absence symbols K or K1, index 2 shows only
                        ' them, and index 0 applies no filter.
                        If cmbHienThiSV.SelectedIndex = 1 Then
                            dvDanhSachSV.RowFilter = "Ky_hieu_thi<>'K' AND Ky_hieu_thi<>'K1'"
                        ElseIf cmbHienThiSV.SelectedIndex = 2 Then
                            dvDanhSachSV.RowFilter = "Ky_hieu_thi='K' OR Ky_hieu_thi='K1'"
                        End If
                        grdViewDanhSachSinhVien.DataSource = dvDanhSachSV
                        ' The count shown is after the attendance filter, not the room's full
                        ' roster.
                        lblSo_sv.Text = dvDanhSachSV.Count
                    Else
                        grdViewDanhSachSinhVien.DataSource = Nothing
                        lblSo_sv.Text = 0
                    End If
                End If
                Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Handling DataError with an empty body stops the grid from showing its default error dialog
    ''' when a cell value cannot be displayed.
    ''' </summary>
    Private Sub grdViewDanhSachPhongThi_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdViewDanhSachPhongThi.DataError
        Try
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sets Chon on each row the view currently exposes. Rows hidden by the active RowFilter keep
    ''' their previous selection.
    ''' </summary>
    Private Sub chkAllPhong_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkAllPhong.CheckedChanged
        Dim dvTVThi As DataView = grdViewDanhSachPhongThi.DataSource
        If Not (dvTVThi Is Nothing) Then
            For i As Integer = 0 To dvTVThi.Count - 1
                dvTVThi(i)("Chon") = chkAllPhong.Checked
            Next
        End If
    End Sub
    ''' <summary>
    ''' Same select-all logic for the student grid, again limited to rows visible through its
    ''' filter.
    ''' </summary>
    Private Sub chkAllSV_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkAllSV.CheckedChanged
        Dim dvTVThi As DataView = grdViewDanhSachSinhVien.DataSource
        If Not (dvTVThi Is Nothing) Then
            For i As Integer = 0 To dvTVThi.Count - 1
                dvTVThi(i)("Chon") = chkAllSV.Checked
            Next
        End If
    End Sub
    ''' <summary>
    ''' Opens the add dialog in planning mode (fifth argument True) with the current term, year,
    ''' round, attempt and hierarchy selection. It also stores these in the form-level fields. A Tag
    ''' of 1 from the dialog means it changed data, so the current room's students are reloaded.
    ''' </summary>
    Private Sub cmdLapKeHoachThi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLapKeHoachThi.Click
        Try
            If cmbDot_thi.Text = "" Or cmbLan_thi.Text = "" Then
                Thongbao("Bạn phải chọn đợt thi, lần thi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim frmTCThiAdd = New frmToChucThiAdd()
            mHoc_ky = cmbHoc_ky.SelectedIndex + 1
            mNam_hoc = cmbNam_hoc.Text
            mLan_thi = cmbLan_thi.SelectedIndex + 1
            mDot_thi = cmbDot_thi.SelectedIndex + 1
            frmTCThiAdd.ShowDialog(mHoc_ky, mNam_hoc, mDot_thi, mLan_thi, True, False, 0,
                                   HeKhoaKhoaLop1.ID_he, HeKhoaKhoaLop1.ID_khoa, HeKhoaKhoaLop1.Khoa_hoc, HeKhoaKhoaLop1.ID_chuyen_nganh)
            If frmTCThiAdd.Tag = 1 Then
                grdViewDanhSachPhongThi_CellClick(Nothing, Nothing)
            End If
            frmTCThiAdd.Dispose()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same dialog as planning, but with the fifth argument False and the common-subject
    ''' flag passed through.
    ''' </summary>
    Private Sub cmdLapDanhSachThi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLapDanhSachThi.Click
        Try
            If cmbDot_thi.Text = "" Or cmbLan_thi.Text = "" Then
                Thongbao("Bạn phải chọn đợt thi, lần thi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim frmTCThiAdd = New frmToChucThiAdd()
            mHoc_ky = cmbHoc_ky.SelectedIndex + 1
            mNam_hoc = cmbNam_hoc.Text
            mLan_thi = cmbLan_thi.SelectedIndex + 1
            mDot_thi = cmbDot_thi.SelectedIndex + 1
            frmTCThiAdd.Mon_chung = chkMon_chung.Checked
            frmTCThiAdd.ShowDialog(mHoc_ky, mNam_hoc, mDot_thi, mLan_thi, False, False, 0,
                                   HeKhoaKhoaLop1.ID_he, HeKhoaKhoaLop1.ID_khoa, HeKhoaKhoaLop1.Khoa_hoc, HeKhoaKhoaLop1.ID_chuyen_nganh)
            If frmTCThiAdd.Tag = 1 Then
                grdViewDanhSachPhongThi_CellClick(Nothing, Nothing)
            End If
            frmTCThiAdd.Dispose()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes every room row whose Chon is set, after one confirmation. For each room, the detail
    ''' records are removed before the room record, through the current clsTCThi. The description
    ''' collects each deleted subject and room for a single log entry.
    ''' </summary>
    Private Sub cmdDeletePhongThi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDeletePhongThi.Click
        Try
            Dim dvTCThi As DataView = grdViewDanhSachPhongThi.DataSource
            Dim mDescription As String = "Xóa tổ chức thi học kỳ " & cmbHoc_ky.Text & " năm học " & cmbNam_hoc.Text & " bao gồm :"
            Dim i, So_phong_thi As Integer
            If dvTCThi IsNot Nothing AndAlso dvTCThi.Count > 0 Then
                So_phong_thi = 0
                If Thongbao("Chắc chắn bạn muốn xoá lịch thi không?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                    cmbHoc_ky.Focus()
                    ' Walks the view from last row to first. The view is not refreshed until every
                    ' selected room has been processed.
                    For i = dvTCThi.Count - 1 To 0 Step -1
                        If CBool(dvTCThi(i)("Chon")) Then
                            clsTCThi.Delete_TochucThiChiTietPhongThi(dvTCThi(i)("ID_thi"), dvTCThi(i)("ID_phong_thi"))
                            clsTCThi.Delete_ToChucThiTheoPhong(dvTCThi(i)("ID_thi"), dvTCThi(i)("ID_phong_thi"))
                            So_phong_thi += 1
                            mDescription &= " học phần " & dvTCThi(i)("Ten_mon").ToString & " Phòng thi " & dvTCThi(i)("Ten_phong").ToString
                        End If
                    Next
                    ' The list is refreshed and the log written only when at least one room was
                    ' deleted. Otherwise the user is asked to select rooms.
                    If So_phong_thi > 0 Then
                        cmdSearch_Click(Nothing, Nothing)
                        SaveLog(LoaiSuKien.Xoa, mDescription)
                        Thongbao("Đã xoá xong " & So_phong_thi.ToString & "phòng thi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Else
                        Thongbao("Bạn hãy chọn phòng thi để xóa !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                End If
            Else
                Thongbao("Không có dữ liệu phòng thi để xóa !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class

' Evaluates which students of the chosen course or class qualify for a selected certificate type,
' and shows them beside the students who already hold it for the chosen round. The user can record
' or remove certificates, save notes, print reports and export either grid. Load prepares the
' grids and combos and only then sets Loader, so the selection handler stays idle until startup
' ends. The clsChungChi business object is created by cmdTongHop, cmdSearch or the selection
' handler, and the add, delete and note-saving handlers reuse whichever instance was created last.
' The candidate grid is filled only by cmdTongHop.
Imports GarviLin.BLL.Business
Imports GarviLin.MarkCore.Business
Imports GarviLin.Entity.Entity
Partial Public Class frmXetMonChungChi
    ''' <summary>
    ''' Starts with a default instance; cmdTongHop replaces it with one built from the chosen ID_he
    ''' and the current user name before each evaluation.
    ''' </summary>
    Private clsDiemCore As New DiemHocVu
    ''' <summary>
    ''' Stays Nothing until cmdTongHop, cmdSearch or the selection handler assigns it, so adding,
    ''' deleting or saving notes relies on one of those having run first.
    ''' </summary>
    Private clsChungChi As LoaiChungChiDanhSachMon_BLL
    ''' <summary>
    ''' False while Load runs, so SelectedIndexChanged events raised by filling and presetting the
    ''' combos exit without querying; it is set True as the last step of Load.
    ''' </summary>
    Private Loader As Boolean = False

    Private Sub frmXetMonChungChi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Only the Delete key is handled, and the whole form is passed to HandleCombo_Delkey.
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub
    Private Sub frmTongHopNoChungChi__Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Both grids get the shared setup first; the issued grid's columns are rebuilt later by
        ' FormatGridView each time it is reloaded.
        SetUpDataGridView(grdViewDanhSachChuaCap)
        SetUpDataGridView(grdViewDanhSachDaCap)
        LoadComboBox()

        ' Selecting index 0 raises cmbLan_xet1's SelectedIndexChanged, but the handler returns at
        ' once because Loader is still False.
        cmbLan_xet1.SelectedIndex = 0
        cmbThang_diem.SelectedIndex = 0
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()

        mdlCommon.SetQuyenTruyCap(Nothing, cmdTongHop, btnThem1, btnXoa1)
        mdlCommon.ThietLapHienThiBaoCao(cmdPrint, Nothing)

        ' A value of 1 makes the class-based selector HeKhoaKhoaLop1 the visible one; any other
        ' value shows HeKhoaKhoaNganh21. Later handlers read properties from both selectors and
        ' pass gNganh_xet_tot_nghiep along, so the mode picks which input counts.
        If mdlCommon.gNganh_xet_tot_nghiep = 1 Then 'cao dang
            HeKhoaKhoaNganh21.Visible = False
            HeKhoaKhoaLop1.Visible = True
            HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        Else
            HeKhoaKhoaNganh21.Visible = True
            HeKhoaKhoaLop1.Visible = False
            HeKhoaKhoaNganh21.Load_HeKhoaKhoa()
        End If

        ' The year combo and the two extra report buttons appear only for this unit code;
        ' cmdTongHop and cmdSearch filter the issued list by Nam_hoc under the same test.
        If mdlCommon.gDon_vi_su_dung = "CDCNXDQN" Then
            cmbNam_hoc.Visible = True
            cmdDanhSachTongHop.Visible = True
            cmdDanhSachChiTiet.Visible = True
        Else
            cmbNam_hoc.Visible = False
            cmdDanhSachTongHop.Visible = False
            cmdDanhSachChiTiet.Visible = False
        End If

        ' Setting this last lets the combo selection handler load the issued list from now on.
        Loader = True
    End Sub

    Private Sub frmTongHopNoChungChi__Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Fills the whole client area with a vertical gradient (angle 90) from gBgColor1 to
        ' gBgColor2; a new brush is made and disposed on every paint.
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim backBrush As Brush = New Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(backBrush, 0, 0, Me.Width, Me.Height)
        backBrush.Dispose()
    End Sub

    Private Sub LoadComboBox()
        Try
            Dim objBLL As New DanhMuc_BLL
            ' The category list comes from the svLoaiChungChi table, using ID_chung_chi as each
            ' item's value and Loai_chung_chi as its text.
            FillCombo(cmbID_chung_chi, objBLL.DanhMuc_Load("svLoaiChungChi", "ID_chung_chi", "Loai_chung_chi").DefaultView)
            ' When the list is empty no item is selected, and cmdTongHop later stops at its
            ' empty-text check.
            If cmbID_chung_chi.Items.Count > 0 Then cmbID_chung_chi.SelectedIndex = 0
            Add_Namhoc(cmbNam_hoc)

        Catch ex As Exception
            ' A load failure is only shown to the user; the form keeps opening with whatever
            ' combos were filled.
            Thongbao(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    'Tong Hop
    Private Sub cmdTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTongHop.Click
        Try
            'Kiem tra du lieu
            If Not (chkTBC_hoc_phan.Checked Or chkTung_hoc_phan.Checked) Then
                Thongbao("Bạn phải chọn một trong 2 điều kiện xét từng học phần hoặc xét TBC học phần", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' Each threshold is validated only when its box is checked, so an unchecked criterion
            ' may have an empty or non-numeric text box.
            If chkTBC_hoc_phan.Checked = True Then
                If txtDiem_TBC_dat.Text = "" Or IsNumeric(txtDiem_TBC_dat.Text) = False Then
                    Thongbao("Bạn phải nhập điểm TBC đạt", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    txtDiem_TBC_dat.Focus()
                    Exit Sub
                End If
            End If
            If chkTung_hoc_phan.Checked = True Then
                If txtDiem_HP_dat.Text = "" Or IsNumeric(txtDiem_HP_dat.Text) = False Then
                    Thongbao("Bạn phải nhập điểm học phần đạt", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    txtDiem_HP_dat.Focus()
                    Exit Sub
                End If
            End If

            If (cmbID_chung_chi.Text.Trim = "") Or (cmbLan_xet1.Text.Trim = "") Then
                Thongbao("Hãy chọn Loại chứng chỉ, Lần xét môn chứng chỉ !", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            ' Evaluation runs when either selector reports a Khoa_hoc above 0; otherwise the user
            ' is told to choose a training course and nothing is loaded.
            If HeKhoaKhoaLop1.Khoa_hoc > 0 Or HeKhoaKhoaNganh21.Khoa_hoc > 0 Then
                Me.Cursor = Cursors.WaitCursor

                ProgressBar.Minimum = 0
                ProgressBar.Maximum = 0
                ProgressBar.Step = 1
                ProgressBar.Value = 0

                ' A fresh business object here becomes the one that later add, delete and
                ' note-saving clicks use.
                clsChungChi = New LoaiChungChiDanhSachMon_BLL

                Dim ID_he As Integer = 0
                Dim Xet_HK_hien_tai As Boolean = False
                Dim dTBC_dat As Double = 0
                Dim ddiem_hoc_phan As Double = 0

                ' Thresholds default to 0 and take the box text whenever it is numeric, even if
                ' its criterion is unchecked. Example: TBC checked with "5.5" and HP unchecked
                ' with empty text gives dTBC_dat = 5.5 and ddiem_hoc_phan = 0. The text is turned
                ' into a Double by implicit conversion under the current culture.
                If txtDiem_TBC_dat.Text = "" OrElse IsNumeric(txtDiem_TBC_dat.Text) = False Then
                    GoTo tiep
                Else
                    dTBC_dat = txtDiem_TBC_dat.Text
                End If
tiep:
                If txtDiem_HP_dat.Text = "" OrElse IsNumeric(txtDiem_HP_dat.Text) = False Then
                    GoTo tiep1
                Else
                    ddiem_hoc_phan = txtDiem_HP_dat.Text
                End If
tiep1:

                ' Only the first item of cmbThang_diem (index 0, preset at Load) sets
                ' Xet_HK_hien_tai to True; every other choice leaves it False.
                If (cmbThang_diem.SelectedIndex = 0) Then
                    Xet_HK_hien_tai = True
                End If

                ' ID_he is taken from the selector that this mode shows.
                If gNganh_xet_tot_nghiep = 1 Then
                    ID_he = HeKhoaKhoaLop1.ID_he
                Else
                    ID_he = HeKhoaKhoaNganh21.ID_he
                End If
                clsDiemCore = New DiemHocVu(ID_he, gobjUser.UserName)

                ' Both selectors' objLop values and the mode go to XetCapChungChi together with
                ' the category and the on/off state of each criterion. The returned rows carry a
                ' Ly_do value: an empty string or "M" marks a row as passing, and any other value
                ' marks it as not passing. The checkbox decides which group is shown. Example:
                ' with chkSinhVienChuaDat unchecked, rows with Ly_do "" or "M" appear and all
                ' others are hidden.
                Dim dtbl As DataView = clsDiemCore.XetCapChungChi(HeKhoaKhoaLop1.objLop, HeKhoaKhoaNganh21.objLop, gNganh_xet_tot_nghiep, cmbID_chung_chi.SelectedValue, chkTung_hoc_phan.Checked, dTBC_dat, ddiem_hoc_phan, chkTBC_hoc_phan.Checked, Xet_HK_hien_tai).DefaultView
                If chkSinhVienChuaDat.Checked = True Then
                    dtbl.RowFilter = " Ly_do<>'' AND Ly_do<>'M'"
                Else
                    dtbl.RowFilter = "Ly_do='' OR Ly_do='M'"
                End If
                grdViewDanhSachChuaCap.DataSource = dtbl
                ' DataView.Count counts only the rows that pass the RowFilter, so the label shows
                ' the filtered count, not the table size.
                labSo_sv.Text = dtbl.Count

                ' Columns are cleared and recreated before binding, so the issued grid shows only
                ' the fixed column set.
                FormatGridView(grdViewDanhSachDaCap)
                ' The issued list uses objLop1 from both selectors (the evaluation above used
                ' objLop), with the category value and the round text.
                Dim dtblDaCap As DataView = clsChungChi.Load_danhsach_chungchi_sinhvien_dacap(HeKhoaKhoaLop1.objLop1, HeKhoaKhoaNganh21.objLop1, cmbID_chung_chi.SelectedValue, cmbLan_xet1.Text, gNganh_xet_tot_nghiep).DefaultView
                If gDon_vi_su_dung = "CDCNXDQN" Then
                    ' The year filter applies only when a year item is selected; otherwise every
                    ' loaded row stays visible.
                    If cmbNam_hoc.SelectedIndex >= 0 Then
                        dtblDaCap.RowFilter = "Nam_hoc = " & cmbNam_hoc.Text
                    End If
                End If
                grdViewDanhSachDaCap.DataSource = dtblDaCap
                ' DataSource is typed Object, so Count is resolved at run time on the bound
                ' DataView.
                labSo_sv1.Text = grdViewDanhSachDaCap.DataSource.Count
                Thongbao("Đã xét chứng chỉ thành công !", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Me.Cursor = Cursors.Default
            Else
                Thongbao("Bạn phải chọn đến khóa đào tạo !", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    'in danh sach dua vao
    Private Sub cmdPrintDanhSachDaCap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintDanhSachDaCap.Click
        ' Prints the issued grid's current view, so any year filter carries into the report. The
        ' title joins the upper-cased category text and the round text, and the subtitle comes
        ' from HeKhoaKhoaLop1.Tieu_de whichever selector is visible.
        Try
            Dim frmReport As New frmReportView
            Dim dTable As DataView = CType(grdViewDanhSachDaCap.DataSource, DataView)
            Dim str1 As String = "DANH SÁCH ĐƯỢC CẤP " & cmbID_chung_chi.Text.ToUpper & " ĐỢT " & cmbLan_xet1.Text
            Dim str2 As String = HeKhoaKhoaLop1.Tieu_de
            frmReport.ShowDialog("DanhSachSinhVienDaCapChungChi", dTable, str1, str2, "", "", False)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdPrintDanhSachChuaCap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintDanhSachChuaCap.Click
        Try
            Dim frmReport As New frmReportView
            ' The candidate view is printed with whichever pass or not-pass filter is active at
            ' that moment.
            Dim dTable As DataView = CType(grdViewDanhSachChuaCap.DataSource, DataView)
            Dim str1 As String = "DANH SÁCH CHƯA CẤP " & cmbID_chung_chi.Text.ToUpper
            Dim str2 As String = HeKhoaKhoaLop1.Tieu_de
            frmReport.ShowDialog("DanhSachSinhVienChuaCapChungChi", dTable, str1, str2, "", "", False)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub optAllNganh11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAllNganh11.CheckedChanged
        ' Check-all for the candidate grid: only rows visible through the current RowFilter get
        ' their Chon value changed, and hidden rows keep theirs. Rebinding the same view makes the
        ' grid redraw the new values.
        Dim dTable As DataView = CType(grdViewDanhSachChuaCap.DataSource, DataView)
        ' Before the first evaluation the grid has no source, and the toggle does nothing.
        If dTable IsNot Nothing Then
            For i As Integer = 0 To dTable.Count - 1
                dTable(i)("Chon") = optAllNganh11.Checked
            Next
            grdViewDanhSachChuaCap.DataSource = dTable
        End If
    End Sub

    Private Sub optAllNganh12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAllNganh12.CheckedChanged
        ' Same check-all behaviour for the issued grid, limited to rows visible through its year
        ' filter.
        Dim dTable As DataView = CType(grdViewDanhSachDaCap.DataSource, DataView)
        If dTable IsNot Nothing Then
            For i As Integer = 0 To dTable.Count - 1
                dTable(i)("Chon") = optAllNganh12.Checked
            Next
            grdViewDanhSachDaCap.DataSource = dTable
        End If
    End Sub
    'Them lan 1
    Private Sub btnThem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThem1.Click
        Try
            ' Category and round come from the combos, not from the rows, so both must be chosen
            ' before recording.
            If (cmbID_chung_chi.Text.Trim = "") Or (cmbLan_xet1.Text.Trim = "") Then
                Thongbao("Hãy chọn Loại chứng chỉ và Lần xét !", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            Dim dTable As DataView = CType(grdViewDanhSachChuaCap.DataSource, DataView)
            Dim i, count_sv As Integer
            count_sv = 0
            Dim log As String = "Thêm chứng chỉ " & cmbID_chung_chi.Text.ToString() & " gồm những sinh viên sau: "

            ' Walks the view from last to first, so the log lists student codes in reverse grid
            ' order.
            For i = dTable.Count - 1 To 0 Step -1
                ' A checked row is recorded only if it is passing (Ly_do "" or "M"). Rows shown
                ' under the not-passing filter are skipped even when ticked.
                If CBool(dTable(i)("Chon")) = True And ((dTable(i)("Ly_do").ToString() = "") Or (dTable(i)("Ly_do").ToString() = "M")) Then
                    Dim objStudent As New LoaiChungChiDanhSachMon
                    objStudent.ID_sv = CInt(dTable(i)("ID_sv"))
                    objStudent.ID_dt = CInt(dTable(i)("ID_dt"))
                    ' Category, round and year come from the combos; the round text must convert
                    ' to an integer. Both date fields get the same current timestamp.
                    objStudent.ID_chung_chi = CInt(cmbID_chung_chi.SelectedValue)
                    objStudent.Lan_xet = CInt(cmbLan_xet1.Text)
                    objStudent.Nam_hoc = cmbNam_hoc.Text
                    objStudent.Tu_ngay = Date.Now
                    objStudent.Den_ngay = Date.Now
                    ' ID_xep_loai, TBCHT and TBCHT4 are converted with CInt and CDbl, so a row
                    ' needs values in these columns or the conversion throws and the loop stops in
                    ' the Catch.
                    objStudent.ID_xep_loai = CInt(dTable(i)("ID_xep_loai"))
                    objStudent.TBCHT = CDbl(dTable(i)("TBCHT"))
                    objStudent.TBCHT4 = CDbl(dTable(i)("TBCHT4"))
                    ' The row's Ly_do ("" or "M" here) is stored as the record's note.
                    objStudent.Ghi_chu = dTable(i)("Ly_do").ToString()
                    objStudent.Noi_dung_hoc_phan = dTable(i)("Noi_dung_hoc_phan").ToString()
                    objStudent.Nganh = gNganh_xet_tot_nghiep
                    ' Delete is called with the same object right before Insert, so adding a
                    ' student again goes through the delete path first.
                    clsChungChi.Delete_ChungChiTheoSinhVien(objStudent)
                    clsChungChi.Insert_ChungChiTheoSinhVien(objStudent)
                    count_sv = count_sv + 1
                    log = log + dTable(i)("Ma_sv").ToString() + "; "
                End If
            Next
            ' Logging, reloading and the confirmation happen only if at least one row was
            ' recorded; with nothing checked the click shows nothing.
            If (count_sv > 0) Then
                SaveLog(LoaiSuKien.Xoa, log)
                ' Calling the selection handler directly reuses its reload of the issued grid,
                ' which runs only when Loader is True and both combos have a selection.
                cmbID_chung_chi1_SelectedIndexChanged(sender, e)
                Thongbao("Đã thêm chứng chỉ thành công !", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    'Xoa lan 1
    Private Sub btnXoa1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXoa1.Click
        Try
            ' Removes certificates for checked rows in the issued grid. Category and round come
            ' from each row's own ID_chung_chi and Lan_xet columns, not from the combos.
            Dim dTable As DataView = CType(grdViewDanhSachDaCap.DataSource, DataView)
            Dim i, count_sv As Integer
            count_sv = 0
            Dim log As String = "Xóa chứng chỉ " & cmbID_chung_chi.Text.ToString() & " gồm những sinh viên sau: "

            ' Iteration order matches the add handler, so the log again lists codes from the
            ' bottom of the grid up.
            For i = dTable.Count - 1 To 0 Step -1
                If CBool(dTable(i)("Chon")) = True Then
                    Dim objStudent As New LoaiChungChiDanhSachMon
                    objStudent.ID_sv = CInt(dTable(i)("ID_sv"))
                    objStudent.ID_dt = CInt(dTable(i)("ID_dt"))
                    objStudent.ID_chung_chi = CInt(dTable(i)("ID_chung_chi"))
                    objStudent.Lan_xet = CInt(dTable(i)("Lan_xet"))
                    clsChungChi.Delete_ChungChiTheoSinhVien(objStudent)
                    count_sv = count_sv + 1
                    log = log + dTable(i)("Ma_sv").ToString() + "; "
                End If
            Next
            If (count_sv > 0) Then
                SaveLog(LoaiSuKien.Xoa, log)
                cmbID_chung_chi1_SelectedIndexChanged(sender, e)
                Thongbao("Đã xóa chứng chỉ thành công !", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    'ghi chu
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            ' Every row in the current view is written, checked or not, pairing its ID_sv with the
            ' Ghi_chu text edited in the grid. An empty view sends no updates but still shows the
            ' confirmation.
            Dim dTable As DataView = CType(grdViewDanhSachDaCap.DataSource, DataView)

            For i As Integer = 0 To dTable.Count - 1
                clsChungChi.Update_ChungChiTheoSinhVien_Ghichu(CInt(dTable(i)("ID_sv")), dTable(i)("Ghi_chu").ToString())
            Next
            Thongbao("Đã cập nhật ghi chú chứng chỉ thành công !", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    'chon
    Private Sub cmbID_chung_chi1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLan_xet1.SelectedIndexChanged, cmbID_chung_chi.SelectedIndexChanged
        Try
            ' Runs only after Load has finished and both combos have a selection; otherwise the
            ' event is ignored. Both combos raise it, so changing the category or the round
            ' reloads the issued list.
            If Not (Loader And cmbID_chung_chi.SelectedIndex >= 0 And cmbLan_xet1.SelectedIndex >= 0) Then Exit Sub
            ' A new business object replaces the one from the last evaluation, and later add,
            ' delete and note calls use it.
            clsChungChi = New LoaiChungChiDanhSachMon_BLL
            FormatGridView(grdViewDanhSachDaCap)
            ' Unlike cmdTongHop and cmdSearch, this reload applies no year filter, so all years
            ' are shown.
            grdViewDanhSachDaCap.DataSource = clsChungChi.Load_danhsach_chungchi_sinhvien_dacap(HeKhoaKhoaLop1.objLop1, HeKhoaKhoaNganh21.objLop1, cmbID_chung_chi.SelectedValue, cmbLan_xet1.Text, gNganh_xet_tot_nghiep).DefaultView
            labSo_sv1.Text = grdViewDanhSachDaCap.DataSource.Count

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    'Chuan CDR
    Private Sub chkSinhVienChuaDat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSinhVienChuaDat.CheckedChanged
        Try
            ' Re-filters the existing candidate view without querying again, and does nothing
            ' before the first evaluation.
            If Not (grdViewDanhSachChuaCap.DataSource Is Nothing) Then
                Dim dTable As DataView = CType(grdViewDanhSachChuaCap.DataSource, DataView)

                If chkSinhVienChuaDat.Checked = True Then
                    ' When checked, the filter also requires Co_hoc_chung_chi = 1. A source table
                    ' without that column makes RowFilter throw an evaluation error, which ends in
                    ' the message box.
                    dTable.RowFilter = "Co_hoc_chung_chi=1 AND Ly_do<>'' AND Ly_do<>'M'"
                Else
                    dTable.RowFilter = "Ly_do='' OR Ly_do='M'"
                End If
                grdViewDanhSachChuaCap.DataSource = dTable
                ' The label is refreshed from the re-filtered view's count.
                labSo_sv.Text = dTable.Count
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    'xuat ra excel 
    Private Sub cmdExcelDaCap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcelDaCap.Click
        ' The wait cursor is restored after the Try block, so it resets whether the export
        ' succeeds or fails.
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not (grdViewDanhSachDaCap.DataSource Is Nothing) Then
                Dim ExportToExcel As New GarviLin.UniLibrary.ExportToExcel
                Dim str1 As String = ""
                ' Exports the issued grid as displayed, using the column set from FormatGridView,
                ' written in Times New Roman 12.
                ExportToExcel.ExportFromDataGridViewToExcel(grdViewDanhSachDaCap, Nothing, 1, 1, "Times New Roman", 12)
            Else
                Thongbao("Chưa có dữ liệu !", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub cmdExcelChuaCap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcelChuaCap.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not (grdViewDanhSachChuaCap.DataSource Is Nothing) Then
                Dim ExportToExcel As New GarviLin.UniLibrary.ExportToExcel
                Dim str1 As String = ""
                ' Exports the candidate grid as displayed, including its current pass or not-pass
                ' filter.
                ExportToExcel.ExportFromDataGridViewToExcel(grdViewDanhSachChuaCap, Nothing, 1, 1, "Times New Roman", 12)
            Else
                Thongbao("Chưa có dữ liệu !", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    'in chung chi
    Private Sub cmdPrint_CC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim frmReport As New frmReportView
            Dim dt_temp As DataView = CType(grdViewDanhSachDaCap.DataSource, DataView)
            Dim i As Integer
            For i = 0 To dt_temp.Count - 1
                If dt_temp(i)("Chon") = True Then
                    Dim rowFilter As String
                    rowFilter = "1=1"
                    rowFilter = rowFilter + " and ID_sv=" + dt_temp(i)("ID_sv").ToString()
                    dt_temp.RowFilter = rowFilter
                    frmReport.ShowDialog("MauChungChi", dt_temp, "", "", "", "", False)
                    dt_temp.RowFilter = ""
                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdCap_cc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCap_cc.Click
        ' Opens a new modeless instance on each click, so several copies can be open at once.
        Dim objGhiDiem As New frmInChungChiSinhVien
        objGhiDiem.Show()
    End Sub
    'Tim kiem
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Try
            ' Reloads only the issued list, without running the evaluation again; it needs Load
            ' finished and HeKhoaKhoaLop1.ID_lop_list set, even when the other selector is the
            ' visible one.
            If Loader And Not (HeKhoaKhoaLop1.ID_lop_list Is Nothing) Then
                clsChungChi = New LoaiChungChiDanhSachMon_BLL
                Dim dtblDaCap As DataView = clsChungChi.Load_danhsach_chungchi_sinhvien_dacap(HeKhoaKhoaLop1.objLop1, HeKhoaKhoaNganh21.objLop1, cmbID_chung_chi.SelectedValue, cmbLan_xet1.Text, gNganh_xet_tot_nghiep).DefaultView
                If gDon_vi_su_dung = "CDCNXDQN" Then
                    If cmbNam_hoc.SelectedIndex >= 0 Then
                        dtblDaCap.RowFilter = "Nam_hoc = " & cmbNam_hoc.Text
                    End If
                End If
                grdViewDanhSachDaCap.DataSource = dtblDaCap
                ' Here the columns are rebuilt after binding, whereas cmdTongHop and the selection
                ' handler rebuild them before binding.
                FormatGridView(grdViewDanhSachDaCap)
                labSo_sv1.Text = grdViewDanhSachDaCap.DataSource.Count
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the grid through SetUpDataGridView, clears its columns and adds a fixed set bound by
    ''' DataPropertyName, with the Chon checkbox first. The same layout serves both grids, so the
    ''' source view needs the columns the other handlers read, above all Chon, ID_sv and Ma_sv.
    ''' </summary>
    Public Sub FormatGridView(ByVal grdView As DataGridView)
        SetUpDataGridView(grdView)
        grdView.Columns.Clear()

        ' The add, delete and check-all handlers read and write this Chon column through the
        ' DataView, so the source table must contain it.
        Dim ColCheck As New DataGridViewCheckBoxColumn
        With ColCheck
            .Name = "Chon"
            .DataPropertyName = "Chon"
            .HeaderText = "Chọn"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 45
            .ReadOnly = False
        End With
        grdView.Columns.Add(ColCheck)

        Dim Col_Ma_sv As New DataGridViewTextBoxColumn
        With Col_Ma_sv
            .Name = "Ma_sv"
            .DataPropertyName = "Ma_sv"
            .HeaderText = "Mã sinh viên"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 120
            .ReadOnly = False
        End With
        grdView.Columns.Add(Col_Ma_sv)

        Dim Col_Ho_ten As New DataGridViewTextBoxColumn
        With Col_Ho_ten
            .Name = "Ho_ten"
            .DataPropertyName = "Ho_ten"
            .HeaderText = "Họ và tên"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 150
            .ReadOnly = False
        End With
        grdView.Columns.Add(Col_Ho_ten)

        Dim Col_Ngay_sinh As New DataGridViewTextBoxColumn
        With Col_Ngay_sinh
            .Name = "Ngay_sinh"
            .DataPropertyName = "Ngay_sinh"
            .HeaderText = "Ngày sinh"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 120
            .ReadOnly = False
        End With
        grdView.Columns.Add(Col_Ngay_sinh)

        Dim Col_Gioi_tinh As New DataGridViewTextBoxColumn
        With Col_Gioi_tinh
            .Name = "Gioi_tinh"
            .DataPropertyName = "Gioi_tinh"
            .HeaderText = "Giới tính"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 80
            .ReadOnly = False
        End With
        grdView.Columns.Add(Col_Gioi_tinh)

        Dim Col_Ten_lop As New DataGridViewTextBoxColumn
        With Col_Ten_lop
            .Name = "Ten_lop"
            .DataPropertyName = "Ten_lop"
            .HeaderText = "Tên lớp"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 150
            .ReadOnly = False
        End With
        grdView.Columns.Add(Col_Ten_lop)

        ' Two extra columns, year of entry and admission advisor, sit between the class and
        ' average columns only for this unit code.
        If gDon_vi_su_dung = "CDCNQP" Then

            Dim Col_Nam_nhap_hoc As New DataGridViewTextBoxColumn
            With Col_Nam_nhap_hoc
                .Name = "Nam_nhap_hoc"
                .DataPropertyName = "Nam_nhap_hoc"
                .HeaderText = "Năm nhập học"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Width = 100
                .ReadOnly = False
            End With
            grdView.Columns.Add(Col_Nam_nhap_hoc)

            Dim Col_Tu_van_tuyen_sinh As New DataGridViewTextBoxColumn
            With Col_Tu_van_tuyen_sinh
                .Name = "Tu_van_tuyen_sinh"
                .DataPropertyName = "Tu_van_tuyen_sinh"
                .HeaderText = "Tư vấn tuyển sinh"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Width = 150
                .ReadOnly = False
            End With
            grdView.Columns.Add(Col_Tu_van_tuyen_sinh)

        End If

        ' The headers label TBCHT and TBCHT4 as averages on a scale of 10 and a scale of 4; the
        ' add handler copies both into the stored record.
        Dim Col_TBCHT As New DataGridViewTextBoxColumn
        With Col_TBCHT
            .Name = "TBCHT"
            .DataPropertyName = "TBCHT"
            .HeaderText = "TBC Thang 10"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 100
            .ReadOnly = False
        End With
        grdView.Columns.Add(Col_TBCHT)

        Dim Col_TBCCM4 As New DataGridViewTextBoxColumn
        With Col_TBCCM4
            .Name = "TBCHT4"
            .DataPropertyName = "TBCHT4"
            .HeaderText = "TBC Thang 4"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 100
            .ReadOnly = False
        End With
        grdView.Columns.Add(Col_TBCCM4)

        Dim Col_Xep_hang As New DataGridViewTextBoxColumn
        With Col_Xep_hang
            .Name = "Xep_hang"
            .DataPropertyName = "Xep_hang"
            .HeaderText = "Xếp loại"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 100
            .ReadOnly = False
        End With
        grdView.Columns.Add(Col_Xep_hang)

        ' Lan_xet is bound from the source row, and the delete handler reads the round from this
        ' column rather than from the combo.
        Dim Col_Lan_xet As New DataGridViewTextBoxColumn
        With Col_Lan_xet
            .Name = "Lan_xet"
            .DataPropertyName = "Lan_xet"
            .HeaderText = "Lần xét"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 100
            .ReadOnly = False
        End With
        grdView.Columns.Add(Col_Lan_xet)

        ' Ghi_chu is editable in the grid, and btnSave writes back what is typed here.
        Dim Col_Ghi_chu As New DataGridViewTextBoxColumn
        With Col_Ghi_chu
            .Name = "Ghi_chu"
            .DataPropertyName = "Ghi_chu"
            .HeaderText = "Ghi chú"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 100
            .ReadOnly = False
        End With
        grdView.Columns.Add(Col_Ghi_chu)

    End Sub

    Private Sub cmdDanhSachTongHop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDanhSachTongHop.Click
        ' This button is visible only for the unit code checked in Load; it prints the same view
        ' and titles as the issued-list print under a different report key.
        Try
            Dim frmReport As New frmReportView
            Dim dTable As DataView = CType(grdViewDanhSachDaCap.DataSource, DataView)
            Dim str1 As String = "DANH SÁCH ĐƯỢC CẤP " & cmbID_chung_chi.Text.ToUpper & " ĐỢT " & cmbLan_xet1.Text
            Dim str2 As String = HeKhoaKhoaLop1.Tieu_de
            frmReport.ShowDialog("DanhSachDuocCapTongHopCanBo", dTable, str1, str2, "", "", False)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdDanhSachChiTiet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDanhSachChiTiet.Click
        ' Same data and titles as the summary variant above, sent to the detailed report key
        ' instead.
        Try
            Dim frmReport As New frmReportView
            Dim dTable As DataView = CType(grdViewDanhSachDaCap.DataSource, DataView)
            Dim str1 As String = "DANH SÁCH ĐƯỢC CẤP " & cmbID_chung_chi.Text.ToUpper & " ĐỢT " & cmbLan_xet1.Text
            Dim str2 As String = HeKhoaKhoaLop1.Tieu_de
            frmReport.ShowDialog("DanhSachDuocCapChiTietCanBo", dTable, str1, str2, "", "", False)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class

' Shows a checkable grid of students from DanhSachNganh2_BLL and runs bulk actions on the checked
' rows. Pressing cmdLocDanhSach loads the whole list into a DataView that becomes the grid's data
' source. Every later filter change only rewrites that view's RowFilter, so no data is fetched
' again until the next reload. The delete, stop, resume, mark-transfer and programme-change
' actions each walk the currently filtered view, act on rows whose Chon column is true, count
' them, and then reload through cmdLocDanhSach_Click, which reapplies the filter. The
' HeKhoaKhoaNganh2 selector supplies the ID filters, the report subtitle and the context for the
' programme dialog.
Imports GarviLin.Entity
Imports GarviLin.BLL.Business
Imports GarviLin.Catalogue
Imports GarviLin.BLL

Public Class frmDanhSachSinhVienNganh2

#Region "Variable for form"
    Private dsID_lop As String = "0"
    Private dsID_dt As String = "0"
    Private mdtDanhSachSinhVien As New DataTable

    ''' <summary>
    ''' Shared BLL instance used by the delete, stop and resume actions; the reload and
    ''' programme-change handlers create their own instances instead.
    ''' </summary>
    Private clsCTDT2 As New DanhSachNganh2_BLL
    Private clsCTDT As ChuongTrinhDaoTao_BLL

    Private ID_sv As String
    Private ID_he, ID_khoa, Khoa_hoc As Integer
    Private Loader As Boolean = False
#End Region

    ''' <summary>
    ''' Fills the semester and year combos and leaves both with no selection, so the filter handler
    ''' adds no Hoc_ky or Nam_hoc condition until the user picks one.
    ''' </summary>
    Private Sub LoadComboBoxHocKyNamHoc()
        Try
            Add_Hocky(cmbHoc_ky)
            cmbHoc_ky.SelectedIndex = -1 : cmbHoc_ky.SelectedIndex = -1

            Add_Namhoc(cmbNam_hoc)
            cmbNam_hoc.SelectedIndex = -1 : cmbNam_hoc.SelectedIndex = -1

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The grid has no data source until cmdLocDanhSach is clicked, so the filter handler fired by
    ''' setting cmbHien_thi here finds no view and does nothing.
    ''' </summary>
    Private Sub frmDanhSachSinhVienNganh2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadComboBoxHocKyNamHoc()
        cmbHien_thi.SelectedIndex = 0
        Me.HeKhoaKhoaNganh2.Load_HeKhoaKhoa()
        SetUpDataGridView(grdViewSinhVienNganh2)
        ' Only the add, resume, delete, stop and online-review buttons go through SetQuyenTruyCap;
        ' cmdChuyenDiem, cmdChuyenChuongTrinhDaoTaoMoi and the view, print and Excel buttons are
        ' not passed to it.
        SetQuyenTruyCap(Nothing, cmdThemNganh2, cmdHocTiepNganh2, cmdXoaNganh2)
        SetQuyenTruyCap(Nothing, cmdNgungNganh2, Nothing, Nothing)
        SetQuyenTruyCap(Nothing, cmdXetSinhVienDangkyOnline, Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Paints a vertical gradient from gBgColor1 to gBgColor2 over the full form size; the Using
    ''' block disposes the brush after each paint.
    ''' </summary>
    Private Sub frmDanhSachSinhVienNganh2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As New Rectangle(0, 0, Width, Height)
        Using brush = New Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(brush, 0, 0, Width, Height)
        End Using
    End Sub

    Private Sub frmDanhSachSinhVienNganh2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Hands the whole form to HandleCombo_Delkey whenever the form receives the Delete key.
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sets Chon only on rows in the current view, so rows hidden by the active RowFilter keep
    ''' their previous value. The bulk actions also walk only the filtered view, so hidden rows are
    ''' not affected by them either. If no list is loaded, the cast yields Nothing and the resulting
    ''' error appears in the message box.
    ''' </summary>
    Private Sub optAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            Dim mdv As DataView = CType(grdViewSinhVienNganh2.DataSource, DataView)
            Dim i As Integer
            For i = 0 To mdv.Count - 1
                mdv.Item(i).Item("Chon") = chkAll.Checked
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the DataView RowFilter from all the filter controls. It is wired to each of them,
    ''' to the selector event below and to every reload, so the filter always matches the current
    ''' controls. Filtering happens in memory on the loaded table; nothing is queried again.
    ''' </summary>
    Private Sub cmbHoc_ky_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged, cmbHien_thi.SelectedIndexChanged, txtHo_ten.TextChanged
        Try
            Dim mdv As DataView = grdViewSinhVienNganh2.DataSource
            ' Starts from the always-true 1=1 so each condition can be appended with a leading
            ' AND, whichever conditions apply.
            Dim ssql As String = "1=1"

            ' Matches either the exact Ma_sv or a substring of Ho_ten. Single quotes are doubled,
            ' so O'Brien becomes O''Brien and stays a valid RowFilter literal.
            If txtHo_ten.Text <> "" Then ssql &= " AND (Ma_sv='" & txtHo_ten.Text.Replace("'", "''") & "' OR Ho_ten like '%" & txtHo_ten.Text.Replace("'", "''") & "%')"
            ' Semester comes from the list position, not the text: index 0 filters Hoc_ky=1 and
            ' index 1 filters Hoc_ky=2.
            If cmbHoc_ky.SelectedIndex >= 0 Then ssql &= " AND Hoc_ky=" & (cmbHoc_ky.SelectedIndex + 1).ToString
            If cmbNam_hoc.Text <> "" Then ssql &= " AND Nam_hoc='" & cmbNam_hoc.Text & "'"

            ' Selector values of zero or below put no restriction on that column.
            If Me.HeKhoaKhoaNganh2.ID_he > 0 Then ssql &= " AND ID_he=" & (Me.HeKhoaKhoaNganh2.ID_he).ToString
            If Me.HeKhoaKhoaNganh2.ID_khoa > 0 Then ssql &= " AND ID_khoa=" & (Me.HeKhoaKhoaNganh2.ID_khoa).ToString
            If Me.HeKhoaKhoaNganh2.Khoa_hoc > 0 Then ssql &= " AND Khoa_hoc=" & (Me.HeKhoaKhoaNganh2.Khoa_hoc).ToString
            If Me.HeKhoaKhoaNganh2.ID_nganh > 0 Then ssql &= " AND ID_nganh=" & (Me.HeKhoaKhoaNganh2.ID_nganh).ToString
            If Me.HeKhoaKhoaNganh2.ID_chuyen_nganh > 0 Then ssql &= " AND ID_chuyen_nganh=" & (Me.HeKhoaKhoaNganh2.ID_chuyen_nganh).ToString
            ' The index is shifted down by one, so the first entry (index 0 gives -1) matches no
            ' case and shows every row. Index 1 keeps Ngung_hoc=0 with Ra_truong_nganh2=0, index 2
            ' keeps Ngung_hoc=1, index 3 keeps ID_xep_hang=2 and index 4 keeps Ra_truong_nganh2>0.
            Select Case cmbHien_thi.SelectedIndex - 1
                Case 0
                    ssql &= " AND Ngung_hoc=0 And Ra_truong_nganh2=0"
                Case 1
                    ssql &= " AND Ngung_hoc=1"
                Case 2
                    ssql &= " AND ID_xep_hang=2"
                Case 3
                    ssql &= " AND Ra_truong_nganh2>0"
            End Select
            ' Before the first load there is no view, so nothing happens. After that, the count
            ' label shows how many rows are left after filtering, sorted by Ma_sv.
            If Not mdv Is Nothing Then
                mdv.RowFilter = ssql
                mdv.Sort = "Ma_sv"
                labSo_ban_ghi.Text = mdv.Count
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Reapplies the filter whenever a value is chosen in the HeKhoaKhoaNganh2 selector.
    ''' </summary>
    Private Sub HeKhoaKhoaNganh2_Select() Handles HeKhoaKhoaNganh2.HeKhoaKhoaNganh2_Selected_
        cmbHoc_ky_SelectedIndexChanged(Nothing, Nothing)
    End Sub


    ''' <summary>
    ''' Fetches the full list again and replaces the grid's view, which drops any Chon marks made
    ''' earlier. The filter call afterwards is needed because the new DefaultView starts unfiltered
    ''' and unsorted.
    ''' </summary>
    Private Sub cmdLocDanhSach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLocDanhSach.Click
        Try
            Dim clsCTDT As New DanhSachNganh2_BLL
            grdViewSinhVienNganh2.DataSource = clsCTDT.Load_DanhSachSinhVienNganh2_List_All.DefaultView
            cmbHoc_ky_SelectedIndexChanged(Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the add dialog modally and always reloads the list after it closes.
    ''' </summary>
    Private Sub cmdThemNganh2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThemNganh2.Click
        Try
            Dim frm As New frmXetHocNganh2
            frm.ShowDialog()
            cmdLocDanhSach_Click(Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes, through the shared BLL, the ID_sv and ID_dt2 pair of each checked visible row. The
    ''' view itself does not change during the loop, so indexing by position stays valid; the grid
    ''' changes only on the reload. If a call fails part-way, earlier rows stay deleted and only the
    ''' error text is shown.
    ''' </summary>
    Private Sub cmdXoaNganh2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXoaNganh2.Click
        Dim i, tdem As Integer
        Dim mdv As DataView
        Try
            If Thongbao("Chắc chắn bạn muốn xóa sinh viên này không?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                mdv = CType(grdViewSinhVienNganh2.DataSource, DataView)
                tdem = 0
                For i = 0 To mdv.Count - 1
                    If mdv.Item(i).Item("Chon") Then
                        clsCTDT2.Delete_svDanhSachNganh2(mdv.Item(i).Item("ID_sv"), mdv.Item(i).Item("ID_dt2"))
                        tdem = tdem + 1
                    End If
                Next
                ' A count of zero means no visible row was checked, so no reload is done.
                If tdem > 0 Then
                    Thongbao("Đã xóa " & tdem.ToString & " sinh viên thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    cmdLocDanhSach_Click(Nothing, Nothing)
                Else
                    Thongbao("Bạn phải chọn sinh viên để xóa !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same loop as the delete action, but it passes True to Update_svSinhVienNganh2_NgungHoc for
    ''' each checked row.
    ''' </summary>
    Private Sub cmdNgungNganh2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNgungNganh2.Click
        Dim i, tdem As Integer
        Dim mdv As DataView
        Try
            If Thongbao("Bạn có muốn nhập ngừng học cho sinh viên này không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                mdv = CType(grdViewSinhVienNganh2.DataSource, DataView)
                tdem = 0
                For i = 0 To mdv.Count - 1
                    If mdv.Item(i).Item("Chon") Then
                        clsCTDT2.Update_svSinhVienNganh2_NgungHoc(mdv.Item(i).Item("ID_sv"), mdv.Item(i).Item("ID_dt2"), True)
                        tdem = tdem + 1
                    End If
                Next
                If tdem > 0 Then
                    Thongbao("Đã ngừng học " & tdem.ToString & " sinh viên thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    cmdLocDanhSach_Click(Nothing, Nothing)
                Else
                    Thongbao("Bạn phải chọn sinh viên để ngừng học !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Counterpart of the stop action: the same BLL call with False.
    ''' </summary>
    Private Sub cmdHocTiepNganh2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHocTiepNganh2.Click
        Dim i, tdem As Integer
        Dim mdv As DataView
        Try
            If Thongbao("Bạn có muốn nhập học tiếp cho sinh viên này không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                mdv = CType(grdViewSinhVienNganh2.DataSource, DataView)
                tdem = 0
                For i = 0 To mdv.Count - 1
                    If mdv.Item(i).Item("Chon") Then
                        clsCTDT2.Update_svSinhVienNganh2_NgungHoc(mdv.Item(i).Item("ID_sv"), mdv.Item(i).Item("ID_dt2"), False)
                        tdem = tdem + 1
                    End If
                Next
                If tdem > 0 Then
                    Thongbao("Đã xét học tiếp " & tdem.ToString & " sinh viên thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    cmdLocDanhSach_Click(Nothing, Nothing)
                Else
                    Thongbao("Bạn phải chọn sinh viên để xét học tiếp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the online-registration list modally; unlike the add action, it does not reload this
    ''' list afterwards.
    ''' </summary>
    Private Sub cmdXetSinhVienDangkyOnline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXetSinhVienDangkyOnline.Click
        Try
            Dim frm As New frmDanhSachSinhVienNganh2Online
            frm.ShowDialog()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' For each checked row, copies marks from its ID_dt programme to its ID_dt2 programme, then
    ''' runs the mapping step, whose variant depends on gDon_vi_su_dung. The inner handler restores
    ''' the cursor on failure; the outer one only catches errors raised inside that handler.
    ''' </summary>
    Private Sub cmdChuyenDiem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChuyenDiem.Click
        Try
            Try
                If Thongbao("Chắc chắn bạn muốn chuyển điểm từ ngành 1 sang ngành 2 không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor

                    ' Built once with the selector's ID_he, not each row's own ID_he, and reused
                    ' for every row.
                    Dim clsBDS As New GarviLin.MarkCore.Business.DiemSinhVien(Me.HeKhoaKhoaNganh2.ID_he)
                    Dim mdv As DataView = CType(grdViewSinhVienNganh2.DataSource, DataView)
                    Dim i, tdem As Integer
                    tdem = 0
                    For i = 0 To mdv.Count - 1
                        If mdv.Item(i).Item("Chon") Then
                            ' Empty and DBNull values both give an empty string here, so checked
                            ' rows missing either programme are skipped silently and not counted.
                            ' If only such rows are checked, the user gets the must-select
                            ' message.
                            If (Not mdv.Item(i).Item("ID_dt").ToString = "") And (Not mdv.Item(i).Item("ID_dt2").ToString = "") Then
                                clsBDS.Transfer_From_Training1_To_Training2(mdv.Item(i).Item("ID_sv"), mdv.Item(i).Item("ID_dt"), mdv.Item(i).Item("ID_dt2"), gobjUser.UserName)
                                ' The BELDERIO value selects the alternative mapping method; any
                                ' other value uses the general one.
                                If gDon_vi_su_dung = "BELDERIO" Then
                                    clsBDS.Transfer_From_Training1_To_Training2_AnhXa_BELDERIO(mdv.Item(i).Item("ID_sv"), mdv.Item(i).Item("ID_dt"), mdv.Item(i).Item("ID_dt2"), gobjUser.UserName)
                                Else
                                    clsBDS.Transfer_From_Training1_To_Training2_AnhXa(mdv.Item(i).Item("ID_sv"), mdv.Item(i).Item("ID_dt"), mdv.Item(i).Item("ID_dt2"), gobjUser.UserName)
                                End If


                                tdem += 1
                            End If
                        End If
                    Next
                    Me.Cursor = Cursors.Default
                    If tdem > 0 Then
                        Thongbao("Đã chuyển điểm " & tdem.ToString & " sinh viên thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        cmdLocDanhSach_Click(Nothing, Nothing)
                    Else
                        Thongbao("Bạn phải chọn sinh viên để chuyển điểm !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                End If
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    ''' <summary>
    ''' Opens the mark view for the grid's current row. The grid row index can be used directly on
    ''' the view because the view is the grid's data source, so both share the same order. With no
    ''' current cell, the RowIndex access fails and the error is shown.
    ''' </summary>
    Private Sub cmdXemDiemNganh2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXemDiemNganh2.Click
        Try
            Dim mdv As DataView = grdViewSinhVienNganh2.DataSource
            If Not grdViewSinhVienNganh2 Is Nothing Then
                If grdViewSinhVienNganh2.CurrentCell.RowIndex >= 0 Then
                    Dim frm As New frmBangDiemView
                    Dim id_he As Integer = mdv.Item(grdViewSinhVienNganh2.CurrentCell.RowIndex).Item("ID_he")
                    Dim id_sv As Integer = mdv.Item(grdViewSinhVienNganh2.CurrentCell.RowIndex).Item("ID_sv")
                    Dim idcomplete As Integer = mdv.Item(grdViewSinhVienNganh2.CurrentCell.RowIndex).Item("ID_dt2")
                    frm.ShowDialog(id_he, id_sv, idcomplete, 0, "", 2)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Moves checked rows to a new programme. This is allowed only when all five selector levels
    ''' are chosen, and the dialog receives the selector's ID_he, ID_khoa and ID_chuyen_nganh.
    ''' </summary>
    Private Sub cmdChuyenChuongTrinhDaoTaoMoi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChuyenChuongTrinhDaoTaoMoi.Click
        Try
            If Me.HeKhoaKhoaNganh2.ID_he > 0 And Me.HeKhoaKhoaNganh2.ID_khoa > 0 And Me.HeKhoaKhoaNganh2.Khoa_hoc > 0 And Me.HeKhoaKhoaNganh2.ID_nganh > 0 And Me.HeKhoaKhoaNganh2.ID_chuyen_nganh > 0 Then
                Dim clsBDS As New DanhSachNganh2_BLL
                Dim mdv As DataView = CType(grdViewSinhVienNganh2.DataSource, DataView)
                Dim tdem As Integer = 0
                Dim frm As New frmChuongTrinhDaoTaoChuyenNganh2
                frm.ShowDialog(Me.HeKhoaKhoaNganh2.ID_he, Me.HeKhoaKhoaNganh2.ID_khoa, Me.HeKhoaKhoaNganh2.ID_chuyen_nganh)
                ' Both the new programme id and the new course must come back positive; otherwise
                ' nothing is updated and the user is asked to choose a programme.
                If frm.ID_dt_moi > 0 And frm.Khoa_hoc_moi > 0 Then
                    Dim idct As Integer = frm.ID_dt_moi
                    Dim khoahoc As Integer = frm.Khoa_hoc_moi
                    Dim i As Integer
                    For i = 0 To mdv.Count - 1
                        If mdv(i).Item("Chon") Then
                            ' Each row is identified by ID_sv plus its current ID_dt2 and receives
                            ' the chosen idct and khoahoc.
                            clsBDS.Update_ID_dt2(mdv(i).Item("ID_sv"), mdv(i).Item("ID_dt2"), idct, khoahoc)
                            tdem += 1
                        End If
                    Next
                    If tdem > 0 Then
                        ' Here the list is reloaded before the message, unlike the other bulk
                        ' actions.
                        cmdLocDanhSach_Click(Nothing, Nothing)
                        Thongbao("Đã chuyển thành công " & tdem.ToString & " sinh viên sang chương trình đào tạo mới !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Else
                        Thongbao("Bạn hãy chọn tất cả sinh viên để chuyển !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                Else
                    Thongbao("Bạn phải chọn chương trình đào tạo để chuyển !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Bạn phải chọn Hệ, Khoa, Khóa học, Ngành, Chuyên ngành để lọc sinh viên để chuyển chương trình đào tạo mới !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the current filtered view with the Danhsach Nganh2 layout. Titles exist for
    ''' cmbHien_thi indices 0 to 3; index 4 leaves the title empty.
    ''' </summary>
    Private Sub cmdPrintChiTiet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintChiTiet.Click
        Try
            Dim mdv As DataView = CType(grdViewSinhVienNganh2.DataSource, DataView)
            Dim sTitle As String = ""
            Dim sHe_khoa_nganh As String = Me.HeKhoaKhoaNganh2.Tieu_de
            Dim sDieu_kien As String = ""
            If cmbHien_thi.SelectedIndex = 0 Then
                sTitle = "THỐNG KÊ TẤT CẢ SINH VIÊN HỌC NGÀNH 2"
            ElseIf cmbHien_thi.SelectedIndex = 1 Then
                sTitle = "THỐNG KÊ SINH VIÊN ĐANG HỌC HỌC NGÀNH 2"
            ElseIf cmbHien_thi.SelectedIndex = 2 Then
                sTitle = "THỐNG KÊ SINH VIÊN NGỪNG HỌC HỌC NGÀNH 2"
            ElseIf cmbHien_thi.SelectedIndex = 3 Then
                sTitle = "THỐNG KÊ SINH VIÊN KHÔNG ĐỦ ĐIỀU KIỆN HỌC NGÀNH 2"
            End If

            ' Builds the condition line from whichever of semester and year are set; with only a
            ' year set, the text starts with a space.
            If Not cmbHoc_ky.Text = "" Then sDieu_kien = "Học kỳ " & cmbHoc_ky.Text
            If Not cmbNam_hoc.Text = "" Then sDieu_kien &= " Năm học " & cmbNam_hoc.Text


            Dim frm As New frmReportView
            frm.ShowDialog("Danhsach Nganh2", mdv, sTitle, sHe_khoa_nganh, sDieu_kien, "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the detailed print except for the DanhsachNganh2TongHop layout name, so any change
    ''' to the titles or condition text must be made in both handlers.
    ''' </summary>
    Private Sub cmdPrintTonghop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintTonghop.Click
        Try
            Dim mdv As DataView = CType(grdViewSinhVienNganh2.DataSource, DataView)
            Dim sTitle As String = ""
            Dim sHe_khoa_nganh As String = Me.HeKhoaKhoaNganh2.Tieu_de
            Dim sDieu_kien As String = ""
            If cmbHien_thi.SelectedIndex = 0 Then
                sTitle = "THỐNG KÊ TẤT CẢ SINH VIÊN HỌC NGÀNH 2"
            ElseIf cmbHien_thi.SelectedIndex = 1 Then
                sTitle = "THỐNG KÊ SINH VIÊN ĐANG HỌC HỌC NGÀNH 2"
            ElseIf cmbHien_thi.SelectedIndex = 2 Then
                sTitle = "THỐNG KÊ SINH VIÊN NGỪNG HỌC HỌC NGÀNH 2"
            ElseIf cmbHien_thi.SelectedIndex = 3 Then
                sTitle = "THỐNG KÊ SINH VIÊN KHÔNG ĐỦ ĐIỀU KIỆN HỌC NGÀNH 2"
            End If

            If Not cmbHoc_ky.Text = "" Then sDieu_kien = "Học kỳ " & cmbHoc_ky.Text
            If Not cmbNam_hoc.Text = "" Then sDieu_kien &= " Năm học " & cmbNam_hoc.Text


            Dim frm As New frmReportView
            frm.ShowDialog("DanhsachNganh2TongHop", mdv, sTitle, sHe_khoa_nganh, sDieu_kien, "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Exports the grid's contents only once a list has been loaded; before the first load, a
    ''' message is shown instead.
    ''' </summary>
    Private Sub cmbExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExcel.Click
        Try
            If grdViewSinhVienNganh2.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Dim clsX As New GarviLin.UniLibrary.ExportToExcel
                clsX.ExportFromDataGridViewToExcel(grdViewSinhVienNganh2, Nothing, 1, 1, "Times New Roman", 12)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Chon marks live only in the in-memory table, so they are lost when the form closes.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

End Class

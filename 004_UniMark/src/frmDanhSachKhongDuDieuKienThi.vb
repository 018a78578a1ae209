' A form that builds, filters, marks and prints a grid of students per subject, with the data
' coming from a DiemMonHoc instance. Load fills the combos and sets up the grid. cmdTongHop then
' fills the subject combo, loads the grid's DataView and reapplies the filter. The filter handler
' rebuilds RowFilter from the name box, the subject combo and the display combo. The approve and
' update buttons read the Chon column of visible rows and write through clsDiemCore. The print and
' export buttons hand the grid's current view on to report or Excel code.
Imports GarviLin.BLL.Business
Imports GarviLin.UniLibrary
Imports GarviLin.MarkCore.Business
Imports GarviLin.Entity

Public Class frmDanhSachKhongDuDieuKienThi
    ''' <summary>
    ''' Shared by every data call on the form, but cmdDuyet replaces it once per checked row and
    ''' cmdCapNhatDieuKienDuThi once per subject. After either runs, later loads go through the last
    ''' instance created there.
    ''' </summary>
    Dim clsDiemCore As New DiemMonHoc
    Dim Loaded As Boolean = False

    Dim dvKhongThiMain As DataView

    ''' <summary>
    ''' Fills the semester and year combos through mdlCommon; any error is shown in a message box
    ''' and not rethrown.
    ''' </summary>
    Private Sub LoadComboBoxHocKyNamHoc()
        Try
            mdlCommon.Add_Hocky(cmbHoc_ky)
            mdlCommon.Add_Namhoc(cmbNam_hoc)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub Load_DanhSachHocPhanKhongDuDieuKienThi()
        Try
            ' Lists the subjects for the chosen semester, year and class selection. The combo is
            ' refilled only when CompareData finds the subject list changed, so repeating the same
            ' query keeps the user's current subject selection.
            Dim dv As DataView = clsDiemCore.Load_DanhSachHocPhanKhongDuDieuKienThiTongHop(cmbHoc_ky.SelectedValue, cmbNam_hoc.Text, Me.HeKhoaKhoaLop1.objLop, gobjUser.ID_Bomon)
            If Not CompareData(dv, cmbID_mon.DataSource) Then
                mdlCommon.FillCombo(cmbID_mon, dv, "ID_mon", "Ten_mon")
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when both views exist, have equal counts and hold the same ID_mon at every
    ''' position. The check is order-sensitive: [3,5] against [5,3] returns False at i=0, so the
    ''' combo is refilled.
    ''' </summary>
    Private Function CompareData(ByVal dv As DataView, ByVal dv1 As DataView) As Boolean
        If dv Is Nothing Or dv1 Is Nothing Then Return False
        If dv.Count <> dv1.Count Then Return False
        For i As Integer = 0 To dv.Count - 1
            If dv(i)("ID_mon") <> dv1(i)("ID_mon") Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Does nothing unless ID_he &gt; 0. TongHop_DuLieu_DiemDanhChiTiet is called for the same
    ''' semester, year and class list before the detail view is loaded.
    ''' </summary>
    Private Sub Load_DanhSach_KhongDuDieuKienDuThi()
        Try
            If Me.HeKhoaKhoaLop1.ID_he > 0 Then
                clsDiemCore.TongHop_DuLieu_DiemDanhChiTiet(cmbHoc_ky.SelectedValue, cmbNam_hoc.Text, Me.HeKhoaKhoaLop1.ID_lop_list, gobjUser.UserName)
                Dim dvKhongThi As DataView = clsDiemCore.Load_DanhSachHocPhanKhongDuDieuKienThiChiTietNhieuMon(cmbHoc_ky.SelectedValue, cmbNam_hoc.Text, Me.HeKhoaKhoaLop1.objLop, gobjUser.ID_Bomon)
                Me.grdViewKhongDuThi.DataSource = dvKhongThi
                ' This count is of the unfiltered view; cmdTongHop applies the filter and updates
                ' the label right after this.
                labSo_ban_ghi.Text = dvKhongThi.Count
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Sets up the grid, combos and class selector in order; Loaded becomes True only if every step
    ''' succeeds.
    ''' </summary>
    Private Sub frmDanhSachKhongDuDieuKienThi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            mdlCommon.SetUpDataGridView(grdViewKhongDuThi)
            LoadComboBoxHocKyNamHoc()
            Me.HeKhoaKhoaLop1.Load_HeKhoaKhoa()

            cmbID_mon.AutoCompleteMode = AutoCompleteMode.Suggest
            cmbID_mon.AutoCompleteSource = AutoCompleteSource.ListItems

            ' Selecting the first display option can raise the filter handler, which returns
            ' quietly because the grid has no data source yet.
            cmbHien_thi.SelectedIndex = 0

            mdlCommon.ThietLapHienThiBaoCao(Me.cmdPrint, Nothing)

            ' Column So_tiet_nghi_TH is made visible only when gDon_vi_su_dung equals "CDHH1";
            ' otherwise it keeps its designer visibility.
            If gDon_vi_su_dung = "CDHH1" Then
                grdViewKhongDuThi.Columns("So_tiet_nghi_TH").Visible = True
            End If
            Loaded = True
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Passes the Delete key to mdlCommon.HandleCombo_Delkey for the whole form.
    ''' </summary>
    Private Sub frmDanhSachKhongDuDieuKienThi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then
            mdlCommon.HandleCombo_Delkey(Me)
        End If
    End Sub

    ''' <summary>
    ''' Paints a vertical gradient (90 degrees) from gBgColor1 at the top to gBgColor2 at the
    ''' bottom, and disposes the brush after every paint.
    ''' </summary>
    Private Sub frmDanhSachKhongDuDieuKienThi_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim rect As System.Drawing.Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
        Dim GrBrush As System.Drawing.Drawing2D.LinearGradientBrush = _
            New System.Drawing.Drawing2D.LinearGradientBrush( _
                   rect, mdlCommon.gBgColor1, mdlCommon.gBgColor2, 90.0F)
        e.Graphics.FillRectangle(GrBrush, 0, 0, Me.Width, Me.Height)
        GrBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Shared by four events, so any change to name text, subject or display mode rebuilds the
    ''' whole filter. Starting from "1=1" lets each condition be appended with " AND " without
    ''' special-casing the first one.
    ''' </summary>
    Private Sub cmbID_mon_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_mon.SelectedValueChanged, cmbID_mon.TextChanged, txtHo_ten.TextChanged, cmbHien_thi.SelectedIndexChanged
        Try
            Dim dv As DataView = Me.grdViewKhongDuThi.DataSource
            Dim strFilter As String = "1=1"
            If txtHo_ten.Text <> "" Then
                ' Doubling single quotes keeps a name with an apostrophe inside the DataView
                ' expression literal, e.g. O'Neil becomes 'O''Neil'.
                Dim strHo_ten As String = txtHo_ten.Text.Replace("'", "''")
                ' Matches an exact student code or any name containing the typed text.
                strFilter &= " AND (Ma_sv='" & strHo_ten & "' OR Ho_ten like '%" & strHo_ten & "%')"
            End If

            ' A missing or zero SelectedValue adds no subject condition, so every subject is
            ' shown.
            If cmbID_mon.SelectedValue > 0 Then
                strFilter &= " AND ID_mon = '" & cmbID_mon.SelectedValue.ToString & "'"
            End If

            ' Shifting by one maps index 0 to -1 (no condition, all rows), index 1 to Duyet=1 and
            ' index 2 to Duyet=0.
            Select Case cmbHien_thi.SelectedIndex - 1
                Case 0
                    strFilter &= " AND Duyet=1"
                Case 1
                    strFilter &= " AND Duyet=0"
            End Select

            ' Before the first load there is no view, so no filter is set; afterwards the label
            ' shows the filtered count.
            If Not dv Is Nothing Then
                dv.RowFilter = strFilter
                labSo_ban_ghi.Text = dv.Count
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTongHop.Click
        Try
            ' Both loads need ID_he > 0. They run in this order so the subject combo is current
            ' before the grid. The filter is reapplied afterwards because the newly loaded view
            ' has no RowFilter.
            If Me.HeKhoaKhoaLop1.ID_he > 0 Then
                Me.Cursor = Cursors.WaitCursor
                Load_DanhSachHocPhanKhongDuDieuKienThi()
                Load_DanhSach_KhongDuDieuKienDuThi()
                cmbID_mon_SelectedIndexChanged(Nothing, Nothing)
                Me.Cursor = Cursors.Default
            Else
                ' Focus moves to the ID_he combo only when it is exactly 0; the message is shown
                ' for any value not above 0.
                If Me.HeKhoaKhoaLop1.ID_he = 0 Then
                    Me.HeKhoaKhoaLop1.cmbID_he.Focus()
                End If
                mdlMsg.Thongbao("Bạn phải chọn Hệ đào tạo !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ' Resets the cursor so a failed load does not leave the wait cursor on.
            Me.Cursor = Cursors.Default
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            Dim dv As DataView = Me.grdViewKhongDuThi.DataSource
            ' Only rows passing the current filter are changed; hidden rows keep their Chon value.
            ' With no data loaded, dv is Nothing and the resulting exception is shown as a
            ' message.
            For i As Integer = 0 To dv.Count - 1
                dv(i)("Chon") = chkAll.Checked
            Next
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdDuyet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDuyet.Click
        Try
            ' Moving focus off the grid ends any checkbox edit in progress, so Chon holds the
            ' user's last click before it is read.
            lblLan_cap.Focus()
            Dim dv As DataView = Me.grdViewKhongDuThi.DataSource
            Dim Count As Integer = 0
            ' The loop runs backwards because setting Duyet can drop a row out of a view filtered
            ' on Duyet=0, which shifts later indexes down. Going from the end, those shifted rows
            ' have already been handled.
            For i As Integer = dv.Count - 1 To 0 Step -1
                If dv(i)("Chon") Then
                    ' A fresh DiemMonHoc is built from each row's own keys. The semester is passed
                    ' as SelectedIndex + 1, not SelectedValue as in the load methods.
                    clsDiemCore = New DiemMonHoc(Me.HeKhoaKhoaLop1.ID_he, CInt(dv(i)("Lan_hoc_kt")), cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, CInt(dv(i)("ID_mon")), CInt(dv(i)("ID_diem")), CDbl(dv(i)("ID_dt")))
                    clsDiemCore.Duyet_DiemKhongThi(dv(i)("ID_diem"), dv(i)("Lan_hoc_kt"), cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, True, dv(i)("Ky_hieu_khong_thi").ToString, gobjUser.UserName)
                    dv(i)("Duyet") = True
                    Count += 1
                End If
            Next
            If Count > 0 Then
                mdlMsg.Thongbao("Đã Duyệt " & Count.ToString & " sinh viên không đủ điều kiện dự thi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                mdlMsg.Thongbao("Bạn phải tích chọn sinh viên để duyệt !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdBoDuyet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBoDuyet.Click
        Try
            lblLan_cap.Focus()
            Dim dv As DataView = Me.grdViewKhongDuThi.DataSource
            Dim Count As Integer = 0
            For i As Integer = dv.Count - 1 To 0 Step -1
                If dv(i)("Chon") Then
                    ' Reverses approval through whatever instance clsDiemCore holds at the time.
                    ' It loops backwards for the same reason as cmdDuyet, because a Duyet=1 filter
                    ' can drop cleared rows.
                    clsDiemCore.Duyet_DiemKhongThi(dv(i)("ID_diem"), dv(i)("Lan_hoc_kt"), cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, False, dv(i)("Ky_hieu_khong_thi").ToString, gobjUser.UserName)
                    dv(i)("Duyet") = False
                    Count += 1
                End If
            Next
            If Count > 0 Then
                mdlMsg.Thongbao("Đã bỏ duyệt " & Count.ToString & " sinh viên không đủ điều kiện dự thi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                mdlMsg.Thongbao("Bạn phải tích chọn sinh viên để bỏ duyệt !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdCapNhatDieuKienDuThi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCapNhatDieuKienDuThi.Click
        Try
            ' All four selector values must be positive; And evaluates every one of them.
            If Me.HeKhoaKhoaLop1.ID_he > 0 And Me.HeKhoaKhoaLop1.ID_khoa > 0 And Me.HeKhoaKhoaLop1.Khoa_hoc > 0 And Me.HeKhoaKhoaLop1.ID_chuyen_nganh > 0 Then
                Me.Cursor = Cursors.WaitCursor
                Dim dtMon As DataTable = clsDiemCore.Load_DanhSachMonHoc_TongHopDieuKienThi_HocKy(gobjUser.ID_dv, Me.HeKhoaKhoaLop1.objLop, cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text)
                ' The student table is loaded once and shared by every subject in the loop below.
                Dim clsDsSV As New DanhSachSinhVien_BLL(Me.HeKhoaKhoaLop1.ID_lop_list, False)
                Dim dtSinhVien As DataTable = clsDsSV.Danh_sach_sinh_vien()
                For i As Integer = 0 To dtMon.Rows.Count - 1
                    ' One DiemMonHoc per subject, with attempt 1 and the class list; the flag is
                    ' set before saving so the save covers the exam conditions. The grid is not
                    ' reloaded here.
                    clsDiemCore = New DiemMonHoc(Me.HeKhoaKhoaLop1.ID_he, 1, cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, CInt(dtMon.Rows(i)("ID_mon")), Me.HeKhoaKhoaLop1.ID_lop_list, dtSinhVien, False)
                    clsDiemCore.Cap_nhat_dieu_kien_du_thi = True
                    clsDiemCore.Save_DiemThanhPhanVaDiemDanh()
                Next
                Me.Cursor = Cursors.Default
                mdlMsg.Thongbao("Đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                mdlMsg.Thongbao("Bạn phải chọn hệ, khoa, khóa học và chuyên ngành để cập nhật !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Needs a chosen subject and passes the live filtered view, so the report shows exactly the
    ''' rows visible in the grid.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintHocPhan.Click
        Try
            If cmbID_mon.SelectedIndex >= 0 Then
                Dim dv As DataView = Me.grdViewKhongDuThi.DataSource
                If dv.Count > 0 Then
                    Dim Title As String = "DANH SÁCH KHÔNG ĐỦ ĐIỀU KIỆN DỰ THI HỌC PHẦN"
                    Dim Khoa As String = Me.HeKhoaKhoaLop1.Tieu_de
                    Dim Hoc_phan As String = "Học phần: " & cmbID_mon.Text
                    Dim frm As New frmReportView
                    frm.ShowDialog("KhongDuKieuKienDuThiTungHocPhan", dv, Title, Khoa, Hoc_phan, "", False)
                Else
                    mdlMsg.Thongbao("Không có dữ liệu để In !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                mdlMsg.Thongbao("Bạn phải chọn học phần để In !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same checks as the handler above, but it uses a different report layout. Its header lines
    ''' hold the subject and a semester-year line instead of the class selector title.
    ''' </summary>
    Private Sub cmdPrint_HocPhan1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_HocPhan1.Click
        Try
            If cmbID_mon.SelectedIndex >= 0 Then
                Dim dv As DataView = Me.grdViewKhongDuThi.DataSource
                ' The report gets a copy of only the rows the current filter shows. The empty
                ' check below still uses the filtered count.
                Dim dt As DataTable = dv.ToTable()
                If dv.Count > 0 Then
                    Dim Title As String = "DANH SÁCH SINH VIÊN KHÔNG ĐỦ ĐIỀU KIỆN THI KẾT THÚC HỌC PHẦN"
                    Dim Hoc_phan As String = "Học phần: " & cmbID_mon.Text
                    Dim Hoc_ky As String = "Học kỳ " & cmbHoc_ky.Text & " - Năm học " & cmbNam_hoc.Text
                    Dim frm As New frmReportView
                    frm.ShowDialog("KhongDuKieuKienDuThiTungHocPhan1", dt, Title, Hoc_phan, Hoc_ky, "", False)
                Else
                    mdlMsg.Thongbao("Không có dữ liệu để In !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                mdlMsg.Thongbao("Bạn phải chọn học phần để In !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdPrintTatCaHocPhan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintTatCaHocPhan.Click
        Try
            ' Needs no subject, so it prints whatever the current filter shows across all
            ' subjects; the semester header is left empty. With no data loaded, dv.Count throws
            ' and the message box shows the error.
            Dim dv As DataView = Me.grdViewKhongDuThi.DataSource
            If dv.Count > 0 Then
                Dim Title As String = "DANH SÁCH KHÔNG ĐỦ ĐIỀU KIỆN DỰ THI NHIỀU HỌC PHẦN"
                Dim Khoa As String = Me.HeKhoaKhoaLop1.Tieu_de
                Dim Hoc_ky As String = ""
                Dim frm As New frmReportView
                frm.ShowDialog("KhongDuKieuKienDuThiNhieuHocPhan", dv, Title, Khoa, Hoc_ky, "", False)
            Else
                mdlMsg.Thongbao("Không có dữ liệu để In !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            If grdViewKhongDuThi.DataSource Is Nothing Then
                mdlMsg.Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            Else
                Dim clsExcel As New ExportToExcel
                ' Exports from the grid control itself, so the output follows the grid's columns
                ' and the rows the filter leaves visible.
                clsExcel.ExportFromDataGridViewToExcel(grdViewKhongDuThi, Nothing, 1, 1, "Times New Roman", 12)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class

' A Windows Forms screen for one exam: the user picks a room in trvPhongThi, sees its students in
' grdViewDanhSach sorted by Tui_so, can run clsTCThi.DongTuiThi with limits typed into text boxes,
' and can send the grid's current DataView to frmReportView under several report templates.
' Selecting a tree node copies the exam, room and term values into the m fields, and every later
' handler reads those fields. Until a node is selected, the print buttons do nothing and the bag
' operation runs with ID 0. Each reload builds a fresh TochucThi_BLL for mID_thi, and cmbTui_thi
' supplies the bag argument as its index plus one.
Imports GarviLin.BLL.Business
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports GarviLin.Entity
Imports System.Windows.Forms

Public Class frmToChucThiDongTuiTuDong
#Region "Khai bao bien"
    ''' <summary>
    ''' The exam and room values are copied from trvPhongThi on each node selection and stay 0 or
    ''' empty until then; the print buttons check for this through mID_thi &gt; 0.
    ''' </summary>
    Private mID_thi As Integer = 0
    ''' <summary>
    ''' A value of 0 leaves the grid unfiltered by ID_phong_thi, so it shows every row the BLL
    ''' returns for the exam.
    ''' </summary>
    Private mID_phong_thi As Integer = 0
    Private mLan_thi As Integer = 0
    Private mDot_thi As Integer = 0
    Private mHoc_ky As Integer = 0
    Private mNam_hoc As String = ""
    Private mTen_mon As String = ""
    Private mNgay_thi As String = ""
    Private mTen_phong As String = ""
    ''' <summary>
    ''' This stays False until Load has configured the grid, so tree selection events raised earlier
    ''' are ignored.
    ''' </summary>
    Private Loader As Boolean = False
    ''' <summary>
    ''' The handlers replace this instance with a new one for mID_thi before each reload.
    ''' </summary>
    Private clsTCThi As New TochucThi_BLL
    Private mdtDanhSachSinhVien As New DataTable
#End Region

#Region "Form event"
    Private Sub frmDongTuiThi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Clearing the selection fires SelectedIndexChanged whenever the index was not already -1,
        ' and that handler reloads the grid with bag argument 0.
        If e.KeyCode = Keys.Delete Then
            cmbTui_thi.SelectedIndex = -1
            cmbTui_thi.SelectedIndex = -1
        End If
    End Sub
    Private Sub frmDongTuiThi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            SetUpDataGridView(grdViewDanhSach)
            ' This is set only after SetUpDataGridView, so trvPhongThi_Select never fills a grid
            ' that is not yet configured.
            Loader = True
            SetQuyenTruyCap(Nothing, cmdDongTui, Nothing, cmdXoa_tui)
            ThietLapHienThiBaoCao(cmdPrint, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub frmDongTuiThi_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim ret As New Rectangle(0, 0, Me.Width, Me.Height)
        ' The 90-degree angle gives a top-to-bottom gradient over the whole form. A new brush is
        ' made on every paint, so it is disposed right after the fill.
        Dim gBmp As Drawing.Brush = New LinearGradientBrush(ret, gBgColor1, gBgColor2, 90!)
        e.Graphics.FillRectangle(gBmp, 0, 0, Me.Width, Me.Height)
        gBmp.Dispose()
    End Sub
#End Region

#Region "Treeview event"
    Private Sub trvPhongThi_Select() Handles trvPhongThi.TreeNodeSelected_
        Try
            If Loader Then
                mID_phong_thi = trvPhongThi.ID_phong_thi
                mID_thi = trvPhongThi.ID_thi
                mLan_thi = trvPhongThi.Lan_thi
                mHoc_ky = trvPhongThi.Hoc_ky
                mNam_hoc = trvPhongThi.Nam_hoc
                mTen_mon = trvPhongThi.Ten_mon
                mTen_phong = trvPhongThi.Phong_thi
                ' A new BLL instance is bound to the newly selected exam before any query runs.
                clsTCThi = New TochucThi_BLL(mID_thi, False, 0)
                '
                ' Load lai DslistThi
                Dim dtSV As DataTable
                ' The bag argument is the combo index plus one, read before the combo is refilled
                ' below. Index -1 (nothing selected) gives 0, and index 2 gives 3.
                dtSV = clsTCThi.DanhSachSinhVienTheoTuiThi(mID_thi, cmbTui_thi.SelectedIndex + 1, mID_phong_thi)
                If mID_phong_thi > 0 Then
                    ' For example, room 12 gives the filter "ID_phong_thi=12", which keeps only
                    ' that room's rows in the view bound to the grid.
                    dtSV.DefaultView.RowFilter = "ID_phong_thi=" + mID_phong_thi.ToString
                End If
                dtSV.DefaultView.Sort = "Tui_so"
                grdViewDanhSach.DataSource = dtSV.DefaultView
                ' All three boxes start at the visible row count, so by default the per-bag
                ' maximum and the cut count equal it. With 42 rows, each box shows 42. Text takes
                ' the Integer through implicit conversion.
                txtSo_sv.Text = dtSV.DefaultView.Count
                txtSo_sv_cat.Text = dtSV.DefaultView.Count
                txtSo_sinhvien_Max.Text = dtSV.DefaultView.Count
                '
                ' Load lai combo tui thi
                Dim dt As DataTable
                dt = clsTCThi.DanhSachTuiThi(mID_thi, mID_phong_thi)
                FillCombo(cmbTui_thi, dt)
                If cmbTui_thi.Items.Count > 0 Then
                    ' If the index actually changes here, SelectedIndexChanged fires and reloads
                    ' the grid with bag argument 0.
                    cmbTui_thi.SelectedIndex = -1
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#Region "Control event"
    Private Sub cmbDongTui_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDongTui.Click
        Dim dt, dtSV, dtPhong As DataTable
        Dim strNoi_dung As String
        Try
            ' The empty checks run before the numeric checks. IsNumeric also accepts values such
            ' as "12.5", which CInt below rounds to even, giving 12.
            If txtSo_sinhvien_Max.Text.Trim = "" Or txtSophach_tu.Text.Trim = "" Then
                Thongbao("Hãy nhập số sinh viên tối đa cho túi thi và số phách là số nguyên được bắt đầu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                txtSo_sinhvien_Max.Focus()
                Exit Sub
            End If
            If Not IsNumeric(txtSophach_tu.Text.Trim) Or Not IsNumeric(txtSo_sinhvien_Max.Text.Trim) Then
                Thongbao("Hãy nhập số sinh viên tối đa cho túi thi và số phách là số nguyên được bắt đầu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                txtSophach_tu.Focus()
                Exit Sub
            End If
            ' An empty or non-numeric cut count stops here, before any data is read or written.
            If Not IsNumeric(txtSo_sv_cat.Text.Trim) Or Not IsNumeric(txtSo_sv_cat.Text.Trim) Then
                Thongbao("Hãy nhập số sinh cắt của từng phòng thi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                txtSo_sv_cat.Focus()
                Exit Sub
            End If
            ' The confirmation is asked whenever the room already has a bag listed.
            If cmbTui_thi.Items.Count > 0 Then
                ' Only a No answer aborts; any other result goes on to rebuild the bags.
                If Thongbao("Bạn đã đóng túi rồi, có đóng lại không?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            ' The student list is for the selected room, but the room table covers every room of
            ' the exam; both are passed to DongTuiThi.
            dtSV = clsTCThi.DanhSachSinhVienDongTuiThi(mID_thi, mID_phong_thi)
            dtPhong = clsTCThi.DanhSachPhongThi(mID_thi)
            ' The flag is set on the same instance that runs DongTuiThi so that it applies to this
            ' run. If clsTCThi were recreated between these two steps, the setting would be lost.
            clsTCThi.Khong_danh_phach_sv_vang = chkKhong_danh_phach_sv_vang.Checked
            ' The arguments run in this order: rooms, students, exam, maximum per bag, cut count,
            ' starting number, then the symbol text.
            clsTCThi.DongTuiThi(dtPhong, dtSV, mID_thi, CInt(txtSo_sinhvien_Max.Text.Trim), CInt(txtSo_sv_cat.Text), CInt(txtSophach_tu.Text.Trim), txtKy_hieu.Text.Trim)
            ' A fresh instance reads the results. The grid then shows DanhSachSinhVienDongTuiThi
            ' without the room RowFilter, and the combo is not refilled, so new bags appear in it
            ' only after the tree node is selected again.
            clsTCThi = New TochucThi_BLL(mID_thi, False, 0)
            dt = clsTCThi.DanhSachSinhVienDongTuiThi(mID_thi, mID_phong_thi)
            dt.DefaultView.Sort = "Tui_so"
            grdViewDanhSach.DataSource = dt.DefaultView
            ' The log text reads the tree's current properties, including Ten_khoa, which has no
            ' matching m field.
            strNoi_dung = "Đóng túi thi học kỳ " & trvPhongThi.Hoc_ky.ToString & " năm học " & trvPhongThi.Nam_hoc & " môn thi " & trvPhongThi.Ten_mon & " phòng thi " & trvPhongThi.Phong_thi & " khoa " & trvPhongThi.Ten_khoa & " ID_thi=" & mID_thi.ToString
            SaveLog(mdlEnumNConst.LoaiSuKien.Them, strNoi_dung)
            Thongbao("Đã đóng túi và lập xong số phách ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmbTui_thi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTui_thi.SelectedIndexChanged
        Try
            clsTCThi = New TochucThi_BLL(mID_thi, False, 0)
            '
            ' Load lai DslistThi
            Dim dtSV As DataTable
            ' This query matches the one in trvPhongThi_Select but uses the new index, so clearing
            ' the selection (-1) requests bag 0.
            dtSV = clsTCThi.DanhSachSinhVienTheoTuiThi(mID_thi, cmbTui_thi.SelectedIndex + 1, mID_phong_thi)
            If mID_phong_thi > 0 Then
                dtSV.DefaultView.RowFilter = "ID_phong_thi=" + mID_phong_thi.ToString
            End If
            dtSV.DefaultView.Sort = "Tui_so"
            grdViewDanhSach.DataSource = dtSV.DefaultView
            txtSo_sv.Text = dtSV.DefaultView.Count
            ' Any limits the user typed are overwritten each time the bag selection changes.
            txtSo_sv_cat.Text = dtSV.DefaultView.Count
            txtSo_sinhvien_Max.Text = dtSV.DefaultView.Count
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub cmdPrint_DiemSoChu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_DiemSoChu.Click
        Try
            ' Without a selected bag and exam, the click does nothing and shows no message.
            If Me.cmbTui_thi.SelectedIndex >= 0 AndAlso mID_thi > 0 Then
                Dim dv As DataView
                ' DataSource holds the DataView from the last reload, with its filter and Tui_so
                ' sort, so the report prints exactly the rows the grid shows.
                dv = grdViewDanhSach.DataSource
                Dim tieu_de, ten_mon, ten_phong As String
                tieu_de = "BẢNG VÀO ĐIỂM THEO SỐ PHÁCH"
                ten_mon = trvPhongThi.Ten_mon.ToUpper
                ten_phong = "Túi số " + cmbTui_thi.Text
                Dim frm As New frmReportView
                ' The third and fourth arguments are the subject in upper case and "Túi số"
                ' followed by the combo text.
                frm.ShowDialog("Danhsachvaodiemtheosophach", dv, tieu_de, ten_mon, ten_phong, "", Me.chkInLuon.Checked)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdPrin_HoiPhach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_HoiPhach.Click
        Try
            If Me.cmbTui_thi.SelectedIndex >= 0 AndAlso mID_thi > 0 Then
                Dim dv As DataView
                dv = grdViewDanhSach.DataSource
                Dim tieu_de, ten_mon, ten_phong As String
                tieu_de = "BẢNG VÀO ĐIỂM THEO SỐ PHÁCH"
                ten_mon = trvPhongThi.Ten_mon.ToUpper
                ten_phong = "Túi số " + cmbTui_thi.Text
                Dim frm As New frmReportView
                ' This follows cmdPrint_DiemSoChu_Click except for the template name.
                frm.ShowDialog("TocChucThiThuCongHoiPhach", dv, tieu_de, ten_mon, ten_phong, "", Me.chkInLuon.Checked)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdPrint_Full_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_Full.Click
        Try
            ' Kiem tra xem phai chon ngay thi chua
            '
            If Me.cmbTui_thi.SelectedIndex >= 0 AndAlso mID_thi > 0 Then
                Dim dv As DataView
                dv = grdViewDanhSach.DataSource
                Dim tieu_de, ten_mon, ten_phong As String
                tieu_de = "DANH SÁCH SINH VIÊN THEO SỐ PHÁCH"
                ' In this handler the term and year line is passed third and the subject fourth,
                ' the reverse of the bag-based reports.
                ten_phong = "HỌC KỲ " & mHoc_ky & " NĂM HỌC " & mNam_hoc
                ten_mon = mTen_mon
                Dim frm As New frmReportView
                frm.ShowDialog("TocChucThiThuCongHoiPhachDayDu", dv, tieu_de, ten_phong, ten_mon, "", Me.chkInLuon.Checked)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdPrint_DoiChieu_PhachSBD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_DoiChieu_PhachSBD.Click
        ' The cursor is reset after the Try block, which is reached on success and after a caught
        ' error alike.
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Kiem tra xem phai chon ngay thi chua
            If Me.cmbTui_thi.SelectedIndex >= 0 AndAlso mID_thi > 0 Then
                Dim dv As DataView = grdViewDanhSach.DataSource
                Dim tieu_de, ten_mon, ten_phong As String
                tieu_de = "BẢN GHÉP SỐ PHÁCH VÀ SỐ BÁO DANH"
                ten_phong = "HỌC KỲ " & mHoc_ky & " NĂM HỌC " & mNam_hoc
                ten_mon = mTen_mon
                Dim frm As New frmReportView
                ' This uses the same argument layout as cmdPrint_Full_Click with its own template
                ' and title.
                frm.ShowDialog("DanhsachghepsophachvaSBD", dv, tieu_de, ten_phong, ten_mon, "", Me.chkInLuon.Checked)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub cmdPrint_DoiChieu_PhachSBDDiem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_DoiChieu_PhachSBDDiem.Click
        ' The wait cursor is restored after the Try block on every path, because exceptions are
        ' caught inside it.
        Me.Cursor = Cursors.WaitCursor
        Try

            ' Kiem tra xem phai chon ngay thi chua
            If Me.cmbTui_thi.SelectedIndex >= 0 AndAlso mID_thi > 0 Then
                Dim dv As DataView
                dv = grdViewDanhSach.DataSource
                Dim tieu_de, ten_mon, ten_phong As String
                tieu_de = "BẢN GHÉP SỐ PHÁCH VÀ SỐ BÁO DANH VÀ ĐIỂM"
                ten_phong = "HỌC KỲ " & mHoc_ky & " NĂM HỌC " & mNam_hoc
                ten_mon = mTen_mon
                Dim frm As New frmReportView
                frm.ShowDialog("DanhsachghepsophachSBDvadiem", dv, tieu_de, ten_phong, ten_mon, "", Me.chkInLuon.Checked)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub cmdPrint_SBDDiem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_SBDDiem.Click
        Try
            ' Kiem tra xem phai chon ngay thi chua
            If Me.cmbTui_thi.SelectedIndex >= 0 AndAlso mID_thi > 0 Then
                Dim dv As DataView
                dv = grdViewDanhSach.DataSource
                Dim tieu_de, ten_mon, ten_phong As String
                ' The title is the same as in cmdPrint_DoiChieu_PhachSBDDiem_Click, but the
                ' template is DanhsachvaodiemtheoSBD.
                tieu_de = "BẢN GHÉP SỐ PHÁCH VÀ SỐ BÁO DANH VÀ ĐIỂM"
                ten_phong = "HỌC KỲ " & mHoc_ky & " NĂM HỌC " & mNam_hoc
                ten_mon = mTen_mon
                Dim frm As New frmReportView
                frm.ShowDialog("DanhsachvaodiemtheoSBD", dv, tieu_de, ten_phong, ten_mon, "", Me.chkInLuon.Checked)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmd_so_chu_TN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_so_chu_TN.Click
        Try
            If Me.cmbTui_thi.SelectedIndex >= 0 AndAlso mID_thi > 0 Then
                Dim dv As DataView
                dv = grdViewDanhSach.DataSource
                Dim tieu_de, ten_mon, ten_phong As String
                ' This reuses the Danhsachvaodiemtheosophach template of cmdPrint_DiemSoChu_Click
                ' with a title built from mNam_hoc.
                tieu_de = "BIÊN BẢN CHẤM THI TỐT NGHIỆP NĂM HỌC " + mNam_hoc
                ten_mon = trvPhongThi.Ten_mon.ToUpper
                ten_phong = "Túi số " + cmbTui_thi.Text
                Dim frm As New frmReportView
                frm.ShowDialog("Danhsachvaodiemtheosophach", dv, tieu_de, ten_mon, ten_phong, "", Me.chkInLuon.Checked)


            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdHoi_phach_TN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHoi_phach_TN.Click
        Try
            If Me.cmbTui_thi.SelectedIndex >= 0 AndAlso mID_thi > 0 Then
                Dim dv As DataView
                dv = grdViewDanhSach.DataSource
                Dim tieu_de, ten_mon, ten_phong As String
                tieu_de = "BIÊN BẢN KHỚP PHÁCH THI TỐT NGHIỆP NĂM HỌC " + mNam_hoc
                ten_mon = trvPhongThi.Ten_mon.ToUpper
                ' An empty fourth argument gives this report no bag label, even though a bag must
                ' be selected to reach it.
                ten_phong = ""
                Dim frm As New frmReportView
                frm.ShowDialog("TocChucThiThuCongHoiPhachDayDu", dv, tieu_de, ten_mon, ten_phong, "", Me.chkInLuon.Checked)


            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdDiemPhach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDiemPhach.Click
        Try
            If Me.cmbTui_thi.SelectedIndex >= 0 AndAlso mID_thi > 0 Then
                Dim dv As DataView
                dv = grdViewDanhSach.DataSource
                Dim tieu_de, ten_mon, ten_phong As String
                tieu_de = "BẢNG TỔNG HỢP PHÁCH ĐIỂM"
                ten_mon = trvPhongThi.Ten_mon.ToUpper
                ten_phong = "Túi số " + cmbTui_thi.Text
                Dim frm As New frmReportView
                ' The bag-based argument layout is used here: the subject in upper case, then the
                ' bag label from cmbTui_thi.Text.
                frm.ShowDialog("BangTongHopPhachDiem", dv, tieu_de, ten_mon, ten_phong, "", Me.chkInLuon.Checked)


            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

End Class

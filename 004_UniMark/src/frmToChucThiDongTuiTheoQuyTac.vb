' Closes exam bags by rule for the exam picked in the room tree, shows the students one bag at a
' time, prints bag reports, and clears all bags of an exam. A tree selection copies the exam
' context into the form's fields and binds clsTCThi to that exam. It then fills the grid and the
' bag combo; choosing a bag reloads the grid for that bag only. Most print handlers print the
' DataView the grid already holds, so they need a bag to be selected and mID_thi above 0. Closing
' and clearing bags both call the tree handler again to refresh the screen.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Public Class frmToChucThiDongTuiTheoQuyTac
    ''' <summary>
    ''' Stays 0 until a room is chosen in the tree; print handlers read 0 as "no exam" and do
    ''' nothing, but closing and clearing bags do not check it.
    ''' </summary>
    Dim mID_thi As Integer = 0
    Dim mID_phong_thi As Integer = 0
    Dim mLan_thi As Integer = 0
    Dim mDot_thi As Integer = 0
    Dim mHoc_ky As Integer = 0
    ''' <summary>
    ''' Set on each tree selection and used only to build report headings.
    ''' </summary>
    Dim mNam_hoc As String = ""
    Dim mTen_mon As String = ""
    Dim mNgay_thi As String = ""
    Dim mTen_phong As String = ""
    ''' <summary>
    ''' Tree selections are ignored until Load sets this. If grid setup throws first, it stays False
    ''' and the tree never loads anything.
    ''' </summary>
    Dim Loader As Boolean = False
    ''' <summary>
    ''' Starts unbound to any exam; it is replaced by an instance built for mID_thi on each tree
    ''' selection, each bag selection and after closing bags, and every handler uses whichever
    ''' instance is current.
    ''' </summary>
    Dim clsTCThi As New TochucThi_BLL()
    Dim mdtDanhSachSinhVien As New DataTable()

    Private Sub frmDongTuiThi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' When a bag was selected, clearing the selection raises SelectedIndexChanged, which
        ' reloads the grid with bag number -1 + 1 = 0.
        If e.KeyCode = Keys.Delete Then
            cmbTui_thi.SelectedIndex = -1
            cmbTui_thi.SelectedIndex = -1
        End If
    End Sub
    Private Sub frmDongTuiThi_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Try
            ' Grid setup comes before Loader is set, so tree events never reach an unprepared
            ' grid.
            mdlCommon.SetUpDataGridView(grdViewDanhSach)
            Loader = True
            ' Permission setup covers the close and clear buttons; the report button is set up
            ' next.
            SetQuyenTruyCap(Nothing, cmdDongTui, Nothing, cmdXoa_tui)
            ThietLapHienThiBaoCao(Me.cmdPrint, Nothing)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmDongTuiThi_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' The rectangle uses the form's outer size, so the gradient spans the whole form each time
        ' it is painted.
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 runs the gradient from gBgColor1 at the top to gBgColor2 at the bottom;
        ' Using disposes the brush after each paint.
        Using blueBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(blueBrush, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub

    ''' <summary>
    ''' Also called directly after closing and after clearing bags to refresh the screen from the
    ''' tree's current room.
    ''' </summary>
    Private Sub trvPhongThi_Select() Handles trvPhongThi.TreeNodeSelected_
        Try
            If Loader = True Then
                mID_phong_thi = trvPhongThi.ID_phong_thi
                mID_thi = trvPhongThi.ID_thi
                mLan_thi = trvPhongThi.Lan_thi
                mHoc_ky = trvPhongThi.Hoc_ky
                mNam_hoc = trvPhongThi.Nam_hoc
                mTen_mon = trvPhongThi.Ten_mon
                mTen_phong = trvPhongThi.Phong_thi
                ' A fresh instance bound to the chosen exam, so later calls on clsTCThi work on
                ' this exam.
                clsTCThi = New TochucThi_BLL(mID_thi, False, 0)
                ' The bag number comes from the combo before it is refilled, so it still reflects
                ' the old selection: index 2 loads bag 3 of the new exam, and no selection loads
                ' bag 0.
                Dim mdtSinhVien As DataTable = clsTCThi.DanhSachSinhVienTheoTuiThi(mID_thi, cmbTui_thi.SelectedIndex + 1, 0)
                mdtSinhVien.DefaultView.Sort = "Tui_so"
                grdViewDanhSach.DataSource = mdtSinhVien.DefaultView
                ' Shows how many rows the loaded bag has.
                txtSo_sv.Text = mdtSinhVien.DefaultView.Count
                ' The combo is refilled with the bags of this exam, so its item count tells the
                ' close handler whether bags already exist.
                mdlCommon.FillCombo(cmbTui_thi, clsTCThi.DanhSachTuiThi(mID_thi, 0))
                ' Leaving no bag selected blocks the single-bag prints until the user picks one.
                ' If FillCombo left a selection, this reset raises SelectedIndexChanged, which
                ' reloads the grid for bag 0.
                If cmbTui_thi.Items.Count > 0 Then cmbTui_thi.SelectedIndex = -1
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbDongTui_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDongTui.Click
        Try

            ' Both fields are checked together with Or; an empty value in either stops the run
            ' before any data is read.
            If txtSo_sinhvien_Max.Text.Trim() = "" Or txtSophach_tu.Text.Trim() = "" Then
                Thongbao("Hãy nhập số sinh viên tối đa cho túi thi số phách là số nguyên được bắt đầu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                txtSo_sinhvien_Max.Focus()
                Exit Sub
            End If

            ' IsNumeric also accepts decimal text, which the later CType calls round to an
            ' Integer.
            If Not IsNumeric(txtSophach_tu.Text.Trim()) Or Not IsNumeric(txtSo_sinhvien_Max.Text.Trim()) Then
                Thongbao("Hãy nhập số sinh viên tối đa cho túi thi và số phách là số nguyên được bắt đầu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                txtSophach_tu.Focus()
                Exit Sub
            End If

            ' The per-room cut count must be numeric; a value of 0 passes.
            If Not IsNumeric(txtSo_sv_cat.Text.Trim()) Or Not IsNumeric(txtSo_sv_cat.Text.Trim()) Then
                Thongbao("Hãy nhập số sinh cắt của từng phòng thi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                txtSo_sv_cat.Focus()
                Exit Sub
            End If

            If Not IsNumeric(txtSo_sv_cat_theo_ds.Text.Trim()) Or Not IsNumeric(txtSo_sv_cat_theo_ds.Text.Trim()) Then
                Thongbao("Hãy nhập số sinh cắt theo danh sách thi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                txtSo_sv_cat_theo_ds.Focus()
                Exit Sub
            End If

            ' A bag in the combo means the exam is already bagged. The run continues only when
            ' Thongbao returns 0.
            If cmbTui_thi.Items.Count > 0 Then
                ' A reply other than 0 leaves the existing bags untouched.
                If Thongbao("Bạn đã đóng túi rồi, vui lòng xóa Túi trước khi đóng lại?", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter) <> 0 Then Exit Sub
            End If

            ' Reads the exam's student list and room list through the instance bound at the last
            ' tree selection; the rule-based close works on these two tables.
            Dim mdtDanhSach As DataTable = clsTCThi.DanhSachSinhVienDongTuiThi(mID_thi, 0)
            Dim mdtPhongThi As DataTable = clsTCThi.DanhSachPhongThi(mID_thi)

            ' The log text is built from the tree's current values before the bags change.
            Dim mNoiDungLog = "Đóng túi thi học kỳ " & trvPhongThi.Hoc_ky.ToString() & " năm học "
            mNoiDungLog += trvPhongThi.Nam_hoc & " môn thi " & trvPhongThi.Ten_mon & " phòng thi " & trvPhongThi.Phong_thi & " khoa " & trvPhongThi.Ten_khoa & " ID_thi=" & mID_thi.ToString()
            ' Set on the same instance that runs the close on the next line.
            clsTCThi.Khong_danh_phach_sv_vang = chkKhong_danh_phach_sv_vang.Checked
            ' Arguments in order: rooms, students, exam, maximum students per bag, cut per room,
            ' cut per list, first number, symbol text, then the two checkbox options.
            clsTCThi.DongTuiThi_TheoQuyTac(mdtPhongThi, mdtDanhSach, mID_thi, CType(txtSo_sinhvien_Max.Text.Trim(), Integer), CType(txtSo_sv_cat.Text, Integer), CType(txtSo_sv_cat_theo_ds.Text, Integer), CType(txtSophach_tu.Text.Trim(), Integer), txtKy_hieu.Text.Trim(), chkDanhPhachTruocKhiTronDanhSach.Checked, Me.chkCatDauDanhSach.Checked)

            ' A new instance is used to read back what the close just wrote.
            clsTCThi = New TochucThi_BLL(mID_thi, False, 0)
            Dim mdtSinhVien As DataTable = clsTCThi.DanhSachSinhVienDongTuiThi(mID_thi, 0)
            mdtSinhVien.DefaultView.Sort = "Tui_so ASC, STT_ds_thi ASC"
            grdViewDanhSach.DataSource = mdtSinhVien.DefaultView
            ' Replaces the grid set just above: it refreshes the room context and the bag list,
            ' and leaves no bag selected.
            trvPhongThi_Select()
            ' Selecting index 0 raises SelectedIndexChanged, so the grid ends on bag 0 + 1 = 1. If
            ' the combo is empty this throws, and the Catch shows the error before any log is
            ' written.
            cmbTui_thi.SelectedIndex = 0
            ' The log is written only after the bags are closed. An exception anywhere above ends
            ' the handler with an error message and no log entry.
            SaveLog(mdlEnumNConst.LoaiSuKien.Them, mNoiDungLog)
            Thongbao("Đã đóng túi và lập xong số phách ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Any failure while reloading leaves the grid as it was and shows the error.
    ''' </summary>
    Private Sub cmbTui_thi_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbTui_thi.SelectedIndexChanged
        ' The bag number is the selected index plus one: index 0 shows bag 1, index 4 shows bag 5.
        ' The instance is rebuilt for mID_thi each time, so later prints use the current exam.
        Try
            clsTCThi = New TochucThi_BLL(mID_thi, False, 0)
            Dim mdtSinhVien As DataTable = clsTCThi.DanhSachSinhVienTheoTuiThi(mID_thi, cmbTui_thi.SelectedIndex + 1, 0)
            ' Rows are sorted by bag, then by their order in the exam list.
            mdtSinhVien.DefaultView.Sort = "Tui_so, STT_ds_thi ASC"
            grdViewDanhSach.DataSource = mdtSinhVien.DefaultView
            ' Counts rows in the view, which has no row filter, so this is the bag's full size.
            txtSo_sv.Text = mdtSinhVien.DefaultView.Count
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' In multi-bag mode each bag's report opens in turn, in modal windows, with bags in ascending
    ''' order. This mode does not check the bag selection or mID_thi. Otherwise only the bag in the
    ''' grid is printed.
    ''' </summary>
    Private Sub cmdPrint_DiemSoChu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrint_DiemSoChu.Click
        Try
            If chkInNhieuTui.Checked = True Then
                ' The bag list is read fresh from clsTCThi, not from the combo.
                Dim mdtTuiThi As DataTable = clsTCThi.DanhSachTuiThi(mID_thi, 0)
                Dim dvManagers As DataView = mdtTuiThi.DefaultView
                dvManagers.Sort = "Tui_so ASC"
                Dim tieude As String = "BẢNG VÀO ĐIỂM THEO SỐ PHÁCH"
                Dim tieude_phu As String = "HỌC KỲ " & mHoc_ky & " NĂM HỌC " & mNam_hoc
                ' Replaced on each pass of the loop with the subject plus the bag number.
                Dim tieu_de_phai As String = trvPhongThi.Ten_mon.ToUpper()
                Dim tieude_duoi_phai As String = ""
                Dim tui_thi As Integer = 0

                For i As Integer = 0 To dvManagers.Count - 1
                    tui_thi = CType(dvManagers(i)("Tui_so"), Integer)
                    ' For bag 3 this gives the upper-cased subject, then "  -  Túi số :3".
                    tieu_de_phai = trvPhongThi.Ten_mon.ToUpper() & "  -  Túi số :" & tui_thi
                    ' Each bag's students are fetched again instead of reusing the grid's view.
                    Dim mdt As DataTable = clsTCThi.DanhSachSinhVienTheoTuiThi(mID_thi, tui_thi, 0)
                    mdt.DefaultView.Sort = "Tui_so ASC, STT_ds_thi ASC"
                    Dim dvChiTietphong As DataView = mdt.DefaultView
                    Dim p As New frmReportView()
                    ' Passes True as the last argument for every bag, whatever chkInLuon says.
                    p.ShowDialog("Danhsachvaodiemtheosophach", dvChiTietphong, tieude, tieude_phu, tieu_de_phai, tieude_duoi_phai, True)
                Next
            Else
                If cmbTui_thi.SelectedIndex > -1 AndAlso mID_thi > 0 Then
                    ' The cast holds because every load path binds the grid to a table's
                    ' DefaultView. Sorting this view also reorders the grid on screen.
                    Dim dv As DataView = CType(grdViewDanhSach.DataSource, DataView)
                    Dim tieude As String = "BẢNG VÀO ĐIỂM THEO SỐ PHÁCH"
                    Dim tieude_phu As String = "HỌC KỲ " & mHoc_ky & " NĂM HỌC " & mNam_hoc
                    Dim tieu_de_phai As String = trvPhongThi.Ten_mon.ToUpper() & "  -  Túi số :" & cmbTui_thi.Text
                    ' Only the single-bag version fills the lower-right heading, with the two tree
                    ' values joined by " - ".
                    Dim tieude_duoi_phai As String = trvPhongThi.Ten_he & " - " & trvPhongThi.Ten_khoa
                    dv.Sort = "Tui_so ASC, STT_ds_thi ASC"
                    Dim p As New frmReportView()
                    p.ShowDialog("Danhsachvaodiemtheosophach", dv, tieude, tieude_phu, tieu_de_phai, tieude_duoi_phai, chkInLuon.Checked)
                End If
            End If

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Prints the grid's bag with the subject in the second heading slot, the bag label in the
    ''' third and an empty fourth.
    ''' </summary>
    Private Sub cmdPrin_HoiPhach_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrint_HoiPhach.Click
        Try
            If cmbTui_thi.SelectedIndex > -1 AndAlso mID_thi > 0 Then
                ' The grid's own view is printed, so the report matches the bag on screen.
                Dim dv As DataView = CType(grdViewDanhSach.DataSource, DataView)
                Dim tieude As String = "BẢNG VÀO ĐIỂM THEO SỐ PHÁCH"
                Dim tieu_de_phai As String = trvPhongThi.Ten_mon.ToUpper()
                Dim tieude_duoi_phai As String = "Túi số " & cmbTui_thi.Text
                dv.Sort = "Tui_so ASC, STT_ds_thi ASC"
                Dim p As New frmReportView()
                p.ShowDialog("TocChucThiThuCongHoiPhach", dv, tieude, tieu_de_phai, tieude_duoi_phai, "", chkInLuon.Checked)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' The subject comes from mTen_mon, the value stored at the last tree selection, not from the
    ''' tree's current node.
    ''' </summary>
    Private Sub cmdPrint_Full_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrint_Full.Click
        Try
            If cmbTui_thi.SelectedIndex > -1 AndAlso mID_thi > 0 Then
                Dim dv As DataView = CType(grdViewDanhSach.DataSource, DataView)
                Dim tieude As String = "DANH SÁCH SINH VIÊN THEO SỐ PHÁCH"
                Dim tieude_phu As String = "HỌC KỲ " & mHoc_ky & " NĂM HỌC " & mNam_hoc
                Dim tieu_de_phai As String = mTen_mon
                Dim tieude_duoi_phai As String = ""
                dv.Sort = "Tui_so ASC, STT_ds_thi ASC"
                Dim p As New frmReportView()
                p.ShowDialog("TocChucThiThuCongHoiPhachDayDu", dv, tieude, tieude_phu, tieu_de_phai, tieude_duoi_phai, chkInLuon.Checked)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Shows a wait cursor for the whole print. Because the Catch handles every exception, the
    ''' cursor is restored afterward even when printing fails.
    ''' </summary>
    Private Sub cmdPrint_DoiChieu_PhachSBD_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrint_DoiChieu_PhachSBD.Click

        Me.Cursor = Cursors.WaitCursor

        Try

            If chkInNhieuTui.Checked = True Then
                ' Multi-bag mode fetches each bag again and opens one modal report per bag,
                ' passing True as the last argument each time.
                Dim mdtTuiThi As DataTable = clsTCThi.DanhSachTuiThi(mID_thi, 0)
                Dim dvManagers As DataView = mdtTuiThi.DefaultView
                dvManagers.Sort = "Tui_so ASC"
                Dim tieude As String = "BẢN GHÉP SỐ PHÁCH VÀ SỐ BÁO DANH"
                Dim tieude_phu As String = "HỌC KỲ " & mHoc_ky & " NĂM HỌC " & mNam_hoc
                Dim tieu_de_phai As String = mTen_mon
                Dim tieude_duoi_phai As String = trvPhongThi.Ten_he & " - " & trvPhongThi.Ten_khoa
                Dim tui_thi As Integer = 0

                For i As Integer = 0 To dvManagers.Count - 1
                    tui_thi = CType(dvManagers(i)("Tui_so"), Integer)
                    Dim mdt As DataTable = clsTCThi.DanhSachSinhVienTheoTuiThi(mID_thi, tui_thi, 0)
                    mdt.DefaultView.Sort = "Tui_so ASC, STT_ds_thi ASC"
                    Dim dvChiTietphong As DataView = mdt.DefaultView
                    Dim p1 As New frmReportView()
                    p1.ShowDialog("DanhsachghepsophachvaSBD", dvChiTietphong, tieude, tieude_phu, tieu_de_phai, tieude_duoi_phai, True)
                Next
            Else
                ' Of the single-bag prints, only this one tells the user when no bag is selected
                ' or no exam is chosen.
                If cmbTui_thi.SelectedIndex > -1 AndAlso mID_thi > 0 Then
                    Dim dv As DataView = CType(grdViewDanhSach.DataSource, DataView)
                    dv.Sort = "Tui_so ASC, STT_ds_thi ASC"
                    Dim tieude As String = "BẢN GHÉP SỐ PHÁCH VÀ SỐ BÁO DANH"
                    Dim tieude_phu As String = "HỌC KỲ " & mHoc_ky & " NĂM HỌC " & mNam_hoc
                    Dim tieu_de_phai As String = mTen_mon
                    Dim tieude_duoi_phai As String = trvPhongThi.Ten_he & " - " & trvPhongThi.Ten_khoa
                    dv.Sort = "Tui_so ASC, STT_ds_thi ASC"
                    Dim p1 As New frmReportView()
                    p1.ShowDialog("DanhsachghepsophachvaSBD", dv, tieude, tieude_phu, tieu_de_phai, tieude_duoi_phai, chkInLuon.Checked)
                Else
                    Thongbao("Bạn phải chọn vào túi thi để in", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If

            End If


        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Prints the grid's bag with a wait cursor, which is restored after the Try even when the
    ''' Catch runs.
    ''' </summary>
    Private Sub cmdPrint_DoiChieu_PhachSBDDiem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrint_DoiChieu_PhachSBDDiem.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If cmbTui_thi.SelectedIndex > -1 AndAlso mID_thi > 0 Then
                Dim dv As DataView = CType(grdViewDanhSach.DataSource, DataView)
                dv.Sort = "Tui_so ASC, STT_ds_thi ASC"
                Dim tieude As String = "BẢN GHÉP SỐ PHÁCH VÀ SỐ BÁO DANH VÀ ĐIỂM"
                Dim tieude_phu As String = "HỌC KỲ " & mHoc_ky & " NĂM HỌC " & mNam_hoc
                Dim tieu_de_phai As String = mTen_mon
                Dim tieude_duoi_phai As String = ""
                Dim p1 As New frmReportView()
                p1.ShowDialog("DanhsachghepsophachSBDvadiem", dv, tieude, tieude_phu, tieu_de_phai, tieude_duoi_phai, chkInLuon.Checked)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Prints the grid's bag with a different report name from the handler above, using the same
    ''' heading text.
    ''' </summary>
    Private Sub cmdPrint_SBDDiem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrint_SBDDiem.Click
        Try
            If cmbTui_thi.SelectedIndex > -1 AndAlso mID_thi > 0 Then
                Dim dv As DataView = CType(grdViewDanhSach.DataSource, DataView)
                dv.Sort = "Tui_so ASC, STT_ds_thi ASC"
                Dim tieude As String = "BẢN GHÉP SỐ PHÁCH VÀ SỐ BÁO DANH VÀ ĐIỂM"
                Dim tieude_phu As String = "HỌC KỲ " & mHoc_ky & " NĂM HỌC " & mNam_hoc
                Dim tieu_de_phai As String = mTen_mon
                Dim tieude_duoi_phai As String = ""
                dv.Sort = "Tui_so ASC, STT_ds_thi ASC"
                Dim p1 As New frmReportView()
                p1.ShowDialog("DanhsachvaodiemtheoSBD", dv, tieude, tieude_phu, tieu_de_phai, tieude_duoi_phai, chkInLuon.Checked)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same report as the single-bag print above, with the school year in the title, the
    ''' subject as the sub-heading and the bag label in the upper-right heading.
    ''' </summary>
    Private Sub cmd_so_chu_TN_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmd_so_chu_TN.Click
        Try
            If cmbTui_thi.SelectedIndex > -1 AndAlso mID_thi > 0 Then
                Dim dv As DataView = CType(grdViewDanhSach.DataSource, DataView)
                dv.Sort = "Tui_so ASC, STT_ds_thi ASC"
                Dim tieude As String = "BIÊN BẢN CHẤM THI TỐT NGHIỆP NĂM HỌC " & mNam_hoc
                Dim tieude_phu As String = trvPhongThi.Ten_mon.ToUpper()
                Dim tieu_de_phai As String = "Túi số " & cmbTui_thi.Text
                Dim tieude_duoi_phai As String = ""
                Dim p As New frmReportView()
                p.ShowDialog("Danhsachvaodiemtheosophach", dv, tieude, tieude_phu, tieu_de_phai, tieude_duoi_phai, chkInLuon.Checked)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same report as the full list, with only three headings filled and the bag number
    ''' left out.
    ''' </summary>
    Private Sub cmdHoi_phach_TN_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdHoi_phach_TN.Click
        Try
            If cmbTui_thi.SelectedIndex > -1 AndAlso mID_thi > 0 Then
                Dim dv As DataView = CType(grdViewDanhSach.DataSource, DataView)
                dv.Sort = "Tui_so ASC, STT_ds_thi ASC"
                Dim tieude As String = "BIÊN BẢN KHỚP PHÁCH THI TỐT NGHIỆP NĂM HỌC " & mNam_hoc
                Dim tieu_de_phai As String = trvPhongThi.Ten_mon.ToUpper()
                Dim tieude_duoi_phai As String = ""
                Dim p As New frmReportView()
                p.ShowDialog("TocChucThiThuCongHoiPhachDayDu", dv, tieude, tieu_de_phai, tieude_duoi_phai, "", chkInLuon.Checked)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the grid's bag; the bag label goes in the third heading slot.
    ''' </summary>
    Private Sub cmdDiemPhach_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDiemPhach.Click
        Try
            If cmbTui_thi.SelectedIndex > -1 AndAlso mID_thi > 0 Then
                Dim dv As DataView = CType(grdViewDanhSach.DataSource, DataView)
                dv.Sort = "Tui_so ASC, STT_ds_thi ASC"
                Dim tieude As String = "BẢNG TỔNG HỢP PHÁCH ĐIỂM"
                Dim tieu_de_phai As String = trvPhongThi.Ten_mon.ToUpper()
                Dim tieude_duoi_phai As String = "Túi số " & cmbTui_thi.Text
                Dim p As New frmReportView()
                p.ShowDialog("BangTongHopPhachDiem", dv, tieude, tieu_de_phai, tieude_duoi_phai, "", chkInLuon.Checked)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Clears every student's bag data for the exam and writes each row back, with no confirmation
    ''' asked. The whole exam is cleared, not only the selected bag or room.
    ''' </summary>
    Private Sub cmdXoa_tui_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdXoa_tui.Click
        Try
            ' Loads all students of the exam, not just the bag in the grid.
            Dim mdtDanhSach As DataTable = clsTCThi.DanhSachSinhVienDongTuiThi(mID_thi, 0)

            Dim mNoiDungLog = "Xóa túi thi học kỳ " & trvPhongThi.Hoc_ky.ToString() & " năm học "
            mNoiDungLog += trvPhongThi.Nam_hoc & " môn thi " & trvPhongThi.Ten_mon & " phòng thi " & trvPhongThi.Phong_thi & " khoa " & trvPhongThi.Ten_khoa & " ID_thi=" & mID_thi.ToString()

            ' First pass: clears the bag code, list order, note and bag number in memory, so the
            ' second pass writes the cleared values.
            For i As Integer = 0 To mdtDanhSach.Rows.Count - 1
                mdtDanhSach.Rows(i)("So_phach") = ""
                mdtDanhSach.Rows(i)("STT_ds_thi") = 0
                mdtDanhSach.Rows(i)("Ghi_chu_danh_phach") = ""
                mdtDanhSach.Rows(i)("Tui_so") = 0
            Next
            Dim clsTo_chuc_thi As TochucThiChiTiet
            ' ID_ds_thi and ID_thi come from Rows(i) and the rest from DefaultView(i); these
            ' describe the same row only while the view keeps the table's order.
            For i As Integer = 0 To mdtDanhSach.Rows.Count - 1
                clsTo_chuc_thi = New TochucThiChiTiet()
                clsTo_chuc_thi.ID_ds_thi = CType(mdtDanhSach.Rows(i)("ID_ds_thi"), Integer)
                clsTo_chuc_thi.ID_thi = CType(mdtDanhSach.Rows(i)("ID_thi"), Integer)
                clsTo_chuc_thi.ID_sv = CType(mdtDanhSach.DefaultView(i)("ID_SV"), Integer)
                clsTo_chuc_thi.ID_phong_thi = CType(mdtDanhSach.DefaultView(i)("ID_phong_thi"), Integer)
                clsTo_chuc_thi.So_bao_danh = mdtDanhSach.DefaultView(i)("So_bao_danh").ToString()
                clsTo_chuc_thi.So_phach = mdtDanhSach.DefaultView(i)("So_phach").ToString()
                clsTo_chuc_thi.STT_ds_thi = CType(mdtDanhSach.DefaultView(i)("STT_ds_thi"), Integer)
                clsTo_chuc_thi.Ghi_chu_danh_phach = mdtDanhSach.DefaultView(i)("Ghi_chu_danh_phach").ToString()
                clsTo_chuc_thi.Tui_so = CType(mdtDanhSach.DefaultView(i)("Tui_so"), Integer)
                clsTo_chuc_thi.Ghi_chu_thi = mdtDanhSach.DefaultView(i)("Ghi_chu_thi").ToString()
                clsTo_chuc_thi.OrderBy = mdtDanhSach.DefaultView(i)("OrderBy").ToString()
                ' One write per student. If a write throws midway, rows already written stay
                ' cleared, the rest keep their old values, and no log is saved.
                Dim bll As New TochucThi_BLL()
                bll.Update_TochucThiChiTiet(clsTo_chuc_thi, CType(mdtDanhSach.DefaultView(i)("ID_ds_thi"), Integer))
            Next
            ' Reloads the room and the bag list so the screen shows the cleared state.
            trvPhongThi_Select()
            ' The log is written only after every row is saved and the screen is refreshed.
            SaveLog(mdlEnumNConst.LoaiSuKien.Xoa, mNoiDungLog)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class

' Drives a screen for reviewing thesis topics and assigning students to defence councils for a
' chosen academic year and review round. Search loads three lists: the topics grid, the
' unassigned-students grid and the councils grid. Whenever the councils grid's current row
' changes, the assigned-students grid is reloaded for that council. Add and Delete write the
' council choice per checked student, then reload both student lists so a student moves from one
' grid to the other. All grids hold DataViews, and the round combo turns into a "Lan_xet" row
' filter. Save actions send the rows visible in those views to the business layer.
Imports GarviLin.BLL.Business
Public Class frmXetLuanVanDeTaiCaoHoc
    Dim clsDiemCore As New GarviLin.MarkCore.Business.DiemHocVu
    Dim clsXetKLTN As New XetDoAnKhoaLuanVaThiTotNghiep_BLL
    ''' <summary>
    ''' Stays False until form load finishes, so the year combo's change handler skips loading
    ''' councils while the combo is being filled.
    ''' </summary>
    Dim Loader As Boolean = False
    Dim mouseLocation As DataGridViewCellEventArgs
    Private WithEvents toolStripItem1 As New System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Shows or hides columns and buttons based on the global deployment-unit value; a unit that
    ''' matches neither case keeps the designer defaults.
    ''' </summary>
    Private Sub TuyBienTheoDonViSuDung()
        Select Case gDon_vi_su_dung
            Case "RALVILIO"
                ' For the first unit, the repair-completed column stays visible only for one
                ' specific login name, compared case-insensitively.
                If gobjUser.UserName.ToUpper <> "LAN.PHAMT" Then
                    grdViewSinhVienDaPhanHoiDong.Columns("Hoan_thanh_sua_chua").Visible = False
                End If
            Case "ZENNONIX"
                cmdImportExcel.Visible = True
                grdViewDeTai.Columns("Ngay_giao_de_tai").Visible = True
                grdViewDeTai.Columns("Ngay_bao_ve1").Visible = True
        End Select
    End Sub
    ''' <summary>
    ''' Fills the unassigned-students grid for the selected year and class selection. It applies the
    ''' same round filter as the topics grid, so both lists show one round. The count label shows
    ''' the filtered row count.
    ''' </summary>
    Private Sub Load_DeTai_ChuaPhan_HoiDong()
        Dim clsDeTaiTotNghiepCaoHoc As New QuanLyDeTaiTotNghiepCaoHoc_BLL()
        Dim dv As DataView = clsDeTaiTotNghiepCaoHoc.DanhSachLuanVan_ChuaPhanHoiDong_Load_List(cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop1).DefaultView
        ' The round is the combo's 1-based position: the second item (index 1) gives the filter
        ' "Lan_xet=2".
        If cmbLan_thu.SelectedIndex >= 0 Then
            dv.RowFilter = "Lan_xet=" + (cmbLan_thu.SelectedIndex + 1).ToString
        End If
        grdViewSinhVienChuaPhanHoiDong.DataSource = dv
        labSo_sv_ChuaPhan_detai.Text = dv.Count
    End Sub
    ''' <summary>
    ''' No round filter here, so this grid lists every student the business layer returns for the
    ''' council id; an id of 0 is passed through unchanged.
    ''' </summary>
    Private Sub Load_DeTai_DaPhan_HoiDong(ByVal ID_hoi_dong As Integer)
        Dim clsDeTaiTotNghiepCaoHoc As New QuanLyDeTaiTotNghiepCaoHoc_BLL()
        Dim dv As DataView = clsDeTaiTotNghiepCaoHoc.DanhSachLuanVan_DaPhanHoiDong_Load_List(ID_hoi_dong).DefaultView
        grdViewSinhVienDaPhanHoiDong.DataSource = dv
        labSo_sv_DaPhan_detai.Text = dv.Count
    End Sub

    ''' <summary>
    ''' Prepares the four grids, fills the year combo and selects the first round before applying
    ''' permissions and unit tweaks. Setting the round index here runs its change handler, which
    ''' does nothing yet because the topics grid has no data source.
    ''' </summary>
    Private Sub frmXetLuanVan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        SetUpDataGridView(grdViewDeTai)
        SetUpDataGridView(grdViewHoiDong)
        SetUpDataGridView(grdViewSinhVienChuaPhanHoiDong)
        SetUpDataGridView(grdViewSinhVienDaPhanHoiDong)

        Add_Namhoc(Me.cmbNam_hoc)
        Me.cmbLan_thu.SelectedIndex = 0
        SetUpDataGridView(grdViewSinhVienChuaPhanHoiDong)
        SetQuyenTruyCap(Nothing, cmdCapNhatDeTai, btnAdd_sinh_vien, btnDelete_sinh_vien)
        TuyBienTheoDonViSuDung()
        ' Set last so that loading councils on a year change only starts after setup is complete.
        Loader = True
    End Sub
    ''' <summary>
    ''' Replaces the score helper with one built for the newly chosen level id and the current user
    ''' each time the class selector reports a selection.
    ''' </summary>
    Private Sub HeKhoaKhoaLop1_HeKhoaKhoaChuyenNganhLop_Selected_() Handles HeKhoaKhoaLop1.HeKhoaKhoaChuyenNganhLop_Selected_
        clsDiemCore = New GarviLin.MarkCore.Business.DiemHocVu(Me.HeKhoaKhoaLop1.ID_he, gobjUser.UserName)
    End Sub
    ''' <summary>
    ''' Paints a vertical gradient (90 degrees) across the whole form from the two global background
    ''' colours, then disposes the brush created for this paint.
    ''' </summary>
    Private Sub frmXetLuanVan_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim oRectangle As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim oBrush As System.Drawing.Brush = New Drawing2D.LinearGradientBrush(oRectangle, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(oBrush, 0, 0, Me.Width, Me.Height)
        oBrush.Dispose()
    End Sub
    Private Sub btnMucKyLuat1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frmDMXuLy As New GarviLin.Catalogue.frmDMXuLy
        frmDMXuLy.ShowDialog()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves every row of the topics grid's current view, so only rows that pass the round filter
    ''' are written, each under the selected round and year. Any exception stops the loop, and the
    ''' rows already sent stay saved.
    ''' </summary>
    Private Sub cmdCapNhatDeTai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCapNhatDeTai.Click
        Try
            If grdViewDeTai.DataSource IsNot Nothing And cmbNam_hoc.Text <> "" And cmbLan_thu.Text.Trim <> "" Then
                Dim clsDeTaiTotNghiepCaoHoc As New QuanLyDeTaiTotNghiepCaoHoc_BLL()
                Dim dv As DataView = CType(grdViewDeTai.DataSource, DataView)

                ' Blank approval flags become False, and blank or non-date dates stay at the Date
                ' default. This lets the update call always receive typed values instead of
                ' DBNull.
                For k As Integer = 0 To dv.Count - 1
                    Dim Duyet_huong_dan As Boolean
                    Dim Duyet_phan_bien As Boolean
                    If dv.Item(k)("Duyet_huong_dan").ToString <> "" Then
                        Duyet_huong_dan = CType(dv.Item(k)("Duyet_huong_dan"), Boolean)
                    Else
                        Duyet_huong_dan = False
                    End If
                    If dv.Item(k)("Duyet_phan_bien").ToString <> "" Then
                        Duyet_phan_bien = CType(dv.Item(k)("Duyet_phan_bien"), Boolean)
                    Else
                        Duyet_phan_bien = False
                    End If
                    Dim Ngay_bao_ve, Ngay_giao_de_tai As Date

                    If dv.Item(k)("Ngay_bao_ve").ToString <> "" AndAlso IsDate(dv.Item(k)("Ngay_bao_ve").ToString) Then
                        Ngay_bao_ve = CType(dv.Item(k)("Ngay_bao_ve"), Date)
                    Else
                        Ngay_bao_ve = Nothing
                    End If
                    If dv.Item(k)("Ngay_giao_de_tai").ToString <> "" AndAlso IsDate(dv.Item(k)("Ngay_giao_de_tai").ToString) Then
                        Ngay_giao_de_tai = CType(dv.Item(k)("Ngay_giao_de_tai"), Date)
                    Else
                        Ngay_giao_de_tai = Nothing
                    End If

                    ' The supervisor id text is converted directly to Integer, so a blank or
                    ' non-numeric value throws and ends the save at this row through the catch
                    ' below.
                    clsDeTaiTotNghiepCaoHoc.DanhSachLuanVan_CapNhatDeTai(CType(dv.Item(k)("ID_sv"), Integer), (cmbLan_thu.SelectedIndex + 1), cmbNam_hoc.Text, dv.Item(k)("Ten_de_tai").ToString, _
                                          dv.Item(k)("Don_vi_cong_tac").ToString, dv.Item(k)("Ho_ten_huong_dan1").ToString, Duyet_huong_dan, Duyet_phan_bien, dv.Item(k)("Ghi_chu").ToString,
                                          CType((dv.Item(k)("ID_cb_huong_dan1").ToString), Integer), Ngay_bao_ve, Ngay_giao_de_tai, dv.Item(k)("Hoc_ham_huong_dan1").ToString)
                Next
                Thongbao("Đã cập nhật đề tài thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn phải lọc sinh viên, năm học và lần xét để cập nhật đề tài !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                cmbLan_thu.Focus()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the import dialog with the 1-based round number and the year; a round must be selected
    ''' and the year must not be blank.
    ''' </summary>
    Private Sub cmdImportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportExcel.Click
        Try
            If (cmbLan_thu.SelectedIndex >= 0 And cmbNam_hoc.Text <> "") Then
                Dim frmImportExcel As New frmXetLuanVanDeTaiCaoHocImportExcel
                frmImportExcel.ShowDialog(cmbLan_thu.SelectedIndex + 1, cmbNam_hoc.Text)
            Else
                Thongbao("Bạn phải chọn đợt và năm học để nhập khẩu danh sách đề tài !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Opens council management as a maximized MDI child of the main form without waiting for it;
    ''' this grid is not refreshed when that form closes.
    ''' </summary>
    Private Sub cmdQuanLyHoiDong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuanLyHoiDong.Click
        Dim frmQuanLyHoiDong As New frmXetLuanVanHoiDongList
        frmQuanLyHoiDong.MdiParent = frmMain
        frmQuanLyHoiDong.StartPosition = FormStartPosition.CenterScreen
        frmQuanLyHoiDong.WindowState = FormWindowState.Maximized
        frmQuanLyHoiDong.Show()
    End Sub
    ''' <summary>
    ''' Sends the topics view as it is currently filtered to the report viewer, so the printout
    ''' matches the visible round. The wait cursor is reset after the try, even when an error was
    ''' shown.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Cursor = Cursors.WaitCursor
        Try
            If grdViewDeTai.DataSource IsNot Nothing Then
                Dim dv As DataView = grdViewDeTai.DataSource
                Dim objfrmReportView As New frmReportView

                objfrmReportView.ShowDialog("DanhSachLuanVanDeTaiCaoHoc", dv, Nothing, Nothing, Nothing, "", False)
            Else
                Thongbao("Không có dữ liệu để in", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Exports the topics grid control itself, so the export follows what the grid shows rather
    ''' than reading the database again.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Cursor = Cursors.WaitCursor
        Try
            If Not grdViewDeTai.DataSource Is Nothing Then
                Dim objExcel As New GarviLin.UniLibrary.ExportToExcel
                Dim strSheetName As String = ""
                objExcel.ExportFromDataGridViewToExcel(grdViewDeTai, Nothing, 1, 1, "Times New Roman", 12)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Cursor = Cursors.Default
    End Sub
    Private Sub KhoaDuLieu(ByRef Lock_diem As Boolean)
        Try
            Lock_diem = False
            For i As Integer = 0 To grdViewDeTai.RowCount - 1

                If IIf(grdViewDeTai.Rows(i).Cells("Locked").Value Is DBNull.Value, False, grdViewDeTai.Rows(i).Cells("Locked").Value) = True Then
                    If Lock_diem = False Then
                        Lock_diem = True
                    End If
                    Dim ImgCell As New DataGridViewImageCell
                    ImgCell.Value = My.Resources.Locked
                    ImgCell.ImageLayout = DataGridViewImageCellLayout.Normal

                    grdViewDeTai.Rows(i).Cells("imgLock") = ImgCell
                Else
                    Dim ImgCell As New DataGridViewImageCell
                    ImgCell.Value = My.Resources.Edit
                    ImgCell.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDeTai.Rows(i).Cells("imgLock") = ImgCell
                End If
            Next
            Lock_diem = False
            For j As Integer = 0 To grdViewHoiDong.RowCount - 1
                If IIf(grdViewHoiDong.Rows(j).Cells("LockedTN").Value Is DBNull.Value, False, grdViewHoiDong.Rows(j).Cells("LockedTN").Value) = True Then
                    If Lock_diem = False Then
                        Lock_diem = True
                    End If
                    Dim ImgCell As New DataGridViewImageCell
                    ImgCell.Value = My.Resources.Locked
                    ImgCell.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewHoiDong.Rows(j).Cells("imgLockTN") = ImgCell
                Else
                    Dim ImgCell As New DataGridViewImageCell
                    ImgCell.Value = My.Resources.Edit
                    ImgCell.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewHoiDong.Rows(j).Cells("imgLockTN") = ImgCell
                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Re-filters the topics view that is already loaded, without querying again. Clearing the
    ''' selection (index -1) removes the filter so all rounds show. The unassigned list is filtered
    ''' only on the next search.
    ''' </summary>
    Private Sub cmbLan_thu_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLan_thu.SelectedIndexChanged
        Try
            If grdViewDeTai.DataSource IsNot Nothing Then
                Dim dv As DataView = CType(grdViewDeTai.DataSource, DataView)
                If cmbLan_thu.SelectedIndex >= 0 Then
                    dv.RowFilter = "Lan_xet=" + (cmbLan_thu.SelectedIndex + 1).ToString
                Else
                    dv.RowFilter = ""
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Delete passes the form to the shared combo-clearing helper; Escape closes the form.
    ''' </summary>
    Private Sub frmXetLuanVan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub TabXetLuanVan_Selected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabXetLuanVan.Selected
        Try
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on data source change, current cell change and click. This keeps the assigned-students
    ''' grid matched to the highlighted council, including right after a new council list is bound.
    ''' </summary>
    Private Sub grdViewHoiDong_CellClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdViewHoiDong.DataSourceChanged, grdViewHoiDong.CurrentCellChanged, grdViewHoiDong.Click
        Try
            If grdViewHoiDong.CurrentCell IsNot Nothing Then
                Dim ID_hoi_dong As Integer
                Dim dv As DataView = CType(grdViewHoiDong.DataSource, DataView)

                ' If no row index is available, the id keeps its default 0 and the assigned list
                ' is loaded for id 0.
                If grdViewHoiDong.CurrentCell.RowIndex >= 0 Then
                    ID_hoi_dong = CType(dv.Item(grdViewHoiDong.CurrentCell.RowIndex)("ID_hoi_dong"), Integer)
                End If
                Load_DeTai_DaPhan_HoiDong(ID_hoi_dong)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the councils for the year shown in the combo. Binding the new view fires
    ''' DataSourceChanged, which in turn reloads the assigned students for the current council.
    ''' </summary>
    Private Sub cmbNam_hoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNam_hoc.SelectedIndexChanged
        Try
            If Loader = True Then
                Dim clsDeTaiTotNghiepCaoHoc As New QuanLyDeTaiTotNghiepCaoHoc_BLL()
                Dim dv As DataView = clsDeTaiTotNghiepCaoHoc.DanhSachLuanVan_HoiDong_Load_List(cmbNam_hoc.Text).DefaultView
                grdViewHoiDong.DataSource = dv
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Search is the main entry point: it needs a year, then fills the topics grid with the round
    ''' filter, the unassigned list and the councils.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Try
            If cmbNam_hoc.Text <> "" Then
                Dim clsDeTaiTotNghiepCaoHoc As New QuanLyDeTaiTotNghiepCaoHoc_BLL()
                Dim dv As DataView = clsDeTaiTotNghiepCaoHoc.DanhSachLuanVan_DeTai_Load_List(cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop1).DefaultView
                If cmbLan_thu.SelectedIndex >= 0 Then
                    dv.RowFilter = "Lan_xet=" + (cmbLan_thu.SelectedIndex + 1).ToString
                End If
                grdViewDeTai.DataSource = dv
                ' The label shows the filtered count, so with round 2 selected it counts only rows
                ' where Lan_xet=2.
                labSo_sv_DA_KL.Text = dv.Count
                Load_DeTai_ChuaPhan_HoiDong()
                ' Calls the year handler directly so councils also refresh when the year did not
                ' change; Loader is already True by now.
                cmbNam_hoc_SelectedIndexChanged(Nothing, Nothing)
            Else
                Thongbao("Bạn phải chọn năm học !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                cmbNam_hoc.Focus()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Assigns every checked student in the unassigned view to the council on the current row of
    ''' the councils grid, using the selected round and year.
    ''' </summary>
    Private Sub btnAdd_sinh_vien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd_sinh_vien.Click
        Try
            If grdViewSinhVienChuaPhanHoiDong.DataSource IsNot Nothing And cmbNam_hoc.Text <> "" And cmbLan_thu.Text.Trim <> "" Then
                Dim clsDeTaiTotNghiepCaoHoc As New QuanLyDeTaiTotNghiepCaoHoc_BLL()
                Dim dv As DataView = CType(grdViewSinhVienChuaPhanHoiDong.DataSource, DataView)
                Dim dv_Hoi_dong As DataView = CType(grdViewHoiDong.DataSource, DataView)
                Dim dem As Integer = 0
                Dim ID_hoi_dong As Integer
                If grdViewHoiDong.CurrentCell.RowIndex >= 0 Then
                    ID_hoi_dong = CType(dv_Hoi_dong.Item(grdViewHoiDong.CurrentCell.RowIndex)("ID_hoi_dong"), Integer)
                End If
                ' Only rows visible in the view and marked in the "Chon" column are sent; a DBNull
                ' in "Chon" makes the Boolean conversion throw, which the catch reports.
                For i As Integer = 0 To dv.Count - 1
                    If CType(dv.Item(i)("Chon"), Boolean) = True Then
                        clsDeTaiTotNghiepCaoHoc.DanhSachLuanVan_CapNhatHoiDong(CType(dv.Item(i)("ID_sv"), Integer), (cmbLan_thu.SelectedIndex + 1), cmbNam_hoc.Text, ID_hoi_dong)
                        dem = dem + 1
                    End If
                Next
                ' The two lists are reloaded only when at least one student was sent, so the newly
                ' assigned students move from the unassigned grid to the assigned grid.
                If dem > 0 Then
                    Load_DeTai_DaPhan_HoiDong(ID_hoi_dong)
                    Load_DeTai_ChuaPhan_HoiDong()
                    Thongbao("Đã phân hội đồng thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Bạn hãy chọn sinh viên để phân hội đồng !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Bạn phải chọn sinh viên, năm học và lần xét để cập nhật hội đồng !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Removes checked students from their council by sending council id 0. Afterwards both lists
    ''' are reloaded, so those students leave the current council's grid and come back into the
    ''' unassigned list.
    ''' </summary>
    Private Sub btnDelete_sinh_vien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete_sinh_vien.Click
        Try
            If grdViewSinhVienDaPhanHoiDong.DataSource IsNot Nothing And cmbNam_hoc.Text <> "" And cmbLan_thu.Text.Trim <> "" Then
                Dim clsDeTaiTotNghiepCaoHoc As New QuanLyDeTaiTotNghiepCaoHoc_BLL()
                Dim dv As DataView = CType(grdViewSinhVienDaPhanHoiDong.DataSource, DataView)
                Dim dv_Hoi_dong As DataView = CType(grdViewHoiDong.DataSource, DataView)
                Dim dem As Integer = 0
                ' The council id is read only to reload the assigned grid for the same council
                ' after removal; it is not sent with the update.
                Dim ID_hoi_dong As Integer
                If grdViewHoiDong.CurrentCell.RowIndex >= 0 Then
                    ID_hoi_dong = CType(dv_Hoi_dong.Item(grdViewHoiDong.CurrentCell.RowIndex)("ID_hoi_dong"), Integer)
                End If
                For i As Integer = 0 To dv.Count - 1
                    If CType(dv.Item(i)("Chon"), Boolean) = True Then
                        clsDeTaiTotNghiepCaoHoc.DanhSachLuanVan_CapNhatHoiDong(CType(dv.Item(i)("ID_sv"), Integer), (cmbLan_thu.SelectedIndex + 1), cmbNam_hoc.Text, 0)
                        dem = dem + 1
                    End If
                Next
                If dem > 0 Then
                    Load_DeTai_DaPhan_HoiDong(ID_hoi_dong)
                    Load_DeTai_ChuaPhan_HoiDong()
                    Thongbao("Đã xóa hội đồng thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Bạn hãy chọn sinh viên để xóa hội đồng !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Bạn phải chọn sinh viên, năm học và lần xét để cập nhật hội đồng !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the repair-completed flag only for rows whose underlying DataRow is in the Modified
    ''' state. Toggling a checkbox and toggling it back still leaves the row Modified.
    ''' </summary>
    Private Sub btnSave_hoan_thanh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave_hoan_thanh.Click
        Try
            If grdViewSinhVienDaPhanHoiDong.DataSource IsNot Nothing And cmbNam_hoc.Text <> "" And cmbLan_thu.Text.Trim <> "" Then
                Dim clsDeTaiTotNghiepCaoHoc As New QuanLyDeTaiTotNghiepCaoHoc_BLL()
                Dim Hoan_thanh_sua_chua As Integer
                Dim dv As DataView = CType(grdViewSinhVienDaPhanHoiDong.DataSource, DataView)
                Dim Update As Integer = 0
                For i As Integer = 0 To dv.Count - 1
                    If dv(i).Row.RowState = DataRowState.Modified Then
                        ' Converts the Boolean column to 1 or 0 for the business call.
                        If CType(dv.Item(i)("Hoan_thanh_sua_chua"), Boolean) = True Then
                            Hoan_thanh_sua_chua = 1
                        Else
                            Hoan_thanh_sua_chua = 0
                        End If
                        clsDeTaiTotNghiepCaoHoc.DanhSachLuanVan_CapNhatSuaChuaLuanVan(CType(dv.Item(i)("ID_sv"), Integer), Hoan_thanh_sua_chua)
                        Update = Update + 1
                    End If
                Next
                ' If no row changed, a message asks the user to edit a flag first instead of
                ' reporting success.
                If Update > 0 Then
                    Thongbao("Đã cập nhật hoàn thành sửa chữa luận văn thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Bạn hãy thay đổi sửa chữa luận văn để cập nhật !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Bạn phải chọn sinh viên, năm học và lần xét để cập nhật hội đồng !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Sets "Chon" on each row in the current (filtered) view, so rows hidden by the round filter
    ''' keep their old value. An empty view exits at once.
    ''' </summary>
    Private Sub chkAllKhoaLuan_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllKhoaLuan.CheckedChanged
        Try
            Dim dv As DataView = CType(grdViewDeTai.DataSource, DataView)

            If dv.Count = 0 Then Exit Sub

            For i As Integer = 0 To dv.Count - 1
                dv.Item(i)("Chon") = Me.chkAllKhoaLuan.Checked
            Next
            ' Binds the same view again so the grid shows the values just written.
            grdViewDeTai.DataSource = dv
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Same select-all pattern for the unassigned-students grid, which supplies the checked rows
    ''' for Add.
    ''' </summary>
    Private Sub chkAllTN_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllTN.CheckedChanged
        Try
            Dim dv As DataView = CType(grdViewSinhVienChuaPhanHoiDong.DataSource, DataView)

            If dv.Count = 0 Then Exit Sub

            For i As Integer = 0 To dv.Count - 1
                dv.Item(i)("Chon") = Me.chkAllTN.Checked
            Next
            grdViewSinhVienChuaPhanHoiDong.DataSource = dv
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same select-all pattern for the assigned-students grid, which supplies the checked rows for
    ''' Delete.
    ''' </summary>
    Private Sub chkAllBaoVe_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllBaoVe.CheckedChanged
        Try
            Dim dv As DataView = CType(grdViewSinhVienDaPhanHoiDong.DataSource, DataView)

            If dv.Count = 0 Then Exit Sub

            For i As Integer = 0 To dv.Count - 1
                dv.Item(i)("Chon") = Me.chkAllBaoVe.Checked
            Next
            grdViewSinhVienDaPhanHoiDong.DataSource = dv
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class

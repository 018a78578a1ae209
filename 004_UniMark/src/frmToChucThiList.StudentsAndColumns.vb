' Handles the exam-organisation actions of this form: deleting whole exams, opening the
' teaching-plan dialog, saving paper counts, adding or removing students in an exam room, and
' building the exam list grid's columns. Each action reads the DataView bound to
' grdViewDanhSachPhongThi or grdViewDanhSachSinhVien and passes row values to the shared clsTCThi
' business object. The add and remove actions rely on form fields that the room grid's selection
' has already filled (mID_thi, mID_phong_thi, mID_phong, mPhong_thi, mSo_sv_phong, mTen_mon,
' mID_mon). After a change, the grids are reloaded by calling cmdSearch_Click or
' grdViewDanhSachPhongThi_CellClick directly with Nothing arguments. The value of gDon_vi_su_dung
' switches some behaviour: one dialog flag and whether the paper-count column is shown.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Imports GarviLin.UniLibrary.ControlPlus
Partial Public Class frmToChucThiList
    Inherits System.Windows.Forms.Form

#Region "Function In Report"

    ''' <summary>
    ''' Deletes every checked exam in the room grid, together with its per-room and per-student
    ''' records, then reloads the list and writes one log entry covering all of them. Any exception
    ''' is shown as a message box, so earlier deletions in the loop stay done if a later row fails.
    ''' </summary>
    Private Sub cmdDeleteMonThi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteMonThi.Click
        ' Đối tượng nguồn dữ liệu
        Dim dataView As DataView
        Dim mSaveLog As String
        Try
            ' The DataSource is assigned straight to a DataView variable, so a source of any other
            ' type throws here and ends up in the Catch.
            dataView = grdViewDanhSachPhongThi.DataSource
            mSaveLog = "Xóa tổ chức thi học kỳ " & cmbHoc_ky.Text & " năm học " & cmbNam_hoc.Text & " bao gồm :"
            ' An unbound grid or an empty view skips the confirmation and goes straight to the "no
            ' data" message at the bottom.
            If Not dataView Is Nothing AndAlso dataView.Count > 0 Then   '-- có dữ liêu trong grid xem log
                Dim mDem As Integer = 0
                If mdlMsg.Thongbao("Chắc chắn bạn muốn xoá lịch thi không?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                    ' Focus is moved off the grid before the loop so that a check box still being
                    ' edited is committed to its row, and the loop then reads the current Chon
                    ' values.
                    cmbHoc_ky.Focus()
                    ' The loop runs from the last row to the first. Rows are only read here, never
                    ' removed from the view, so the direction affects only the order in which
                    ' subject names are appended to the log text.
                    For index As Integer = dataView.Count - 1 To 0 Step -1
                        ' Chon is converted with CBool, so a DBNull in that column throws and
                        ' leaves the rows already processed deleted.
                        If CBool(dataView.Item(index).Item("Chon")) Then
                            ' For each exam ID the order is fixed: student detail rows first, then
                            ' the room assignments, then the exam record itself.
                            clsTCThi.Delete_TochucThiChiTiet(CInt(dataView.Item(index).Item("ID_thi")))
                            clsTCThi.Delete_ToChucThiTheoPhong(CInt(dataView.Item(index).Item("ID_thi")))
                            clsTCThi.Delete_TochucThi(CInt(dataView.Item(index).Item("ID_thi")))
                            mSaveLog = mSaveLog & " học phần " & dataView.Item(index).Item("Ten_mon").ToString() & " tất cả các phòng thi"
                            mDem = mDem + 1
                        End If
                    Next
                    ' The reload and the log entry happen only when at least one row was checked;
                    ' otherwise the user is asked to select subjects.
                    If mDem > 0 Then
                        ' Calls the search handler directly, with Nothing for both arguments, to
                        ' rebuild the room grid from the database after the deletions.
                        cmdSearch_Click(Nothing, Nothing)
                        mdlCommon.SaveLog(mdlEnumNConst.LoaiSuKien.Xoa, mSaveLog)
                        mdlMsg.Thongbao("Đã xoá xong " + mDem.ToString + "môn thi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Else
                        mdlMsg.Thongbao("Bạn hãy chọn môn thi để xóa !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                End If
            Else
                mdlMsg.Thongbao("Không có dữ liệu phòng thi để xóa !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the teaching-plan dialog for the selected semester and school year, limited to the
    ''' class IDs currently selected in HeKhoaKhoaLop1.
    ''' </summary>
    Private Sub cmdKeHoachGiangDay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdKeHoachGiangDay.Click
        Dim frmKHGD As frmToChucThiKeHoachGiangDay
        Try
            ' Both conditions are evaluated because the operator is And rather than AndAlso. A
            ' semester must be selected and the year text must be non-empty.
            If cmbHoc_ky.SelectedIndex >= 0 And cmbNam_hoc.Text <> "" Then
                frmKHGD = New frmToChucThiKeHoachGiangDay
                ' The semester is passed as SelectedIndex + 1. For example, the first item (index
                ' 0) becomes semester 1 and the second becomes semester 2.
                frmKHGD.ShowDialog(clsTCThi, cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, HeKhoaKhoaLop1.ID_lop_list)
            Else
                mdlMsg.Thongbao("Bạn phải chọn học kỳ, năm học để xem kế hoạch tổ chức thi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the So_bai_thi value of every row in the room grid back to the database, keyed by
    ''' ID_phong_thi. Rows are saved whether or not they were edited.
    ''' </summary>
    Private Sub cmdLuuSoBaiThi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLuuSoBaiThi.Click
        Dim dataView As DataView
        Dim SoBaiThi As Integer
        Try
            ' If the grid has no DataView bound, the Count call below throws, and the Catch
            ' reports it instead of the success message.
            dataView = grdViewDanhSachPhongThi.DataSource
            SoBaiThi = 0
            For index As Integer = 0 To dataView.Count - 1
                ' A blank cell is saved as 0. For example, a cell left empty stores 0, while "35"
                ' stores 35. Text that is not numeric makes CInt throw, and rows already saved
                ' stay saved.
                If dataView.Item(index).Item("So_bai_thi").ToString() = "" Then
                    SoBaiThi = 0
                Else
                    SoBaiThi = CInt(dataView.Item(index).Item("So_bai_thi"))
                End If

                clsTCThi.Update_TochucThi_SoBaiThi(SoBaiThi, CInt(dataView.Item(index).Item("ID_phong_thi")))
            Next
            mdlMsg.Thongbao("Đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Lets the user pick students in a dialog and adds those not yet in the current exam to the
    ''' currently selected room. It then raises that room's student count by the number added,
    ''' refreshes the grids and logs the student codes.
    ''' </summary>
    Private Sub cmdAdd_sinh_vien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd_sinh_vien.Click
        Dim dataView As DataView
        Dim frmThiSinhVien As frmToChucThiThemSinhVien
        Dim dvDanhSachChon As DataView
        Dim mSaveLog As String
        Dim count As Integer
        Dim objTochucThiChiTiet As TochucThiChiTiet
        Dim dvData As DataView
        Dim selectedIndex As Integer
        Dim objPhong As ToChucThiPhong
        Try
            ' A room must have been selected (mID_phong_thi > 0). Otherwise the user is told to
            ' pick a room or to redo an exam that has no room assigned.
            If mID_phong_thi > 0 Then
                dataView = grdViewDanhSachSinhVien.DataSource
                frmThiSinhVien = New frmToChucThiThemSinhVien
                frmThiSinhVien.Mon_chung = True
                ' The two calls differ only in the sixth argument, which is False for the two
                ' listed unit codes and True for every other unit. The current student list is
                ' passed both as dataView and as the grid's DataSource.
                If (gDon_vi_su_dung = "PELVILIO" Or gDon_vi_su_dung = "LORRIRIX") Then
                    frmThiSinhVien.ShowDialog(dataView, mHoc_ky, mNam_hoc, 1, mID_mon, False, grdViewDanhSachSinhVien.DataSource, HeKhoaKhoaLop1.ID_he, HeKhoaKhoaLop1.ID_khoa, HeKhoaKhoaLop1.Khoa_hoc, HeKhoaKhoaLop1.ID_chuyen_nganh)
                Else
                    frmThiSinhVien.ShowDialog(dataView, mHoc_ky, mNam_hoc, 1, mID_mon, True, grdViewDanhSachSinhVien.DataSource, HeKhoaKhoaLop1.ID_he, HeKhoaKhoaLop1.ID_khoa, HeKhoaKhoaLop1.Khoa_hoc, HeKhoaKhoaLop1.ID_chuyen_nganh)
                End If


                ' The dialog signals confirmation by setting its Tag to 1. Any other Tag,
                ' including one that was never set, leaves the method without changes.
                If frmThiSinhVien.Tag = 1 Then
                    mSaveLog = "Thêm sinh viên tổ chức thi học kỳ " & cmbHoc_ky.Text & " năm học " & cmbNam_hoc.Text & " môn thi " & mTen_mon & " phòng thi " & mPhong_thi & " gồm sinh viên: "
                    dvDanhSachChon = frmThiSinhVien.grdViewDanhSachChon.DataSource
                    If Not dvDanhSachChon Is Nothing AndAlso dvDanhSachChon.Count > 0 Then
                        count = 0
                        For index As Integer = 0 To dvDanhSachChon.Count - 1
                            ' The existence check is per exam (mID_thi), not per room. A student
                            ' already placed in another room of the same exam is therefore skipped
                            ' as well.
                            If Not clsTCThi.CheckExist_svTochucThiChiTiet(mID_thi, CInt(dvDanhSachChon.Item(index).Item("ID_sv"))) Then
                                objTochucThiChiTiet = New TochucThiChiTiet
                                CType(objTochucThiChiTiet, DanhSachSinhVien).ID_sv = CInt(dvDanhSachChon.Item(index).Item("ID_sv"))
                                objTochucThiChiTiet.ID_thi = mID_thi
                                objTochucThiChiTiet.ID_phong_thi = mID_phong_thi
                                objTochucThiChiTiet.OrderBy = "ZZZ"
                                objTochucThiChiTiet.Ky_hieu_thi = dvDanhSachChon.Item(index).Item("Ky_hieu_thi").ToString().ToUpper()
                                ' CInt is applied to the text of Hoc_ky_thi, so a blank or
                                ' non-numeric value throws. Students inserted before that row
                                ' remain inserted.
                                objTochucThiChiTiet.Hoc_ky_thi = CInt(dvDanhSachChon.Item(index).Item("Hoc_ky_thi").ToString().ToUpper())
                                objTochucThiChiTiet.Nam_hoc_thi = dvDanhSachChon.Item(index).Item("Nam_hoc_thi").ToString().ToUpper()
                                clsTCThi.Insert_TochucThiChiTiet(objTochucThiChiTiet)
                                mSaveLog = mSaveLog & dvDanhSachChon.Item(index).Item("Ma_sv").ToString() & "; "
                                count = count + 1
                            End If
                        Next

                        ' When nothing new was inserted, the user is told the students are already
                        ' listed and the method returns without touching the room count.
                        If count > 0 Then
                            '-- tự động cập nhật vào phòng thi ----------------------------
                            objPhong = New ToChucThiPhong
                            objPhong.ID_phong = mID_phong
                            objPhong.Ten_phong = mPhong_thi
                            ' The new total is the count held in mSo_sv_phong plus the rows
                            ' inserted in this run. For example, 30 students already in the room
                            ' plus 4 added gives 34.
                            objPhong.So_sv = mSo_sv_phong + count
                            clsTCThi.Update_ToChucThiPhong(objPhong, mID_phong_thi)   '-- update số sv cho phòng thi
                            '---END --tự động cập nhật vào phòng thi -------------------------

                            dvData = grdViewDanhSachPhongThi.DataSource
                            ' If the room grid is empty at this point, the method returns after
                            ' the inserts and the room update are already stored, so no refresh,
                            ' log or message follows.
                            If dvData Is Nothing Then Exit Sub
                            If dvData.Count = 0 Then Exit Sub

                            ' The current cell's row index is used as an index into the bound
                            ' DataView, whose row order the grid follows. A missing current cell
                            ' throws and is reported by the Catch.
                            selectedIndex = grdViewDanhSachPhongThi.CurrentCell.RowIndex
                            ' The new count is written into the grid's So_sv cell so the room list
                            ' shows it without a reload.
                            If selectedIndex >= 0 Then dvData.Item(selectedIndex).Item("So_sv") = objPhong.So_sv
                            ' AcceptChanges marks that edit as already saved, so the table holds
                            ' no pending change for a value that is already in the database.
                            dvData.Table.AcceptChanges()

                            ' Calls the room grid's click handler directly to reload the student
                            ' list for the selected room.
                            grdViewDanhSachPhongThi_CellClick(Nothing, Nothing)
                            mdlCommon.SaveLog(mdlEnumNConst.LoaiSuKien.Them, mSaveLog)
                            mdlMsg.Thongbao("Đã thêm thành công " + count.ToString + " sinh viên vào danh sách thi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Else
                            mdlMsg.Thongbao("Những sinh viên này đã có trong danh sách thi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            Exit Sub

                        End If
                    End If
                End If
            Else
                mdlMsg.Thongbao("Bạn phải chọn đến phòng thi hoặc tổ chức thi chưa được gán phòng bạn hãy xóa và tổ chức thi lại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Removes every checked student from the current exam, with deletion keyed by exam and student
    ''' ID rather than by room, then reloads the student list. The method carries no Handles clause,
    ''' so it runs only when attached or called from elsewhere.
    ''' </summary>
    Private Sub cmdDelete_sinh_vien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dataView As DataView
        Dim mID_sv As Integer
        ' Initialising an Integer with Nothing gives 0. When the student grid has no DataView
        ' bound, the count stays 0 and the "select students" message is shown.
        Dim mCount As Integer = Nothing
        Try
            If mID_thi > 0 Then
                dataView = grdViewDanhSachSinhVien.DataSource
                If Not dataView Is Nothing Then
                    mCount = 0
                    For index As Integer = 0 To dataView.Count - 1
                        If CBool(dataView.Item(index).Item("Chon")) Then
                            mID_sv = CInt(dataView.Item(index).Item("ID_sv"))

                            ' One delete call is made per checked row. A DBNull in Chon or ID_sv
                            ' throws in the conversions, and rows already removed stay removed.
                            clsTCThi.Delete_TochucThiChiTiet_SV(mID_thi, mID_sv)
                            mCount = mCount + 1
                        End If
                    Next
                End If
                If mCount > 0 Then
                    grdViewDanhSachPhongThi_CellClick(Nothing, Nothing)
                    mdlMsg.Thongbao("Đã xoá thành công " + mCount.ToString + " sinh viên ra khỏi danh sách thi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    mdlMsg.Thongbao("Bạn hãy chọn sinh viên để xoá !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                mdlMsg.Thongbao("Hãy chọn đợt tổ chức thi để xoá", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds all columns of the given grid for the exam list and also sets the Ky_hieu_thi combo
    ''' column of the student grid. That side effect happens whatever grid is passed in, so
    ''' mdtDiemKyHieu must be loaded before the call.
    ''' </summary>
    Private Sub FormatGridview_ToChucThi_List(ByVal grdView As DataGridView)
        Dim dtBuoi As New DataTable
        Dim dtBoHoc As New DataTable
        Dim clsDanhMuc As GarviLin.BLL.Business.DanhMuc_BLL
        Dim txtChon As DataGridViewCheckBoxColumn
        Dim txtKy_hieu As DataGridViewTextBoxColumn
        Dim txtTen_mon As DataGridViewTextBoxColumn
        Dim txtDot_thi As DataGridViewTextBoxColumn
        Dim txtLan_thi As DataGridViewTextBoxColumn
        Dim txtNgay_thi As DataGridViewTextBoxColumn
        Dim cmbCa_thi As DataGridViewComboBoxColumn
        Dim txtGio_thi As DataGridViewTextBoxColumn
        Dim txtTu_tiet As DataGridViewTextBoxColumn
        Dim txtDen_tiet As DataGridViewTextBoxColumn
        Dim txtTen_phong As DataGridViewTextBoxColumn
        Dim txtSoSVThi As DataGridViewTextBoxColumn
        Dim txtSo_sv_thi As DataGridViewTextBoxColumn
        Dim txtTen_giam_thi1 As DataGridViewTextBoxColumn
        Dim txtTen_giam_thi2 As DataGridViewTextBoxColumn
        Dim txtTen_giam_thi3 As DataGridViewTextBoxColumn
        Dim txtTen_giam_thi4 As DataGridViewTextBoxColumn
        Dim cmbHe_diem_thi As DataGridViewComboBoxColumn
        Dim txtGhi_chu As DataGridViewTextBoxColumn
        Dim txtSo_Bai_Thi As DataGridViewTextBoxColumn

        clsDanhMuc = New GarviLin.BLL.Business.DanhMuc_BLL
        ' The exam-period choices for the Ca_thi combo column come from this table; its Ca column
        ' is the stored value and Ten_ca is the text shown.
        dtBuoi = clsDanhMuc.DanhMuc_CaHoc_Load

        ' The grid itself is made editable, and each column's ReadOnly below decides which cells
        ' the user can actually change.
        grdView.ReadOnly = False

        ' The existing column is assigned straight to a combo-column variable, so the student grid
        ' must already contain a combo column named Ky_hieu_thi, or this line fails.
        cmbHe_diem_thi = grdViewDanhSachSinhVien.Columns("Ky_hieu_thi")
        cmbHe_diem_thi.DataSource = mdtDiemKyHieu
        ' The score symbol is used both as the stored value and as the displayed text.
        cmbHe_diem_thi.ValueMember = "Ky_hieu"
        cmbHe_diem_thi.DisplayMember = "Ky_hieu"

        'txtChon
        txtChon = New DataGridViewCheckBoxColumn
        With txtChon
            .HeaderText = My.Resources.Chon
            .DataPropertyName = "Chon"
            .Visible = True
            .ReadOnly = False
            .FalseValue = False
            .TrueValue = True
            .Width = 50
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            ' DataGridView freezes only columns to the left of all unfrozen ones, so Chon,
            ' Ky_hieu, Ten_mon and Dot_thi must stay the first four in the Add block below for
            ' freezing to hold.
            .Frozen = True
        End With
        'txtKy_hieu
        txtKy_hieu = New DataGridViewTextBoxColumn
        With txtKy_hieu
            .HeaderText = My.Resources.Ky_hieu
            .DataPropertyName = "Ky_hieu"
            .Visible = True
            .ReadOnly = True
            .Width = 80
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .Frozen = True
        End With
        'txtTen_mon
        txtTen_mon = New DataGridViewTextBoxColumn
        With txtTen_mon
            .HeaderText = My.Resources.Ten_mon
            .DataPropertyName = "Ten_mon"
            .Visible = True
            .ReadOnly = True
            .Width = 180
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .Frozen = True
        End With

        'txtDot_thi
        txtDot_thi = New DataGridViewTextBoxColumn
        With txtDot_thi
            .HeaderText = My.Resources.Dot_thi
            .DataPropertyName = "Dot_thi"
            .Visible = True
            ' Dot_thi stays editable even though it is frozen, so the user can change it while it
            ' stays in view during horizontal scrolling.
            .ReadOnly = False
            .Width = 50
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .Frozen = True
        End With

        'txtLan_thi
        txtLan_thi = New DataGridViewTextBoxColumn
        With txtLan_thi
            .HeaderText = My.Resources.Lan_thi
            .DataPropertyName = "Lan_thi"
            .Visible = True
            .ReadOnly = False
            .Width = 50
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
        End With


        'txtNgay_thi
        txtNgay_thi = New DataGridViewTextBoxColumn
        With txtNgay_thi
            .HeaderText = My.Resources.Ngay_thi
            .DataPropertyName = "Ngay_thi"
            .Visible = True
            .ReadOnly = False
            .Width = 80
            ' The format applies only when the bound value is a date. The cell then shows
            ' two-digit day, two-digit month and four-digit year separated by slashes.
            .DefaultCellStyle.Format = "dd/MM/yyyy"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
        End With

        'cmbCa_thi 
        cmbCa_thi = New DataGridViewComboBoxColumn
        With cmbCa_thi
            ' Giving the column the name Ca_thi lets it be found by name in grdView.Columns; the
            ' text columns without a Name here cannot be looked up that way.
            .Name = "Ca_thi"
            .DataPropertyName = "Ca_thi"
            .HeaderText = My.Resources.Ca_thi
            .Width = 60
            .ReadOnly = False
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            ' A null Ca_thi value is shown as an empty cell instead of raising a lookup error. The
            ' drop-down shows at most five periods before scrolling.
            .DefaultCellStyle.NullValue = ""
            .MaxDropDownItems = 5
            .FlatStyle = FlatStyle.Flat
            .DropDownWidth = 100
            .DataSource = dtBuoi
            .ValueMember = "Ca"
            .DisplayMember = "Ten_ca"
        End With

        'txtGio_thi
        txtGio_thi = New DataGridViewTextBoxColumn
        With txtGio_thi
            .HeaderText = My.Resources.Gio_thi
            .DataPropertyName = "Gio_thi"
            .Visible = True
            .ReadOnly = False
            .Width = 60
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
        End With

        'txtTu_tiet
        txtTu_tiet = New DataGridViewTextBoxColumn
        With txtTu_tiet
            .HeaderText = My.Resources.Tu_tiet
            .DataPropertyName = "Tu_tiet"
            .Visible = True
            .ReadOnly = False
            .Width = 50
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
        End With

        'txtDen_tiet
        txtDen_tiet = New DataGridViewTextBoxColumn
        With txtDen_tiet
            .HeaderText = My.Resources.Den_tiet
            .DataPropertyName = "Den_tiet"
            .Visible = True
            .ReadOnly = False
            .Width = 50
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
        End With

        'txtSo_sv
        txtSoSVThi = New DataGridViewTextBoxColumn
        With txtSoSVThi
            .HeaderText = My.Resources.So_sv
            .DataPropertyName = "So_sv"
            .Visible = True
            ' So_sv is read-only in the grid. The add-student handler changes it by writing
            ' straight into the bound row after updating the room record.
            .ReadOnly = True
            .Width = 50
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
        End With

        'txtSo_sv_thi
        txtSo_sv_thi = New DataGridViewTextBoxColumn
        With txtSo_sv_thi
            .HeaderText = My.Resources.So_sv_thi
            .DataPropertyName = "So_sv_thi"
            .Visible = True
            .ReadOnly = True
            .Width = 50
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
        End With

        'txtTen_phong
        txtTen_phong = New DataGridViewTextBoxColumn
        With txtTen_phong
            .HeaderText = My.Resources.Ten_phong
            .DataPropertyName = "Ten_phong"
            .Visible = True
            .ReadOnly = True
            .Width = 60
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
        End With

        txtTen_giam_thi1 = New DataGridViewTextBoxColumn
        With txtTen_giam_thi1
            .HeaderText = My.Resources.Ten_giam_thi1
            .DataPropertyName = "Ten_giam_thi1"
            .Visible = True
            .ReadOnly = True
            .Width = 110
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
        End With

        txtTen_giam_thi2 = New DataGridViewTextBoxColumn
        With txtTen_giam_thi2
            .HeaderText = My.Resources.Ten_giam_thi2
            .DataPropertyName = "Ten_giam_thi2"
            .Visible = True
            .ReadOnly = True
            .Width = 110
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
        End With

        txtTen_giam_thi3 = New DataGridViewTextBoxColumn
        With txtTen_giam_thi3
            .HeaderText = My.Resources.Ten_giam_thi3
            .DataPropertyName = "Ten_giam_thi3"
            .Visible = True
            .ReadOnly = True
            .Width = 110
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
        End With

        txtTen_giam_thi4 = New DataGridViewTextBoxColumn
        With txtTen_giam_thi4
            .HeaderText = My.Resources.Ten_giam_thi4
            .DataPropertyName = "Ten_giam_thi4"
            .Visible = True
            .ReadOnly = True
            .Width = 110
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
        End With

        txtGhi_chu = New DataGridViewTextBoxColumn
        With txtGhi_chu
            ' The column's name is Ghi_chu_thi while its data field is Ghi_chu, so name lookups
            ' must use the former.
            .Name = "Ghi_chu_thi"
            .HeaderText = My.Resources.Ghi_chu_thi
            .DataPropertyName = "Ghi_chu"
            .Visible = True
            .ReadOnly = False
            .Width = 120
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
        End With

        txtSo_Bai_Thi = New DataGridViewTextBoxColumn
        With txtSo_Bai_Thi
            ' So_bai_thi is the only column the user edits for the paper-count save handler, which
            ' reads that field from the DataView for every row. The column is added to the grid
            ' only for one unit code, as the check below shows.
            .Name = "So_bai_thi"
            .HeaderText = "Số bài thi"
            .DataPropertyName = "So_bai_thi"
            .Visible = True
            .ReadOnly = False
            .Width = 60
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
        End With


        ' Clearing first means a repeated call replaces the columns instead of appending a second
        ' set, and any columns created earlier are removed.
        grdView.Columns.Clear()

        ' The order of these Add calls is the on-screen column order. It also keeps the frozen
        ' columns contiguous at the left edge.
        With grdView.Columns
            .Add(txtChon)
            .Add(txtKy_hieu)
            .Add(txtTen_mon)
            .Add(txtDot_thi)
            .Add(txtLan_thi)
            .Add(txtNgay_thi)
            .Add(cmbCa_thi)
            .Add(txtGio_thi)
            .Add(txtTu_tiet)
            .Add(txtDen_tiet)
            .Add(txtTen_phong)
            .Add(txtSoSVThi)
            .Add(txtSo_sv_thi)
            .Add(txtTen_giam_thi1)
            .Add(txtTen_giam_thi2)
            .Add(txtTen_giam_thi3)
            .Add(txtTen_giam_thi4)
            .Add(txtGhi_chu)
        End With
        ' The paper-count column is appended last, and only when gDon_vi_su_dung equals this unit
        ' code.
        If gDon_vi_su_dung = "FENDATEC" Then
            grdView.Columns.Add(txtSo_Bai_Thi)
        End If


    End Sub


#End Region

End Class

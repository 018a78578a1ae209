' Lets a user enter component marks, absence counts and related flags for the students of a class
' and subject picked in the tree control, then save, delete, lock, unlock, print or export them.
' Selecting a tree node or changing a combo builds a new DiemMonHoc core from the stored context
' fields and the student list, binds the view it returns to the grid, rebuilds the grid columns
' and applies lock icons and read-only cells. Saving pushes each modified view row into that core
' and writes everything with one save call, then reloads. The shared DataChange and Loader flags
' govern the flow: nothing loads or counts as an edit until form Load has set Loader, and
' DataChange drives the save prompt shown before any reload or close.
Imports GarviLin.BLL.Business
Imports GarviLin.UniLibrary
Imports GarviLin.Entity
Imports GarviLin.MarkCore.Entity
Public Class frmNhapDiemThanhPhanLopKeHoach
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Selection context copied from the tree control and combos whenever a class or attempt is
    ''' loaded; saving, deleting and rebuilding the core read these fields rather than the tree, so
    ''' they describe the data currently in the grid.
    ''' </summary>
    Dim mHoc_ky As Integer = 0
    Dim mNam_hoc As String = ""
    Dim mID_mon As Integer = 0
    Dim mID_lop As Integer = 0
    Dim mTen_mon As String = ""
    Dim mTen_lop As String = ""
    Dim mId_he As Integer = 0
    Dim mLan_kiem_tra As Integer = 0
    Dim mLan_hoc As Integer = 0
    ''' <summary>
    ''' Stays False until form Load finishes, so the combo, tree and cell-change handlers do nothing
    ''' while LoadComboBox and the per-unit setup assign SelectedIndex values.
    ''' </summary>
    Dim Loader As Boolean = False
    ''' <summary>
    ''' Student list of the loaded class; every new DiemMonHoc for this form is built from it, and
    ''' the attempt handler only reloads when it has rows.
    ''' </summary>
    Dim mdtDanhSachSinhVien As New DataTable
    Dim clsLopTC As DanhSachLopTinChi_BLL
    Dim clsCTDT As ChuongTrinhDaoTao_BLL
    ''' <summary>
    ''' Replaced by a new instance on each class or attempt change and after a delete; it holds the
    ''' component list, the rounding rules and the rows pushed until Save_DiemThanhPhanVaDiemDanh
    ''' runs.
    ''' </summary>
    Dim clsDiemCore As New GarviLin.MarkCore.Business.DiemMonHoc()
    ''' <summary>
    ''' Set by CellValueChanged once Loader is True and by the default-attendance fill; cleared
    ''' after each load, save or prompt, and read before reloads and on close to decide whether to
    ''' ask about saving.
    ''' </summary>
    Dim DataChange As Boolean = False
    ''' <summary>
    ''' Upper limit checked in CellEndEdit; starts at 10, may be raised from a system parameter, and
    ''' is replaced by the core's value on every load.
    ''' </summary>
    Dim Thang_nhap_diem As Integer = 10

    ''' <summary>
    ''' Accepts the system parameter only when it is numeric and above 10: "20" makes the limit 20,
    ''' while "8" or an empty value keeps 10. The rest adjusts controls for particular unit codes.
    ''' </summary>
    Private Sub ThietLapTuyChinhTungTruong()
        Dim clsTSHT As New GarviLin.BLL.Business.ThamSoHeThong_BLL
        Dim mValue As String = clsTSHT.Doc_tham_so("Thang_nhap_diem")
        If mValue <> "" AndAlso IsNumeric(mValue) AndAlso CInt(mValue) > 10 Then
            Thang_nhap_diem = CInt(mValue)
        End If
        ' For this unit code a third sort entry is added and selected;
        ' cmbOrder_SelectedIndexChanged has no case for index 2, so the view keeps whatever Sort
        ' it already has.
        If gDon_vi_su_dung = "PELVILIO" Then
            cmdUnLock.Visible = True
            chkDefaultChuyenCan.Visible = True
            cmbOrder.Items.Add("Không sắp xếp")
            cmbOrder.SelectedIndex = 2
        End If
        If gDon_vi_su_dung = "ZENLEREL" Then
            cmbOrder.SelectedIndex = 1 'Sắp xêp theo tên
            cmbHien_thi.SelectedIndex = 3 'Hien thi tat ca
        End If
    End Sub
    ''' <summary>
    ''' Clears and rebuilds every grid column; each binds to the bound view through
    ''' DataPropertyName, so the view must supply a column of the same name. Only the absence
    ''' columns, the two check boxes and the component columns are editable.
    ''' </summary>
    Private Sub FormatDataView()
        Try
            grdViewDiem.Columns.Clear()
            Dim ImgLock As New DataGridViewImageColumn
            With ImgLock
                .Name = "imgLock"
                .HeaderText = My.Resources.imgLock
                .Width = 45
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(ImgLock)

            Dim txtMaSinhVien As New DataGridViewTextBoxColumn
            With txtMaSinhVien
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = My.Resources.Ma_sv
                .Width = 90
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(txtMaSinhVien)

            Dim txtHoTen As New DataGridViewTextBoxColumn
            With txtHoTen
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = My.Resources.Ho_ten
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(txtHoTen)

            Dim Ngay_sinh As New DataGridViewTextBoxColumn
            With Ngay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = My.Resources.Ngay_sinh
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Ngay_sinh)

            ' The class-name column is added only for one unit code, whose data view carries
            ' Ten_lop.
            If clsDiemCore.Don_vi_su_dung = "GARNENIA" Then
                Dim Ten_lop As New DataGridViewTextBoxColumn
                With Ten_lop
                    .Name = "Ten_lop"
                    .DataPropertyName = "Ten_lop"
                    .HeaderText = My.Resources.Ten_lop
                    .Width = 70
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                grdViewDiem.Columns.Add(Ten_lop)
            End If

            Dim So_tiet_nghi As New DataGridViewTextBoxColumn
            With So_tiet_nghi
                .Name = "So_tiet_nghi"
                .DataPropertyName = "So_tiet_nghi"
                .HeaderText = My.Resources.So_tiet_nghi
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(So_tiet_nghi)

            ' This second absence column is shown for one unit only, but cmdSave_Click reads
            ' So_tiet_nghi_TH from the view for every unit, so the view has to carry it either
            ' way.
            If clsDiemCore.Don_vi_su_dung = "VELLAVO" Then
                Dim So_tiet_nghi_TH As New DataGridViewTextBoxColumn
                With So_tiet_nghi_TH
                    .Name = "So_tiet_nghi_TH"
                    .DataPropertyName = "So_tiet_nghi_TH"
                    .HeaderText = "Số giờ nghỉ TH"
                    .Width = 60
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = False
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                grdViewDiem.Columns.Add(So_tiet_nghi_TH)
            End If
            Dim Khong_thi_lan1 As New DataGridViewCheckBoxColumn
            With Khong_thi_lan1
                .Name = "Khong_thi_lan"
                .DataPropertyName = "Khong_thi_lan"
                .HeaderText = My.Resources.Khong_thi_lan
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            ' Adding a column whose name already exists would throw, so the name is checked first.
            If Not grdViewDiem.Columns.Contains(Khong_thi_lan1.Name) Then
                grdViewDiem.Columns.Add(Khong_thi_lan1)
            End If

            Dim Thieu_bt As New DataGridViewCheckBoxColumn
            With Thieu_bt
                .Name = "Thieu_bai_thuc_hanh"
                .DataPropertyName = "Thieu_bai_thuc_hanh"
                .HeaderText = My.Resources.Thieu_bai_thuc_hanh
                .Width = 55
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            If clsDiemCore.Don_vi_su_dung = "VELLAVO" Then
                Thieu_bt.Visible = False 'Khoa bo cot nay
            End If
            grdViewDiem.Columns.Add(Thieu_bt)
            Dim i As Integer
            ' One text column per checked component, named "TP" plus its ID; KhoaDuLieu, saving,
            ' deleting, CellEndEdit and the default-attendance fill all find the component's cell
            ' by that same name. Unchecked components get no column.
            For i = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                If clsDiemCore.ThanhPhanDiem(i).Checked Then
                    Dim TP As New DataGridViewTextBoxColumn
                    With clsDiemCore.ThanhPhanDiem(i)
                        ' The header shows only the symbol when a subject-mark formula is set;
                        ' otherwise it adds a weight, the group weight when
                        ' Tinh_theo_ty_le_thanh_phan is 0 and the component's own weight
                        ' otherwise. A symbol "KT1" with weight 30 gives the header "KT1 (30)".
                        If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                            TP.Name = "TP" & .ID_thanh_phan.ToString
                            TP.DataPropertyName = "TP" & .ID_thanh_phan.ToString
                            If clsDiemCore.Cong_thuc_tinh_diem_TBCHP <> "" Then
                                TP.HeaderText = .Ky_hieu
                            Else
                                TP.HeaderText = .Ky_hieu & " (" & .Ty_le_nhom.ToString & ")"
                            End If
                            TP.ToolTipText = .Ten_thanh_phan
                            TP.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                            TP.Width = 40
                            TP.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            TP.DefaultCellStyle.NullValue = ""
                            ' Display format is "N" plus the rounding digits, so a rounding of 1
                            ' gives "N1" and a stored 7.26 is shown as 7.3 while the stored value
                            ' is unchanged.
                            TP.DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.ThanhPhan_lam_tron.ToString 'diem_lam_tron
                            TP.SortMode = DataGridViewColumnSortMode.NotSortable
                        Else
                            TP.Name = "TP" & .ID_thanh_phan.ToString
                            TP.DataPropertyName = "TP" & .ID_thanh_phan.ToString
                            If clsDiemCore.Cong_thuc_tinh_diem_TBCHP <> "" Then
                                TP.HeaderText = .Ky_hieu
                            Else
                                TP.HeaderText = .Ky_hieu & " (" & .Ty_le.ToString & ")"
                            End If
                            TP.ToolTipText = .Ten_thanh_phan
                            TP.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                            TP.Width = 40
                            TP.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            TP.DefaultCellStyle.NullValue = ""
                            TP.DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.ThanhPhan_lam_tron.ToString 'diem_lam_tron
                            TP.SortMode = DataGridViewColumnSortMode.NotSortable

                        End If
                    End With
                    ' Guards against two components with the same ID producing a duplicate column
                    ' name.
                    If Not grdViewDiem.Columns.Contains(TP.Name) Then
                        grdViewDiem.Columns.Add(TP)
                    End If
                End If
            Next

            ' Read-only average column whose decimal places come from the TBCBP rounding rule; one
            ' unit code hides it.
            Dim TBCBP As New DataGridViewTextBoxColumn
            With TBCBP
                .Name = "TBCBP"
                .DataPropertyName = "TBCBP"
                .HeaderText = My.Resources.TBCBP
                .Width = 50
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCBP_lam_tron.ToString 'diem_lam_tron
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            If clsDiemCore.Don_vi_su_dung = "PELVILIO" Then
                TBCBP.Visible = False 'Khoa bo cot nay
            End If
            grdViewDiem.Columns.Add(TBCBP)

            ' Hidden column that KhoaDuLieu reads to decide which rows are locked.
            Dim Locked As New DataGridViewTextBoxColumn
            With Locked
                .Name = "Locked"
                .DataPropertyName = "Locked"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Locked)
            Dim Khong_du_dieu_kien_thi As New DataGridViewTextBoxColumn
            With Khong_du_dieu_kien_thi
                .Name = "Khong_du_dieu_kien_thi"
                .DataPropertyName = "Khong_du_dieu_kien_thi"
                .HeaderText = My.Resources.Khong_du_dieu_kien_thi
                .Width = 140
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Khong_du_dieu_kien_thi)
            ' Hidden column KhoaDuLieu uses to choose the edit or add icon; cmdLock_Click locks
            ' only rows where it is True.
            Dim status_edit As New DataGridViewTextBoxColumn
            With status_edit
                .Name = "status_edit"
                .DataPropertyName = "status_edit"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(status_edit)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Walks the grid rows, which are the rows passing the current filter. Locked rows get
    ''' read-only inputs and the lock icon; other rows get the edit icon when status_edit is True
    ''' and the add icon otherwise. Buttons are then enabled or disabled from the count of locked
    ''' rows shown.
    ''' </summary>
    Private Sub KhoaDuLieu()
        Try
            Dim mDataView As DataView = grdViewDiem.DataSource
            Dim TotalLock As Integer = 0
            Dim Checker As Boolean = False
            Dim i, j As Integer
            For i = 0 To grdViewDiem.RowCount - 1
                ' DBNull turns into "" through ToString, so the first test keeps an empty Locked
                ' value from reaching the Boolean comparison.
                If grdViewDiem.Rows(i).Cells("Locked").Value.ToString <> "" AndAlso grdViewDiem.Rows(i).Cells("Locked").Value = True Then
                    TotalLock += 1
                    grdViewDiem.Rows(i).Cells("Thieu_bai_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Khong_thi_lan").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("So_tiet_nghi").ReadOnly = True
                    For j = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                        If clsDiemCore.ThanhPhanDiem(j).Checked Then
                            grdViewDiem.Rows(i).Cells("TP" & clsDiemCore.ThanhPhanDiem(j).ID_thanh_phan.ToString).ReadOnly = True
                        End If
                    Next
                    Dim cell As New DataGridViewImageCell
                    cell.Value = My.Resources.Locked
                    cell.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(i).Cells("imgLock").Value = cell.Value
                Else
                    If CBool(grdViewDiem.Rows(i).Cells("status_edit").Value) Then
                        Dim cell As New DataGridViewImageCell
                        cell.Value = My.Resources.Edit
                        cell.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdViewDiem.Rows(i).Cells("imgLock").Value = cell.Value
                    Else
                        Dim cell As New DataGridViewImageCell
                        cell.Value = My.Resources.Add
                        cell.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdViewDiem.Rows(i).Cells("imgLock").Value = cell.Value
                    End If
                End If
            Next
            ' Counts only rows passing the filter: if a filter shows 3 rows and all 3 are locked,
            ' the buttons are disabled even when hidden rows are unlocked; an empty view leaves
            ' them enabled.
            If Not mDataView Is Nothing AndAlso (mDataView.Count = TotalLock And mDataView.Count > 0) Then
                cmdSave.Enabled = False
                cmdDelete.Enabled = False
                cmdThanh_phan_diem.Enabled = False
                cmdLock.Enabled = False
            Else
                cmdSave.Enabled = True
                cmdDelete.Enabled = True
                cmdThanh_phan_diem.Enabled = True
                cmdLock.Enabled = True
                ' Buttons are enabled first and then handed to the permission helper, so the
                ' user's access rights can still turn them off.
                SetQuyenTruyCap(Nothing, cmdSave, Nothing, cmdDelete)
                SetQuyenTruyCap(Nothing, cmdLock, cmdThanh_phan_diem, Nothing)

            End If
            ' While a subject-mark formula is configured the component setup button stays
            ' disabled, whatever the lock state.
            If clsDiemCore.Cong_thuc_tinh_diem_TBCHP <> "" Then
                cmdThanh_phan_diem.Enabled = False
            End If

            If Not grdViewDiem.DataSource Is Nothing Then
                lblTong_so_sv.Text = grdViewDiem.DataSource.Count
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Binding, then column rebuild, then lock styling is the order needed: columns must exist
    ''' before KhoaDuLieu can address cells by name.
    ''' </summary>
    Private Sub Load_DanhSachDiem_ThanhPhan()
        ' The core's limit overrides the one read from the system parameter in
        ' ThietLapTuyChinhTungTruong.
        Thang_nhap_diem = clsDiemCore.Thang_nhap_diem
        mLan_kiem_tra = cmbLan_kiem_tra.SelectedValue
        grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThanhPhan(mLan_kiem_tra)
        FormatDataView()
        KhoaDuLieu()
        ' KhoaDuLieu writes icons into imgLock cells, which raises CellValueChanged and sets
        ' DataChange; clearing it here keeps a fresh load from counting as an edit.
        DataChange = False
    End Sub
    ''' <summary>
    ''' Asks to save only when there are edits and saving is allowed; the flag is cleared whether
    ''' the user answers Yes or No, so declined edits are not offered again and the caller's reload
    ''' discards them.
    ''' </summary>
    Private Sub Check_DanhSachDiem_ThanhPhan_Thaydoi()
        If DataChange And cmdSave.Enabled Then
            If Thongbao("Bạn vừa nhập mới hoặc thay đổi điểm, bạn có muốn lưu lại không?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                cmdSave_Click(Nothing, Nothing)
            End If
        End If
        DataChange = False
    End Sub
    ''' <summary>
    ''' Loader is still False here, so setting these SelectedIndex values does not trigger a load.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Add_KiemTra(cmbLan_kiem_tra)
            Add_Lanhoc(cmbLan_hoc)

            cmbOrder.SelectedIndex = 0 'Sắp xêp theo mã sinh viên
            cmbHien_thi.SelectedIndex = 3 'Hien thi tat ca
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Drives the form without user input: prepares the tree, runs Load and the selection, writes
    ''' random values into every view row, then saves. gError is cleared first and set by the catch
    ''' blocks of Load, selection and save, so the return value reports whether any of them failed.
    ''' </summary>
    Public Function AutoTest(ByVal ID_he As Integer, ByVal ID_lop As Integer, ByVal ID_mon As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As Boolean
        Try
            gError = False
            Me.trvLopKeHoach.KhoiTaoDuLieu(ID_he, ID_lop, ID_mon, Hoc_ky, Nam_hoc)
            Me.frmNhapDiemThanhPhanLopKeHoach_Load(Nothing, Nothing)
            Me.trvLop_Select()
            Dim mDataView As DataView = grdViewDiem.DataSource
            Dim r As New Random()
            Dim Diem = 0
            Dim So_tiet_nghi = 0
            For h As Integer = 0 To mDataView.Count - 1
                ' Next(1, 23) returns 1 to 22; only 16 and 17 are kept as absence counts, every
                ' other draw clears the cell.
                So_tiet_nghi = r.Next(1, 23)
                If So_tiet_nghi > 15 And So_tiet_nghi < 18 Then
                    mDataView(h)("So_tiet_nghi") = So_tiet_nghi
                Else
                    mDataView(h)("So_tiet_nghi") = DBNull.Value
                End If
                For i = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                    If clsDiemCore.ThanhPhanDiem(i).Checked Then
                        With clsDiemCore.ThanhPhanDiem(i)
                            ' Next(4, 10) returns 4 to 9; a draw of 5 clears the component cell,
                            ' so the marks written are 4, 6, 7, 8 or 9.
                            Diem = r.Next(4, 10)
                            If Diem = 5 Then
                                mDataView(h)("TP" & .ID_thanh_phan.ToString) = DBNull.Value
                            Else
                                mDataView(h)("TP" & .ID_thanh_phan.ToString) = Diem
                            End If

                        End With
                    End If
                Next
            Next
            ' Writing into the view directly marks the rows Modified but not DataChange, so the
            ' flag is set here for cmdSave_Click's check to pass.
            DataChange = True
            Me.cmdSave_Click(Nothing, Nothing)
            Return Not gError
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Combos are filled before the per-unit setup so that setup can override the default indexes,
    ''' and Loader is set last so none of the selection handlers act during setup. A failure sets
    ''' gError, which AutoTest reports.
    ''' </summary>
    Private Sub frmNhapDiemThanhPhanLopKeHoach_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LoadComboBox()
            SetUpDataGridView(grdViewDiem)
            ThietLapTuyChinhTungTruong()
            SetQuyenTruyCap(Nothing, cmdSave, cmdUnLock, cmdDelete)
            SetQuyenTruyCap(Nothing, cmdLock, cmdThanh_phan_diem, Nothing)
            ThietLapHienThiBaoCao(cmdPrint, Nothing)
            DataChange = False
            Loader = True
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the whole form with a vertical (90 degree) gradient between the two global background
    ''' colours; the brush is disposed after each paint.
    ''' </summary>
    Private Sub frmNhapDiemThanhPhanLopKeHoachLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim lg As New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(lg, 0, 0, Me.Width, Me.Height)
        lg.Dispose()
    End Sub

    Private Sub frmNhapDiemThanhPhanLopKeHoach_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
        ' Escape offers to save pending edits before closing.
        If e.KeyCode = Keys.Escape Then
            Check_DanhSachDiem_ThanhPhan_Thaydoi()
            Me.Close()
        End If
        ' The comparison binds before And, so this needs Ctrl held, S pressed and the save button
        ' enabled.
        If e.Control And e.KeyCode = Keys.S AndAlso cmdSave.Enabled Then
            cmdSave_Click(Nothing, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Saves only rows whose DataRow is Modified, pushing an attendance record and then one record
    ''' per checked component for each, and writes them all with one core call before reloading.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Moving focus off the grid makes it leave the cell being edited, so a value still
            ' being typed is committed before the rows are read.
            lblTong_so_sv.Focus()
            ' AndAlso groups before Or, so this saves when the grid has data and either there are
            ' edits or the exam-eligibility update box is ticked.
            If Not grdViewDiem.DataSource Is Nothing AndAlso DataChange Or (Not grdViewDiem.DataSource Is Nothing AndAlso chkCap_nhat_dieu_kien_thi.Checked) Then
                grdViewDiem.EndEdit()
                Dim mDataView As DataView = grdViewDiem.DataSource
                Dim mDiem As New Diem
                Dim mDiem_tp As New DiemThanhPhan
                Dim mDiem_dd As New DiemDanh
                Dim mMaSv As String
                Dim idx_diem As Integer
                Dim idx_diem_danh As Integer
                Dim ID_diem As Integer
                Dim NoiDung As String
                ' Log text; the code of each saved student is appended in the loop and the whole
                ' text is written by SaveLog after the save.
                NoiDung = "Nhập điểm thành phần học kỳ " & trvLopKeHoach.Hoc_ky.ToString & " năm học " & trvLopKeHoach.Nam_hoc & " lần học " & cmbLan_hoc.Text
                NoiDung &= " hoc phần " & trvLopKeHoach.Ten_mon & " gồm những sinh viên sau: "
                ' Passes the eligibility box to the core so the save can also update exam
                ' eligibility.
                clsDiemCore.Cap_nhat_dieu_kien_du_thi = chkCap_nhat_dieu_kien_thi.Checked
                For i As Integer = 0 To mDataView.Count - 1
                    ' Rows the user never touched stay Unchanged and are skipped, so only edited
                    ' students are pushed.
                    If mDataView(i).Row.RowState = DataRowState.Modified Then
                        mDiem = New Diem
                        mDiem_dd = New DiemDanh

                        ' A non-empty idx_diem of 0 or more marks a row that already has a mark
                        ' record, and its stored ID is reused; otherwise -1 and ID 0 are sent for
                        ' a new record. Example: idx_diem "3" and ID_diem "512" push index 3 with
                        ' ID 512.
                        If mDataView(i)("idx_diem").ToString <> "" AndAlso mDataView(i)("idx_diem") >= 0 Then
                            idx_diem = CInt(mDataView(i)("idx_diem").ToString)
                            ID_diem = CInt(mDataView(i)("ID_diem").ToString)
                        Else
                            idx_diem = -1
                            ID_diem = 0
                        End If
                        'Thong tin diem
                        With mDiem
                            .ID_diem = ID_diem
                            .Hoc_ky = mHoc_ky
                            .Nam_hoc = mNam_hoc
                            .ID_mon = mID_mon
                            ' A positive ID_dt2 takes precedence over ID_dt.
                            If mDataView(i)("ID_dt2") > 0 Then
                                .ID_dt = mDataView(i)("ID_dt2")
                            Else
                                .ID_dt = mDataView(i)("ID_dt")
                            End If
                            .ID_sv = mDataView(i)("ID_sv")
                            .ID_dv = gobjUser.ID_dv
                            .UserName = gobjUser.UserName
                        End With
                        If mDataView(i)("idx_diem_danh").ToString <> "" Then
                            idx_diem_danh = CInt(mDataView(i)("idx_diem_danh").ToString)
                        Else
                            idx_diem_danh = -1
                        End If
                        With mDiem_dd
                            ' The attempt number is the combo position plus one, so the first item
                            ' is attempt 1.
                            .Lan_hoc_dd = cmbLan_hoc.SelectedIndex + 1
                            .Hoc_ky_dd = mHoc_ky
                            .Nam_hoc_dd = mNam_hoc
                            ' Empty absence counts and empty marks are sent as -1, the value
                            ' pushed for a blank cell.
                            If mDataView(i)("So_tiet_nghi").ToString <> "" Then
                                .So_tiet_nghi = CDbl(mDataView(i)("So_tiet_nghi").ToString)
                            Else
                                .So_tiet_nghi = -1
                            End If
                            If mDataView(i)("So_tiet_nghi_TH").ToString <> "" Then
                                .So_tiet_nghi_TH = CDbl(mDataView(i)("So_tiet_nghi_TH").ToString)
                            Else
                                .So_tiet_nghi_TH = -1
                            End If
                            ' A blank check box is sent as 0.
                            .Thieu_bai_thuc_hanh = IIf(mDataView(i)("Thieu_bai_thuc_hanh").ToString = "", 0, mDataView(i)("Thieu_bai_thuc_hanh"))
                            .Khong_thi_lan = IIf(mDataView(i)("Khong_thi_lan").ToString = "", 0, mDataView(i)("Khong_thi_lan"))
                            .Ghi_chu = mDataView(i)("Ghi_chu").ToString
                            .UserName = gobjUser.UserName
                            .Edited = True
                        End With
                        ' The attendance record is pushed before the component marks; both use the
                        ' same idx_diem and Diem object so the core can tie them to one student
                        ' record.
                        clsDiemCore.Push_DiemDanh(idx_diem, mDiem, idx_diem_danh, mDiem_dd)
                        For j As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                            If clsDiemCore.ThanhPhanDiem(j).Checked Then
                                With clsDiemCore.ThanhPhanDiem(j)
                                    mDiem_tp = New DiemThanhPhan
                                    mDiem_tp.ID_thanh_phan = .ID_thanh_phan
                                    mDiem_tp.Ty_le = .Ty_le
                                    mDiem_tp.Lan_kiem_tra = mLan_kiem_tra
                                    mDiem_tp.Lan_hoc_TP = mLan_hoc
                                    mDiem_tp.Hoc_ky_TP = mHoc_ky
                                    mDiem_tp.Nam_hoc_TP = mNam_hoc
                                    If mDataView(i)("TP" & .ID_thanh_phan.ToString).ToString <> "" Then
                                        mDiem_tp.Diem = mDataView(i)("TP" & .ID_thanh_phan.ToString)
                                    Else
                                        mDiem_tp.Diem = -1
                                    End If
                                    ' Built from the text "ID_diem-component ID-mark": a new row
                                    ' (ID 0) with component 7 and mark 8 hashes "0-7-8", and a
                                    ' blank mark contributes -1.
                                    mDiem_tp.Hash_code = (ID_diem.ToString & "-" & mDiem_tp.ID_thanh_phan.ToString & "-" & mDiem_tp.Diem.ToString).GetHashCode
                                    mDiem_tp.Nhom_thanh_phan = .Nhom_thanh_phan
                                    mDiem_tp.Ty_le_nhom = .Ty_le_nhom
                                    mDiem_tp.UserName = gobjUser.UserName
                                    mDiem_tp.Edited = True 'Tất cả dòng đang lưu trong datagridview đều đc coi là chỉnh sửa, do người dùng mở ra
                                    clsDiemCore.Push_DiemThanhPhan(idx_diem, mDiem, mDiem_tp)
                                End With
                            End If
                        Next
                        mMaSv = mDataView(i)("Ma_sv").ToString
                        NoiDung &= mMaSv & "; "
                    End If
                Next
                ' One call writes everything pushed above; the attempt handler then builds a new
                ' core and reloads, so icons and lock state come from the stored data. DataChange
                ' is cleared first so that reload does not prompt again.
                clsDiemCore.Save_DiemThanhPhanVaDiemDanh()
                DataChange = False
                cmbLan_hoc_SelectedIndexChanged(Nothing, Nothing)

                SaveLog(LoaiSuKien.Them, NoiDung)
                Thongbao("Đã lưu điểm thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ' The cursor is reset here and again after the Try so both paths restore it; gError
            ' lets AutoTest see the failure.
            Me.Cursor = Cursors.Default
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Works on the whole underlying table, not just rows passing the filter. For each unlocked row
    ''' with a mark record it deletes the filled component marks, the attendance data and the
    ''' exam-ineligibility entry, clears the same cells, then rebuilds the core, saves and reloads.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            Dim mDataTable As DataTable
            Dim mMaSv As String
            If Thongbao("Chắc chắn bạn muốn xoá điểm của tất cả các sinh viên không?", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                mDataTable = grdViewDiem.DataSource.Table
                Dim Error_ As Boolean = False
                Dim NoiDung As String
                NoiDung = "Xóa điểm thành phần học kỳ " & trvLopKeHoach.Hoc_ky.ToString & " năm học " & trvLopKeHoach.Nam_hoc & " lần học " & cmbLan_hoc.Text
                NoiDung &= " hoc phần " & trvLopKeHoach.Ten_mon & " gồm những sinh viên sau: "
                For i As Integer = 0 To mDataTable.Rows.Count - 1
                    ' The ID text is prefixed with "0" before conversion so an empty ID gives 0
                    ' and the row is skipped: "" becomes "0" and 0, "512" becomes "0512" and 512.
                    ' The value is the record ID and is passed to every delete call below.
                    Dim idx_diem As Integer = "0" & mDataTable.Rows(i)("ID_diem").ToString
                    ' Rows whose Locked value is not 0 keep all their data.
                    If idx_diem > 0 And mDataTable.Rows(i)("Locked") = 0 Then
                        For j As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                            If clsDiemCore.ThanhPhanDiem(j).Checked Then
                                Dim ID_TP As Integer = clsDiemCore.ThanhPhanDiem(j).ID_thanh_phan
                                ' Only components that have a value are deleted, and the cell is
                                ' cleared to match.
                                If mDataTable.Rows(i)("TP" & ID_TP.ToString).ToString <> "" Then
                                    clsDiemCore.Delete_DiemThanhPhan(idx_diem, ID_TP, cmbLan_kiem_tra.SelectedValue, cmbLan_hoc.SelectedValue, mHoc_ky, mNam_hoc, gobjUser.UserName)
                                    mDataTable.Rows(i)("TP" & ID_TP.ToString) = DBNull.Value
                                    ' Error_ is set here for a deleted component mark, and also
                                    ' below for every row whose attendance data is cleared.
                                    Error_ = True
                                End If
                            End If
                        Next
                        ''''''cap nhat/xoa diem danh
                        clsDiemCore.Delete_DiemDanh(idx_diem, cmbLan_hoc.SelectedValue, mHoc_ky, mNam_hoc)
                        Error_ = True
                        ' Clears the attendance cells so the table agrees with the deleted records
                        ' before the reload.
                        mDataTable.Rows(i)("So_tiet_nghi") = DBNull.Value
                        mDataTable.Rows(i)("Thieu_bai_thuc_hanh") = False
                        mDataTable.Rows(i)("Khong_thi_lan") = False
                        mDataTable.Rows(i)("Ghi_chu") = DBNull.Value

                        ''''Xoa khong du dieu kien thi
                        clsDiemCore.Delete_DiemKhongThi(idx_diem, cmbLan_hoc.SelectedValue, mHoc_ky, mNam_hoc)
                        mDataTable.Rows(i)("Khong_du_dieu_kien_thi") = DBNull.Value
                        mMaSv = mDataTable.Rows(i)("Ma_sv").ToString
                        NoiDung &= mMaSv & "; "
                    End If
                Next
                ' After any delete a fresh core is built from the stored context, told to update
                ' both exam eligibility and the subject mark, and saved with no rows pushed; the
                ' grid is then reloaded and the deletion logged.
                If Error_ Then
                    clsDiemCore = New GarviLin.MarkCore.Business.DiemMonHoc(mId_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_lop, mdtDanhSachSinhVien, False)
                    clsDiemCore.Cap_nhat_dieu_kien_du_thi = True
                    clsDiemCore.Cap_nhat_diem_hoc_phan = True
                    clsDiemCore.Save_DiemThanhPhanVaDiemDanh()
                    Load_DanhSachDiem_ThanhPhan()
                    SaveLog(LoaiSuKien.Xoa, NoiDung)
                    Thongbao("Đã xoá điểm thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Bạn không xóa được điểm !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If

        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the component list in a dialog and, if the user accepts, copies back the weight,
    ''' group, group weight and checked state of every component that differs, then reloads so the
    ''' grid columns follow the new checked set.
    ''' </summary>
    Private Sub cmdThanh_phan_diem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdThanh_phan_diem.Click
        Try
            Dim mForm As New frmThayDoiThanhPhan
            Dim mDatachange As Boolean = False
            Dim mDataTable As DataTable = clsDiemCore.DanhSachThanhPhan
            If Not mDataTable Is Nothing AndAlso mDataTable.Rows.Count > 0 Then
                mForm.ShowDialog(mDataTable)
                ' A Tag of 1 is how the dialog reports that its changes were accepted.
                If mForm.Tag = 1 Then
                    mDataTable = mForm.grdViewTP.DataSource.Table
                    Dim mThanhPhan As ThanhPhanDiem
                    Dim Idx As Integer
                    For i = 0 To mDataTable.Rows.Count - 1
                        mThanhPhan = New ThanhPhanDiem
                        mThanhPhan.Checked = CBool(mDataTable.Rows(i)("Chon"))
                        mThanhPhan.ID_thanh_phan = CInt(mDataTable.Rows(i)("ID_thanh_phan"))
                        mThanhPhan.STT = CInt(mDataTable.Rows(i)("STT"))
                        mThanhPhan.Ky_hieu = CStr(mDataTable.Rows(i)("Ky_hieu"))
                        mThanhPhan.Ten_thanh_phan = CStr(mDataTable.Rows(i)("Ten_thanh_phan"))
                        mThanhPhan.Ty_le = CDbl(mDataTable.Rows(i)("Ty_le"))
                        mThanhPhan.Chuyen_can = CBool(mDataTable.Rows(i)("Chuyen_can"))
                        mThanhPhan.Nhom_thanh_phan = CInt(mDataTable.Rows(i)("Nhom_thanh_phan"))
                        mThanhPhan.Ty_le_nhom = CDbl(mDataTable.Rows(i)("Ty_le_nhom"))
                        ' Components the core does not already hold return a negative index and
                        ' are ignored, so the dialog cannot add new ones.
                        Idx = clsDiemCore.ThanhPhanDiem.Tim_idx(mThanhPhan.ID_thanh_phan)
                        Dim Edit As Boolean
                        If Idx >= 0 Then
                            With clsDiemCore.ThanhPhanDiem(Idx)
                                ' Only these four values count as a change; a different symbol or
                                ' name alone does not replace the stored component.
                                Edit = .Ty_le <> mThanhPhan.Ty_le Or .Nhom_thanh_phan <> mThanhPhan.Nhom_thanh_phan Or .Ty_le_nhom <> mThanhPhan.Ty_le_nhom Or mThanhPhan.Checked <> .Checked
                                If Edit Then
                                    mDatachange = True
                                    mThanhPhan.Edited = True
                                    ' The change lives in the current core only; the next class or
                                    ' attempt change builds a new core from stored data.
                                    clsDiemCore.ThanhPhanDiem(Idx) = mThanhPhan
                                End If
                            End With
                        End If
                    Next
                    If mDatachange Then
                        ' Reloading rebuilds the columns, so ticking a component adds its TP
                        ' column and unticking removes it.
                        Load_DanhSachDiem_ThanhPhan()
                    End If
                End If
            Else
                Thongbao("Bạn phải chọn học phần để xác định các thành phần cho học phần", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The save prompt runs before the context fields are overwritten, so pending edits are saved
    ''' against the class they were entered for. A node without a positive subject and class ID
    ''' clears the grid.
    ''' </summary>
    Private Sub trvLop_Select() Handles trvLopKeHoach.TreeNodeSelected_
        Try
            Check_DanhSachDiem_ThanhPhan_Thaydoi()
            If Loader And trvLopKeHoach.ID_mon > 0 And trvLopKeHoach.ID_lop > 0 Then
                DataChange = False
                Me.Cursor = Cursors.WaitCursor
                mHoc_ky = trvLopKeHoach.Hoc_ky
                mNam_hoc = trvLopKeHoach.Nam_hoc
                mID_mon = trvLopKeHoach.ID_mon
                mID_lop = trvLopKeHoach.ID_lop
                mID_mon = trvLopKeHoach.ID_mon
                mTen_mon = trvLopKeHoach.Ten_mon
                mTen_lop = trvLopKeHoach.Ten_lop
                mId_he = trvLopKeHoach.ID_he
                mLan_hoc = cmbLan_hoc.SelectedValue
                mLan_kiem_tra = cmbLan_kiem_tra.SelectedIndex + 1

                If mID_lop > 0 Then
                    chkDefaultChuyenCan.Visible = True
                    clsLopTC = New GarviLin.BLL.Business.DanhSachLopTinChi_BLL

                    '''''''Có thể load lại danh sách
                    '''''''Phân công diem danh cần lại cột nhập chuyên can/bth/khong_thi_lan
                    mdtDanhSachSinhVien = clsLopTC.Danh_sach_sinh_vien_ke_hoach_mon(mHoc_ky, mNam_hoc, mID_mon, mID_lop)
                    If mdtDanhSachSinhVien.Rows.Count > 0 And mID_mon > 0 Then
                        ' Each selection gets its own core; the current display filter and sort
                        ' are then reapplied to the new view.
                        clsDiemCore = New GarviLin.MarkCore.Business.DiemMonHoc(mId_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_lop, mdtDanhSachSinhVien, False)
                        Load_DanhSachDiem_ThanhPhan()
                        cmbHien_thi_SelectedIndexChanged(Nothing, Nothing)
                        cmbOrder_SelectedIndexChanged(Nothing, Nothing)
                    Else
                        chkDefaultChuyenCan.Visible = False
                        grdViewDiem.DataSource = Nothing
                    End If
                    ' Permissions are applied again after the load, which may disable save and
                    ' delete whatever KhoaDuLieu set.
                    SetQuyenTruyCap(Nothing, cmdSave, Nothing, cmdDelete)
                Else
                    chkDefaultChuyenCan.Visible = False
                End If
                Me.Cursor = Cursors.Default
            Else
                grdViewDiem.DataSource = Nothing
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Rejects a component mark that is not numeric or lies outside 0 to the current limit,
    ''' clearing the cell after the message. With a limit of 10, a mark of 10 is kept while 10.5 or
    ''' -1 is cleared.
    ''' </summary>
    Private Sub grdViewDiem_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewDiem.CellEndEdit
        Try
            For i As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                If clsDiemCore.ThanhPhanDiem(i).Checked Then
                    If e.ColumnIndex = grdViewDiem.Columns("TP" & clsDiemCore.ThanhPhanDiem(i).ID_thanh_phan.ToString).Index Then
                        If Not grdViewDiem.CurrentCell.Value Is Nothing AndAlso grdViewDiem.CurrentCell.Value.ToString <> "" AndAlso Not IsNumeric(grdViewDiem.CurrentCell.Value) Then
                            Thongbao("Bạn phải nhập điểm là số !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            grdViewDiem.CurrentCell.Value = DBNull.Value
                        End If
                        ' A cell already cleared by the numeric test is now DBNull, whose text is
                        ' empty, so the range test is skipped for it.
                        If Not grdViewDiem.CurrentCell.Value Is Nothing AndAlso grdViewDiem.CurrentCell.Value.ToString <> "" AndAlso (grdViewDiem.CurrentCell.Value < 0 Or grdViewDiem.CurrentCell.Value > Thang_nhap_diem) Then
                            Thongbao("Bạn phải nhập điểm là số từ 0 đến " & Thang_nhap_diem.ToString & " !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            grdViewDiem.CurrentCell.Value = DBNull.Value
                        End If
                    End If
                    ' This absence check sits inside the component loop, so it runs only when at
                    ' least one component is checked.
                    If e.ColumnIndex = grdViewDiem.Columns("So_tiet_nghi").Index Then
                        If Not grdViewDiem.CurrentCell.Value Is Nothing AndAlso grdViewDiem.CurrentCell.Value.ToString <> "" AndAlso Not IsNumeric(grdViewDiem.CurrentCell.Value) Then
                            Thongbao("Bạn phải nhập số tiết nghỉ dạng số !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            grdViewDiem.CurrentCell.Value = DBNull.Value
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub grdViewDiem_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdViewDiem.DataError
        Try

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Keeps the student count label in line with whatever view is bound.
    ''' </summary>
    Private Sub grdViewDiem_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewDiem.DataSourceChanged
        Try
            If Not grdViewDiem.DataSource Is Nothing Then
                lblTong_so_sv.Text = grdViewDiem.DataSource.Count
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the core for the chosen attempt with the stored class ID and student list, then
    ''' reloads and reapplies filter and sort. Saving and locking call this handler directly to
    ''' refresh the grid.
    ''' </summary>
    Private Sub cmbLan_hoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLan_hoc.SelectedIndexChanged
        Try
            If Loader Then
                mLan_hoc = cmbLan_hoc.SelectedValue
                Me.Cursor = Cursors.WaitCursor
                Check_DanhSachDiem_ThanhPhan_Thaydoi()
                mId_he = trvLopKeHoach.ID_he
                mHoc_ky = trvLopKeHoach.Hoc_ky
                mNam_hoc = trvLopKeHoach.Nam_hoc
                mLan_hoc = cmbLan_hoc.SelectedValue
                mID_mon = trvLopKeHoach.ID_mon
                If mdtDanhSachSinhVien.Rows.Count > 0 And mID_mon > 0 Then
                    chkDefaultChuyenCan.Visible = True
                    clsDiemCore = New GarviLin.MarkCore.Business.DiemMonHoc(mId_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_lop, mdtDanhSachSinhVien, False)
                    Load_DanhSachDiem_ThanhPhan()
                    FormatDataView()
                    cmbHien_thi_SelectedIndexChanged(Nothing, Nothing)
                    cmbOrder_SelectedIndexChanged(Nothing, Nothing)
                Else
                    chkDefaultChuyenCan.Visible = False
                    grdViewDiem.DataSource = Nothing
                End If
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the current core and reloads only the list for the chosen test round.
    ''' </summary>
    Private Sub cmbLan_kiem_tra_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLan_kiem_tra.SelectedIndexChanged
        Try
            If Loader Then
                mLan_kiem_tra = cmbLan_kiem_tra.SelectedIndex + 1
                Me.Cursor = Cursors.WaitCursor
                Check_DanhSachDiem_ThanhPhan_Thaydoi()
                Load_DanhSachDiem_ThanhPhan()
                cmbHien_thi_SelectedIndexChanged(Nothing, Nothing)
                cmbOrder_SelectedIndexChanged(Nothing, Nothing)
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Index 0 shows rows with Hoc_lai = 0, 1 rows with Hoc_lai = 1, 2 rows with a non-empty
    ''' ineligibility value, and 3 or any other index clears the filter and shows all rows.
    ''' </summary>
    Private Sub cmbHien_thi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHien_thi.SelectedIndexChanged
        Try
            If Loader And Not grdViewDiem.DataSource Is Nothing Then
                Dim mDataView As DataView = grdViewDiem.DataSource
                Dim RowFilter As String = ""
                If cmbHien_thi.SelectedIndex = 0 Then
                    RowFilter = "Hoc_lai=0"
                End If
                If cmbHien_thi.SelectedIndex = 1 Then
                    RowFilter = "Hoc_lai=1"
                End If
                If cmbHien_thi.SelectedIndex = 2 Then
                    RowFilter = "Khong_du_dieu_kien_thi<>''"
                End If
                mDataView.RowFilter = RowFilter
                ' Filtering rebuilds the grid rows, dropping the unbound icons and per-row
                ' read-only settings, so KhoaDuLieu has to run again.
                KhoaDuLieu()
                If Not grdViewDiem.DataSource Is Nothing Then
                    lblTong_so_sv.Text = grdViewDiem.DataSource.Count
                End If
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Index 0 sorts by student code and 1 by Hoten_order; other indexes leave the current sort.
    ''' Sorting rebuilds the rows, so lock styling is reapplied.
    ''' </summary>
    Private Sub cmbOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrder.SelectedIndexChanged
        Try
            If Loader And Not grdViewDiem.DataSource Is Nothing Then

                Dim mDataView As DataView = grdViewDiem.DataSource
                If Not mDataView Is Nothing Then
                    Select Case cmbOrder.SelectedIndex
                        Case 0
                            mDataView.Sort = "Ma_sv"
                        Case 1
                            mDataView.Sort = "Hoten_order"
                    End Select

                End If
                KhoaDuLieu()
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Any cell change after Load counts as an edit, including the icon writes made by KhoaDuLieu.
    ''' </summary>
    Private Sub grdViewDiem_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewDiem.CellValueChanged
        Try
            If Loader Then
                DataChange = True
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' For every table row with a mark record and status_edit True, locks each component in the
    ''' core's list, checked or not. Error_ is True once any lock call has run, and the attempt
    ''' handler then reloads so the new state shows.
    ''' </summary>
    Private Sub cmdLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLock.Click
        Dim mDataTable As DataTable

        Try
            Dim Error_ As Boolean = False
            mDataTable = grdViewDiem.DataSource.Table
            For i As Integer = 0 To mDataTable.Rows.Count - 1
                If mDataTable.Rows(i)("ID_diem").ToString <> "" And mDataTable.Rows(i)("status_edit") = True Then
                    For j As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                        clsDiemCore.Locked_DiemThanhPhan(mDataTable.Rows(i)("ID_diem"), clsDiemCore.ThanhPhanDiem(j).ID_thanh_phan, cmbLan_kiem_tra.SelectedValue, cmbLan_hoc.SelectedValue, trvLopKeHoach.Hoc_ky, trvLopKeHoach.Nam_hoc, True)
                        Error_ = True
                    Next
                End If
            Next
            If Error_ Then
                cmbLan_hoc_SelectedIndexChanged(sender, e)
                Thongbao("Đã khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Không có dữ liệu thay đổi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Unlocks every row that has a mark record, whatever its status_edit, for each component in
    ''' the list, then reloads through the attempt handler.
    ''' </summary>
    Private Sub cmdUnLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnLock.Click
        Dim mDataTable As DataTable

        Try
            Dim Error_ As Boolean = False
            mDataTable = grdViewDiem.DataSource.Table
            For i As Integer = 0 To mDataTable.Rows.Count - 1
                If mDataTable.Rows(i)("ID_diem").ToString <> "" Then
                    For j As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                        clsDiemCore.Locked_DiemThanhPhan(mDataTable.Rows(i)("ID_diem"), clsDiemCore.ThanhPhanDiem(j).ID_thanh_phan, cmbLan_kiem_tra.SelectedValue, cmbLan_hoc.SelectedValue, trvLopKeHoach.Hoc_ky, trvLopKeHoach.Nam_hoc, False)
                        Error_ = True
                    Next
                End If
            Next
            If Error_ Then
                cmbLan_hoc_SelectedIndexChanged(sender, e)
                Thongbao("Đã mở khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Không có dữ liệu thay đổi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    Private Sub cmdULock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim mDataTable As DataTable

        Try
            Dim Error_ As Boolean = False
            mDataTable = grdViewDiem.DataSource.Table
            For i As Integer = 0 To mDataTable.Rows.Count - 1
                If mDataTable.Rows(i)("ID_diem").ToString <> "" And mDataTable.Rows(i)("status_edit") = True Then
                    For j As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                        ' Uses the stored context fields rather than the combo and tree values,
                        ' and reloads through trvLop_Select.
                        clsDiemCore.Locked_DiemThanhPhan(mDataTable.Rows(i)("ID_diem"), clsDiemCore.ThanhPhanDiem(j).ID_thanh_phan, mLan_kiem_tra, mLan_hoc, mHoc_ky, mNam_hoc, False)
                        Error_ = True
                    Next
                End If
            Next
            If Error_ Then
                trvLop_Select()
                Thongbao("Đã khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Không có dữ liệu thay đổi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Needs a bound grid with a current row. For each checked component flagged Chuyen_can it
    ''' writes 10 into every unlocked row of the whole table when ticked, or clears it when
    ''' unticked, and marks the grid as edited.
    ''' </summary>
    Private Sub chkDefaultChuyenCan_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDefaultChuyenCan.CheckedChanged
        Try
            If grdViewDiem.CurrentRow Is Nothing Then Exit Sub
            Dim mdataTable As DataTable = grdViewDiem.DataSource.Table
            Dim ID_CC As Integer = 0

            For i As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                If clsDiemCore.ThanhPhanDiem(i).Checked Then
                    If clsDiemCore.ThanhPhanDiem(i).Chuyen_can Then
                        ID_CC = clsDiemCore.ThanhPhanDiem(i).ID_thanh_phan
                        For j = 0 To mdataTable.Rows.Count - 1
                            ' Locked rows keep their mark whatever the box says.
                            If Not CBool(mdataTable.Rows(j)("Locked")) Then
                                If chkDefaultChuyenCan.Checked Then
                                    mdataTable.Rows(j)("TP" & ID_CC.ToString) = 10
                                    DataChange = True
                                Else
                                    mdataTable.Rows(j)("TP" & ID_CC.ToString) = DBNull.Value
                                    DataChange = True
                                End If
                            End If
                        Next
                    End If
                End If
            Next
            grdViewDiem.DataSource = mdataTable.DefaultView
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The tree's comma-separated class IDs and names are matched by position, so the n-th ID is
    ''' printed under the n-th name. Each class with a positive ID gets its own student list, core
    ''' and report dialog, using the current attempt and test round.
    ''' </summary>
    Private Sub cmdPrint_ds_nhieu_lop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_ds_nhieu_lop.Click
        Me.Cursor = Cursors.WaitCursor
        Try


            If Not grdViewDiem.DataSource Is Nothing Then
                Dim j As Integer
                Dim dsID_lop() As String = trvLopKeHoach.dsID_lop.Split(",")
                Dim dsTen_lop() As String = trvLopKeHoach.dsTen_lop.Split(",")
                Dim ID_lop As Integer
                Dim Ten_lop As String
                Dim dtsTP As DataTable
                Dim dtTTLTC As DataTable
                Dim mView As DataView
                Dim mRep As frmReportView
                Dim mNoiDung1 As String
                Dim mNoiDung2 As String
                Dim mNoiDung3 As String
                For j = 0 To dsID_lop.Length - 1
                    ID_lop = dsID_lop.GetValue(j)
                    Ten_lop = dsTen_lop.GetValue(j)
                    If ID_lop > 0 Then
                        Dim lopTC As New GarviLin.BLL.Business.DanhSachLopTinChi_BLL(mID_mon, ID_lop, False, 0, 0, "", "")
                        Dim dtSinhVien As DataTable = lopTC.Danh_sach_sinh_vien()
                        ' Each printed class uses its own list and core, so clsLopTC,
                        ' mdtDanhSachSinhVien and clsDiemCore keep the class shown in the grid.
                        Dim diemCore As New GarviLin.MarkCore.Business.DiemMonHoc(mId_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, ID_lop, dtSinhVien, False)
                        mView = diemCore.Load_DanhSachDiemThanhPhan(mLan_kiem_tra)
                        dtTTLTC = lopTC.ThongTnLopTInChi_Select(ID_lop)
                        mNoiDung1 = "BẢNG ĐIỂM QUÁ TRÌNH"
                        mNoiDung2 = "Học kỳ: " & trvLopKeHoach.Hoc_ky.ToString & " - Năm học: " & trvLopKeHoach.Nam_hoc
                        mNoiDung3 = "Học phần: " & trvLopKeHoach.Ten_mon.ToUpper() & " - Lớp tín chỉ : " & Ten_lop.ToUpper()
                        dtsTP = diemCore.DanhSachThanhPhanChon()
                        ' The report is built into the shared report component just before each
                        ' dialog, so every dialog shows only its own class.
                        TaoBaoCaoBangDiemQuaTrinhNhieuLopBienDong(C1Report1, "BangDiemQuaTrinhBienDong", mView, mNoiDung1, mNoiDung2, mNoiDung3, dtsTP)
                        mRep = New frmReportView
                        mRep.mReportName = "BangDiemQuaTrinhBienDong"
                        mRep.ShowDialog(C1Report1, True)

                    End If
                Next
            Else
                Thongbao("Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Prints the bound view as shown, so the report follows the current filter and sort.
    ''' </summary>
    Private Sub CmdPrintAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdPrint_ds_lop.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not grdViewDiem.DataSource Is Nothing Then
                Dim mView As DataView = grdViewDiem.DataSource
                Dim dtsTP As DataTable
                Dim mRep As frmReportView
                Dim mNoiDung1 As String
                Dim mNoiDung2 As String
                Dim mNoiDung3 As String
                mNoiDung1 = "BẢNG ĐIỂM QUÁ TRÌNH"
                mNoiDung2 = "Học kỳ: " & trvLopKeHoach.Hoc_ky.ToString & " - Năm học: " & trvLopKeHoach.Nam_hoc
                mNoiDung3 = "Học phần: " & trvLopKeHoach.Ten_mon.ToUpper() & " - Lớp tín chỉ : " & trvLopKeHoach.Ten_lop.ToUpper()
                dtsTP = clsDiemCore.DanhSachThanhPhanChon()
                TaoBaoCaoBangDiemQuaTrinhBienDong(C1Report1, "BangDiemQuaTrinhBienDong", mView, mNoiDung1, mNoiDung2, mNoiDung3, dtsTP)
                mRep = New frmReportView
                mRep.mReportName = "BangDiemQuaTrinhBienDong"
                mRep.ShowDialog(C1Report1, False)
            Else
                Thongbao("Không có dữ liệu để in, Bạn phải chọn học phần", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Same steps as CmdPrintAll_Click but with the BangDiemQuaTrinhBienDongA4Ngang report layout.
    ''' </summary>
    Private Sub cmdBangDiemA4Ngang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBangDiemA4Ngang.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not grdViewDiem.DataSource Is Nothing Then
                Dim mView As DataView = grdViewDiem.DataSource
                Dim dtsTP As DataTable
                Dim mRep As frmReportView
                Dim mNoiDung1 As String
                Dim mNoiDung2 As String
                Dim mNoiDung3 As String
                mNoiDung1 = "BẢNG ĐIỂM QUÁ TRÌNH"
                mNoiDung2 = "Học kỳ: " & trvLopKeHoach.Hoc_ky.ToString & " - Năm học: " & trvLopKeHoach.Nam_hoc
                mNoiDung3 = "Học phần: " & trvLopKeHoach.Ten_mon.ToUpper() & " - Lớp tín chỉ : " & trvLopKeHoach.Ten_lop.ToUpper()
                dtsTP = clsDiemCore.DanhSachThanhPhanChon()
                TaoBaoCaoBangDiemQuaTrinhBienDongA4Ngang(C1Report1, "BangDiemQuaTrinhBienDongA4Ngang", mView, mNoiDung1, mNoiDung2, mNoiDung3, dtsTP)
                mRep = New frmReportView
                mRep.mReportName = "BangDiemQuaTrinhBienDongA4Ngang"
                mRep.ShowDialog(C1Report1, False)
            Else
                Thongbao("Không có dữ liệu để in, Bạn phải chọn học phần", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Passes the bound view, with its current filter and sort, to the attendance report.
    ''' </summary>
    Private Sub cmdPint_ds_diem_danh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPint_ds_diem_danh.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim mDataview As DataView
            mDataview = grdViewDiem.DataSource
            Dim mView As frmReportView
            Dim mNoiDung1 As String
            Dim mNoiDung2 As String
            Dim mNoiDung3 As String
            mNoiDung1 = "BẢNG ĐIỂM DANH "
            mNoiDung2 = "Lớp: " & trvLopKeHoach.Ten_lop
            mNoiDung3 = "Học phần: " & trvLopKeHoach.Ten_mon
            mView = New frmReportView
            mView.ShowDialog("BangDiemDanhTrenLop", mDataview, mNoiDung1, mNoiDung2, mNoiDung3, "", False)
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes four title cells, A1 to A4, with term, class and subject text, and then exports the
    ''' grid's columns through the Excel helper.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim x As New ExportToExcel
            Dim mReportInfo As New ArrayList
            mReportInfo.Add(New Xls_title("A1", "A1", "BẢNG ĐIỂM QUÁ TRÌNH", New Font("Times New Roman", 14, FontStyle.Bold), Color.Black))
            mReportInfo.Add(New Xls_title("A2", "A2", "Học kỳ : " & mHoc_ky.ToString & " Năm học : " & mNam_hoc, New Font("Times New Roman", 12, FontStyle.Regular), Color.Black))
            mReportInfo.Add(New Xls_title("A3", "A3", "Lớp tín chỉ: " & trvLopKeHoach.Ten_lop, New Font("Times New Roman", 12, FontStyle.Regular), Color.Black))
            mReportInfo.Add(New Xls_title("A4", "A4", "Học phần: " & trvLopKeHoach.Ten_mon, New Font("Times New Roman", 12, FontStyle.Regular), Color.Black))
            x.ExportFromDataGridViewToExcel(grdViewDiem, mReportInfo, 5, 1, "Times New Roman", 12)
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Offers to save only when there are edits; the form closes whatever the answer.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        If DataChange Then
            Check_DanhSachDiem_ThanhPhan_Thaydoi()
        End If
        Me.Close()
    End Sub


End Class

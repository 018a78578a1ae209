' A Windows Forms screen for entering, checking, saving, deleting, locking, moving and printing
' the per-student TP values and So_tiet_nghi counts of the students in the classes picked in
' TreeViewLop, for one subject, Lan_hoc and Lan_kiem_tra. Picking classes, term or chkAll fills
' cmbID_mon through Add_MonHoc and reloads mdtDanhSachSinhVien. cmbMonHoc_SelectedIndexChanged
' then builds a new DiemMonHoc in clsDiemCore, whose ThanhPhanDiem list drives the grid columns,
' the edit checks and the save, delete and lock loops. Load_DanhSachDiem_ThanhPhan binds the grid
' and FormatDataView rebuilds its columns; KhoaDuLieu has to run again after every rebind, filter,
' sort or column rebuild to restore read-only cells and row images. The Loader flag stops handler
' cascades while combos are being filled, and DataChange records unsaved edits so that a change of
' selection or closing the form offers to save first.
Imports GarviLin.Client
Imports GarviLin.Entity
Imports GarviLin.BLL.Business

Imports C1.Win.C1FlexGrid
Imports System.Drawing.Drawing2D

Imports GarviLin.MarkCore.Business
Imports GarviLin.MarkCore.Entity

Imports GarviLin.Catalogue
Imports GarviLin.UniLibrary
Imports C1.C1Report
Imports GarviLin.Machine

''' <summary>
''' The handlers share state through these fields: the m* values are captured in
''' cmbMonHoc_SelectedIndexChanged and then reused by save, delete and the report helpers, so they
''' describe the grid that is currently loaded and not necessarily what the combos show.
''' </summary>
Public Class frmNhapDiemThanhPhanLop

    'Bien noi bo
    Private mID_he As Integer = 0
    ''' <summary>
    ''' mHoc_ky and mNam_hoc are read from cmbHoc_ky_TP and cmbNam_hoc_TP, not from the main term
    ''' combos, so saved rows go under the term shown in the TP combos even when the subject list
    ''' was built from another term.
    ''' </summary>
    Private mHoc_ky As Integer
    Private mLan_hoc As Integer
    ''' <summary>
    ''' mLan_kiem_tra is set only in Load_DanhSachDiem_ThanhPhan from cmbLan_kiem_tra, and
    ''' cmdSave_Click stamps it on every DiemThanhPhan it pushes.
    ''' </summary>
    Private mLan_kiem_tra As Integer
    Private mID_mon As Integer
    Private mNam_hoc As String = ""

    ''' <summary>
    ''' Class and programme id lists are copied from TreeViewLop each time a node or chkAll changes,
    ''' and dsID_lop is passed to both DanhSachSinhVien_BLL and DiemMonHoc.
    ''' </summary>
    Private dsID_lop As String = "0"
    Private dsID_dt As String = "0"
    Private mNien_khoa As String = ""

    'Flag
    Private Loader As Boolean = False
    ''' <summary>
    ''' Loader (declared just above) stays False until the Load handler finishes, and callers set it
    ''' False around combo refills; every selection handler checks it so that programmatic
    ''' SelectedIndex changes do not start a reload. DataChange is set by CellValueChanged and by
    ''' the default-fill checkbox, and cleared after each load and save.
    ''' </summary>
    Private DataChange As Boolean = False

    'Objects
    Private clsCTDT As ChuongTrinhDaoTao_BLL
    ''' <summary>
    ''' Starts as an empty table so that the Rows.Count test in cmbMonHoc_SelectedIndexChanged
    ''' clears the grid rather than failing before any class has been chosen.
    ''' </summary>
    Private mdtDanhSachSinhVien As DataTable = New DataTable
    ''' <summary>
    ''' Subject list that is bound to cmbID_mon; the report helpers also filter copies of it to read
    ''' Ten_mon, Ky_hieu and So_hoc_trinh for the selected subject.
    ''' </summary>
    Private dtMon As DataTable

    ''' <summary>
    ''' Replaced on each subject load and after a delete; every loop over ThanhPhanDiem in this form
    ''' assumes that the instance in this field is the one that produced the grid data, so the two
    ''' must be replaced together.
    ''' </summary>
    Private clsDiemCore As DiemMonHoc = New DiemMonHoc()
    Private Don_vi_su_dung As String = ""
    ''' <summary>
    ''' Upper bound for values typed into TP cells (see grdViewDiem_CellEndEdit); it defaults to 10,
    ''' can be raised by a system parameter, and is overwritten from clsDiemCore when data loads.
    ''' </summary>
    Private Thang_nhap_diem As Integer = 10


    ''' <summary>
    ''' Fills the selection combos once from the shared lists; the SelectedIndex assignments below
    ''' fire their handlers while Loader is still False, so nothing loads yet.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            mdlCommon.Add_KiemTra(cmbLan_kiem_tra)
            mdlCommon.Add_Lanhoc(cmbLan_hoc)
            mdlCommon.Add_Hocky(cmbHoc_ky)
            mdlCommon.Add_Namhoc(cmbNam_hoc)

            ' The TP combos get the same lists as the main term combos, which lets
            ' cmbHocKy_NamHoc_SelectedIndexChanged copy SelectedIndex from one to the other.
            mdlCommon.Add_Hocky(cmbHoc_ky_TP)
            mdlCommon.Add_Namhoc(cmbNam_hoc_TP)

            cmbOrder.SelectedIndex = 0
            cmbHien_thi.SelectedIndex = 0

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the per-unit screen settings and the Thang_nhap_diem parameter; it runs at load and
    ''' again before every subject reload, so any setting it makes wins over what the user last
    ''' chose in those combos.
    ''' </summary>
    Private Sub TuyBienTheoDonViSuDung()
        Dim clsThamSo As ThamSoHeThong_BLL = New ThamSoHeThong_BLL()
        Dim Value As String = clsThamSo.Doc_tham_so("Thang_nhap_diem")
        ' The parameter is only taken when it is numeric and above 10: "12" gives 12, while "8",
        ' "abc" or an empty value leave the current value (10 unless changed earlier).
        If Value <> "" AndAlso IsNumeric(Value) AndAlso CInt(Value) > 10 Then
            Thang_nhap_diem = CInt(Value)
        End If

        ' This switches on the global mdlCommon.gDon_vi_su_dung, whereas FormatDataView switches
        ' on clsDiemCore.Don_vi_su_dung, so the column rules and these control rules come from two
        ' separate sources.
        Select Case mdlCommon.gDon_vi_su_dung
            Case "IXLATIX"
                ' Index 1 makes cmbOrder_SelectedIndexChanged sort by Hoten_order instead of
                ' Ma_sv.
                cmbOrder.SelectedIndex = 1
            Case "PELVILIO"
                ' For this unit code the unlock button and the chkDefaultChuyenCan checkbox are
                ' shown; elsewhere cmdUnLock keeps its designer visibility.
                cmdUnLock.Visible = True
                chkDefaultChuyenCan.BringToFront()
                chkDefaultChuyenCan.Visible = True
            Case "ZALRELIO"
                ' With the TP combos disabled, the stored term can only follow the main combos,
                ' which cmbHocKy_NamHoc_SelectedIndexChanged copies across.
                cmbHoc_ky_TP.Enabled = False
                cmbNam_hoc_TP.Enabled = False

            Case "IXVIZO"
                chkDefaultDiem0.BringToFront()
                chkDefaultDiem0.Visible = True
                cmbHoc_ky_TP.Enabled = False
                cmbNam_hoc_TP.Enabled = False
                cmbOrder.SelectedIndex = 1
                ' For example, with cmbLan_hoc at index 1 the display combo moves to index 1, so
                ' cmbHien_thi_SelectedIndexChanged filters on Hoc_lai=1; at index 0 it filters on
                ' Hoc_lai=0.
                If cmbLan_hoc.SelectedIndex >= 1 Then
                    cmbHien_thi.SelectedIndex = 1
                Else
                    cmbHien_thi.SelectedIndex = 0
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Reloads the subject list for the selected programmes into dtMon and rebinds cmbID_mon only
    ''' when the list really changed; callers set Loader False around the call so the rebind cannot
    ''' start a grid load.
    ''' </summary>
    Private Sub Add_MonHoc()
        Try
            Dim Hoc_ky As Integer = cmbHoc_ky.SelectedValue
            Dim Nam_hoc As String = cmbNam_hoc.Text
            ' mNien_khoa is one of the inputs to Ky2to10, so both callers copy it from TreeViewLop
            ' before they call this method.
            Dim Hoc_ky_10 As Integer = mdlCommon.Ky2to10(Hoc_ky, Nam_hoc, mNien_khoa)
            ' Users with any of ID_Bomon, ID_khoa or ID_phong above zero get the list filtered by
            ' their ID_Bomon; all other users pass 0 in that argument.
            If mdlCommon.gobjUser.ID_Bomon > 0 Or mdlCommon.gobjUser.ID_khoa > 0 Or mdlCommon.gobjUser.ID_phong > 0 Then
                clsCTDT = New ChuongTrinhDaoTao_BLL()
                ' With chkAll checked, every subject of the programmes is listed; otherwise only
                ' those that the CTDT business layer returns for term Hoc_ky_10.
                If chkAll.Checked Then
                    dtMon = clsCTDT.Load_MonHocTrongCTDT(Me.TreeViewLop.ID_dt_list, mdlCommon.gobjUser.ID_Bomon, 0)
                Else
                    dtMon = clsCTDT.Load_MonHocTrongCTDT_KyThu(Me.TreeViewLop.ID_dt_list, Hoc_ky_10, mdlCommon.gobjUser.ID_Bomon)
                End If
                ' Skips FillCombo when the new list has the same ID_mon values in the same order
                ' as the bound view, so the current subject choice is left in place.
                If Not CompareData(cmbID_mon.DataSource, dtMon.DefaultView) Then
                    mdlCommon.FillCombo(cmbID_mon, dtMon.DefaultView, "ID_mon", "Ten_mon")
                End If
            Else
                clsCTDT = New ChuongTrinhDaoTao_BLL()
                If chkAll.Checked Then
                    dtMon = clsCTDT.Load_MonHocTrongCTDT(Me.TreeViewLop.ID_dt_list, 0, 0)
                Else
                    dtMon = clsCTDT.Load_MonHocTrongCTDT_KyThu(Me.TreeViewLop.ID_dt_list, Hoc_ky_10, 0)
                End If

                If Not CompareData(cmbID_mon.DataSource, dtMon.DefaultView) Then
                    mdlCommon.FillCombo(cmbID_mon, dtMon.DefaultView, "ID_mon", "Ten_mon")
                End If
            End If

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when both views exist, have the same Count and match ID_mon row by row:
    ''' [5, 7] against [5, 7] gives True, while [7, 5] or [5, 7, 9] gives False.
    ''' </summary>
    Private Function CompareData(ByVal dv As DataView, ByVal dv1 As DataView) As Boolean
        ' A missing view counts as different, so the first call, when cmbID_mon has no DataSource
        ' yet, always fills the combo.
        If dv Is Nothing Or dv1 Is Nothing Then Return False
        If dv.Count <> dv1.Count Then Return False

        For idx As Integer = 0 To dv.Count - 1
            If dv(idx)("ID_mon") <> dv1(idx)("ID_mon") Then Return False
        Next

        Return True
    End Function

    ''' <summary>
    ''' Rebuilds every grid column from scratch in a fixed order: the image column, student info,
    ''' per-unit extras, absence fields, one TP column for each checked ThanhPhanDiem, TBCBP, and
    ''' the hidden Locked and status_edit columns.
    ''' </summary>
    Private Sub FormatDataView()
        Try
            ' Clearing throws away the per-cell ReadOnly flags and images set by KhoaDuLieu, so
            ' every call to this method has to be followed by a KhoaDuLieu pass.
            grdViewDiem.Columns.Clear()


            'imgLock
            Dim colImgLock As DataGridViewImageColumn = New DataGridViewImageColumn()
            With colImgLock
                ' Unbound column; KhoaDuLieu fills each cell with the Locked, Edit or Add image.
                .Name = "imgLock" : .HeaderText = My.Resources.imgLock
                .Width = 45 : .ReadOnly = True : .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colImgLock)

            'Ma_sv
            Dim Ma_sv As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With Ma_sv
                .Name = "Ma_sv" : .DataPropertyName = "Ma_sv" : .HeaderText = My.Resources.Ma_sv
                .Width = 90
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True : .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Ma_sv)

            'Ho_ten
            Dim Ho_ten As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With Ho_ten
                .Name = "Ho_ten" : .DataPropertyName = "Ho_ten" : .HeaderText = My.Resources.Ho_ten
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True : .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Ho_ten)

            'Ngay_sinh
            Dim Ngay_sinh As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With Ngay_sinh
                .Name = "Ngay_sinh" : .DataPropertyName = "Ngay_sinh" : .HeaderText = My.Resources.Ngay_sinh
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Ngay_sinh)

            ' Ten_lop is only shown for one unit, but sorting with cmbOrder case 2 works on the
            ' DataView column, so it does not need this grid column.
            If clsDiemCore.Don_vi_su_dung = "GARNENIA" Then
                'Lop_khoa
                Dim Ten_lop As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
                With Ten_lop
                    .Name = "Ten_lop" : .DataPropertyName = "Ten_lop" : .HeaderText = My.Resources.Ten_lop
                    .Width = 70
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True : .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                grdViewDiem.Columns.Add(Ten_lop)
            End If

            'So_tiet_nghi
            Dim So_tiet_nghi As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With So_tiet_nghi
                ' So_tiet_nghi is editable; grdViewDiem_CellEndEdit checks that it is numeric, and
                ' cmdSave_Click sends -1 when it is blank.
                .Name = "So_tiet_nghi" : .DataPropertyName = "So_tiet_nghi" : .HeaderText = My.Resources.So_tiet_nghi
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False : .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(So_tiet_nghi)

            'So_tiet_nghi_TH
            If clsDiemCore.Don_vi_su_dung = "VELLAVO" Then
                Dim So_tiet_nghi_TH As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
                With So_tiet_nghi_TH
                    .Name = "So_tiet_nghi_TH" : .DataPropertyName = "So_tiet_nghi_TH" : .HeaderText = "Số giờ nghỉ TH"
                    .Width = 60
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = False : .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                grdViewDiem.Columns.Add(So_tiet_nghi_TH)
            End If
            'Khong_thi_lan
            Dim Khong_thi_lan As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn()
            With Khong_thi_lan
                .Name = "Khong_thi_lan" : .DataPropertyName = "Khong_thi_lan" : .HeaderText = My.Resources.Khong_thi_lan
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False : .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            ' Contains guards against adding a second column with the same name.
            If Not grdViewDiem.Columns.Contains(Khong_thi_lan.Name) Then
                grdViewDiem.Columns.Add(Khong_thi_lan)
            End If

            'Thieu_bai_thuc_hanh
            Dim Thieu_bai_thuc_hanh As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn()
            With Thieu_bai_thuc_hanh
                .Name = "Thieu_bai_thuc_hanh" : .DataPropertyName = "Thieu_bai_thuc_hanh" : .HeaderText = My.Resources.Thieu_bai_thuc_hanh
                .Width = 55
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False : .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            ' The column is hidden rather than left out, because KhoaDuLieu reads
            ' Cells("Thieu_bai_thuc_hanh") for every locked row and would throw if the column were
            ' missing.
            If clsDiemCore.Don_vi_su_dung = "VELLAVO" Then
                Thieu_bai_thuc_hanh.Visible = False
            End If
            grdViewDiem.Columns.Add(Thieu_bai_thuc_hanh)

            ' One editable column named "TP" plus ID_thanh_phan is added for each checked
            ' ThanhPhanDiem; unchecked ones get no column, and the save loop deletes their stored
            ' values instead.
            For ID_tp As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                If clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(ID_tp).Checked = True Then
                    Dim cellTheme As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
                    With clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(ID_tp)
                        ' The ratio shown in the header is Ty_le_nhom when
                        ' Tinh_theo_ty_le_thanh_phan is 0 and Ty_le otherwise; apart from that,
                        ' both branches build the same column.
                        If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                            cellTheme.Name = "TP" + .ID_thanh_phan.ToString()
                            cellTheme.DataPropertyName = "TP" + .ID_thanh_phan.ToString()
                            ' When a Cong_thuc_tinh_diem_TBCHP formula is set, the header is just
                            ' Ky_hieu; otherwise Ky_hieu "CC" with ratio 10 shows as "CC (10)".
                            If clsDiemCore.Cong_thuc_tinh_diem_TBCHP <> "" Then
                                cellTheme.HeaderText = .Ky_hieu
                            Else
                                cellTheme.HeaderText = .Ky_hieu + " (" + .Ty_le_nhom.ToString() + ")"
                            End If
                            cellTheme.ToolTipText = .Ten_thanh_phan
                            cellTheme.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                            cellTheme.Width = 40
                            cellTheme.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            cellTheme.DefaultCellStyle.NullValue = ""
                            ' The format follows ThanhPhan_lam_tron: with 2 it is "N2", so a
                            ' stored 7.5 is shown as 7.50.
                            cellTheme.DefaultCellStyle.Format = "N" + clsDiemCore.QuyChe.ThanhPhan_lam_tron.ToString()
                            cellTheme.SortMode = DataGridViewColumnSortMode.NotSortable
                        Else
                            cellTheme.Name = "TP" + .ID_thanh_phan.ToString()
                            cellTheme.DataPropertyName = "TP" + .ID_thanh_phan.ToString()
                            If clsDiemCore.Cong_thuc_tinh_diem_TBCHP <> "" Then
                                cellTheme.HeaderText = .Ky_hieu
                            Else
                                cellTheme.HeaderText = .Ky_hieu + " (" + .Ty_le.ToString() + ")"
                            End If
                            cellTheme.ToolTipText = .Ten_thanh_phan
                            cellTheme.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                            cellTheme.Width = 40
                            cellTheme.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            cellTheme.DefaultCellStyle.NullValue = ""
                            cellTheme.DefaultCellStyle.Format = "N" + clsDiemCore.QuyChe.ThanhPhan_lam_tron.ToString()
                            cellTheme.SortMode = DataGridViewColumnSortMode.NotSortable
                        End If
                    End With
                    ' Two entries with the same ID_thanh_phan would give the same column name, so
                    ' only the first one gets a column.
                    If Not grdViewDiem.Columns.Contains(cellTheme.Name) Then
                        grdViewDiem.Columns.Add(cellTheme)
                    End If
                End If
            Next

            'TBCBP
            Dim TBCBP As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            ' TBCBP is read-only and only displayed; this form never writes it.
            With TBCBP
                .Name = "TBCBP" : .DataPropertyName = "TBCBP" : .HeaderText = My.Resources.TBCBP
                .Width = 50 : .DefaultCellStyle.Format = "N" + clsDiemCore.QuyChe.TBCBP_lam_tron.ToString()
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True : .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            ' For this unit the column is hidden but still present, so its data stays bound.
            If clsDiemCore.Don_vi_su_dung = "PELVILIO" Then
                TBCBP.Visible = False
            End If
            grdViewDiem.Columns.Add(TBCBP)

            'Locked
            Dim Locked As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            ' Hidden bound column that KhoaDuLieu reads through the grid cells; save, delete and
            ' the default-fill handlers read the same field from the DataTable rows.
            With Locked
                .Name = "Locked" : .DataPropertyName = "Locked" : .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Locked)


            ' Read-only; cmbHien_thi index 2 filters on this field being non-empty, and
            ' cmdDelete_Click clears it for each row it deletes.
            Dim Khong_du_dieu_kien_thi As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With Khong_du_dieu_kien_thi
                .Name = "Khong_du_dieu_kien_thi" : .DataPropertyName = "Khong_du_dieu_kien_thi" : .HeaderText = My.Resources.Khong_du_dieu_kien_thi
                .Width = 140
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True : .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Khong_du_dieu_kien_thi)

            'Status_edit
            Dim status_edit As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            ' Hidden bound column: KhoaDuLieu shows the Edit image when it is true and the Add
            ' image when it is not, and cmdLocked_Click locks only rows where it is true.
            With status_edit
                .Name = "status_edit" : .DataPropertyName = "status_edit" : .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(status_edit)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Walks the visible grid rows, makes the editable cells of locked rows read-only, sets each
    ''' row image, and then turns the edit buttons on or off depending on whether every shown row is
    ''' locked.
    ''' </summary>
    Private Sub KhoaDuLieu()
        Try
            Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)
            Dim Count_Locked As Integer = 0
            Dim Locked As Boolean = False
            For row As Integer = 0 To grdViewDiem.RowCount - 1
                ' The empty-string test comes first because AndAlso stops there, so a blank Locked
                ' value is never compared with True.
                If grdViewDiem.Rows(row).Cells("Locked").Value.ToString() <> "" AndAlso grdViewDiem.Rows(row).Cells("Locked").Value = True Then
                    Count_Locked = Count_Locked + 1
                    ' These columns are editable for unlocked rows, so locking has to switch each
                    ' one off cell by cell; TBCBP and the student info columns are already
                    ' read-only.
                    grdViewDiem.Rows(row).Cells("Thieu_bai_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(row).Cells("Khong_thi_lan").ReadOnly = True
                    grdViewDiem.Rows(row).Cells("So_tiet_nghi").ReadOnly = True
                    ' Only checked entries that have a grid column are touched, which matches the
                    ' columns FormatDataView created.
                    For idx As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                        If clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(idx).Checked = True AndAlso grdViewDiem.Columns.Contains("TP" + clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(idx).ID_thanh_phan.ToString()) Then
                            grdViewDiem.Rows(row).Cells("TP" + clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(idx).ID_thanh_phan.ToString()).ReadOnly = True
                        End If
                    Next
                    ' The image cell only carries the resource image; just its Value is copied
                    ' into the row's imgLock cell.
                    Dim dvc As DataGridViewImageCell = New DataGridViewImageCell()
                    dvc.Value = My.Resources.Resources.Locked
                    dvc.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(row).Cells("imgLock").Value = dvc.Value
                Else
                    ' Unlocked rows show the Edit image when status_edit is true and the Add image
                    ' otherwise.
                    If CBool(grdViewDiem.Rows(row).Cells("status_edit").Value) Then
                        Dim dvc As DataGridViewImageCell = New DataGridViewImageCell()
                        dvc.Value = My.Resources.Resources.Edit
                        dvc.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdViewDiem.Rows(row).Cells("imgLock").Value = dvc.Value
                    Else
                        Dim dvc As DataGridViewImageCell = New DataGridViewImageCell()
                        dvc.Value = My.Resources.Resources.Add
                        dvc.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdViewDiem.Rows(row).Cells("imgLock").Value = dvc.Value

                    End If
                End If
            Next
            ' Buttons are disabled only when the view has at least one row and every row is
            ' locked: 30 of 30 locked disables them, 29 of 30 leaves them on, and an empty view
            ' leaves them on.
            If (Not (dv Is Nothing)) AndAlso (dv.Count = Count_Locked And dv.Count > 0) Then
                cmdSave.Enabled = False
                cmdDelete.Enabled = False
                cmdThanh_phan_diem.Enabled = False
                cmdLock.Enabled = False
            Else
                cmdSave.Enabled = True
                cmdDelete.Enabled = True
                cmdThanh_phan_diem.Enabled = True
                cmdLock.Enabled = True
                ' SetQuyenTruyCap runs after the buttons are enabled, so whatever it sets for the
                ' user's rights is the state that remains.
                mdlCommon.SetQuyenTruyCap(Nothing, cmdSave, cmdUnLock, cmdDelete)
                mdlCommon.SetQuyenTruyCap(Nothing, cmdLock, cmdThanh_phan_diem, Nothing)
            End If

            ' When a Cong_thuc_tinh_diem_TBCHP formula is set, the component dialog stays disabled
            ' whatever the lock state is.
            If clsDiemCore.Cong_thuc_tinh_diem_TBCHP <> "" Then
                cmdThanh_phan_diem.Enabled = False
            End If

            ' Count of the bound view, which reflects the current row filter.
            lblTong_so_sv.Text = grdViewDiem.DataSource.Count
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the grid to clsDiemCore's list for the selected Lan_kiem_tra, reapplies locks and
    ''' marks the data as unchanged; clsDiemCore must already be built for the current selection.
    ''' </summary>
    Private Sub Load_DanhSachDiem_ThanhPhan()
        'Lay lan kiem tra lan thi hay kiem tra
        Thang_nhap_diem = clsDiemCore.Thang_nhap_diem
        mLan_kiem_tra = cmbLan_kiem_tra.SelectedValue
        grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThanhPhan(mLan_kiem_tra)
        KhoaDuLieu()
        ' Cleared after binding and locking so that filling the grid is not taken for a user edit.
        DataChange = False
    End Sub

    ''' <summary>
    ''' Offers to save only when there are unsaved edits and cmdSave is enabled, so a fully locked
    ''' or read-only grid never prompts.
    ''' </summary>
    Private Sub Check_DanhSachDiem_ThanhPhan_Thaydoi()
        If DataChange And cmdSave.Enabled = True Then
            If mdlMsg.Thongbao("Bạn vừa nhập mới hoặc thay đổi điểm, bạn có muốn lưu lại không?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                ' cmdSave_Click clears DataChange before it reloads through
                ' cmbMonHoc_SelectedIndexChanged, so this prompt does not come back for the same
                ' edits.
                cmdSave_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes subject name, symbol, Lan_hoc, Lan_thi, Hoc_ky and Nam_hoc into every row of the view
    ''' so that the report templates can print them.
    ''' </summary>
    Private Sub Add_ThongTin_MonHoc(ByVal dvDiem As DataView)
        Try
            If dvDiem.Count > 0 Then
                ' A copy is filtered so that the RowFilter does not touch dtMon.DefaultView, which
                ' is the list bound to cmbID_mon.
                Dim dt As DataTable = dtMon.Copy()
                ' The filter is, for example, "ID_mon=12"; when no subject matches, Ten_mon and
                ' Ky_hieu are left as they were but the term fields are still written.
                dt.DefaultView.RowFilter = "ID_mon=" & cmbID_mon.SelectedValue
                ' The modified rows are captured before the loop writes the report fields;
                ' otherwise every row would look edited when it is marked again later.
                Dim drSua() As DataRow = dvDiem.Table.Select("", "", DataViewRowState.ModifiedCurrent)
                For i As Integer = 0 To dvDiem.Count - 1
                    If dt.DefaultView.Count > 0 Then
                        dvDiem(i)("Ten_mon") = dt.DefaultView(0)("Ten_mon")
                        dvDiem(i)("Ky_hieu") = dt.DefaultView(0)("Ky_hieu")
                    End If
                    dvDiem(i)("Lan_hoc") = mLan_hoc
                    dvDiem(i)("Lan_thi") = mLan_kiem_tra
                    dvDiem(i)("Hoc_ky") = mHoc_ky
                    dvDiem(i)("Nam_hoc") = mNam_hoc
                Next
                ' AcceptChanges keeps these report fields from counting as edits; the rows edited
                ' in the grid and not yet saved are marked Modified again, so cmdSave_Click still
                ' writes them.
                dvDiem.Table.AcceptChanges()
                For Each dr As DataRow In drSua
                    dr.SetModified()
                Next
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Runs the form without user input for a given class, term and subject: it selects them
    ''' through the same handlers, fills random values and saves, and returns False if any handler
    ''' set gError or an exception escaped.
    ''' </summary>
    Public Function AutoTest(ByVal ID_he As Integer, ByVal ID_lop_list As String, ByVal ID_dt_list As String, ByVal ID_chuyen_nganh As Integer, ByVal Nien_khoa As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_mon As Integer) As Boolean
        Try
            gError = False
            ' The tree is filled first and the Load handler runs next, which sets Loader True, so
            ' the combo assignments and direct handler calls below reach the normal load path.
            Me.TreeViewLop.KhoiTaoDuLieu(ID_he, ID_lop_list, ID_dt_list, ID_chuyen_nganh, Nien_khoa)
            frmNhapDiemThanhPhanLop_Load(Nothing, Nothing)
            cmbHoc_ky.SelectedValue = Hoc_ky
            cmbNam_hoc.Text = Nam_hoc
            trvLop_Select()
            cmbID_mon.SelectedValue = ID_mon
            cmbMonHoc_SelectedIndexChanged(Nothing, Nothing)

            Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)
            Dim rd As Random = New Random()
            Dim Diem As Integer = 0
            Dim So_tiet_nghi As Integer = 0
            For row As Integer = 0 To dv.Count - 1
                ' Next(1, 23) gives 1 to 22, and only 16 or 17 are kept; any other draw leaves
                ' So_tiet_nghi blank.
                So_tiet_nghi = rd.Next(1, 23)
                If So_tiet_nghi > 15 And So_tiet_nghi < 18 Then
                    dv(row)("So_tiet_nghi") = So_tiet_nghi
                Else
                    dv(row)("So_tiet_nghi") = DBNull.Value
                End If

                For idx As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                    If clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(idx).Checked = True Then
                        With clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(idx)
                            ' Next(4, 10) gives 4 to 9; a draw of 5 leaves that TP cell blank, and
                            ' the others are stored as they are.
                            Diem = rd.Next(4, 10)
                            If Diem = 5 Then
                                dv(row)("TP" + .ID_thanh_phan.ToString()) = DBNull.Value
                            Else
                                dv(row)("TP" + .ID_thanh_phan.ToString()) = Diem
                            End If
                        End With
                    End If
                Next
            Next

            ' The handlers catch their own exceptions and set gError instead of rethrowing, so
            ' gError is the only sign that the save failed.
            cmdSave_Click(Nothing, Nothing)
            Return Not gError
        Catch ex As Exception
            Return False
        End Try
    End Function
#Region "Events"
    ''' <summary>
    ''' Sets up combos, tree, grid style, permissions and per-unit settings; Loader is set only at
    ''' the end so that none of these steps starts a data load.
    ''' </summary>
    Private Sub frmNhapDiemThanhPhanLop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            LoadComboBox()

            Me.TreeViewLop.Load_TreeView()

            mdlCommon.SetUpDataGridView(grdViewDiem)

            cmbID_mon.AutoCompleteMode = AutoCompleteMode.Suggest
            cmbID_mon.AutoCompleteSource = AutoCompleteSource.ListItems
            mdlCommon.SetQuyenTruyCap(Nothing, cmdSave, cmdUnLock, cmdDelete)
            mdlCommon.SetQuyenTruyCap(Nothing, cmdLock, cmdThanh_phan_diem, cmdChuyenHocKy)


            mdlCommon.ThietLapHienThiBaoCao(cmdPrint)

            ' Runs after LoadComboBox so that its SelectedIndex choices replace the default index
            ' 0 set there.
            TuyBienTheoDonViSuDung()

            Loader = True
        Catch ex As Exception
            gError = True
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Paints the form background with a vertical (90 degree) gradient from gBgColor1 to gBgColor2
    ''' and disposes the brush after each paint.
    ''' </summary>
    Private Sub frmNhapDiemThanhPhanLop_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim Rec As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
        Dim Brush As System.Drawing.Brush = New System.Drawing.Drawing2D.LinearGradientBrush(Rec, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(Brush, 0, 0, Me.Width, Me.Height)
        Brush.Dispose()
    End Sub
    Private Sub frmNhapDiemThanhPhanLop_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' The Delete key is passed with the form to mdlCommon.HandleCombo_Delkey.
        If e.KeyCode = Keys.Delete Then mdlCommon.HandleCombo_Delkey(Me)
    End Sub

    ''' <summary>
    ''' Runs when a node is picked in TreeViewLop: it offers to save pending edits, copies the
    ''' class, programme and Nien_khoa values, reloads subjects and students, and then reloads the
    ''' grid.
    ''' </summary>
    Private Sub trvLop_Select() Handles TreeViewLop.TreeNodeSelected_
        Try
            If Loader Then
                Check_DanhSachDiem_ThanhPhan_Thaydoi()

                ' Nothing happens unless the tree has a class list and ID_chuyen_nganh is above
                ' zero, so the previous grid stays on screen for higher-level nodes.
                If (Not (Me.TreeViewLop.ID_lop_list Is Nothing)) And (Me.TreeViewLop.ID_chuyen_nganh > 0) Then
                    dsID_lop = Me.TreeViewLop.ID_lop_list
                    dsID_dt = Me.TreeViewLop.ID_dt_list
                    mNien_khoa = Me.TreeViewLop.Nien_khoa

                    If dsID_dt <> "" And Me.TreeViewLop.ID_chuyen_nganh > 0 Then
                        ' Loader is off during Add_MonHoc so that rebinding cmbID_mon cannot load
                        ' the grid with the old student list; the grid is reloaded on purpose once
                        ' students are loaded.
                        Loader = False
                        Add_MonHoc()
                        Loader = True
                    End If
                    Dim objDanhSach As DanhSachSinhVien_BLL = New DanhSachSinhVien_BLL(dsID_lop, False)
                    mdtDanhSachSinhVien = objDanhSach.Danh_sach_sinh_vien
                    cmbMonHoc_SelectedIndexChanged(Nothing, Nothing)
                End If
            End If
        Catch ex As Exception
            gError = True
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as trvLop_Select, except that it also copies ID_he and does not require
    ''' ID_chuyen_nganh above zero.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            If (Loader) Then
                If (Not (Me.TreeViewLop.ID_lop_list Is Nothing)) Then
                    mID_he = Me.TreeViewLop.ID_he
                    dsID_lop = Me.TreeViewLop.ID_lop_list
                    dsID_dt = Me.TreeViewLop.ID_dt_list
                    mNien_khoa = Me.TreeViewLop.Nien_khoa
                    If dsID_dt <> "" Then
                        clsCTDT = New ChuongTrinhDaoTao_BLL
                        Loader = False
                        Add_MonHoc()
                        Loader = True
                    End If
                    Dim objDanhSach As DanhSachSinhVien_BLL = New DanhSachSinhVien_BLL(dsID_lop, False)
                    mdtDanhSachSinhVien = objDanhSach.Danh_sach_sinh_vien
                    cmbMonHoc_SelectedIndexChanged(Nothing, Nothing)
                End If
            End If
        Catch ex As Exception
            gError = True
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A change of term or year reloads the subject list and copies the selection into the TP
    ''' combos with Loader off, so neither the combo refill nor the TP change reloads the grid here.
    ''' </summary>
    Private Sub cmbHocKy_NamHoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        Try
            If Loader Then
                Loader = False
                Add_MonHoc()
                ' This copy by index relies on LoadComboBox having filled both pairs from the same
                ' lists.
                cmbHoc_ky_TP.SelectedIndex = cmbHoc_ky.SelectedIndex
                cmbNam_hoc_TP.SelectedIndex = cmbNam_hoc.SelectedIndex
                Loader = True
            End If
        Catch ex As Exception
            gError = True
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Central reload: a change of TP term, subject or Lan_hoc rebuilds clsDiemCore and the grid;
    ''' other handlers also call it directly to refresh after a save, lock or unlock.
    ''' </summary>
    Private Sub cmbMonHoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNam_hoc_TP.SelectedIndexChanged, cmbHoc_ky_TP.SelectedIndexChanged, cmbID_mon.SelectedIndexChanged, cmbLan_hoc.SelectedIndexChanged
        Try
            ' A SelectedValue of 0 or below, for instance while cmbID_mon is empty, skips the
            ' whole reload.
            If Loader And cmbID_mon.SelectedValue > 0 Then
                ' The per-unit settings are applied again before each load; they may change
                ' cmbOrder or cmbHien_thi, and the calls further down use those values.
                TuyBienTheoDonViSuDung()
                Me.Cursor = Cursors.WaitCursor
                ' The save prompt comes before the m* fields are overwritten, because
                ' cmdSave_Click writes with those fields and must still see the grid's old
                ' selection.
                Check_DanhSachDiem_ThanhPhan_Thaydoi()

                mID_he = Me.TreeViewLop.ID_he

                Dim Hoc_ky As Integer = cmbHoc_ky.SelectedValue
                Dim Nam_hoc As String = cmbNam_hoc.Text

                mHoc_ky = cmbHoc_ky_TP.SelectedValue
                mNam_hoc = cmbNam_hoc_TP.Text
                mLan_hoc = cmbLan_hoc.SelectedValue
                mID_mon = cmbID_mon.SelectedValue

                ' With no students or no subject, the grid is unbound instead of loaded.
                If mdtDanhSachSinhVien.Rows.Count > 0 And mID_mon > 0 Then
                    chkDefaultChuyenCan.Visible = True
                    ' A fresh DiemMonHoc is built for this selection; FormatDataView, validation
                    ' and save all read its ThanhPhanDiem and QuyChe.
                    clsDiemCore = New DiemMonHoc(mID_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, dsID_lop, mdtDanhSachSinhVien, False)
                    Load_DanhSachDiem_ThanhPhan()
                    ' Columns are rebuilt after binding, and the two handler calls below reapply
                    ' filter and sort, each ending in KhoaDuLieu, which restores the per-cell
                    ' locks that the rebuild dropped.
                    FormatDataView()
                    cmbHien_thi_SelectedIndexChanged(Nothing, Nothing)
                    cmbOrder_SelectedIndexChanged(Nothing, Nothing)
                    mdlCommon.SetQuyenTruyCap(Nothing, cmdSave, Nothing, cmdDelete)
                Else
                    chkDefaultChuyenCan.Visible = False
                    grdViewDiem.DataSource = Nothing
                End If
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            gError = True
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Checking puts 10 into each TP column whose ThanhPhanDiem has Chuyen_can set, on every
    ''' unlocked row; unchecking blanks those cells.
    ''' </summary>
    Private Sub chkDefaultChuyenCan_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDefaultChuyenCan.CheckedChanged
        Try
            If grdViewDiem.CurrentRow Is Nothing Then Exit Sub
            ' This works on the whole table, so rows hidden by the current cmbHien_thi filter are
            ' changed as well.
            Dim dt As DataTable = grdViewDiem.DataSource.Table
            Dim ID_tp As Integer = 0
            For idx As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                If clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(idx).Checked Then

                    If clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(idx).Chuyen_can Then
                        ID_tp = clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(idx).ID_thanh_phan
                        For row As Integer = 0 To dt.Rows.Count - 1
                            ' Locked rows are skipped so that their stored values stay as they
                            ' are.
                            If Not CBool(dt.Rows(row)("Locked")) Then
                                If chkDefaultChuyenCan.Checked = True Then
                                    dt.Rows(row)("TP" + ID_tp.ToString()) = 10
                                    DataChange = True
                                Else
                                    dt.Rows(row)("TP" + ID_tp.ToString()) = DBNull.Value
                                    DataChange = True
                                End If
                            End If
                        Next
                    End If
                End If
            Next
            ' Rebinding raises DataSourceChanged, which refreshes the student count.
            grdViewDiem.DataSource = dt.DefaultView
        Catch ex As Exception
            gError = True
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' When checked, fills every blank cell of the checked TP columns with 0 on unlocked rows;
    ''' unchecking changes nothing, so zeros already put in remain.
    ''' </summary>
    Private Sub chkDefaultDiem0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDefaultDiem0.CheckedChanged
        Try
            If grdViewDiem.CurrentRow Is Nothing Then Exit Sub
            Dim dt As DataTable = grdViewDiem.DataSource.Table
            Dim ID_tp As Integer = 0
            For idx As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                If clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(idx).Checked Then

                    If chkDefaultDiem0.Checked = True Then
                        ID_tp = clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(idx).ID_thanh_phan
                        For row As Integer = 0 To dt.Rows.Count - 1
                            If Not CBool(dt.Rows(row)("Locked")) Then
                                ' Only empty cells are filled; values already entered are kept.
                                If dt.Rows(row)("TP" + ID_tp.ToString()).ToString() = "" Then
                                    dt.Rows(row)("TP" + ID_tp.ToString()) = 0
                                End If
                            End If
                        Next
                    End If
                End If
            Next
            grdViewDiem.DataSource = dt.DefaultView
        Catch ex As Exception
            gError = True
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A change of Lan_kiem_tra reloads the grid with the existing clsDiemCore after the save
    ''' prompt and reapplies filter and sort; the columns are not rebuilt.
    ''' </summary>
    Private Sub cmbLan_kiem_tra_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLan_kiem_tra.SelectedIndexChanged
        Try
            If Loader Then
                Me.Cursor = Cursors.WaitCursor
                Check_DanhSachDiem_ThanhPhan_Thaydoi()
                Load_DanhSachDiem_ThanhPhan()
                cmbHien_thi_SelectedIndexChanged(Nothing, Nothing)
                cmbOrder_SelectedIndexChanged(Nothing, Nothing)
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            gError = True
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sorts the bound view by Ma_sv, Hoten_order, or Ten_lop then Ma_sv, and then reapplies locks
    ''' because the row order changed.
    ''' </summary>
    Private Sub cmbOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrder.SelectedIndexChanged
        Try
            If Loader And (Not grdViewDiem.DataSource Is Nothing) Then
                Dim dataView As DataView = CType(grdViewDiem.DataSource, DataView)
                If (Not (dataView Is Nothing)) Then
                    Select Case cmbOrder.SelectedIndex
                        Case 0
                            dataView.Sort = "Ma_sv"
                        Case 1
                            dataView.Sort = "Hoten_order"
                        Case 2
                            dataView.Sort = "Ten_lop, Ma_sv"
                    End Select
                End If
                KhoaDuLieu()
            End If

        Catch ex As Exception
            gError = True
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Filters the bound view by Hoc_lai or by non-empty Khong_du_dieu_kien_thi, reapplies locks to
    ''' the rows now shown and refreshes the count.
    ''' </summary>
    Private Sub cmbHien_thi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHien_thi.SelectedIndexChanged
        Try
            If Loader And (Not grdViewDiem.DataSource Is Nothing) Then
                Dim dataView As DataView = CType(grdViewDiem.DataSource, DataView)
                Dim strFilter As String = ""
                ' Index 0 gives "Hoc_lai=0", 1 gives "Hoc_lai=1", 2 gives
                ' "Khong_du_dieu_kien_thi<>''"; any other index leaves the filter empty, which
                ' shows all rows.
                If cmbHien_thi.SelectedIndex = 0 Then
                    strFilter = "Hoc_lai=0"
                End If
                If cmbHien_thi.SelectedIndex = 1 Then
                    strFilter = "Hoc_lai=1"
                End If
                If cmbHien_thi.SelectedIndex = 2 Then
                    strFilter = "Khong_du_dieu_kien_thi<>''"
                End If
                dataView.RowFilter = strFilter
                KhoaDuLieu()
                If Not grdViewDiem.DataSource Is Nothing Then
                    lblTong_so_sv.Text = grdViewDiem.DataSource.Count()
                End If
            End If

        Catch ex As Exception
            gError = True
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the cell just edited; an invalid value is reported and the cell is set to DBNull
    ''' instead of keeping the text.
    ''' </summary>
    Private Sub grdViewDiem_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewDiem.CellEndEdit
        Try
            ' The checks sit inside the loop over checked entries that have a grid column, so the
            ' So_tiet_nghi checks run only when at least one such TP column exists.
            For idx As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                If clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(idx).Checked And grdViewDiem.Columns.Contains("TP" + clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(idx).ID_thanh_phan.ToString()) Then
                    If e.ColumnIndex = grdViewDiem.Columns("TP" + clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(idx).ID_thanh_phan.ToString()).Index Then
                        ' Non-numeric input is cleared first, so the range check below sees an
                        ' empty value and lets it pass: "abc" gives one message, not two.
                        If Not (grdViewDiem.CurrentCell.Value Is Nothing OrElse grdViewDiem.CurrentCell.Value.ToString() = "" OrElse IsNumeric(grdViewDiem.CurrentCell.Value)) Then
                            mdlMsg.Thongbao("Bạn phải nhập điểm là số !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            grdViewDiem.CurrentCell.Value = DBNull.Value
                        End If

                        ' The allowed range is 0 to Thang_nhap_diem inclusive: with 10, entries of
                        ' 10 and 0 pass, while 10.5 or -1 are cleared.
                        If Not ((grdViewDiem.CurrentCell.Value Is Nothing OrElse grdViewDiem.CurrentCell.Value.ToString() = "") OrElse (grdViewDiem.CurrentCell.Value >= 0 AndAlso grdViewDiem.CurrentCell.Value <= Thang_nhap_diem)) Then
                            mdlMsg.Thongbao("Bạn phải nhập điểm là số từ 0 đến " + Thang_nhap_diem.ToString() + " !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            grdViewDiem.CurrentCell.Value = DBNull.Value
                        End If
                    End If

                    ' Because this check repeats for each checked entry, the first pass clears a
                    ' bad value and later passes find it empty.
                    If e.ColumnIndex = grdViewDiem.Columns("So_tiet_nghi").Index Then
                        If Not (grdViewDiem.CurrentCell.Value Is Nothing OrElse grdViewDiem.CurrentCell.Value.ToString() = "" OrElse IsNumeric(grdViewDiem.CurrentCell.Value)) Then
                            mdlMsg.Thongbao("Bạn phải nhập số tiết nghỉ dạng số !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            grdViewDiem.CurrentCell.Value = DBNull.Value
                        End If
                    End If

                    ' So_tiet_nghi_TH exists only for one unit, so the Nothing test must come
                    ' before its Index is read.
                    If Not grdViewDiem.Columns("So_tiet_nghi_TH") Is Nothing AndAlso e.ColumnIndex = grdViewDiem.Columns("So_tiet_nghi_TH").Index Then
                        If Not (grdViewDiem.CurrentCell.Value Is Nothing OrElse grdViewDiem.CurrentCell.Value.ToString() = "" OrElse IsNumeric(grdViewDiem.CurrentCell.Value)) Then
                            mdlMsg.Thongbao("Bạn phải nhập số tiết nghỉ thực hành dạng số !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            grdViewDiem.CurrentCell.Value = DBNull.Value
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            gError = True
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Any cell change, including one made in code on bound data, marks the grid as having unsaved
    ''' edits.
    ''' </summary>
    Private Sub grdViewDiem_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewDiem.CellValueChanged
        DataChange = True
    End Sub

    ''' <summary>
    ''' Handling DataError at all keeps the grid's default error dialog from appearing; the empty
    ''' Try leaves nothing to report.
    ''' </summary>
    Private Sub grdViewDiem_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdViewDiem.DataError
        Try

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps lblTong_so_sv in line with whatever view is bound.
    ''' </summary>
    Private Sub grdViewDiem_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewDiem.DataSourceChanged
        Try
            If Not grdViewDiem.DataSource Is Nothing Then
                lblTong_so_sv.Text = grdViewDiem.DataSource.Count()
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Queues an attendance record and one value per checked ThanhPhanDiem for each unlocked row
    ''' that changed, deletes the stored values of unchecked entries, saves everything in one call,
    ''' logs the Ma_sv list and reloads.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Me.Cursor = Cursors.WaitCursor
        ' Focus moves off the grid and EndEdit runs, so the value being typed reaches the row
        ' before RowState is read.
        lblTong_so_sv.Focus()
        Try
            If Not (grdViewDiem.DataSource Is Nothing) Then
                grdViewDiem.EndEdit()
                Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)
                Dim objDiem As New Diem
                Dim objDiemThanhPhan As New DiemThanhPhan
                Dim objDiemDanh As New DiemDanh
                Dim ID_diem As Integer, Idx_diem As Integer
                Dim Idx_diem_danh As Integer
                Dim HistoryInfo As String = "Nhập điểm thành phần học kỳ " + cmbHoc_ky_TP.SelectedValue.ToString() + " năm học " + cmbNam_hoc_TP.Text + " lần học " + cmbLan_hoc.Text
                HistoryInfo = HistoryInfo + " hoc phần " + cmbID_mon.Text + " gồm những sinh viên sau: "
                ' The checkbox decides whether the save also updates Khong_du_dieu_kien_thi on the
                ' DiemMonHoc side.
                clsDiemCore.Cap_nhat_dieu_kien_du_thi = chkCap_nhat_dieu_kien_thi.Checked
                For row As Integer = 0 To dv.Count - 1
                    ' A row is written when it is not locked and it was either edited, or one of
                    ' the default-fill checkboxes is checked, in which case every unlocked row is
                    ' written.
                    If Not CBool(dv(row)("Locked")) And (dv(row).Row.RowState = DataRowState.Modified Or chkDefaultChuyenCan.Checked Or chkDefaultDiem0.Checked) Then
                        objDiem = New Diem
                        objDiemDanh = New DiemDanh
                        ' A blank or negative idx_diem means the row has no record in clsDiemCore
                        ' yet: it is sent as Idx_diem -1 with ID_diem 0.
                        If dv(row)("idx_diem").ToString() <> "" AndAlso dv(row)("idx_diem") >= 0 Then
                            Idx_diem = dv(row)("idx_diem").ToString()
                            ID_diem = dv(row)("ID_diem").ToString()
                        Else
                            Idx_diem = -1
                            ID_diem = 0
                        End If

                        objDiem.ID_diem = ID_diem
                        objDiem.Hoc_ky = mHoc_ky
                        objDiem.Nam_hoc = mNam_hoc
                        objDiem.ID_mon = mID_mon
                        objDiem.ID_dt = dv(row)("ID_dt")
                        objDiem.ID_sv = dv(row)("ID_sv")
                        objDiem.ID_dv = gobjUser.ID_dv
                        objDiem.UserName = gobjUser.UserName


                        ' A blank idx_diem_danh is sent as -1, in the same way as Idx_diem.
                        If dv(row)("idx_diem_danh").ToString() <> "" Then
                            Idx_diem_danh = dv(row)("idx_diem_danh").ToString()
                        Else
                            Idx_diem_danh = -1
                        End If
                        objDiemDanh.Lan_hoc_dd = mLan_hoc
                        objDiemDanh.Hoc_ky_dd = mHoc_ky
                        objDiemDanh.Nam_hoc_dd = mNam_hoc
                        ' Blank counts are sent as -1 rather than 0.
                        If dv(row)("So_tiet_nghi").ToString() <> "" Then
                            objDiemDanh.So_tiet_nghi = dv(row)("So_tiet_nghi").ToString()
                        Else
                            objDiemDanh.So_tiet_nghi = -1
                        End If
                        If dv(row)("So_tiet_nghi_TH").ToString() <> "" Then
                            objDiemDanh.So_tiet_nghi_TH = dv(row)("So_tiet_nghi_TH").ToString()
                        Else
                            objDiemDanh.So_tiet_nghi_TH = -1
                        End If
                        ' Blank check-box values are sent as 0.
                        objDiemDanh.Thieu_bai_thuc_hanh = IIf(dv(row)("Thieu_bai_thuc_hanh").ToString() = "", 0, dv(row)("Thieu_bai_thuc_hanh"))
                        objDiemDanh.Khong_thi_lan = IIf(dv(row)("Khong_thi_lan").ToString() = "", 0, dv(row)("Khong_thi_lan"))
                        objDiemDanh.Ghi_chu = dv(row)("Ghi_chu").ToString()
                        objDiemDanh.UserName = gobjUser.UserName
                        objDiemDanh.Edited = True

                        ' The DiemDanh record is queued against the same Idx_diem and objDiem that
                        ' the TP values below use.
                        clsDiemCore.Push_DiemDanh(Idx_diem, objDiem, Idx_diem_danh, objDiemDanh)

                        For idx As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                            If (clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(idx).Checked = True) Then
                                With clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(idx)
                                    objDiemThanhPhan = New DiemThanhPhan
                                    objDiemThanhPhan.ID_thanh_phan = .ID_thanh_phan
                                    objDiemThanhPhan.Ty_le = .Ty_le
                                    objDiemThanhPhan.Lan_kiem_tra = mLan_kiem_tra
                                    objDiemThanhPhan.Lan_hoc_TP = mLan_hoc
                                    objDiemThanhPhan.Hoc_ky_TP = mHoc_ky
                                    objDiemThanhPhan.Nam_hoc_TP = mNam_hoc
                                    ' A blank TP cell is sent as Diem -1.
                                    If dv(row)("TP" + .ID_thanh_phan.ToString()).ToString() <> "" Then
                                        objDiemThanhPhan.Diem = dv(row)("TP" + .ID_thanh_phan.ToString())
                                    Else
                                        objDiemThanhPhan.Diem = -1
                                    End If
                                    ' Hash_code is the .NET string hash of ID_diem, ID_thanh_phan
                                    ' and Diem joined by dashes; ID_diem 15, entry 3 and a blank
                                    ' value give the text "15-3--1".
                                    objDiemThanhPhan.Hash_code = (ID_diem.ToString() + "-" + objDiemThanhPhan.ID_thanh_phan.ToString() + "-" + objDiemThanhPhan.Diem.ToString()).ToString().GetHashCode()
                                    objDiemThanhPhan.Nhom_thanh_phan = .Nhom_thanh_phan
                                    objDiemThanhPhan.Ty_le_nhom = .Ty_le_nhom
                                    objDiemThanhPhan.UserName = gobjUser.UserName
                                    objDiemThanhPhan.Edited = True
                                    clsDiemCore.Push_DiemThanhPhan(Idx_diem, objDiem, objDiemThanhPhan)
                                End With
                            Else
                                ' Unchecked entries have their stored value for this row, test
                                ' round, Lan_hoc and term deleted, using ID_diem 0 for rows that
                                ' are not saved yet.
                                clsDiemCore.Delete_DiemThanhPhan(objDiem.ID_diem, clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(idx).ID_thanh_phan, mLan_kiem_tra, mLan_hoc, mHoc_ky, mNam_hoc, gobjUser.UserName)
                            End If
                        Next
                        HistoryInfo = HistoryInfo + dv(row)("Ma_sv").ToString() + "; "
                    End If
                Next


                ' Nothing reaches the database until this single call; the Push and Delete calls
                ' above only stage changes in clsDiemCore.
                clsDiemCore.Save_DiemThanhPhanVaDiemDanh()
                ' Cleared before the reload so that Check_DanhSachDiem_ThanhPhan_Thaydoi inside
                ' cmbMonHoc_SelectedIndexChanged does not ask to save again.
                DataChange = False
                SaveLog(LoaiSuKien.Them, HistoryInfo)
                ' The reload builds a new clsDiemCore and grid from the database, so idx_diem,
                ' ID_diem and lock states reflect what was just saved.
                cmbMonHoc_SelectedIndexChanged(sender, e)
                mdlMsg.Thongbao("Đã lưu điểm thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                mdlMsg.Thongbao("Không có dữ liệu điểm thay đổi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            gError = True
            mdlMsg.Thongbao(ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' After one confirmation, clears the checked TP values, the DiemDanh record and the
    ''' DiemKhongThi record of every unlocked saved row, in storage and in the table, then
    ''' recalculates and reloads.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If mdlMsg.Thongbao("Chắc chắn bạn muốn xoá điểm của tất cả các sinh viên không?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then

                ' This works on the whole table, so rows hidden by the cmbHien_thi filter are
                ' deleted as well.
                Dim dt As DataTable = grdViewDiem.DataSource.Table
                Dim isDelete As Boolean = False
                Dim ID_diem As Integer
                Dim ID_tp As Integer
                Dim HistoryInfo As String = "Xóa điểm thành phần học kỳ " + cmbHoc_ky_TP.SelectedValue.ToString() + " năm học " + cmbNam_hoc_TP.Text + " lần học " + cmbLan_hoc.Text
                HistoryInfo = HistoryInfo + " hoc phần " + cmbID_mon.Text + " gồm những sinh viên sau: "
                For row As Integer = 0 To dt.Rows.Count - 1
                    ' Prefixing "0" makes a blank ID_diem convert to 0, which the next test skips:
                    ' "" becomes "0" and gives 0, while "123" becomes "0123" and gives 123.
                    ID_diem = "0" + dt.Rows(row)("ID_diem").ToString()

                    ' Only saved rows (ID_diem above 0) whose Locked is 0 are deleted.
                    If ID_diem > 0 AndAlso dt.Rows(row)("Locked") = 0 Then
                        For idx As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                            If (clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(idx).Checked = True) Then
                                ID_tp = clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(idx).ID_thanh_phan
                                ' Only TP cells that hold a value are deleted, and only those
                                ' deletions set isDelete.
                                If dt.Rows(row)("TP" + ID_tp.ToString()).ToString() <> "" Then
                                    ' Here the term number is the TP combo's SelectedIndex plus
                                    ' one, so index 1 gives term 2.
                                    clsDiemCore.Delete_DiemThanhPhan(ID_diem, ID_tp, cmbLan_kiem_tra.SelectedValue, cmbLan_hoc.SelectedValue, cmbHoc_ky_TP.SelectedIndex + 1, cmbNam_hoc_TP.Text, gobjUser.UserName)
                                    dt.Rows(row)("TP" + ID_tp.ToString()) = DBNull.Value
                                    isDelete = True
                                End If
                            End If
                        Next

                        ' The DiemDanh and DiemKhongThi deletes run for every unlocked saved row,
                        ' even when it had no TP value to delete.
                        clsDiemCore.Delete_DiemDanh(ID_diem, cmbLan_hoc.SelectedValue, cmbHoc_ky_TP.SelectedIndex + 1, cmbNam_hoc_TP.Text)
                        dt.Rows(row)("So_tiet_nghi") = DBNull.Value
                        dt.Rows(row)("Thieu_bai_thuc_hanh") = False
                        dt.Rows(row)("Khong_thi_lan") = False
                        dt.Rows(row)("Ghi_chu") = DBNull.Value

                        clsDiemCore.Delete_DiemKhongThi(ID_diem, cmbLan_hoc.SelectedValue, cmbHoc_ky_TP.SelectedIndex + 1, cmbNam_hoc_TP.Text)
                        dt.Rows(row)("Khong_du_dieu_kien_thi") = DBNull.Value

                        HistoryInfo = HistoryInfo + dt.Rows(row)("Ma_sv").ToString() + "; "
                    End If
                Next
                ' If no TP value was deleted, the recalculation and reload are skipped and the
                ' failure message is shown, even when DiemDanh rows were deleted.
                If isDelete Then
                    ' A fresh DiemMonHoc with both update flags set is saved so that the values
                    ' derived from the deleted data are recalculated before the grid reloads.
                    clsDiemCore = New DiemMonHoc(Me.TreeViewLop.ID_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, dsID_lop, mdtDanhSachSinhVien, False)
                    clsDiemCore.Cap_nhat_dieu_kien_du_thi = True
                    clsDiemCore.Cap_nhat_diem_hoc_phan = True
                    clsDiemCore.Save_DiemThanhPhanVaDiemDanh()

                    Load_DanhSachDiem_ThanhPhan()
                    FormatDataView()
                    KhoaDuLieu()
                    SaveLog(LoaiSuKien.Xoa, HistoryInfo)
                    mdlMsg.Thongbao("Đã xoá điểm thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    mdlMsg.Thongbao("Bạn không xóa được điểm !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            gError = True
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the checked TP values of every shown row from the current TP term to a term picked in
    ''' frmHocKyNamHoc, then switches the TP combos to the new term.
    ''' </summary>
    Private Sub cmdChuyenHocKy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChuyenHocKy.Click
        Try
            Dim pFrm As frmHocKyNamHoc = New frmHocKyNamHoc()
            pFrm.ShowDialog()
            ' The picked term is checked after the dialog closes; a zero term or an empty year
            ' shows the hint message instead.
            If pFrm.Hoc_ky > 0 And pFrm.Nam_hoc <> "" Then
                If mdlMsg.Thongbao("Chắc chắn bạn muốn chuyển điểm đến học kỳ " + pFrm.Hoc_ky.ToString() + " năm học " + pFrm.Nam_hoc + " không?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                    Dim dv As DataView = grdViewDiem.DataSource
                    ' The source term, Lan_hoc and Lan_kiem_tra all come from combo indexes plus
                    ' one.
                    Dim Hoc_ky_begin As Integer = cmbHoc_ky_TP.SelectedIndex + 1
                    Dim Nam_hoc_begin As String = cmbNam_hoc_TP.Text
                    Dim Lan_hoc As Integer = cmbLan_hoc.SelectedIndex + 1
                    Dim Lan_kiem_tra As Integer = cmbLan_kiem_tra.SelectedIndex + 1
                    Dim Hoc_ky As Integer = pFrm.Hoc_ky
                    Dim Nam_hoc As String = pFrm.Nam_hoc
                    Dim Num_free As Integer = 0
                    Dim isAcced As Boolean = False
                    Dim HistoryInfo As String = "Chuyển học kỳ điểm thành phần từ học kỳ " + Hoc_ky_begin.ToString() + " năm học " + Nam_hoc_begin + " sang học kỳ " + Hoc_ky.ToString() + " năm học " + Nam_hoc
                    HistoryInfo = HistoryInfo + " hoc phần " + cmbID_mon.Text + " gồm những sinh viên sau: "
                    For row As Integer = 0 To dv.Count - 1
                        For idx As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                            If (clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(idx).Checked = True) Then
                                ' isAcced keeps only the result of the latest transfer call, so a
                                ' row is counted below when that call returned True.
                                isAcced = clsDiemCore.Chuyen_HocKyNamHocDiemThanhPhan(gobjUser.UserName, dv(row)("ID_diem"), clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(idx).ID_thanh_phan, Lan_kiem_tra, Lan_hoc, Hoc_ky_begin, Nam_hoc_begin, Hoc_ky, Nam_hoc)
                                HistoryInfo = HistoryInfo + dv(row)("Ma_sv").ToString() + "; "
                            End If
                        Next
                        ' Num_free is the number shown in the success message.
                        If isAcced Then Num_free = Num_free + 1
                    Next

                    ' Term 2 selects index 1; with Loader True this fires
                    ' cmbMonHoc_SelectedIndexChanged, which reloads the grid under the new term.
                    cmbHoc_ky_TP.SelectedIndex = Hoc_ky - 1
                    cmbNam_hoc_TP.Text = Nam_hoc
                    SaveLog(LoaiSuKien.Sua, HistoryInfo)
                    mdlMsg.Thongbao("Đã chuyển học kỳ, năm học cho " + Num_free.ToString() + " sinh viên thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                mdlMsg.Thongbao("Bạn hãy chọn học kỳ, năm học để chuyển !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            gError = True
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows frmThayDoiThanhPhan over clsDiemCore.DanhSachThanhPhan and copies the rows back into
    ''' ThanhPhanDiem; when any entry changed, the grid columns and locks are rebuilt.
    ''' </summary>
    Private Sub cmdThanh_phan_diem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThanh_phan_diem.Click
        Try
            Dim pFrm As frmThayDoiThanhPhan = New frmThayDoiThanhPhan()
            Dim blnEditTP As Boolean = False

            Dim dt As DataTable = clsDiemCore.DanhSachThanhPhan
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                pFrm.ShowDialog(dt)

                ' A Tag of 1 is the dialog's signal that the changes were accepted; any other
                ' value leaves everything unchanged.
                If pFrm.Tag = 1 Then
                    Dim dataView As DataView = CType(grdViewDiem.DataSource, DataView)
                    ' An empty grid leaves ThanhPhanDiem unchanged even after the dialog was
                    ' accepted.
                    If dataView.Count = 0 Then Exit Sub

                    'Cap nhat thanh phan chon
                    dt = pFrm.grdViewTP.DataSource.Table
                    Dim objTP As ThanhPhanDiem
                    Dim objTP_SaveDB As ThanhPhanDiem
                    For row As Integer = 0 To dt.Rows.Count - 1
                        objTP = New ThanhPhanDiem()
                        objTP.Checked = CBool(dt.Rows(row)("Chon"))
                        objTP.ID_thanh_phan = CInt(dt.Rows(row)("ID_thanh_phan"))
                        objTP.STT = CInt(dt.Rows(row)("STT"))
                        objTP.Ky_hieu = CType(dt.Rows(row)("Ky_hieu"), String)
                        objTP.Ten_thanh_phan = CType(dt.Rows(row)("Ten_thanh_phan"), String)
                        objTP.Ty_le = CDbl(dt.Rows(row)("Ty_le"))
                        objTP.Chuyen_can = CType(dt.Rows(row)("Chuyen_can"), Boolean)
                        objTP.Nhom_thanh_phan = CInt(dt.Rows(row)("Nhom_thanh_phan"))
                        objTP.Ty_le_nhom = CDbl(dt.Rows(row)("Ty_le_nhom"))

                        ' Rows whose ID_thanh_phan is not found by Tim_idx are ignored, so the
                        ' dialog can only change existing entries.
                        Dim idx_TP As Integer = clsDiemCore.ThanhPhanDiem.Tim_idx(objTP.ID_thanh_phan)
                        If idx_TP >= 0 Then
                            objTP_SaveDB = clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(idx_TP)
                            ' An entry is replaced, and flagged Edited, only when Ty_le,
                            ' Nhom_thanh_phan, Ty_le_nhom or Checked differ from the current
                            ' object.
                            If (objTP_SaveDB.Ty_le <> objTP.Ty_le) Or (objTP_SaveDB.Nhom_thanh_phan <> objTP.Nhom_thanh_phan) Or (objTP_SaveDB.Ty_le_nhom <> objTP.Ty_le_nhom) Or (objTP.Checked <> objTP_SaveDB.Checked) Then
                                blnEditTP = True
                                objTP.Edited = True
                                clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(idx_TP) = objTP
                                ' A newly checked entry needs a matching "TP" column in the table
                                ' before FormatDataView binds a grid column to it.
                                If Not dataView.Table.Columns.Contains("TP" + objTP_SaveDB.ID_thanh_phan.ToString()) Then
                                    dataView.Table.Columns.Add("TP" + objTP_SaveDB.ID_thanh_phan.ToString())
                                End If
                            End If
                            objTP_SaveDB = Nothing
                        End If
                    Next
                    ' AcceptChanges resets every row state; the rows edited in the grid and not yet
                    ' saved are marked Modified again, so cmdSave_Click still writes them.
                    Dim drSua() As DataRow = dataView.Table.Select("", "", DataViewRowState.ModifiedCurrent)
                    dataView.Table.AcceptChanges()
                    For Each dr As DataRow In drSua
                        dr.SetModified()
                    Next
                    ' FormatDataView clears the per-cell locks, so KhoaDuLieu has to follow it.
                    If blnEditTP Then
                        FormatDataView()
                        KhoaDuLieu()
                    End If
                End If
            Else
                mdlMsg.Thongbao("Bạn phải chọn học phần để xác định các thành phần cho học phần")
            End If
        Catch ex As Exception
            gError = True
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Locks the stored values of every ThanhPhanDiem entry, checked or not, for each row that has
    ''' an ID_diem and status_edit True, then reloads when at least one lock call was made.
    ''' </summary>
    Private Sub cmdLocked_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLock.Click
        Try
            Dim isLock As Boolean = False

            Dim dt As DataTable = grdViewDiem.DataSource.table
            For row As Integer = 0 To dt.Rows.Count - 1
                If Not dt.Rows(row)("ID_diem").ToString() = "" And dt.Rows(row)("status_edit") = True Then
                    For idx As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                        ' The term is passed as cmbHoc_ky_TP.SelectedValue together with the
                        ' current Lan_kiem_tra and Lan_hoc combo values.
                        clsDiemCore.Locked_DiemThanhPhan(dt.Rows(row)("ID_diem"), clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(idx).ID_thanh_phan, cmbLan_kiem_tra.SelectedValue, cmbLan_hoc.SelectedValue, cmbHoc_ky_TP.SelectedValue, cmbNam_hoc_TP.Text, True)
                        isLock = True
                    Next
                End If
            Next

            If isLock Then
                cmbMonHoc_SelectedIndexChanged(sender, e)
                mdlMsg.Thongbao("Đã khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                mdlMsg.Thongbao("Không có dữ liệu thay đổi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            gError = True
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Unlocks every entry of every row that has an ID_diem, without the status_edit condition used
    ''' when locking.
    ''' </summary>
    Private Sub cmdUnLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnLock.Click
        Try
            Dim isLock As Boolean = False

            Dim dt As DataTable = grdViewDiem.DataSource.table
            For row As Integer = 0 To dt.Rows.Count - 1
                If Not dt.Rows(row)("ID_diem").ToString() = "" Then
                    For idx As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                        clsDiemCore.Locked_DiemThanhPhan(dt.Rows(row)("ID_diem"), clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(idx).ID_thanh_phan, cmbLan_kiem_tra.SelectedValue, cmbLan_hoc.SelectedValue, cmbHoc_ky_TP.SelectedValue, cmbNam_hoc_TP.Text, False)
                        isLock = True
                    Next
                End If
            Next

            If isLock Then
                cmbMonHoc_SelectedIndexChanged(sender, e)
                mdlMsg.Thongbao("Đã mở khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                mdlMsg.Thongbao("Không có dữ liệu thay đổi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            gError = True
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the report fields with Add_ThongTin_MonHoc and opens the BangDiemQuaTrinhMacDinh
    ''' template over the bound view, so the current filter and sort carry into the report.
    ''' </summary>
    Private Sub cmdPrint_Diem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintBangDiemQuaTrinhCoDinh.Click
        Try
            Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)

            Dim Title As String = "BẢNG ĐIỂM QUÁ TRÌNH "
            Dim SubTitle As String = "Lần học: " & cmbLan_hoc.SelectedValue & " Học kỳ: " + cmbHoc_ky_TP.SelectedValue.ToString() + " - Năm học: " + cmbNam_hoc_TP.Text
            Dim SubTitle1 As String = "Học phần: " + cmbID_mon.Text.ToUpper() + "-" + Me.TreeViewLop.Tieu_de.ToUpper()
            Add_ThongTin_MonHoc(dv)
            Dim pFrm As frmReportView = New frmReportView
            pFrm.ShowDialog("BangDiemQuaTrinhMacDinh", dv, Title, SubTitle, SubTitle1)
        Catch ex As Exception
            gError = True
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Builds the BangDiemQuaTrinhBienDong layout into C1Report1 from the bound view and the list
    ''' of checked entries, then shows that report.
    ''' </summary>
    Private Sub cmdPrintBangDiemQuaTrinhBienDon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintBangDiemQuaTrinhBienDon.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not (grdViewDiem.DataSource Is Nothing) Then

                Dim Title As String = "BẢNG ĐIỂM QUÁ TRÌNH"
                Dim SubTitle As String = "Lần học: " + cmbLan_hoc.SelectedValue.ToString() + " Học kỳ: " + cmbHoc_ky_TP.SelectedValue.ToString() + " - Năm học: " + cmbNam_hoc_TP.Text
                Dim SubTitle1 As String = "Học phần: " + cmbID_mon.Text.ToUpper() + " - Lớp: " + Me.TreeViewLop.Tieu_de.ToUpper()

                ' Unlike the templates fed by Add_ThongTin_MonHoc, this report takes its TP column
                ' list from DanhSachThanhPhanChon.
                Dim dtTP As DataTable = clsDiemCore.DanhSachThanhPhanChon()
                Dim dvDiem As DataView = CType(grdViewDiem.DataSource, DataView)
                mdlBaoCaoTongHop.TaoBaoCaoBangDiemQuaTrinhBienDong(C1Report1, "BangDiemQuaTrinhBienDong", dvDiem, Title, SubTitle, SubTitle1, dtTP)
                Dim pFrm As frmReportView = New frmReportView
                pFrm.mReportName = "BangDiemQuaTrinhBienDong"
                pFrm.ShowDialog(C1Report1)
            Else
                mdlMsg.Thongbao("Không có dữ liệu để in, Bạn phải chọn học phần")
            End If
        Catch ex As Exception
            gError = True
            mdlMsg.Thongbao(ex.Message)
        End Try
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Prints the DanhSachSinhVienKhongDuDieuKienDuThi template from the bound view after the
    ''' report fields are filled.
    ''' </summary>
    Private Sub cmdPrintBangDiemQuaTrinhCoDinhMau2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintBangDiemQuaTrinhCoDinhMau2.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The inner Catch is empty, so report errors here give no message and do not set
            ' gError, and the cursor is reset either way.
            Try
                Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)

                Dim Title As String = "DANH SÁCH KHÔNG ĐỦ ĐIỀU KIỆN DỰ THI KẾT THÚC HỌC PHẦN"
                Dim SubTitle As String = "Lần học: " + cmbLan_hoc.SelectedValue.ToString() + " Học kỳ: " + cmbHoc_ky_TP.SelectedValue.ToString() + " - Năm học: " + cmbNam_hoc_TP.Text
                Dim SubTitle1 As String = "Học phần: " + cmbID_mon.Text.ToUpper() + "-" + Me.TreeViewLop.Tieu_de.ToUpper()

                Add_ThongTin_MonHoc(dv)
                Dim pFrm As frmReportView = New frmReportView
                pFrm.ShowDialog("DanhSachSinhVienKhongDuDieuKienDuThi", dv, Title, SubTitle, SubTitle1)
            Catch ex As Exception

            End Try

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            gError = True
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the BangDiemQuaTrinhMacDinhTrungCap template from a copy of the whole table.
    ''' </summary>
    Private Sub cmdPrintBangDiemQuaTrinhCoDinhMau3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintBangDiemQuaTrinhCoDinhMau3.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)
            Add_ThongTin_MonHoc(dv)
            ' The copy is taken after Add_ThongTin_MonHoc, so it carries the report fields but not
            ' the view's filter or sort.
            Dim dt As DataTable = dv.Table.Copy()

            Dim Title As String = "BẢNG ĐIỂM QUÁ TRÌNH "
            Dim SubTitle As String = "Lần học: " & cmbLan_hoc.SelectedValue & " Học kỳ: " + cmbHoc_ky_TP.SelectedValue.ToString() + " - Năm học: " + cmbNam_hoc_TP.Text
            Dim SubTitle1 As String = "Học phần: " + cmbID_mon.Text.ToUpper() + "-" + Me.TreeViewLop.Tieu_de.ToUpper()

            Dim pFrm As frmReportView = New frmReportView
            pFrm.ShowDialog("BangDiemQuaTrinhMacDinhTrungCap", dt, Title, SubTitle, SubTitle1)
        Catch ex As Exception
            gError = True
            mdlMsg.Thongbao(ex.Message)
        End Try
        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Builds BangDiemQuaTrinhNhomThanhPhan into C1Report1 from the whole table, with So_hoc_trinh
    ''' for the selected subject read from a filtered copy of dtMon.
    ''' </summary>
    Private Sub cmdPrintBangDiemNhom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintBangDiemNhom.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not (grdViewDiem.DataSource Is Nothing) Then
                Dim dt As DataTable = grdViewDiem.DataSource.table
                Dim MonHoc As DataTable = dtMon.Copy()
                MonHoc.DefaultView.RowFilter = "ID_mon=" & cmbID_mon.SelectedValue
                Dim SoHocTrinh As Double = 0
                ' When no subject matches, SoHocTrinh stays 0 and is printed as 0.
                If MonHoc.DefaultView.Count > 0 Then
                    SoHocTrinh = MonHoc.DefaultView(0)("So_hoc_trinh")
                End If


                Dim Title As String = "BẢNG TỔNG HỢP ĐIỂM TBC HỌC PHẦN"
                Dim SubTitle As String = "Lần học: " + cmbLan_hoc.SelectedValue.ToString() + " Học kỳ: " + cmbHoc_ky_TP.SelectedValue.ToString() + " - Năm học: " + cmbNam_hoc_TP.Text
                SubTitle = "Học kỳ: " + cmbHoc_ky_TP.SelectedValue.ToString() + " - Năm học: " + cmbNam_hoc_TP.Text
                Dim SubTitle1 As String = "Học phần: " + cmbID_mon.Text.ToUpper() + " ĐVHT: " + SoHocTrinh.ToString() + " - Lớp: " + Me.TreeViewLop.Tieu_de.ToUpper()

                Dim dtTP As DataTable = clsDiemCore.DanhSachThanhPhanChon()
                mdlBaoCaoTongHop.TaoBaoCao_BangDiemQuaTrinhNhomThanhPhan(C1Report1, "BangDiemQuaTrinhNhomThanhPhan", dt, Title, SubTitle, SubTitle1, dtTP)
                Dim pFrm As frmReportView = New frmReportView
                pFrm.mReportName = "BangDiemQuaTrinhNhomThanhPhan"
                pFrm.ShowDialog(C1Report1)
            Else
                mdlMsg.Thongbao("Không có dữ liệu để in, Bạn phải chọn học phần", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            gError = True
            mdlMsg.Thongbao(ex.Message)
        End Try
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Prints BangDiemDanhTrenLop from the bound view without calling Add_ThongTin_MonHoc, so only
    ''' the titles carry the subject and term.
    ''' </summary>
    Private Sub cmdPrintBangDiemDanhTrenLop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintBangDiemDanhTrenLop.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)
            Dim Title As String = "DANH SÁCH THEO DÕI CHUYÊN CẦN"
            Dim SubTitle As String = Me.TreeViewLop.Tieu_de_KhoaHoc + " - Lớp: " + Me.TreeViewLop.Ten_Lop
            Dim SubTitle1 As String = "Học phần: " + cmbID_mon.Text + " Lần học: " + cmbLan_hoc.SelectedValue.ToString() + " Học kỳ:" + cmbHoc_ky_TP.Text + " - Năm học:" + cmbNam_hoc_TP.Text

            Dim pFrm As frmReportView = New frmReportView
            pFrm.ShowDialog("BangDiemDanhTrenLop", dv, Title, SubTitle, SubTitle1)
        Catch ex As Exception
            gError = True
            mdlMsg.Thongbao(ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fills the report fields and prints DanhSachThiTheoLopHanhChinh from the bound view.
    ''' </summary>
    Private Sub cmdPrintDanhSachThi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintDanhSachThi.Click
        Try
            Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)

            Dim Title As String = "BẢNG ĐIỂM QUÁ TRÌNH "
            Dim SubTitle As String = "Lần học: " & cmbLan_hoc.SelectedValue & " Học kỳ: " + cmbHoc_ky_TP.SelectedValue.ToString() + " - Năm học: " + cmbNam_hoc_TP.Text
            Dim SubTitle1 As String = "Học phần: " + cmbID_mon.Text.ToUpper() + "-" + Me.TreeViewLop.Tieu_de.ToUpper()
            Add_ThongTin_MonHoc(dv)
            Dim pFrm As frmReportView = New frmReportView
            pFrm.ShowDialog("DanhSachThiTheoLopHanhChinh", dv, Title, SubTitle, SubTitle1)
        Catch ex As Exception
            gError = True
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Exports the grid as it is displayed: title cells go in A1 to A4 and the grid starts at row
    ''' 5, column 1.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim pExcel As ExportToExcel = New ExportToExcel()
            Dim pArr As ArrayList = New ArrayList()
            pArr.Add(New Xls_title("A1", "A1", "BẢNG ĐIỂM QUÁ TRÌNH", New System.Drawing.Font("Times New Roman", 14, FontStyle.Bold), Color.Black))
            pArr.Add(New Xls_title("A2", "A2", "Học kỳ : " + cmbHoc_ky.Text + " Năm học : " + cmbNam_hoc.Text, New System.Drawing.Font("Times New Roman", 12, FontStyle.Regular), Color.Black))
            pArr.Add(New Xls_title("A3", "A3", Me.TreeViewLop.Tieu_de.Trim(), New System.Drawing.Font("Times New Roman", 12, FontStyle.Regular), Color.Black))
            pArr.Add(New Xls_title("A4", "A4", "Học phần: " + cmbID_mon.Text, New System.Drawing.Font("Times New Roman", 12, FontStyle.Regular), Color.Black))

            pExcel.ExportFromDataGridViewToExcel(grdViewDiem, pArr, 5, 1, "Times New Roman", 12)
        Catch ex As Exception
            gError = True
            mdlMsg.Thongbao(ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Offers to save unsaved edits before closing; the form closes whatever the answer is.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        If DataChange Then
            Check_DanhSachDiem_ThanhPhan_Thaydoi()
        End If
        Me.Close()
    End Sub
#End Region

End Class

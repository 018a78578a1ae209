' Shows the scores of one exam bag for a subject and lets the user lock or unlock the exam scores
' of ticked students. Choosing a tree node, or another study attempt in the combo, copies the exam
' context into the m fields, fetches the bag's student list, builds a DiemMonHoc score object and
' binds its sorted DataView to grdViewDiem. FormatDataView then rebuilds the columns from that
' object's score components and regulation settings. The display combo applies a row filter, and
' KhoaDuLieu marks each row's lock state with read-only cells and an icon. The lock and unlock
' buttons write the flag for each qualifying ticked row, then repeat the whole load so the grid
' shows the stored state.
Imports GarviLin.BLL.Business
Imports GarviLin.MarkCore.Business
Imports GarviLin.MarkCore.Entity
Imports C1.C1Report
Imports GarviLin.Catalogue.Core

Public Class frmKhoaDiemHocPhanDotThi

#Region "Khai bao bien"

    ''' <summary>
    ''' Recreated on every tree selection for the selected exam ID. It supplies the student list of
    ''' the chosen bag.
    ''' </summary>
    Private clsTCThi As TochucThi_BLL
    ''' <summary>
    ''' Stays False until the Load handler finishes. While it is False, the tree, study-attempt and
    ''' display handlers do nothing, so the SelectedIndex changes made in LoadComboBox do not start
    ''' a load against an empty context.
    ''' </summary>
    Private Loader As Boolean = False
    ''' <summary>
    ''' The exam context fields from here down to mTui_so are copied from the tree on each
    ''' selection. The study-attempt handler and the lock and unlock calls reuse them, so they must
    ''' stay matched to the bound grid.
    ''' </summary>
    Private mHoc_ky As Integer = 0
    Private mNam_hoc As String = ""
    Private mID_thi As Integer = 0
    Private mLan_thi As Integer = 0
    Private mLan_hoc As Integer = 0
    Private mID_he As Integer = 0
    Private mID_mon As Integer = 0
    Private mTui_so As Integer = 0
    ''' <summary>
    ''' Starts as an empty DiemMonHoc and is replaced on every reload. FormatDataView reads its
    ''' ThanhPhanDiem and QuyChe, so it must be rebuilt before the columns are rebuilt.
    ''' </summary>
    Private clsDiemCore As New DiemMonHoc
    Private DataChange As Boolean = False
    ''' <summary>
    ''' Kept after a tree selection so that changing the study attempt can rebuild the scores
    ''' without fetching the students again. It starts empty, so a study-attempt change before any
    ''' selection only clears the grid.
    ''' </summary>
    Private mdtDanhSachSinhVien As New DataTable
    ''' <summary>
    ''' A single menu item reused across rebuilds. AddContextMenu sets its text and attaches it to a
    ''' new strip each time the columns are recreated.
    ''' </summary>
    Private WithEvents toolStripItem1 As New ToolStripMenuItem

    Private mouseLocation As System.Windows.Forms.DataGridViewCellEventArgs
#End Region

#Region "Cac ham xu ly"

    ''' <summary>
    ''' Runs while Loader is still False, so selecting the first entries here does not trigger the
    ''' load handlers. add_Lanhoc fills the study-attempt list.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            add_Lanhoc(cmbLan_hoc)
            cmbLan_hoc.SelectedIndex = 0
            cmbHien_thi.SelectedIndex = 0
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Needs the TBCMH column to exist, so it is called at the end of FormatDataView. A new strip
    ''' is created on each call because Columns.Clear discards the column that held the previous
    ''' one.
    ''' </summary>
    Private Sub AddContextMenu()
        toolStripItem1.Text = "Công thức tính TBCHP"
        Dim imageContextMenu As New ContextMenuStrip
        grdViewDiem.Columns("TBCMH").ContextMenuStrip = imageContextMenu
        grdViewDiem.Columns("TBCMH").ContextMenuStrip.Items.Add(toolStripItem1)
    End Sub

    ''' <summary>
    ''' Rebuilds every grid column from scratch. The order of the Add calls sets the display order:
    ''' lock icon, identity fields, one column per checked score component, averages and exam
    ''' scores, the course average, optional letter and number grades, the note combo, and then
    ''' hidden bound columns. The column Names are looked up by KhoaDuLieu and AddContextMenu, so
    ''' renaming one breaks those lookups. DataPropertyName must match the columns of the view
    ''' returned by Load_DanhSachDiemThi.
    ''' </summary>
    Private Sub FormatDataView(ByVal dtKyHieuDiem As DataTable)
        Try
            grdViewDiem.AllowUserToOrderColumns = False
            ' The method runs on every reload, so without this clear each load would add a second
            ' copy of every column.
            grdViewDiem.Columns.Clear()

            ' This column is unbound. KhoaDuLieu fills its cells with the lock, edit or add image
            ' after binding.
            Dim imgLock As New DataGridViewImageColumn
            With imgLock
                .Name = "imgLock"
                .HeaderText = "Khóa"
                .Width = 45
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(imgLock)
            'Ma sinh vien
            Dim Ma_sv As New DataGridViewTextBoxColumn
            With Ma_sv
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã sinh viên"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .Visible = False
            End With
            grdViewDiem.Columns.Add(Ma_sv)

            'So phach
            Dim So_phach As New DataGridViewTextBoxColumn
            With So_phach
                .Name = "So_phach"
                .DataPropertyName = "So_phach"
                .HeaderText = "Số phách"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .Visible = True
            End With
            grdViewDiem.Columns.Add(So_phach)

            'Ho ten
            Dim Ho_ten As New DataGridViewTextBoxColumn
            With Ho_ten
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 150
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .Visible = False
            End With
            grdViewDiem.Columns.Add(Ho_ten)
            'Ngay sinh
            Dim Ngay_sinh As New DataGridViewTextBoxColumn
            With Ngay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .Visible = False
            End With
            grdViewDiem.Columns.Add(Ngay_sinh)

            Dim KhongDuDKThi As New DataGridViewTextBoxColumn
            With KhongDuDKThi
                .Name = "KhongDuDKThi"
                .DataPropertyName = "KhongDuDKThi"
                .HeaderText = "K.đủ đk thi"
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .Visible = False
            End With
            grdViewDiem.Columns.Add(KhongDuDKThi)

            '**************************************************
            Dim ty_le_diem_qt As Integer = 0
            Dim nhom_qt As Integer = -1
            For i As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                ' Only checked components get a column. Its name is "TP" plus the component ID,
                ' which must match the column name in the bound view.
                If clsDiemCore.ThanhPhanDiem(i).Checked = True Then
                    'Diem_tp10
                    Dim TP10 As New DataGridViewTextBoxColumn
                    With TP10
                        .Name = "TP" + clsDiemCore.ThanhPhanDiem(i).ID_thanh_phan.ToString
                        .DataPropertyName = "TP" + clsDiemCore.ThanhPhanDiem(i).ID_thanh_phan.ToString
                        ' When component ratios are off (value 0), the header shows the group
                        ' weight Ty_le_nhom and weights are counted once per group. Otherwise the
                        ' header shows the component's own Ty_le.
                        If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                            .HeaderText = clsDiemCore.ThanhPhanDiem(i).Ky_hieu + " (" + clsDiemCore.ThanhPhanDiem(i).Ty_le_nhom.ToString + ")"
                            ' A non-practical component always adds to the coursework weight. A
                            ' practical component adds to it only when the subject is not a
                            ' combined theory and practice subject.
                            If clsDiemCore.ThanhPhanDiem(i).Thuc_hanh = False Then 'Neu ko la diem thuc hanh
                                If nhom_qt <> clsDiemCore.ThanhPhanDiem(i).Nhom_thanh_phan Then
                                    ty_le_diem_qt = ty_le_diem_qt + clsDiemCore.ThanhPhanDiem(i).Ty_le_nhom
                                End If
                                nhom_qt = clsDiemCore.ThanhPhanDiem(i).Nhom_thanh_phan
                                .ToolTipText = clsDiemCore.ThanhPhanDiem(i).Ten_thanh_phan
                            ElseIf clsDiemCore.ThanhPhanDiem(i).Thuc_hanh = True And clsDiemCore.Mon_ly_thuyet_thuc_hanh = False Then
                                If nhom_qt <> clsDiemCore.ThanhPhanDiem(i).Nhom_thanh_phan Then
                                    ty_le_diem_qt = ty_le_diem_qt + clsDiemCore.ThanhPhanDiem(i).Ty_le_nhom
                                End If
                                nhom_qt = clsDiemCore.ThanhPhanDiem(i).Nhom_thanh_phan
                                .ToolTipText = clsDiemCore.ThanhPhanDiem(i).Ten_thanh_phan
                            Else
                                'Neu la diem thi lt + th thi ko cong don ty trong
                                .ToolTipText = clsDiemCore.ThanhPhanDiem(i).Ten_thanh_phan
                            End If
                        Else
                            ' In this mode every non-practical component's Ty_le is added with no
                            ' group check. The exam header uses Thi_he_so in this mode, so the sum
                            ' is read only when ratios are off.
                            .HeaderText = clsDiemCore.ThanhPhanDiem(i).Ky_hieu + " (" + clsDiemCore.ThanhPhanDiem(i).Ty_le.ToString + ")"
                            If clsDiemCore.ThanhPhanDiem(i).Thuc_hanh = False Then 'Neu ko la diem thuc hanh
                                ty_le_diem_qt = ty_le_diem_qt + clsDiemCore.ThanhPhanDiem(i).Ty_le
                            End If
                            .ToolTipText = clsDiemCore.ThanhPhanDiem(i).Ten_thanh_phan
                        End If

                        .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                        .Width = 40
                        ' The decimal count comes from the regulation. For example,
                        ' ThanhPhan_lam_tron = 1 gives format "N1", and a score of 8 shows as 8.0
                        ' with the current culture's separator.
                        .DefaultCellStyle.Format = "N" + clsDiemCore.QuyChe.ThanhPhan_lam_tron.ToString
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True
                        .SortMode = DataGridViewColumnSortMode.NotSortable
                        .Visible = False
                    End With
                    grdViewDiem.Columns.Add(TP10)
                End If
            Next


            'TBCBP
            Dim TBCBP As New DataGridViewTextBoxColumn
            With TBCBP
                .Name = "TBCBP"
                .DataPropertyName = "TBCBP"
                .HeaderText = "TBCBP"
                .Width = 60
                .DefaultCellStyle.Format = "N" + clsDiemCore.QuyChe.TBCBP_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                    .Visible = False
                Else
                    .Visible = True
                End If
                If clsDiemCore.Mon_thuc_hanh = True Or clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Or (clsDiemCore.Mon_ly_thuyet_thuc_hanh = True And clsDiemCore.QuyChe.Tinh_TBC_diem_thi_LT_TH = 0) Then
                    .Visible = False
                Else
                    .Visible = True
                End If
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .Visible = False
            End With
            grdViewDiem.Columns.Add(TBCBP)

            'Diem Thi TH
            Dim Diem_thuc_hanh As New DataGridViewTextBoxColumn
            ' Practical exam score. It is shown only for combined theory and practice subjects.
            ' Per-row locking in KhoaDuLieu also sets its cells read-only.
            With Diem_thuc_hanh
                .Name = "Diem_thuc_hanh"
                .DataPropertyName = "Diem_thuc_hanh"
                .HeaderText = "Thi TH"
                .Width = 50
                .DefaultCellStyle.Format = "N" + clsDiemCore.QuyChe.Thi_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
                If clsDiemCore.Mon_ly_thuyet_thuc_hanh = True Then
                    .Visible = True
                Else
                    .Visible = False
                End If
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Diem_thuc_hanh)

            'Diem Thi LT
            Dim Diem_thi As New DataGridViewTextBoxColumn
            With Diem_thi
                .Name = "Diem_thi"
                .DataPropertyName = "Diem_thi"
                ' The header depends on the subject type. A combined subject shows "Thi LT". A
                ' practical-only subject hides the column. Any other subject shows its weight:
                ' with ratios off this is 100 minus the coursework sum, so 50 gives "Thi (50)";
                ' otherwise it is the regulation's Thi_he_so.
                If clsDiemCore.Mon_ly_thuyet_thuc_hanh = True Then
                    .HeaderText = "Thi LT"
                ElseIf clsDiemCore.Mon_thuc_hanh = True Then
                    .Visible = False
                Else
                    If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                        .HeaderText = "Thi (" + (100 - ty_le_diem_qt).ToString + ")"
                    Else
                        .HeaderText = "Thi (" + clsDiemCore.QuyChe.Thi_he_so.ToString + ")"
                    End If
                    .Visible = True
                End If
                ' This column is not set read-only here. Rows KhoaDuLieu finds locked get
                ' read-only cells one by one.
                .Width = 50
                .DefaultCellStyle.Format = "N" + clsDiemCore.QuyChe.Thi_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Diem_thi)

            Dim TB_diem_thi As New DataGridViewTextBoxColumn
            With TB_diem_thi
                .Name = "TB_diem_thi"
                .DataPropertyName = "TB_diem_thi"
                .HeaderText = "TB điểm thi"
                .Width = 60
                .DefaultCellStyle.Format = "N" + clsDiemCore.QuyChe.TBCBP_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                ' Average of the theory and practical exam scores. It is shown only for combined
                ' subjects whose regulation sets Tinh_TBC_diem_thi_LT_TH to 1.
                If clsDiemCore.Mon_ly_thuyet_thuc_hanh = False Then
                    .Visible = False
                Else
                    If clsDiemCore.QuyChe.Tinh_TBC_diem_thi_LT_TH = 1 Then
                        .Visible = True
                    Else
                        .Visible = False
                    End If
                End If
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(TB_diem_thi)

            'TBCMH
            Dim TBCMH As New DataGridViewTextBoxColumn
            ' Course average. cmdLock and cmdUnLock act only on rows where this value is
            ' non-empty, and AddContextMenu attaches its menu to this column by name.
            With TBCMH

                .Name = "TBCMH"
                .DataPropertyName = "TBCMH"
                .HeaderText = "TBC HP"
                .ToolTipText = "TBCMH"
                .Width = 50
                .DefaultCellStyle.Format = "N" + clsDiemCore.QuyChe.TBCHP_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(TBCMH)

            ' Letter and number grade columns exist only under these three regulations. Code that
            ' reads Diem_chu or Diem_so cells must first check that the column exists.
            If clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81 Then
                'Diem chu, diem so
                Dim Diem_chu As New DataGridViewTextBoxColumn
                With Diem_chu
                    .Name = "Diem_chu"
                    .DataPropertyName = "Diem_chu"
                    .HeaderText = "Điểm chữ"
                    .Width = 50
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                grdViewDiem.Columns.Add(Diem_chu)

                Dim Diem_so As New DataGridViewTextBoxColumn
                With Diem_so
                    .Name = "Diem_so"
                    .DataPropertyName = "Diem_so"
                    .HeaderText = "Điểm số"
                    .Width = 40
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                grdViewDiem.Columns.Add(Diem_so)
            End If

            'Ghi chu
            Dim Ghi_chu As New DataGridViewComboBoxColumn
            With Ghi_chu
                .Name = "Ghi_chu"
                .DataPropertyName = "Ghi_chu"
                .HeaderText = "Ghi chú"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .MaxDropDownItems = 20
                .FlatStyle = FlatStyle.Standard
                .DropDownWidth = 80
                .DataSource = dtKyHieuDiem
                .ValueMember = "Ky_hieu"
                .DisplayMember = "Ky_hieu"
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Ghi_chu)

            'khoa diem
            Dim Khoa As New DataGridViewTextBoxColumn
            ' Hidden lock flag for the whole row. KhoaDuLieu reads it first to decide whether the
            ' row is fully locked.
            With Khoa
                .Name = "Locked"
                .DataPropertyName = "Locked"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Khoa)

            Dim cotTrangThaiSua As New DataGridViewTextBoxColumn
            ' Hidden edit flag. For a row that is not locked, KhoaDuLieu shows the Edit image when
            ' it is true and the Add image otherwise.
            With cotTrangThaiSua
                .Name = "status_edit"
                .DataPropertyName = "status_edit"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(cotTrangThaiSua)

            Dim cotCongThucTinhToan As New DataGridViewTextBoxColumn
            ' This column and the next one are hidden but stay bound, so the view's formula and
            ' calculation-data fields remain in the grid rows.
            With cotCongThucTinhToan
                .Name = "Cong_thuc_tinh_diem"
                .DataPropertyName = "Cong_thuc_tinh_diem"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(cotCongThucTinhToan)

            Dim cotDuLieuTinhDiem As New DataGridViewTextBoxColumn
            With cotDuLieuTinhDiem
                .Name = "Du_lieu_tinh_diem"
                .DataPropertyName = "Du_lieu_tinh_diem"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(cotDuLieuTinhDiem)

            AddContextMenu()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the lock state of each grid row. A row counts as fully locked when its Locked cell is
    ''' true, when a non-combined subject has Locked_diem_thi, or when a combined subject has both
    ''' Locked_diem_thi and Locked_diem_thuc_hanh. A fully locked row gets read-only exam, practical
    ''' and note cells and the Locked image. Any other row gets only its locked parts made
    ''' read-only, plus the Edit or Add image. These settings live on grid rows, so the method is
    ''' run again after each reload and filter change.
    ''' </summary>
    Private Sub KhoaDuLieu()
        Try
            Dim dv As DataView = grdViewDiem.DataSource
            Dim SoKhoa As Integer = 0
            For i As Integer = 0 To grdViewDiem.RowCount - 1
                If grdViewDiem.Rows(i).Cells("Locked").Value = True Then
                    SoKhoa += 1
                    grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True
                    Dim Lock As New DataGridViewImageCell
                    Lock.Value = My.Resources.Locked
                    Lock.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(i).Cells("imgLock").Value = Lock.Value
                Else
                    ' dv(i) is read by grid row index. This relies on grid row i being view
                    ' row i, which holds because the grid is bound to this same DataView and
                    ' user-added rows are disabled.
                    If clsDiemCore.Mon_ly_thuyet_thuc_hanh = False And dv(i)("Locked_diem_thi") = True Then
                        SoKhoa += 1
                        grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                        grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                        grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True
                        Dim Lock As New DataGridViewImageCell
                        Lock.Value = My.Resources.Locked
                        Lock.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdViewDiem.Rows(i).Cells("imgLock").Value = Lock.Value
                    ElseIf clsDiemCore.Mon_ly_thuyet_thuc_hanh = True And dv(i)("Locked_diem_thi") = True And dv(i)("Locked_diem_thuc_hanh") = True Then
                        SoKhoa += 1
                        grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                        grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                        grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True
                        Dim Lock As New DataGridViewImageCell
                        Lock.Value = My.Resources.Locked
                        Lock.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdViewDiem.Rows(i).Cells("imgLock").Value = Lock.Value
                    Else
                        ' Partial lock: each locked exam part is frozen on its own, so an unlocked
                        ' part stays editable.
                        If dv(i)("Locked_diem_thi") = True Then
                            grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                        End If
                        If dv(i)("Locked_diem_thuc_hanh") = True Then
                            grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                        End If

                        If CBool(grdViewDiem.Rows(i).Cells("status_edit").Value) Then
                            Dim Lock As New DataGridViewImageCell
                            Lock.Value = My.Resources.Edit
                            Lock.ImageLayout = DataGridViewImageCellLayout.Normal
                            grdViewDiem.Rows(i).Cells("imgLock").Value = Lock.Value
                        Else
                            Dim Lock As New DataGridViewImageCell
                            Lock.Value = My.Resources.Add
                            Lock.ImageLayout = DataGridViewImageCellLayout.Normal
                            grdViewDiem.Rows(i).Cells("imgLock").Value = Lock.Value
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Turns a numeric score string into Vietnamese words. Each digit is replaced by its word, each
    ''' "." becomes ", ", and the first letter is uppercased. Example: "8.5" becomes "tám.năm", then
    ''' "tám, năm", then "Tám, năm". An empty string is returned unchanged.
    ''' </summary>
    Function Diem_chu(ByVal str As String) As String
        Dim str_so(11) As String
        str_so(0) = "không"
        str_so(1) = "một"
        str_so(2) = "hai"
        str_so(3) = "ba"
        str_so(4) = "bốn"
        str_so(5) = "năm"
        str_so(6) = "sáu"
        str_so(7) = "bảy"
        str_so(8) = "tám"
        str_so(9) = "chín"
        str_so(10) = "mười"
        If str <> "" Then
            For i As Integer = 0 To 10
                str = Replace(str, i.ToString, str_so(i))
            Next
            str = Replace(str, ".", ", ")
            If str.Length >= 2 Then
                str = Mid(str, 1, 1).ToUpper & Mid(str, 2)
            End If
        End If
        Return str
    End Function

#End Region

#Region "Form laf coders"

    ''' <summary>
    ''' The order matters here. The combos are filled while Loader is False, the grid is set up, and
    ''' only then is Loader set True, so the load handlers run only after setup.
    ''' </summary>
    Private Sub frmKhoaDiemHocPhanDotThi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LoadComboBox()
            SetUpDataGridView(grdViewDiem)
            Loader = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the whole form with a linear gradient from gBgColor1 to gBgColor2 at 90 degrees. A new
    ''' brush is created and disposed on every paint.
    ''' </summary>
    Private Sub frmKhoaDiemHocPhanDotThi_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim bgRect As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim brush As Drawing.Brush
        brush = New Drawing.Drawing2D.LinearGradientBrush(bgRect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        brush.Dispose()
    End Sub

#End Region

#Region "Cac su kien xu ly"


    ''' <summary>
    ''' Loads the selected bag. It copies the tree context and fetches the bag's students. When
    ''' there are students and a subject, it builds the score object, binds its view sorted by
    ''' STT_ds_thi, rebuilds the columns with the note symbols, applies the display filter and marks
    ''' the locks. Binding must come before the filter call, because that handler reads DataSource.
    ''' The lock and unlock buttons also call this method to refresh the grid.
    ''' </summary>
    Private Sub trvPhongThi_Select() Handles trvPhongThi.TreeNodeSelected_
        Try
            If Loader = True Then
                ' A tree node with no bag number clears the grid instead of loading.
                If trvPhongThi.Tui_so <> "" Then
                    DataChange = False
                    mID_he = trvPhongThi.ID_he
                    mID_mon = trvPhongThi.ID_mon
                    mHoc_ky = trvPhongThi.Hoc_ky
                    mNam_hoc = trvPhongThi.Nam_hoc
                    mLan_hoc = cmbLan_hoc.SelectedValue
                    mLan_thi = trvPhongThi.Lan_thi
                    mID_thi = trvPhongThi.ID_thi
                    mTui_so = trvPhongThi.Tui_so
                    Dim dt As New DataTable
                    ' LẤY DANH SÁCH SINH VIÊN ĐÃ GHI PHÂN THI 
                    clsTCThi = New GarviLin.BLL.Business.TochucThi_BLL(mID_thi, False, 0)
                    mdtDanhSachSinhVien = clsTCThi.DanhSachSinhVienTheoTuiThi(mID_thi, mTui_so, 0)
                    ' Both a non-empty student list and a subject ID are needed. Otherwise the
                    ' grid is unbound, and later actions that read DataSource find Nothing.
                    If mdtDanhSachSinhVien.Rows.Count > 0 And mID_mon > 0 Then
                        clsDiemCore = New DiemMonHoc(mID_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_thi, 0, mTui_so, mdtDanhSachSinhVien)

                        Dim dv As DataView = clsDiemCore.Load_DanhSachDiemThi(mLan_thi)


                        ' The sort puts rows in exam-list order. KhoaDuLieu reads the view by grid
                        ' row index, so the grid must stay bound to this same view.
                        dv.Sort = "STT_ds_thi"
                        grdViewDiem.DataSource = dv
                        dt = clsDiemCore.Load_DiemKyHieu_List

                        FormatDataView(dt)

                        ' The handler ignores its arguments. It applies the current display
                        ' filter, runs KhoaDuLieu and updates the count. The call on the next line
                        ' then marks the locks again.
                        cmbHien_thi_SelectedIndexChanged(Nothing, Nothing)
                        KhoaDuLieu()
                        If grdViewDiem.DataSource IsNot Nothing Then
                            ' The count is taken from the view after filtering, so it is the
                            ' number of rows shown.
                            txtSo_sv.Text = grdViewDiem.DataSource.Count
                        End If
                    Else
                        grdViewDiem.DataSource = Nothing

                    End If
                    Me.Cursor = Cursors.Default
                Else
                    grdViewDiem.DataSource = Nothing
                End If

            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads the underlying table rather than the view, so ticked rows hidden by the display filter
    ''' are locked as well. Only ticked rows with a non-empty course average are written. With no
    ''' bound view, the DataSource access fails and the message is shown through the Catch block.
    ''' </summary>
    Private Sub cmdLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLock.Click
        Try
            Dim dt As DataTable = grdViewDiem.DataSource.Table
            For i As Integer = 0 To dt.Rows.Count - 1
                If dt.Rows(i)("Chon") Then
                    If dt.Rows(i)("TBCMH").ToString <> "" Then
                        clsDiemCore.Locked_DiemThi(dt.Rows(i)("ID_diem"), mLan_thi, mLan_hoc, mHoc_ky, mNam_hoc, True)
                    End If

                End If
            Next
            ' Reloads from storage, which rebuilds the score object and view so the icons and
            ' read-only cells show the new flags. The success message follows even if no row
            ' qualified.
            trvPhongThi_Select()
            Thongbao("Đã khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same path as cmdLock, but writes False to release the locks of the ticked rows that have a
    ''' course average, then reloads.
    ''' </summary>
    Private Sub cmdUnLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnLock.Click
        Try
            Dim dt As DataTable = grdViewDiem.DataSource.Table
            For i As Integer = 0 To dt.Rows.Count - 1
                If dt.Rows(i)("Chon") Then
                    If dt.Rows(i)("TBCMH").ToString <> "" Then
                        clsDiemCore.Locked_DiemThi(dt.Rows(i)("ID_diem"), mLan_thi, mLan_hoc, mHoc_ky, mNam_hoc, False)
                    End If
                End If
            Next
            trvPhongThi_Select()
            Thongbao("Mở khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Handling this event stops the grid from showing its own error dialog, for example when a
    ''' stored note is not in the symbol list.
    ''' </summary>
    Private Sub grdViewDiem_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdViewDiem.DataError
        Try

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Sets Chon only on the rows the current filter shows, while cmdLock reads every table row.
    ''' Unlike the other handlers, this one rethrows exceptions instead of showing them.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            Dim dv As DataView = grdViewDiem.DataSource
            If dv Is Nothing Then Exit Sub
            For i As Integer = 0 To dv.Count - 1
                dv(i)("Chon") = chkAll.Checked
            Next
            grdViewDiem.DataSource = dv
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Builds the RowFilter from the display choice. Index 1 adds Hoc_lai=1. From the second exam
    ''' attempt on, index 2 uses Thi_lai=0 alone, and any other index adds Thi_lai=1. Examples:
    ''' attempt 1 with index 0 gives no filter; attempt 2 with index 1 gives "Hoc_lai=1 AND
    ''' Thi_lai=1"; attempt 2 with index 2 gives "Thi_lai=0".
    ''' </summary>
    Private Sub cmbHien_thi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHien_thi.SelectedIndexChanged
        Try
            If Loader = True And grdViewDiem.DataSource IsNot Nothing Then
                Dim dt As DataView
                dt = grdViewDiem.DataSource
                Dim Loc As String = ""
                If cmbHien_thi.SelectedIndex = 1 Then
                    Loc = "Hoc_lai=1"
                End If
                If mLan_thi >= 2 Then
                    If cmbHien_thi.SelectedIndex = 2 Then
                        Loc = "Thi_lai=0"
                    Else
                        If Loc <> "" Then
                            Loc = Loc + " AND Thi_lai=1"
                        Else
                            Loc = "Thi_lai=1"
                        End If
                    End If
                End If
                ' Changing the filter regenerates the grid rows, so KhoaDuLieu runs again right
                ' after to restore cell read-only states and icons.
                dt.RowFilter = Loc

                KhoaDuLieu()
                If grdViewDiem.DataSource IsNot Nothing Then
                    txtSo_sv.Text = grdViewDiem.DataSource.Count
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the scores for another study attempt and reuses the saved student list and tree
    ''' context. The attempt number is the combo index plus one, so index 0 gives 1. The cursor is
    ''' reset after the Try block, so it is restored even when loading fails.
    ''' </summary>
    Private Sub cmbLan_hoc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLan_hoc.SelectedIndexChanged
        Me.Cursor = Cursors.WaitCursor
        Try
            If Loader = True Then
                mLan_hoc = cmbLan_hoc.SelectedIndex + 1
                Dim dt As New DataTable
                ' With no bag loaded yet, the saved list is empty and the grid is simply unbound.
                If mdtDanhSachSinhVien.Rows.Count > 0 And mID_mon > 0 Then
                    clsDiemCore = New DiemMonHoc(mID_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_thi, 0, mTui_so, mdtDanhSachSinhVien)
                    'Load danh sach diem theo 
                    Dim dv As DataView = clsDiemCore.Load_DanhSachDiemThi(mLan_thi)

                    dv.Sort = "STT_ds_thi"
                    grdViewDiem.DataSource = dv
                    dt = clsDiemCore.Load_DiemKyHieu_List

                    FormatDataView(dt)

                    cmbHien_thi_SelectedIndexChanged(Nothing, Nothing)
                    KhoaDuLieu()
                    If grdViewDiem.DataSource IsNot Nothing Then
                        txtSo_sv.Text = grdViewDiem.DataSource.Count
                    End If
                Else
                    grdViewDiem.DataSource = Nothing
                End If
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default

    End Sub


#End Region



End Class

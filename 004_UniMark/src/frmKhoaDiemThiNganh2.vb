''' <summary>
''' A Windows Forms screen for locking and unlocking students' exam marks and final course marks in
''' one training program, chosen from a tree, for a chosen subject, term, year, study attempt and
''' exam attempt. On load it fills the combo boxes and sets Loader; choosing a tree node loads the
''' program's subjects and students, then calls cmbMonHoc_SelectedIndexChanged. That reload builds a
''' new DiemMonHoc from the current selections, binds its mark list to grdViewDiem, rebuilds every
''' grid column with FormatDataView and marks locked cells and icons with KhoaDuLieu. The lock and
''' unlock buttons send each ticked row's ID_diem to clsDiemCore and then run the same full reload.
''' Loader, clsDiemCore, mID_dt and mdtDanhSachSinhVien are shared by all handlers, and Loader is
''' cleared while combos are refilled so their change events return early.
''' </summary>
Public Class frmKhoaDiemThiNganh2
    ''' <summary>
    ''' Starts as a parameterless instance and is replaced on every full reload. FormatDataView,
    ''' KhoaDuLieu, trvLop_Select and the lock buttons read its QuyChe settings, subject-type flags
    ''' and lock methods, so they see whichever subject was loaded last.
    ''' </summary>
    Dim clsDiemCore As New GarviLin.MarkCore.Business.DiemMonHoc
    Dim dsID_lop As String = "0"
    Private mID_he As Integer = 0
    Private mHoc_ky As Integer
    Private mLan_hoc As Integer
    Private mLan_kiem_tra As Integer
    Private mID_mon As Integer
    Private mNam_hoc As String = ""
    ''' <summary>
    ''' Program id, taken from the tree node in trvLop_Select and 0 until then; it selects both the
    ''' subject list and the program passed to DiemMonHoc.
    ''' </summary>
    Dim mID_dt As Integer = CInt("0")
    Private Lam_tron_TBCMH As Integer = 0
    Private Lam_tron_diem_thi As Integer = 0
    ''' <summary>
    ''' Gate for the combo and tree handlers: False until form load ends, and cleared by
    ''' trvLop_Select while it refills combos so those events do not start a reload halfway through.
    ''' </summary>
    Dim Loader As Boolean = False
    Dim FlagSave As Boolean = True
    Private clsCTDT As GarviLin.BLL.Business.ChuongTrinhDaoTao_BLL
    ''' <summary>
    ''' Student list of the selected program; it stays an empty table until a tree node is chosen,
    ''' and the full reload builds marks only when it has rows.
    ''' </summary>
    Private mdtDanhSachSinhVien As New DataTable
    Dim dtMon As DataTable
    ''' <summary>
    ''' The attempt number used by every full reload through cmbMonHoc_SelectedIndexChanged, which
    ''' takes it from cmbLan_thi. The cmbLan_thi handler passes SelectedIndex + 1 directly.
    ''' </summary>
    Dim mLan_thi As Integer = 1
    Dim mKhoa_hoc As Integer = 0

    Dim mSo_hoc_trinh As Integer = 0
    ''' <summary>
    ''' Last grid cell the mouse entered, or Nothing before any cell; its RowIndex is -1 over the
    ''' header row.
    ''' </summary>
    Dim mouseLocation As DataGridViewCellEventArgs

#Region "Code Modify"
    ''' <summary>
    ''' Runs during form load while Loader is still False, so selecting the first items here does
    ''' not reload anything. The study and exam term lists are filled by the same helper, as are
    ''' both year lists, which lets cmbHocKy_NamHoc_SelectedIndexChanged copy a SelectedIndex from
    ''' one combo to its partner.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Add_Lanhoc(cmbLan_hoc)
            Add_Hocky(cmbHoc_ky)
            Add_Namhoc(cmbNam_hoc)
            Add_Hocky(cmbHoc_ky_Thi)
            Add_Namhoc(cmbNam_hoc_Thi)
            cmbLan_hoc.SelectedIndex = 0
            cmbHien_thi.SelectedIndex = 0
            cmbOrder.SelectedIndex = 0
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    'Thêm mới môn học
    Private Sub Add_MonHoc()
        Try
            ' Loads the subjects of program mID_dt. The extra arguments are passed as 0.
            clsCTDT = New GarviLin.BLL.Business.ChuongTrinhDaoTao_BLL
            dtMon = clsCTDT.Load_MonHocTrongCTDT(mID_dt, 0, 0)
            ' Rebinds the subject combo only when the list really differs, so choosing the same
            ' program again keeps the subject already selected.
            If Not CompareData(Me.cmbID_mon.DataSource, dtMon.DefaultView) Then
                FillCombo(cmbID_mon, dtMon.DefaultView)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when both views exist, have the same count and hold the same ID_mon values
    ''' in the same order. For example, [3, 5] against [3, 5] is True, while [3, 5] against [5, 3]
    ''' is False.
    ''' </summary>
    Private Function CompareData(ByVal dv As DataView, ByVal dv1 As DataView) As Boolean
        ' A combo that has never been bound gives Nothing here, so the first fill always takes
        ' place.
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
    ''' Clears the grid's columns and re-adds them in a fixed order: lock icon, Chon, student
    ''' fields, one column per checked mark component, TBCBP, practical exam, exam, exam average,
    ''' TBCMH, optional letter and number grade, the Ghi_chu symbol list, and four hidden data
    ''' columns. Every column binds through DataPropertyName, so it has to run after DataSource is
    ''' set. KhoaDuLieu must come after it because it finds cells by these column names.
    ''' </summary>
    Private Sub FormatDataView(ByVal dtKyHieuDiem As DataTable)
        Try
            grdViewDiem.AllowUserToOrderColumns = False
            ' The number of component columns changes from subject to subject, so nothing from the
            ' previous layout is kept.
            grdViewDiem.Columns.Clear()

            'Icon
            Dim colImage As New DataGridViewImageColumn
            With colImage
                .Name = "imgLock"
                .HeaderText = "Khóa"
                .Width = 45
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colImage)

            'Chon
            Dim colCheck As New DataGridViewCheckBoxColumn
            With colCheck
                .Name = "Chon"
                .DataPropertyName = "Chon"
                .HeaderText = "Chọn"
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = False
                .ReadOnly = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colCheck)

            'Mã sinh viên
            Dim colMa_sinh_vien As New DataGridViewTextBoxColumn
            With colMa_sinh_vien
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã sinh viên"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colMa_sinh_vien)

            'Ho ten
            Dim colHo_ten As New DataGridViewTextBoxColumn
            With colHo_ten
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 150
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colHo_ten)

            'Ngày sinh
            Dim colNgay_sinh As New DataGridViewTextBoxColumn
            With colNgay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colNgay_sinh)

            'KhongDuDKThi
            Dim colKhongDuDKThi As New DataGridViewTextBoxColumn
            With colKhongDuDKThi
                .Name = "KhongDuDKThi"
                .DataPropertyName = "KhongDuDKThi"
                .HeaderText = "K.đủ đk thi"
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colKhongDuDKThi)
            ' iT_Le adds up the weights of the non-exam components so the exam header can show
            ' what is left of 100. chi_so_row holds the group of the last counted component so
            ' that a group's weight is added once.
            Dim iT_Le As Integer = 0
            Dim chi_so_row = -1
            'Các thành phần điểm
            For iRow As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                If clsDiemCore.ThanhPhanDiem(iRow).Checked Then
                    Dim colTP As New DataGridViewTextBoxColumn
                    Dim ThanhPhanDiem As GarviLin.MarkCore.Entity.ThanhPhanDiem
                    ThanhPhanDiem = clsDiemCore.ThanhPhanDiem(iRow)
                    With colTP
                        .Name = "TP" & ThanhPhanDiem.ID_thanh_phan.ToString
                        .DataPropertyName = "TP" & ThanhPhanDiem.ID_thanh_phan.ToString
                        ' In group-weight mode the header shows the group weight. A group is
                        ' counted when its number differs from the one just before it, so only
                        ' back-to-back components of one group are merged. For example, A (group
                        ' 1, 20), B (group 1, 20) and C (group 2, 30), all theory, give iT_Le = 20
                        ' + 30 = 50. Practical components count only when the subject is not a
                        ' theory-plus-practical subject.
                        If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                            .HeaderText = ThanhPhanDiem.Ky_hieu & " (" & ThanhPhanDiem.Ty_le_nhom.ToString & ")"
                            If Not ThanhPhanDiem.Thuc_hanh Then
                                If chi_so_row <> ThanhPhanDiem.Nhom_thanh_phan Then
                                    iT_Le = iT_Le + ThanhPhanDiem.Ty_le_nhom
                                End If
                                chi_so_row = ThanhPhanDiem.Nhom_thanh_phan
                                .ToolTipText = ThanhPhanDiem.Ten_thanh_phan
                            ElseIf ThanhPhanDiem.Thuc_hanh And (Not clsDiemCore.Mon_ly_thuyet_thuc_hanh) Then
                                If chi_so_row <> ThanhPhanDiem.Nhom_thanh_phan Then
                                    iT_Le = iT_Le + ThanhPhanDiem.Ty_le_nhom
                                End If
                                chi_so_row = ThanhPhanDiem.Nhom_thanh_phan
                                .ToolTipText = ThanhPhanDiem.Ten_thanh_phan
                            Else
                                .ToolTipText = ThanhPhanDiem.Ten_thanh_phan
                            End If
                        Else
                            ' In per-component mode each component shows its own weight, and only
                            ' theory components are added to iT_Le. The exam header in this mode
                            ' uses Thi_he_so instead.
                            .HeaderText = ThanhPhanDiem.Ky_hieu & " (" & ThanhPhanDiem.Ty_le.ToString & ")"
                            If Not ThanhPhanDiem.Thuc_hanh Then
                                iT_Le = iT_Le + ThanhPhanDiem.Ty_le
                            End If

                        End If
                        .ToolTipText = ThanhPhanDiem.Ten_thanh_phan
                        .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                        .Width = 40
                        ' The rounding setting becomes a .NET numeric format. With
                        ' ThanhPhan_lam_tron = 1 the format is "N1", so 7.46 shows as 7.5. The
                        ' stored value itself is unchanged.
                        .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.ThanhPhan_lam_tron.ToString
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True
                        .SortMode = DataGridViewColumnSortMode.NotSortable
                    End With
                    grdViewDiem.Columns.Add(colTP)
                End If
            Next
            'TBCBP
            Dim TBCBP As New DataGridViewTextBoxColumn
            With TBCBP
                .Name = "TBCBP"
                .DataPropertyName = "TBCBP"
                .HeaderText = "TBCBP"
                .Width = 60
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCBP_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                ' The If that follows repeats this test inside a wider one, so the column's final
                ' visibility comes from that second test.
                If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                    .Visible = False
                Else
                    .Visible = True
                End If
                ' Hidden for practical-only subjects, in group-weight mode, and for
                ' theory-plus-practical subjects when Tinh_TBC_diem_thi_LT_TH is 0. Shown
                ' otherwise.
                If clsDiemCore.Mon_thuc_hanh Or clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Or (clsDiemCore.Mon_ly_thuyet_thuc_hanh And (clsDiemCore.QuyChe.Tinh_TBC_diem_thi_LT_TH = 0)) Then
                    .Visible = False
                Else
                    .Visible = True
                End If
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(TBCBP)

            'Thi_TH
            Dim colThi_th As New DataGridViewTextBoxColumn
            With colThi_th
                .Name = "Diem_thuc_hanh"
                .DataPropertyName = "Diem_thuc_hanh"
                .HeaderText = "Thi TH"
                .Width = 50
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.Thi_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
                ' Shown only for theory-plus-practical subjects. The column ends read-only because
                ' of the later ReadOnly assignment in this block.
                If clsDiemCore.Mon_ly_thuyet_thuc_hanh Then
                    .Visible = True
                Else
                    .Visible = False
                End If
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(colThi_th)

            'Thi
            Dim colThi As New DataGridViewTextBoxColumn
            With colThi
                .Name = "Diem_thi"
                .DataPropertyName = "Diem_thi"
                ' Theory-plus-practical subjects label this column as the theory exam and keep it
                ' visible. Practical-only subjects hide it, and other subjects show the exam
                ' weight in the header.
                If clsDiemCore.Mon_ly_thuyet_thuc_hanh Then
                    .HeaderText = "Thi LT"
                ElseIf clsDiemCore.Mon_thuc_hanh Then
                    .Visible = False
                Else
                    If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                        ' The exam gets whatever the components did not use. With iT_Le = 50 the
                        ' header reads "Thi (50)".
                        .HeaderText = "Thi (" & (100 - iT_Le).ToString & ")"
                    Else
                        .HeaderText = "Thi (" & clsDiemCore.QuyChe.Thi_he_so.ToString & ")"
                    End If
                    .Visible = True
                End If
                .Width = 50
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.Thi_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(colThi)

            'TB_diem_thi
            Dim TB_diem_thi As New DataGridViewTextBoxColumn
            With TB_diem_thi
                .Name = "TB_diem_thi"
                .DataPropertyName = "TB_diem_thi"
                .HeaderText = "TB điểm thi"
                .Width = 60
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCBP_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                ' Visible only for theory-plus-practical subjects whose regulation sets
                ' Tinh_TBC_diem_thi_LT_TH to 1.
                If Not clsDiemCore.Mon_ly_thuyet_thuc_hanh Then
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
            Dim colTBCMH As New DataGridViewTextBoxColumn
            With colTBCMH
                .Name = "TBCMH"
                .DataPropertyName = "TBCMH"
                .HeaderText = "TBC HP"
                .ToolTipText = "TBCMH"
                .Width = 50
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCHP_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colTBCMH)

            'Diem chu
            If clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81 Then
                Dim colDiemChu As New DataGridViewTextBoxColumn
                With colDiemChu
                    .Name = "Diem_chu"
                    .DataPropertyName = "Diem_chu"
                    .HeaderText = "Điểm chữ"
                    .Width = 50
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                grdViewDiem.Columns.Add(colDiemChu)

                'Diem so
                Dim colDiemSo As New DataGridViewTextBoxColumn
                With colDiemSo
                    .Name = "Diem_so"
                    .DataPropertyName = "Diem_so"
                    .HeaderText = "Điểm số"
                    .Width = 40
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                grdViewDiem.Columns.Add(colDiemSo)
            End If

            'Ky hieu diem
            Dim colKyHieuDiem As New DataGridViewComboBoxColumn
            With colKyHieuDiem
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
            grdViewDiem.Columns.Add(colKyHieuDiem)

            ' Hidden binding for the row lock flag, read by KhoaDuLieu.
            Dim colLocked As New DataGridViewTextBoxColumn
            With colLocked
                .Name = "Locked"
                .DataPropertyName = "Locked"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colLocked)

            ' Hidden flag that KhoaDuLieu uses to pick the Edit or the Add icon for rows that are
            ' not locked.
            Dim colStatus_Edit As New DataGridViewTextBoxColumn
            With colStatus_Edit
                .Name = "status_edit"
                .DataPropertyName = "status_edit"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colStatus_Edit)

            ' This hidden column and the next one hold the text that toolStripItem1_Click passes
            ' to the formula dialog.
            Dim Cong_thuc_tinh_diem As New DataGridViewTextBoxColumn
            With Cong_thuc_tinh_diem
                .Name = "Cong_thuc_tinh_diem"
                .DataPropertyName = "Cong_thuc_tinh_diem"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Cong_thuc_tinh_diem)

            Dim Du_lieu_tinh_diem As New DataGridViewTextBoxColumn
            With Du_lieu_tinh_diem
                .Name = "Du_lieu_tinh_diem"
                .DataPropertyName = "Du_lieu_tinh_diem"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Du_lieu_tinh_diem)

            ' Called on every rebuild. Each call gives the new TBCMH column the strip that the same
            ' toolStripItem1 sits on (a new one the first time).
            AddContextMenu()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Goes through the grid rows and pairs grid row i with item i of the bound DataView, because
    ''' the grid shows the view's rows in the view's order. Re-run whenever the binding, filter or
    ''' sort changes the rows shown.
    ''' </summary>
    Private Sub KhoaDuLieu()
        Try
            Dim tblSvMon As DataView
            tblSvMon = grdViewDiem.DataSource
            Dim i_d_Lock As Integer = 0
            For i As Integer = 0 To grdViewDiem.RowCount - 1
                ' A row is fully locked (exam, practical and note read-only, with a lock icon)
                ' when Locked is set; or, for other subjects, when the exam is locked; or, for
                ' theory-plus-practical subjects, when both the exam and the practical are locked.
                ' Any other row gets only its locked parts made read-only, plus an Edit or Add
                ' icon.
                If LaTrue(grdViewDiem.Rows(i).Cells("Locked").Value) Then
                    i_d_Lock = i_d_Lock + 1
                    grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True

                    Dim image1 As New DataGridViewImageCell
                    image1.Value = My.Resources.Locked
                    image1.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(i).Cells("imgLock").Value = image1.Value
                Else
                    If Not clsDiemCore.Mon_ly_thuyet_thuc_hanh And LaTrue(tblSvMon(i)("Locked_diem_thi")) Then
                        i_d_Lock = i_d_Lock + 1
                        grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                        grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                        grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True

                        Dim image1 As New DataGridViewImageCell
                        image1.Value = My.Resources.Locked
                        image1.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdViewDiem.Rows(i).Cells("imgLock").Value = image1.Value
                    ElseIf clsDiemCore.Mon_ly_thuyet_thuc_hanh And LaTrue(tblSvMon(i)("Locked_diem_thi")) And LaTrue(tblSvMon(i)("Locked_diem_thuc_hanh")) Then
                        'Neu la lt + th
                        i_d_Lock = i_d_Lock + 1
                        grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                        grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                        grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True

                        Dim image1 As New DataGridViewImageCell
                        image1.Value = My.Resources.Locked
                        image1.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdViewDiem.Rows(i).Cells("imgLock").Value = image1.Value
                    Else
                        ' Partial case: a theory-plus-practical row with only its exam locked gets
                        ' a read-only Diem_thi, while its practical mark and note stay editable.
                        If LaTrue(tblSvMon(i)("Locked_diem_thi")) Then grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                        If LaTrue(tblSvMon(i)("Locked_diem_thuc_hanh")) Then grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True

                        ' The status_edit flag picks the icon, so rows that already have an entry
                        ' show Edit and the others show Add.
                        If LaTrue(grdViewDiem.Rows(i).Cells("status_edit").Value) Then
                            Dim image1 As New DataGridViewImageCell
                            image1.Value = My.Resources.Edit
                            image1.ImageLayout = DataGridViewImageCellLayout.Normal
                            grdViewDiem.Rows(i).Cells("imgLock").Value = image1.Value
                        Else
                            Dim image1 As New DataGridViewImageCell
                            image1.Value = My.Resources.Add
                            image1.ImageLayout = DataGridViewImageCellLayout.Normal
                            grdViewDiem.Rows(i).Cells("imgLock").Value = image1.Value
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Makes only the exam or the practical cell read-only, following each row's own lock flag, and
    ''' leaves the icon and note alone. An empty or DBNull flag counts as not locked.
    ''' </summary>
    Private Sub KhoaDuLieu_DiemThi_DiemThucHanh()
        Try
            Dim tblSvMon As DataView
            tblSvMon = grdViewDiem.DataSource
            For i As Integer = 0 To grdViewDiem.RowCount - 1
                Dim chi_so_nhom As Integer = 0
                ' Testing ToString against "" first keeps DBNull from reaching the comparison with
                ' True.
                If tblSvMon(i)("Locked_diem_thi").ToString <> "" Then
                    chi_so_nhom = If(tblSvMon(i)("Locked_diem_thi") = True, 1, 0)
                Else
                    chi_so_nhom = 0
                End If
                If chi_so_nhom <> 0 Then grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True

                If tblSvMon(i)("Locked_diem_thuc_hanh").ToString <> "" Then
                    chi_so_nhom = If(tblSvMon(i)("Locked_diem_thuc_hanh") = True, 1, 0)
                Else
                    chi_so_nhom = 0
                End If
                If chi_so_nhom <> 0 Then grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True

            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Turns a cell or field value into a Boolean: Nothing, DBNull or an empty string give False.
    ''' </summary>
    Private Function LaTrue(ByVal v As Object) As Boolean
        If v Is Nothing OrElse IsDBNull(v) OrElse v.ToString = "" Then Return False
        ' Any other value is compared with True through late binding, so a Boolean field gives
        ' back its own value.
        Return v = True
    End Function

    ''' <summary>
    ''' Puts toolStripItem1 on a context menu attached to the TBCMH column. The strip the item
    ''' already belongs to is used again, so repeated column rebuilds do not make a new strip each
    ''' time.
    ''' </summary>
    Private Sub AddContextMenu()
        ' Them phuong thuc tinh diem TBCMH
        toolStripItem1.Text = "Công thức tính TBCHP"

        Dim m As ContextMenuStrip = If(TryCast(toolStripItem1.Owner, ContextMenuStrip), New ContextMenuStrip)
        grdViewDiem.Columns("TBCMH").ContextMenuStrip = m
        grdViewDiem.Columns("TBCMH").ContextMenuStrip.Items.Add(toolStripItem1)
    End Sub

    ''' <summary>
    ''' One menu item for the whole life of the form. WithEvents lets the Handles clause below
    ''' connect its Click.
    ''' </summary>
    Private WithEvents toolStripItem1 As New ToolStripMenuItem
    Private Sub toolStripItem1_Click(ByVal sender As Object, ByVal args As EventArgs) Handles toolStripItem1.Click

        ' Returns when no cell has been entered yet or when the mouse was last over the header
        ' row, since there is then no row to read.
        If Me.mouseLocation Is Nothing OrElse Me.mouseLocation.RowIndex < 0 Then Return
        ' The cell stays red after the dialog closes, marking which student's formula was opened.
        grdViewDiem.Rows(mouseLocation.RowIndex).Cells(mouseLocation.ColumnIndex).Style.BackColor = Color.Red

        ' Both values come from hidden columns of the same row, found by name through the column
        ' index.
        Dim congthuctinhdiem As String = grdViewDiem.Rows(mouseLocation.RowIndex).Cells(grdViewDiem.Columns.Item("Cong_thuc_tinh_diem").Index).Value.ToString()
        Dim dulieutinhdiem As String = grdViewDiem.Rows(mouseLocation.RowIndex).Cells(grdViewDiem.Columns.Item("Du_lieu_tinh_diem").Index).Value.ToString()

        Dim frm As New frmCongThucTinhDiemTBCHP()
        frm.ShowDialog(congthuctinhdiem, dulieutinhdiem)
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        frm.Dispose()

    End Sub

    ''' <summary>
    ''' The context menu opens over the cell the mouse last entered, so this location tells
    ''' toolStripItem1_Click which row was right-clicked.
    ''' </summary>
    Private Sub dataGridView_CellMouseEnter(ByVal sender As Object, _
        ByVal location As System.Windows.Forms.DataGridViewCellEventArgs) _
        Handles grdViewDiem.CellMouseEnter
        ' When the cell is entered, keep the location of 
        'the cell as the current location of the mouse.
        mouseLocation = location
    End Sub


#End Region
    Private Sub frmNhapDiemThi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.TreeViewNganh2.Load_TreeView()
            SetUpDataGridView(grdViewDiem)
            Me.cmbID_mon.AutoCompleteMode = AutoCompleteMode.Suggest
            Me.cmbID_mon.AutoCompleteSource = AutoCompleteSource.ListItems

            ' The combos are filled before Loader is set, so their first selections do not trigger
            ' a reload against a tree that has no node chosen yet.
            LoadComboBox()
            Loader = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmNhapDiemThiLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim myBrush As System.Drawing.Brush
        Dim rec As New Rectangle(0, 0, Me.Width, Me.Height)
        ' Fills the whole form with a vertical gradient (90 degrees) between two shared colours.
        ' The brush is disposed after each paint.
        myBrush = New Drawing2D.LinearGradientBrush(rec, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(myBrush, 0, 0, Me.Width, Me.Height)
        myBrush.Dispose()
    End Sub

    Private Sub trvLop_Select() Handles TreeViewNganh2.TreeNodeSelected_
        Try
            ' Ignored during form load and during another reload. A node whose ID_chuyen_nganh is
            ' 0 or below does not lead to a program, so it is ignored too.
            If Not Loader Then Exit Sub
            If Me.TreeViewNganh2.ID_chuyen_nganh <= 0 Then Exit Sub
            mID_dt = Me.TreeViewNganh2.ID_dt
            ' Loader stays False while the subject and attempt combos are refilled, so their
            ' change events do nothing until the explicit reload below.
            Loader = False
            If mID_dt > 0 Then Add_MonHoc()
            'Lấy danh sách sinh viên
            Dim clsDSLop As New GarviLin.BLL.Business.DanhSachNganh2_BLL
            ' The student list is reloaded even when mID_dt is 0, while the subject list above is
            ' kept in that case.
            mdtDanhSachSinhVien = clsDSLop.Load_DanhSachSinhVienNganh2_List(mID_dt)

            ' The number of exam attempts comes from the clsDiemCore of the previously loaded
            ' subject, or from the parameterless instance before any subject has been loaded.
            Add_LanThi(cmbLan_thi, clsDiemCore.QuyChe.So_lan_thi_lai)
            Loader = True
            ' Called directly because the change events above were muted, so the grid reflects the
            ' new program.
            Me.cmbMonHoc_SelectedIndexChanged(Nothing, Nothing)
        Catch ex As Exception
            ' Loader is restored on failure as well; otherwise every later selection would be
            ' ignored.
            Loader = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Locks the exam mark of each ticked row. It reads the underlying DataTable, so rows hidden by
    ''' the current display filter are included if their Chon is set.
    ''' </summary>
    Private Sub cmdLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLock.Click
        Try
            Dim dtLock As DataTable
            dtLock = grdViewDiem.DataSource.Table
            For ht_Row As Integer = 0 To dtLock.Rows.Count - 1
                If (dtLock.Rows(ht_Row)("Chon") = 1 Or dtLock.Rows(ht_Row)("Chon") = True) Then
                    ' Only rows with a computed TBCMH are locked. A row without one is skipped
                    ' without any message.
                    If dtLock.Rows(ht_Row)("TBCMH").ToString <> "" Then
                        ' The exam attempt and the study attempt are sent as combo index plus 1,
                        ' while the term is sent as the exam term's SelectedValue and the year as
                        ' its text.
                        clsDiemCore.Locked_DiemThi(dtLock.Rows(ht_Row)("ID_diem"), Me.cmbLan_thi.SelectedIndex + 1, Me.cmbLan_hoc.SelectedIndex + 1, Me.cmbHoc_ky_Thi.SelectedValue, Me.cmbNam_hoc_Thi.Text, True)
                    End If
                End If
            Next
            ' A full reload rereads the lock flags from the data source so the icons and read-only
            ' cells match what was saved.
            Call cmbMonHoc_SelectedIndexChanged(sender, e)
            Thongbao("Đã khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' A new study term or year changes which subjects apply, so the subject list is reloaded
    ''' first.
    ''' </summary>
    Private Sub cmbHocKy_NamHoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        Try
            If Not Loader Then Exit Sub
            Add_MonHoc()

            ' Copying the index to the exam term and year relies on both pairs being filled from
            ' the same lists. These combos raise the full reload only when the index actually
            ' changes.
            Me.cmbHoc_ky_Thi.SelectedIndex = Me.cmbHoc_ky.SelectedIndex
            Me.cmbNam_hoc_Thi.SelectedIndex = Me.cmbNam_hoc.SelectedIndex

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Full reload. It reads the program, term, year, study attempt and subject from the controls,
    ''' builds a new DiemMonHoc with the student list, binds its mark list for the chosen exam
    ''' attempt, rebuilds the columns and applies the lock states. Several combos share this
    ''' handler, and the lock buttons call it after saving.
    ''' </summary>
    Private Sub cmbMonHoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_mon.SelectedIndexChanged, cmbNam_hoc_Thi.SelectedIndexChanged, _
        cmbHoc_ky_Thi.SelectedIndexChanged, cmbLan_hoc.SelectedIndexChanged
        Try
            ' Returns before changing the cursor, so an early return leaves the cursor as it was.
            If Not Loader Then Exit Sub
            Dim ID_mon As String = ""
            If Me.cmbID_mon.Text = "" Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            mID_he = Me.TreeViewNganh2.ID_he
            mHoc_ky = Me.cmbHoc_ky_Thi.SelectedValue
            mNam_hoc = Me.cmbNam_hoc_Thi.Text
            mLan_hoc = Me.cmbLan_hoc.SelectedValue
            mID_mon = Me.cmbID_mon.SelectedValue

            Dim tblDiem As New DataTable
            ' No students or no subject id leaves the grid unbound rather than showing the
            ' previous subject's marks.
            If mdtDanhSachSinhVien.Rows.Count > 0 And mID_mon > 0 Then
                clsDiemCore = New GarviLin.MarkCore.Business.DiemMonHoc(mID_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_dt, mdtDanhSachSinhVien)

                ' When no attempt is selected, for example right after the attempt combo is
                ' refilled, the previous mLan_thi is kept, which starts at 1.
                If Me.cmbLan_thi.SelectedIndex >= 0 Then mLan_thi = Me.cmbLan_thi.SelectedIndex + 1
                ' The rest of the form reads this DataSource back as a DataView and uses its
                ' Table, so the lock buttons, filter and sort all work on what is bound here.
                grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThi(mLan_thi)

                Dim dtKyHieuDiem As DataTable
                dtKyHieuDiem = clsDiemCore.Load_DiemKyHieu_List
                ' Columns are rebuilt after binding so their DataPropertyName links connect to the
                ' fields of the new table.
                Call FormatDataView(dtKyHieuDiem)
                Call KhoaDuLieu()
            Else
                ' Setting Nothing also makes the filter and sort handlers return early, since they
                ' check for a missing DataSource.
                grdViewDiem.DataSource = Nothing
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Switches only the exam attempt: it rebinds from the current clsDiemCore without rebuilding
    ''' columns, so the component layout of the loaded subject is kept.
    ''' </summary>
    Private Sub cmbLan_thi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLan_thi.SelectedIndexChanged
        Try
            If Not Loader Or cmbLan_thi.SelectedIndex < 0 Then Exit Sub
            Dim tblDiem As New DataTable
            ' The attempt number is combo index plus 1: index 0 is attempt 1.
            grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThi(cmbLan_thi.SelectedIndex + 1)

            ' The new view has no filter, so the display choice is applied again, and that also
            ' runs KhoaDuLieu.
            cmbHien_thi_SelectedIndexChanged(Nothing, Nothing)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a RowFilter on the bound view from the display choice and the exam attempt. Examples:
    ''' attempt 1 with choice 1 gives "Hoc_lai=1"; attempt 2 with choice 0 gives "Thi_lai=1";
    ''' attempt 2 with choice 2 gives "Thi_lai=0". An empty condition shows every row.
    ''' </summary>
    Private Sub cmbHien_thi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHien_thi.SelectedIndexChanged
        Try
            If Not Loader Or grdViewDiem.DataSource Is Nothing Then Exit Sub
            Dim tblSvMon As DataView
            tblSvMon = grdViewDiem.DataSource
            Dim Condition As String = ""
            'Điều kiện học lại
            If cmbHien_thi.SelectedIndex = 1 Then Condition = "Hoc_lai=1"

            'Điều kiện thi lại
            If cmbLan_thi.SelectedIndex >= 1 Then
                ' For a retake attempt (index 1 or above), choice 2 replaces any condition with
                ' Thi_lai=0. Any other choice keeps only students marked for the retake.
                If cmbHien_thi.SelectedIndex = 2 Then
                    Condition = "Thi_lai=0"
                Else
                    If Condition <> "" Then
                        Condition = Condition + "AND Thi_lai=1"
                    Else
                        Condition = "Thi_lai=1"
                    End If
                End If
            End If

            ' Filtering changes which rows the grid shows, so their lock icons and read-only cells
            ' are set again.
            tblSvMon.RowFilter = Condition
            Call KhoaDuLieu()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub grdViewDiem_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewDiem.CellEndEdit
        Try
            'Kiểm tra điểm phải là số
            If e.ColumnIndex = grdViewDiem.Columns.Item("Diem_thi").Index Then
                ' Non-numeric text in the exam cell is cleared to DBNull with a message. The range
                ' check that follows then sees an empty string and skips.
                If grdViewDiem.CurrentCell.Value.ToString <> "" Then
                    If Not IsNumeric(grdViewDiem.CurrentCell.Value) Then
                        Thongbao("Bạn phải nhập điểm là số !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        grdViewDiem.CurrentCell.Value = DBNull.Value
                    End If
                End If
                'Kiểm tra điểm nằm trong đoạn 0-10
                If grdViewDiem.CurrentCell.Value.ToString <> "" AndAlso (grdViewDiem.CurrentCell.Value < 0 Or grdViewDiem.CurrentCell.Value > 10) Then
                    ' The range is inclusive: 10 is kept, while 10.5 or -1 clears the cell.
                    Thongbao("Bạn phải nhập điểm là số từ 0 đến 10 !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    grdViewDiem.CurrentCell.Value = DBNull.Value
                End If
            End If
            ' The practical exam cell follows the same rules: a number from 0 to 10, or empty.
            If e.ColumnIndex = grdViewDiem.Columns.Item("Diem_thuc_hanh").Index Then
                If grdViewDiem.CurrentCell.Value.ToString <> "" Then
                    If Not IsNumeric(grdViewDiem.CurrentCell.Value) Then
                        Thongbao("Bạn phải nhập điểm là số !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        grdViewDiem.CurrentCell.Value = DBNull.Value
                    End If
                End If
                'Kiểm tra điểm nằm trong đoạn 0-10
                If grdViewDiem.CurrentCell.Value.ToString <> "" AndAlso (grdViewDiem.CurrentCell.Value < 0 Or grdViewDiem.CurrentCell.Value > 10) Then
                    Thongbao("Bạn phải nhập điểm là số từ 0 đến 10 !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    grdViewDiem.CurrentCell.Value = DBNull.Value
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrder.SelectedIndexChanged
        Try
            Dim tblSvMon As DataView
            If Not Loader Or grdViewDiem.DataSource Is Nothing Then Exit Sub
            tblSvMon = grdViewDiem.DataSource
            If Not tblSvMon Is Nothing Then
                ' Index 0 sorts by student code and index 1 by the Hoten_order field. Any other
                ' index leaves the current sort unchanged.
                Select Case cmbOrder.SelectedIndex
                    Case 0
                        tblSvMon.Sort = "Ma_sv"
                    Case 1
                        tblSvMon.Sort = "Hoten_order"
                End Select
            End If
            Call KhoaDuLieu()
            ' The same view is assigned back to the grid after the lock pass.
            grdViewDiem.DataSource = tblSvMon
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub grdViewDiem_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewDiem.DataSourceChanged
        Try
            If grdViewDiem.DataSource Is Nothing Then
            Else
                ' Counts the rows visible in the view at the moment it is assigned. A later
                ' RowFilter change does not change DataSource, so it does not update this label.
                lblTong_so_sv.Text = grdViewDiem.DataSource.Count
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub grdViewDiem_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdViewDiem.DataError
        ' Handling this event keeps the grid from showing its default error dialog for a cell
        ' value it cannot format or parse.
        Try
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Dim DataChange As Boolean = False
    Private Sub grdViewDiem_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewDiem.CellValueChanged
        DataChange = True
    End Sub

    Private Sub cmdUnLock_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUnLock.Click
        Try
            Dim dtLock As DataTable
            dtLock = grdViewDiem.DataSource.Table
            ' Same walk over the whole underlying table as cmdLock_Click, but it passes False to
            ' release the exam marks.
            For ht_Row As Integer = 0 To dtLock.Rows.Count - 1
                ' Chon is used directly as a Boolean here, while cmdLock_Click also accepts the
                ' value 1.
                If dtLock.Rows(ht_Row)("Chon") Then
                    If dtLock.Rows(ht_Row)("TBCMH").ToString <> "" Then
                        clsDiemCore.Locked_DiemThi(dtLock.Rows(ht_Row)("ID_diem"), Me.cmbLan_thi.SelectedIndex + 1, Me.cmbLan_hoc.SelectedIndex + 1, Me.cmbHoc_ky_Thi.SelectedValue, Me.cmbNam_hoc_Thi.Text, False)
                    End If
                End If
            Next
            Call cmbMonHoc_SelectedIndexChanged(sender, e)
            Thongbao("Mở khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Unlocks the course-level mark of every ticked row through Locked_Diem, with no TBCMH
    ''' requirement, unlike the exam-mark unlock.
    ''' </summary>
    Private Sub cmdUnLocked_HP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdUnLocked_HP.Click
        'Mở khoá điểm cuối HP
        Dim dt_Grid As DataTable
        Dim i As Integer
        Dim is_Check As Boolean = False
        Try
            ' Moving focus off the grid ends any Chon checkbox still being edited, so its value is
            ' in the table before the rows are read.
            lblLan_cap.Focus()
            dt_Grid = grdViewDiem.DataSource.Table
            is_Check = False
            ' An empty table ends the handler without any message.
            If dt_Grid.Rows.Count > 0 Then
                For i = 0 To dt_Grid.Rows.Count - 1
                    If dt_Grid.Rows(i)("Chon") Then
                        is_Check = True
                        clsDiemCore.Locked_Diem(dt_Grid.Rows(i)("ID_diem"), False)
                    End If
                Next

                ' The reload and success message appear only when at least one row was ticked;
                ' otherwise the user is told that nothing was selected.
                If is_Check Then
                    cmbMonHoc_SelectedIndexChanged(sender, e)
                    Thongbao("Bạn đã mở khóa dữ liệu điểm môn học thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Bạn chưa chọn bản ghi nào!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Counterpart of cmdUnLocked_HP_Click that passes True to lock the course-level mark of each
    ''' ticked row.
    ''' </summary>
    Private Sub cmdLocked_HP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdLocked_HP.Click
        Dim dt_Grid As DataTable
        Dim i As Integer
        Dim is_Check As Boolean = False
        Try
            ' Same focus move as in the unlock handler, so a pending tick is committed before
            ' reading.
            lblLan_cap.Focus()
            dt_Grid = grdViewDiem.DataSource.Table
            is_Check = False
            If dt_Grid.Rows.Count > 0 Then
                For i = 0 To dt_Grid.Rows.Count - 1
                    If dt_Grid.Rows(i)("Chon") Then
                        is_Check = True
                        clsDiemCore.Locked_Diem(dt_Grid.Rows(i)("ID_diem"), True)
                    End If
                Next

                If is_Check Then
                    cmbMonHoc_SelectedIndexChanged(sender, e)
                    Thongbao("Bạn đã khóa dữ liệu điểm môn học thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Bạn chưa chọn bản ghi nào!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Sets or clears Chon on the rows of the bound view to match the check box.
    ''' </summary>
    Private Sub chkCheck_All_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCheck_All.CheckedChanged
        Try
            Dim dt As DataView

            dt = grdViewDiem.DataSource
            If dt Is Nothing Then Exit Sub

            ' Only rows that pass the current display filter are changed, while the lock buttons
            ' read every row of the underlying table, including hidden ones ticked earlier.
            For i As Integer = 0 To dt.Count - 1
                dt.Item(i)("Chon") = chkCheck_All.Checked
            Next
            ' The same view is assigned back to the grid after the values are set.
            grdViewDiem.DataSource = dt
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class

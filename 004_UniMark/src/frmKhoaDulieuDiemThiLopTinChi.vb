' Lets a user pick a credit class in the tree, see each student's component, practical, exam and
' final grades for one study attempt and one exam attempt, and lock or unlock those grades.
' Selecting a class fetches its student list and builds a DiemMonHoc for the subject. It then
' binds the grid to the DataView that object returns, rebuilds the columns from the grading rules,
' and paints lock icons with KhoaDuLieu. The combo handlers reuse the IDs and student list stored
' by the last tree selection, and each one rebuilds clsDiemCore before it reformats the grid. The
' lock buttons write flags through clsDiemCore for rows ticked in Chon and then reload the grid.
' The tree and combo handlers do nothing until the Load event has filled the combos and set
' Loader.
Imports GarviLin.BLL.Business
Imports GarviLin.MarkCore.Business
Imports GarviLin.MarkCore.Entity

Public Class frmKhoaDulieuDiemThiLopTinChi
    Dim So_diem_thi As Integer = 0
    Dim Lam_tron_TBCMH As Integer = 0
    Dim Lam_tron_diem_thi As Integer = 0
    ''' <summary>
    ''' Gate for the tree and combo handlers. It stays False while LoadComboBox sets the initial
    ''' SelectedIndex values, so those changes do not start a reload before any class is chosen.
    ''' </summary>
    Dim Loader As Boolean = False
    Private mHoc_ky As Integer = 0
    Private mNam_hoc As String = ""
    ''' <summary>
    ''' Study attempt and exam attempt are 1-based and are always taken as the combo SelectedIndex +
    ''' 1. The two IDs come from the tree node last selected.
    ''' </summary>
    Private mLan_hoc As Integer = 1, mLan_thi As Integer = 1, mID_mon_tc As Integer = 0, mID_lop_tc As Integer = 0
    Private mID_mon As Integer = 0, mTen_mon As String = "", mTen_lop_tc As String = ""
    Private clsLopTC As DanhSachLopTinChi_BLL
    Private mID_he As Integer = 0
    Private DataChange As Boolean = False
    ''' <summary>
    ''' Replaced by a new instance every time a class or an attempt is loaded. Before the first
    ''' selection, only LoadComboBox reads this initial instance, to learn how many re-exams to
    ''' offer.
    ''' </summary>
    Dim clsDiemCore As New DiemMonHoc
    Private mouseLocation As DataGridViewCellEventArgs
    ''' <summary>
    ''' One menu item shared across every grid rebuild. AddContextMenu reattaches it to the TBCMH
    ''' column each time the columns are recreated.
    ''' </summary>
    Private WithEvents toolStripItem1 As New ToolStripMenuItem()
    ''' <summary>
    ''' Student list from the last tree selection. The attempt combos reuse it, so changing an
    ''' attempt does not fetch the class list again.
    ''' </summary>
    Dim mdtDanhSachSinhVien As New DataTable

    ''' <summary>
    ''' Fills the attempt combos and picks the first entry of each filter combo. It runs before
    ''' Loader is set, so the SelectedIndexChanged handlers fired here return without touching the
    ''' grid.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Add_Lanhoc(cmbLan_hoc)
            ' The number of exam attempts offered comes from the grading rules of whichever
            ' clsDiemCore is current. At load time that is the default instance.
            Add_LanThi(cmbLan_thi, clsDiemCore.QuyChe.So_lan_thi_lai)
            cmbLan_hoc.SelectedIndex = 0
            cmbHienThi.SelectedIndex = 0
            cmbOrder.SelectedIndex = 0
        Catch ex As Exception

            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Attaches the formula menu item to the TBCMH column header. It must run after that column
    ''' exists, so FormatDataView calls it as its last step.
    ''' </summary>
    Private Sub AddContextMenu()
        Dim ctxHeaderMenu As ContextMenuStrip

        toolStripItem1.Text = "Công thức tính TBCHP"

        ' The first call creates a new strip. Later rebuilds find the strip that already owns the
        ' item and reuse it instead of creating another one.
        ctxHeaderMenu = If(TryCast(toolStripItem1.Owner, ContextMenuStrip), New ContextMenuStrip())

        grdViewDiem.Columns("TBCMH").ContextMenuStrip = ctxHeaderMenu
        grdViewDiem.Columns("TBCMH").ContextMenuStrip.Items.Add(toolStripItem1)
    End Sub
    ''' <summary>
    ''' Rebuilds every grid column from the current clsDiemCore rules. Each column's Name equals its
    ''' DataPropertyName, so KhoaDuLieu and the button handlers can read cells and row fields by the
    ''' same string. Callers bind DataSource first and call this afterwards. If any step throws, the
    ''' message is shown and the grid keeps only the columns added so far.
    ''' </summary>
    Private Sub FormatDataView(ByVal dtKyHieuDiem As DataTable)
        Dim colStatus As DataGridViewImageColumn
        Dim colExport As DataGridViewTextBoxColumn
        Dim colID_diem_thanh_phan As DataGridViewTextBoxColumn
        Dim colID_diem As DataGridViewTextBoxColumn
        Dim colMa_sv As DataGridViewTextBoxColumn

        Dim colHoTen As DataGridViewTextBoxColumn, colChon As DataGridViewCheckBoxColumn


        Dim colngay_sinh As DataGridViewTextBoxColumn
        Dim colLan_thi As DataGridViewTextBoxColumn
        Dim col_TBCKTX As DataGridViewTextBoxColumn, col_DRL As DataGridViewTextBoxColumn
        Dim colTB_Diem_thi As DataGridViewTextBoxColumn, colDiem_thi As DataGridViewTextBoxColumn
        Dim colDiem_thuc_hanh As DataGridViewTextBoxColumn
        Dim colTBCMH As DataGridViewTextBoxColumn
        Dim colXepLoaiTLQ As DataGridViewTextBoxColumn
        Dim colKhongDuDK_thi As DataGridViewTextBoxColumn, coltroHPCaiThien As DataGridViewTextBoxColumn
        Dim colLocked As DataGridViewTextBoxColumn, coltatus_edit As DataGridViewTextBoxColumn
        Dim ncot As Integer, nchot As Integer, tylechot As Integer
        Dim colKyHieuDiem As DataGridViewComboBoxColumn
        Dim colDiem_so As DataGridViewTextBoxColumn
        Dim colGhi_chu As DataGridViewTextBoxColumn, colCong_thuc_tinh_diem As DataGridViewTextBoxColumn, colDu_lieu_tinh_diem As DataGridViewTextBoxColumn, colDiemTrungBinh As DataGridViewTextBoxColumn
        Try
            grdViewDiem.AllowUserToOrderColumns = False
            ' Clearing first means a subject with different grade components does not keep the TP
            ' columns of the previously shown one.
            grdViewDiem.Columns.Clear()

            'Cột Status
            colStatus = New DataGridViewImageColumn()
            With colStatus
                .Name = "imgLock"
                .HeaderText = "Khóa"
                .Width = 45
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colStatus)

            'Cột Chọn
            colChon = New DataGridViewCheckBoxColumn()
            With colChon
                .Name = "Chon"
                .DataPropertyName = "Chon"
                .HeaderText = "Chon"
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colChon)

            'Cột mã sinh viên
            colMa_sv = New DataGridViewTextBoxColumn()
            With colMa_sv
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã sinh viên"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colMa_sv)

            'Cột họ tên
            colHoTen = New DataGridViewTextBoxColumn()
            With colHoTen
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 150
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colHoTen)

            'Cột Ngày sinh
            colngay_sinh = New DataGridViewTextBoxColumn()
            With colngay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colngay_sinh)

            'Cột Không đủ điều kiện thi
            colKhongDuDK_thi = New DataGridViewTextBoxColumn()
            With colKhongDuDK_thi
                .Name = "KhongDuDKThi"
                .DataPropertyName = "KhongDuDKThi"
                .HeaderText = "K.đủ đk thi"
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colKhongDuDK_thi)


            ' nk adds up the weight of the non-exam components so the exam header can show the
            ' remainder. ncu holds the last group seen, so a run of consecutive components in one
            ' group counts its Ty_le_nhom only once. Example: A (group 1, 20), B (group 1, 20), C
            ' (group 2, 10) gives nk = 30.
            Dim nk As Integer = 0, ncu As Integer = -1
            For i As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                ' Only components marked Checked get a column. Its name "TP" plus the component ID
                ' must match a column in the loaded data.
                If clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(i).Checked = True Then
                    colID_diem_thanh_phan = New DataGridViewTextBoxColumn()
                    With clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(i)
                        colID_diem_thanh_phan.Name = "TP" & .ID_thanh_phan.ToString
                        colID_diem_thanh_phan.DataPropertyName = "TP" & .ID_thanh_phan.ToString
                        ' In mode 0 the header and the sum use the group weight Ty_le_nhom. In any
                        ' other mode each component's own Ty_le is used and groups are ignored.
                        If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                            colID_diem_thanh_phan.HeaderText = .Ky_hieu & " (" & .Ty_le_nhom.ToString & ")"
                            If .Thuc_hanh = False Then
                                If ncu <> .Nhom_thanh_phan Then
                                    nk += .Ty_le_nhom ' Tổng điểm thành phần phải bằng 100
                                End If
                                ncu = .Nhom_thanh_phan
                                colID_diem_thanh_phan.ToolTipText = .Ten_thanh_phan
                            ' A practical component adds its group weight only when the subject is
                            ' not a combined theory and practice subject. In combined subjects the
                            ' practical weight stays out of nk.
                            ElseIf .Thuc_hanh = True And clsDiemCore.Mon_ly_thuyet_thuc_hanh = False Then
                                If ncu <> .Nhom_thanh_phan Then
                                    nk += .Ty_le_nhom ' Tổng điểm thành phần phải bằng 100
                                End If
                                ncu = .Nhom_thanh_phan
                                colID_diem_thanh_phan.ToolTipText = .Ten_thanh_phan
                            Else
                                colID_diem_thanh_phan.ToolTipText = .Ten_thanh_phan
                            End If
                        Else
                            colID_diem_thanh_phan.HeaderText = .Ky_hieu & " (" & .Ty_le.ToString & ")"
                            If .Thuc_hanh = False Then
                                ' Every non-practical component adds its Ty_le. nk is only shown
                                ' in mode 0, so in this mode the sum does not reach any header.
                                nk += .Ty_le ' Tổng điểm thành phần phải bằng 100
                            Else
                            End If
                        End If

                        ' Set again outside the branches so every component column gets its full
                        ' name as a tooltip, whichever branch ran.
                        colID_diem_thanh_phan.ToolTipText = .Ten_thanh_phan

                        colID_diem_thanh_phan.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                        colID_diem_thanh_phan.Width = 40
                        ' The digit count comes from the rounding rule. Example:
                        ' ThanhPhan_lam_tron = 1 gives "N1", so 7.25 displays as 7.3 while the
                        ' stored value is unchanged.
                        colID_diem_thanh_phan.DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.ThanhPhan_lam_tron.ToString
                        colID_diem_thanh_phan.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        colID_diem_thanh_phan.DefaultCellStyle.NullValue = ""
                        colID_diem_thanh_phan.ReadOnly = True
                        colID_diem_thanh_phan.SortMode = DataGridViewColumnSortMode.NotSortable
                    End With


                    grdViewDiem.Columns.Add(colID_diem_thanh_phan)
                End If
            Next

            'add thêm gia tri dieu cot TBc Giua ky
            With clsDiemCore.QuyChe

                col_TBCKTX = New DataGridViewTextBoxColumn()

                colTB_Diem_thi = New DataGridViewTextBoxColumn()


                colTB_Diem_thi.Name = "TB_diem_thi"
                colTB_Diem_thi.DataPropertyName = "TB_diem_thi"
                colTB_Diem_thi.HeaderText = "TB điểm thi"
                colTB_Diem_thi.Width = 60

                colTB_Diem_thi.DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCBP_lam_tron.ToString
                colTB_Diem_thi.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                colTB_Diem_thi.DefaultCellStyle.NullValue = ""

                ' The average exam score is shown only for combined theory and practice subjects
                ' whose rules set Tinh_TBC_diem_thi_LT_TH to 1.
                If clsDiemCore.Mon_ly_thuyet_thuc_hanh = False Then
                    colTB_Diem_thi.Visible = False
                Else
                    If clsDiemCore.QuyChe.Tinh_TBC_diem_thi_LT_TH = 1 Then
                        colTB_Diem_thi.Visible = True
                    Else
                        colTB_Diem_thi.Visible = False
                    End If
                End If

                colTB_Diem_thi.ReadOnly = True
                colTB_Diem_thi.SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colTB_Diem_thi)

            ' The variable is reused, but this column is the practical score. It is editable at
            ' column level, and KhoaDuLieu makes its cell read-only on locked rows.
            colTBCMH = New DataGridViewTextBoxColumn()
            With colTBCMH
                .Name = "Diem_thuc_hanh"
                .DataPropertyName = "Diem_thuc_hanh"
                .HeaderText = My.Resources.Diem_thuc_hanh
                .Width = 50

                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.Thi_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False

                ' Hidden for practice-only subjects and shown for every other subject type.
                If clsDiemCore.Mon_thuc_hanh = True Then
                    .Visible = False
                Else
                    .Visible = True
                End If

                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With

            grdViewDiem.Columns.Add(colTBCMH)

            colDiem_thi = New DataGridViewTextBoxColumn()
            With colDiem_thi
                .Name = "Diem_thi"
                .DataPropertyName = "Diem_thi"
                ' Header choice: combined subjects show "Thi LT", and practice-only subjects hide
                ' the column. Otherwise the weight is 100 - nk in mode 0, for example nk = 30
                ' gives "Thi (70)", or Thi_he_so in other modes.
                If clsDiemCore.Mon_ly_thuyet_thuc_hanh Then
                    .HeaderText = "Thi LT"
                ElseIf clsDiemCore.Mon_thuc_hanh Then
                    .Visible = False
                Else
                    If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                        .HeaderText = "Thi (" & (100 - nk).ToString & ")"
                    Else
                        .HeaderText = "Thi (" & clsDiemCore.QuyChe.Thi_he_so.ToString & ")"
                    End If
                    .Visible = True
                End If
                ' Read-only for the whole column. KhoaDuLieu only ever sets cells to read-only, so
                ' exam scores cannot be typed in this form.
                .ReadOnly = True
                .Width = 50

                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.Thi_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colDiem_thi)

            colTBCMH = New DataGridViewTextBoxColumn()
            With colTBCMH
                .Name = "TBCBP"
                .DataPropertyName = "TBCBP"
                .HeaderText = "TBCBP"
                .Width = 60

                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCBP_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""


                ' This first visibility choice is overwritten by the test below, which covers the
                ' same mode-0 case.
                If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                    .Visible = False
                Else
                    .Visible = True
                End If

                ' TBCBP is shown only when the subject is not practice-only, the mode is not 0,
                ' and the subject is not a combined subject with Tinh_TBC_diem_thi_LT_TH = 0.
                ' Example: a theory subject in mode 1 shows it, and the same subject in mode 0
                ' does not.
                If clsDiemCore.Mon_thuc_hanh = True Or (clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0) Or (clsDiemCore.Mon_ly_thuyet_thuc_hanh And clsDiemCore.QuyChe.Tinh_TBC_diem_thi_LT_TH = 0) Then
                    .Visible = False
                Else
                    .Visible = True
                End If

                .ReadOnly = True

                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colTBCMH)

            colDiemTrungBinh = New DataGridViewTextBoxColumn()
            With colDiemTrungBinh
                ' The name TBCMH is what AddContextMenu and cmdUnLock_Click look up, so renaming
                ' it breaks both.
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
            grdViewDiem.Columns.Add(colDiemTrungBinh)
            ' Letter grade and numeric grade columns are added only under these three rule sets.
            ' Under any other rule set the grid has no Diem_chu or Diem_so column.
            If clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81 Then
                colDiem_so = New DataGridViewTextBoxColumn()
                With colDiem_so
                    .Name = "Diem_chu"
                    .DataPropertyName = "Diem_chu"
                    .HeaderText = "Điểm chữ"
                    .Width = 50

                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With

                grdViewDiem.Columns.Add(colDiem_so)

                colDiem_so = New DataGridViewTextBoxColumn()
                With colDiem_so
                    .Name = "Diem_so"
                    .DataPropertyName = "Diem_so"
                    .HeaderText = "Điểm số"
                    .Width = 40

                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With

                grdViewDiem.Columns.Add(colDiem_so)


            End If
            ' The note column is a drop-down whose items are the Ky_hieu values of dtKyHieuDiem. A
            ' stored note that is not in that list raises DataError, which grdViewDiem_DataError
            ' swallows.
            colKyHieuDiem = New DataGridViewComboBoxColumn()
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

            ' Hidden lock flag per row. KhoaDuLieu reads it from the grid cell, and either this or
            ' one of the two row lock fields in the data marks the row as locked.
            colLocked = New DataGridViewTextBoxColumn()
            With colLocked
                .Name = "Locked"
                .DataPropertyName = "Locked"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colLocked)

            ' Hidden flag that picks the icon for unlocked rows: Edit when true, Add otherwise.
            coltatus_edit = New DataGridViewTextBoxColumn()
            With coltatus_edit
                .Name = "status_edit"
                .DataPropertyName = "status_edit"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(coltatus_edit)

            colCong_thuc_tinh_diem = New DataGridViewTextBoxColumn()
            With colCong_thuc_tinh_diem
                .Name = "Cong_thuc_tinh_diem"
                .DataPropertyName = "Cong_thuc_tinh_diem"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colCong_thuc_tinh_diem)

            colDu_lieu_tinh_diem = New DataGridViewTextBoxColumn()
            With colDu_lieu_tinh_diem
                .Name = "Du_lieu_tinh_diem"
                .DataPropertyName = "Du_lieu_tinh_diem"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colDu_lieu_tinh_diem)

            ' Must follow the TBCMH column, because AddContextMenu looks that column up by name.
            AddContextMenu()


        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the lock icon and the read-only cells for each visible row. Grid row i is paired with
    ''' dta(i). That holds only because the grid is bound straight to the DataView and users cannot
    ''' add rows. Run it again after any change to RowFilter, Sort or DataSource, because the grid
    ''' then rebuilds its rows and drops the image values and ReadOnly flags.
    ''' </summary>
    Private Sub KhoaDuLieu()
        Try
            Dim dta As DataView, lock As DataGridViewImageCell
            ' Assumes the bound source is a DataView. Any other source raises an invalid cast,
            ' which the Catch reports.
            dta = grdViewDiem.DataSource
            Dim ndem As Integer = 0, taoaf As DataGridViewImageCell
            For i As Integer = 0 To grdViewDiem.RowCount - 1
                ' A row counts as locked when any of the three flags is true. Locked comes from
                ' the grid cell, and the two field locks come from the DataView row at the same
                ' index.
                If grdViewDiem.Rows(i).Cells("Locked").Value = True Or dta(i)("Locked_diem_thi") = True Or dta(i)("Locked_diem_thuc_hanh") = True Then
                    ndem += 1
                    ' Only these three cells are made read-only. The other columns keep their
                    ' column-level setting.
                    grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True

                    ' The image cell only carries the picture. Just its Value is copied into the
                    ' row's imgLock cell.
                    lock = New DataGridViewImageCell()
                    lock.Value = My.Resources.Locked
                    lock.ImageLayout = DataGridViewImageCellLayout.Normal

                    grdViewDiem.Rows(i).Cells("imgLock").Value = lock.Value

                ElseIf Not clsDiemCore.Mon_ly_thuyet_thuc_hanh And dta(i)("Locked_diem_thi") = True Then
                    ndem += 1
                    grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True


                    lock = New DataGridViewImageCell()
                    lock.Value = My.Resources.Locked
                    lock.ImageLayout = DataGridViewImageCellLayout.Normal

                    grdViewDiem.Rows(i).Cells("imgLock").Value = lock.Value

                ElseIf clsDiemCore.Mon_ly_thuyet_thuc_hanh And (dta(i)("Locked_diem_thi") = True Or dta(i)("Locked_diem_thuc_hanh") = True) Then
                    ndem += 1
                    grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True

                    lock = New DataGridViewImageCell()
                    lock.Value = My.Resources.Locked
                    lock.ImageLayout = DataGridViewImageCellLayout.Normal

                    grdViewDiem.Rows(i).Cells("imgLock").Value = lock.Value

                Else
                    If dta(i)("Locked_diem_thi") = True Then
                        grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    End If
                    If dta(i)("Locked_diem_thuc_hanh") = True Then
                        grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    End If
                    ' Rows with no lock get the Edit icon when status_edit is true and the Add
                    ' icon otherwise.
                    If CBool(grdViewDiem.Rows(i).Cells("status_edit").Value) = True Then

                        taoaf = New DataGridViewImageCell()
                        taoaf.Value = My.Resources.Edit
                        taoaf.ImageLayout = DataGridViewImageCellLayout.Normal

                        grdViewDiem.Rows(i).Cells("imgLock").Value = taoaf.Value

                    Else
                        taoaf = New DataGridViewImageCell()
                        taoaf.Value = My.Resources.Add
                        taoaf.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdViewDiem.Rows(i).Cells("imgLock").Value = taoaf.Value
                    End If
                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Order matters: the combos are filled while Loader is still False, and Loader is set last. If
    ''' LoadComboBox fails, it reports the error itself and Loader is still set.
    ''' </summary>
    Private Sub frmKhoaDulieuDiemThiLopTinChi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LoadComboBox()
            mdlCommon.SetUpDataGridView(grdViewDiem)
            Loader = True
        Catch ex As Exception

            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the whole form with a vertical gradient from gBgColor1 to gBgColor2 on every repaint.
    ''' Using disposes the brush each time.
    ''' </summary>
    Private Sub frmKhoaDulieuDiemThiLopTinChi_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim rec As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
        Using Col As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(rec, gBgColor1, gBgColor2, 90)
            e.Graphics.FillRectangle(Col, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub

    ''' <summary>
    ''' Runs when a tree node is chosen and does nothing before Load finishes. A node with neither a
    ''' credit subject ID nor a credit class ID clears the grid.
    ''' </summary>
    Private Sub trvLopTinChi_Select() Handles trvLopTinChi.TreeNodeSelected_
        Me.Cursor = Cursors.WaitCursor
        Try
            If Loader = True Then
                If trvLopTinChi.ID_mon_tc > 0 Or trvLopTinChi.ID_lop_tc > 0 Then
                    DataChange = False

                    ' These IDs are kept in fields because the attempt combos and lock buttons
                    ' reload from them later without going back to the tree. mLan_hoc is not reset
                    ' here, so the previous study attempt stays in effect.
                    mID_he = trvLopTinChi.ID_he
                    mID_mon = trvLopTinChi.ID_mon
                    mID_mon_tc = trvLopTinChi.ID_mon_tc
                    mID_lop_tc = trvLopTinChi.ID_lop_tc
                    mHoc_ky = trvLopTinChi.Hoc_ky
                    mNam_hoc = trvLopTinChi.Nam_hoc
                    ' Read before Add_LanThi refills the combo below, so the grid loads the exam
                    ' attempt that was selected before the refill.
                    mLan_thi = cmbLan_thi.SelectedIndex + 1

                    Dim dtKyHieuDiem As New DataTable
                    clsLopTC = New DanhSachLopTinChi_BLL(mID_mon_tc, mID_lop_tc, False, 0, 0, "", "")
                    mdtDanhSachSinhVien = clsLopTC.Danh_sach_sinh_vien

                    ' A grid is built only when the class has students and the node carries a
                    ' subject ID. Otherwise the grid is cleared and the previous clsDiemCore is
                    ' kept.
                    If (mdtDanhSachSinhVien.Rows.Count > 0) And (mID_mon > 0) Then
                        clsDiemCore = New DiemMonHoc(mID_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_mon_tc, mID_lop_tc, mdtDanhSachSinhVien, False)
                        Add_LanThi(cmbLan_thi, clsDiemCore.QuyChe.So_lan_thi_lai)
                        ' DataSource is bound before FormatDataView replaces the columns.
                        ' KhoaDuLieu and the filter then read that DataView.
                        grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThi(mLan_thi)
                        dtKyHieuDiem = clsDiemCore.Load_DiemKyHieu_List
                        FormatDataView(dtKyHieuDiem)

                        ' Applies the current display filter, which also repaints the lock icons.
                        ' The direct KhoaDuLieu call after it repaints them once more.
                        cmbHienThi_SelectedIndexChanged(Nothing, Nothing)
                        KhoaDuLieu()
                        If grdViewDiem.DataSource IsNot Nothing Then
                            ' Count is read from the DataView, so it shows the rows left after the
                            ' filter, not the class size.
                            txtSo_sv.Text = grdViewDiem.DataSource.Count
                        End If
                    Else
                        grdViewDiem.DataSource = Nothing
                    End If

                    Me.Cursor = Cursors.Default
                Else
                    grdViewDiem.DataSource = Nothing
                    Me.Cursor = Cursors.Default
                End If
            End If
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Walks the underlying table, not the filtered view, so ticked rows hidden by the display
    ''' filter are locked too. Rows without an ID_diem have no stored grade and are skipped.
    ''' </summary>
    Private Sub cmdLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLock.Click
        Try
            Dim dta As DataTable = grdViewDiem.DataSource.Table
            For i As Integer = 0 To dta.Rows.Count - 1
                If CBool(dta.Rows(i)("Chon")) = True AndAlso dta.Rows(i)("ID_diem").ToString <> "" Then
                    ' Combined and practice-only subjects also lock the practical score.
                    ' Locked_DiemThucHanh takes the study attempt before the exam attempt, and
                    ' Locked_DiemThi takes them the other way round, so keep each argument order
                    ' as written.
                    If clsDiemCore.Mon_ly_thuyet_thuc_hanh Or clsDiemCore.Mon_thuc_hanh Then
                        clsDiemCore.Locked_DiemThucHanh(dta.Rows(i)("ID_diem"), cmbLan_hoc.SelectedIndex + 1, mHoc_ky, mNam_hoc, cmbLan_thi.SelectedIndex + 1, True)
                    End If

                    clsDiemCore.Locked_DiemThi(dta.Rows(i)("ID_diem"), cmbLan_thi.SelectedIndex + 1, cmbLan_hoc.SelectedIndex + 1, mHoc_ky, mNam_hoc, True)
                End If
            Next
            ' Reloads the grid and icons from the database. The success message appears even when
            ' no row was ticked.
            cmbLan_hoc_SelectedIndexChanged(Nothing, Nothing)
            Thongbao("Đã khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Like cmdLock_Click, but a ticked row is unlocked only when it already has a TBCMH value.
    ''' song records whether any row was unlocked, which decides the reload and the message shown.
    ''' </summary>
    Private Sub cmdUnLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnLock.Click
        Try
            Dim dta As DataTable = grdViewDiem.DataSource.Table, song As Boolean = False
            For i As Integer = 0 To dta.Rows.Count - 1
                If dta.Rows(i)("TBCMH").ToString <> "" Then
                    If CBool(dta.Rows(i)("Chon")) = True AndAlso dta.Rows(i)("ID_diem").ToString <> "" Then
                        If clsDiemCore.Mon_ly_thuyet_thuc_hanh Or clsDiemCore.Mon_thuc_hanh Then
                            clsDiemCore.Locked_DiemThucHanh(dta.Rows(i)("ID_diem"), cmbLan_hoc.SelectedIndex + 1, mHoc_ky, mNam_hoc, cmbLan_thi.SelectedIndex + 1, False)
                        End If
                        clsDiemCore.Locked_DiemThi(dta.Rows(i)("ID_diem"), cmbLan_thi.SelectedIndex + 1, cmbLan_hoc.SelectedIndex + 1, mHoc_ky, mNam_hoc, False)
                        song = True
                    End If
                End If
            Next
            If song = True Then
                cmbLan_hoc_SelectedIndexChanged(Nothing, Nothing)
                Thongbao("Mở khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Không có sinh viên nào được mở khóa, bạn hãy chọn sinh viên để mở khóa  !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Having a handler stops the grid from showing its own error dialog. The empty Try means bad
    ''' cell values, such as a note not in the drop-down, pass silently.
    ''' </summary>
    Private Sub grdViewDiem_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdViewDiem.DataError
        Try
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Sets Chon only on rows visible through the current filter. The lock buttons read the whole
    ''' table, so rows ticked earlier and now filtered out keep their tick.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try

            Dim dta As DataView = grdViewDiem.DataSource
            For i As Integer = 0 To dta.Count - 1
                dta(i)("Chon") = chkAll.Checked
            Next
            grdViewDiem.DataSource = dta
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    ''' <summary>
    ''' Builds the row filter from the display and exam-attempt combos. Example: display 0 on the
    ''' first exam gives an empty filter (all rows); display 2 on a re-exam gives "Thi_lai=0";
    ''' display 0 on a re-exam gives "Thi_lai=1". Display 2 on the first exam also leaves the filter
    ''' empty.
    ''' </summary>
    Private Sub cmbHienThi_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbHienThi.SelectedIndexChanged
        Try
            If Loader = True And grdViewDiem.DataSource IsNot Nothing Then
                Dim dta As DataView = grdViewDiem.DataSource, sWhere As String = ""
                If cmbHienThi.SelectedIndex = 1 Then
                    sWhere = "Hoc_lai=1"
                End If
                If cmbLan_thi.SelectedIndex >= 1 Then
                    If cmbHienThi.SelectedIndex = 2 Then
                        sWhere = "Thi_lai=0"
                    Else
                        If sWhere <> "" Then
                            sWhere += "AND Thi_lai=1"
                        Else
                            sWhere = "Thi_lai=1"
                        End If
                    End If
                End If
                ' Changing RowFilter makes the grid rebuild its rows, so KhoaDuLieu has to run
                ' right after it.
                dta.RowFilter = sWhere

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
    ''' Sorts by student code at index 0 or by Hoten_order at index 1. Any other index keeps the
    ''' current sort.
    ''' </summary>
    Private Sub cmbOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrder.SelectedIndexChanged
        Try

            If Loader = True And grdViewDiem.DataSource IsNot Nothing Then
                Dim dta As DataView = grdViewDiem.DataSource
                If Not dta Is Nothing Then
                    Select Case cmbOrder.SelectedIndex
                        Case 0
                            dta.Sort = "Ma_sv"
                        Case 1
                            dta.Sort = "Hoten_order"
                    End Select
                End If
                KhoaDuLieu()
                grdViewDiem.DataSource = dta
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    ''' <summary>
    ''' Handles both attempt combos and is also called by the lock buttons to reload. It reuses the
    ''' stored IDs and student list, so before any class is chosen mID_mon is 0 and the grid is
    ''' cleared. Unlike the tree handler, it does not refill the exam-attempt combo.
    ''' </summary>
    Private Sub cmbLan_hoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLan_hoc.SelectedIndexChanged, cmbLan_thi.SelectedIndexChanged
        Me.Cursor = Cursors.WaitCursor
        Try
            If Loader = True Then

                mLan_hoc = cmbLan_hoc.SelectedIndex + 1
                mLan_thi = cmbLan_thi.SelectedIndex + 1

                Dim dtKyHieuDiem As New DataTable
                If mdtDanhSachSinhVien.Rows.Count > 0 And mID_mon > 0 Then

                    ' A new DiemMonHoc is needed because the study attempt is a constructor
                    ' argument.
                    clsDiemCore = New DiemMonHoc(mID_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_mon_tc, mID_lop_tc, mdtDanhSachSinhVien, False)
                    grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThi(mLan_thi)
                    dtKyHieuDiem = clsDiemCore.Load_DiemKyHieu_List

                    FormatDataView(dtKyHieuDiem)

                    KhoaDuLieu()
                    cmbHienThi_SelectedIndexChanged(Nothing, Nothing)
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

    ''' <summary>
    ''' Sets the Locked_Diem flag to True for each ticked row that has an ID_diem. It then reloads
    ''' through the tree handler, which fetches the class list again and refills the exam-attempt
    ''' combo. An empty table shows no message at all.
    ''' </summary>
    Private Sub cmdLocked_HP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLocked_HP.Click
        Try
            Dim dtDanhSachDiem As DataTable = grdViewDiem.DataSource.Table
            Dim bBool As Boolean = False

            If dtDanhSachDiem.Rows.Count > 0 Then

                For i As Integer = 0 To dtDanhSachDiem.Rows.Count - 1
                    If CBool(dtDanhSachDiem.Rows(i)("Chon")) = True AndAlso dtDanhSachDiem.Rows(i)("ID_diem").ToString <> "" Then
                        bBool = True
                        clsDiemCore.Locked_Diem(dtDanhSachDiem.Rows(i)("ID_diem"), True)
                    End If
                Next

                If bBool = True Then
                    trvLopTinChi_Select()
                    mdlMsg.Thongbao("Bạn đã khóa dữ liệu điểm môn học thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    mdlMsg.Thongbao("Bạn chưa chọn bản ghi nào!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of cmdLocked_HP_Click with False. Unlike cmdUnLock_Click it does not need a TBCMH
    ''' value before unlocking.
    ''' </summary>
    Private Sub cmdUnLocked_HP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnLocked_HP.Click
        Try
            Dim dtDanhSachDiem As DataTable = grdViewDiem.DataSource.Table
            Dim bBool As Boolean = False
            If dtDanhSachDiem.Rows.Count > 0 Then

                For i As Integer = 0 To dtDanhSachDiem.Rows.Count - 1
                    If CBool(dtDanhSachDiem.Rows(i)("Chon")) = True AndAlso dtDanhSachDiem.Rows(i)("ID_diem").ToString <> "" Then
                        bBool = True
                        clsDiemCore.Locked_Diem(dtDanhSachDiem.Rows(i)("ID_diem"), False)
                    End If
                Next

                If bBool = True Then
                    trvLopTinChi_Select()
                    mdlMsg.Thongbao("Bạn đã mở khóa dữ liệu điểm môn học thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    mdlMsg.Thongbao("Bạn chưa chọn bản ghi nào!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class

Imports GarviLin.BLL
Imports GarviLin.BLL.Business
Imports GarviLin.UniLibrary
Imports GarviLin.MarkCore.Entity
Imports GarviLin.MarkCore.Business
''' <summary>
''' Imports exam or component scores from one sheet of an .xlsx workbook into the grade records of
''' one subject. The sheet is read into mdtSource and shown in grdViewExcel, and the user maps a
''' student-code column and one or more score columns. cmdSave_Click matches sheet rows to grade
''' rows by student code, pushes the values through a DiemMonHoc object and saves them. grdViewDiem
''' then shows the stored scores with each row's lock state, and cmdLock_Click can lock every row
''' that already has a final average.
''' </summary>
Public Class frmNhapDiemExcel
    ''' <summary>
    ''' Shared by almost every method and replaced by sheet selection, search, grid reload and save.
    ''' Whichever instance was built last supplies QuyChe, ThanhPhanDiem and the subject-type flags
    ''' that FormatDataView, the lock routines and the save routines read, so those must run against
    ''' the instance that loaded the data they work on.
    ''' </summary>
    Dim clsDiemCore As DiemMonHoc = New DiemMonHoc
    ''' <summary>
    ''' Stays False until form load ends and is cleared while a sheet is being read, so Add_MonHoc
    ''' and the sheet handler return early on events raised by setup itself.
    ''' </summary>
    Dim Loader As Boolean = False
    ''' <summary>
    ''' Path of the workbook chosen in cmdOpen_Click; while it is blank the sheet handler reads
    ''' nothing.
    ''' </summary>
    Dim xlsFileName As String = ""


    Dim clsCTDT As ChuongTrinhDaoTao_BLL
    Dim clsMonHoc As MonHoc_BLL

    ''' <summary>
    ''' Last subject list built by Add_MonHoc, compared with the combo's current source before
    ''' rebinding.
    ''' </summary>
    Dim mdt_MonHoc As DataTable

    Dim xlsFile As String = ""
    Dim dtDanhSachSinhVien As DataTable
    Dim mID_dt_list As String = ""
    Dim mID_ds_lop As String = ""
    Dim mNien_khoa As String = ""
    Dim mID_he As Integer = 0
    ''' <summary>
    ''' The sheet last read; its column names feed cmbCot_ma, cmbCot_diem and the component column
    ''' dropdown, and Fill_dataGrid_ThanhPhan_mon binds nothing while it is Nothing or has no rows.
    ''' </summary>
    Dim mdtSource As DataTable

    Private FileName As String = ""
    Private Open As Boolean = False
    Private PathName As String = ""
    Private mPathOld As String = ""
    Dim Don_vi_su_dung As String = ""
    ''' <summary>
    ''' Upper bound for accepted scores; cmdSave_Click replaces it with the value from the
    ''' DiemMonHoc it builds, before any score is range-checked.
    ''' </summary>
    Dim Thang_nhap_diem As Integer = 10

#Region " Các thủ tục grid "
    ''' <summary>
    ''' Copies the global unit code into Don_vi_su_dung, which the sheet handler also reads later.
    ''' For two codes the exam semester and year combos are disabled, so they change only through
    ''' the values mirrored from cmbHoc_ky and cmbNam_hoc. For a third code the import options are
    ''' narrowed by the user's permissions.
    ''' </summary>
    Private Sub TuyBienTheoDonViSuDung()
        Don_vi_su_dung = gDon_vi_su_dung

        If Don_vi_su_dung = "IXVIZO" Or Don_vi_su_dung = "ZALRELIO" Then
            cmbHoc_ky_Thi.Enabled = False
            cmbNam_hoc_Thi.Enabled = False
        End If
        If Don_vi_su_dung = "BELDERIO" Then
            PhanQuyenImportDiemThanhPhanVaDiemThi()
        End If
    End Sub
    ''' <summary>
    ''' Scans the user's permission list for ID_quyen 335 and 333. Without 335 the two exam-score
    ''' options and the score column combo are disabled. Without 333 the component option and the
    ''' column-mapping grid are disabled. Options are only disabled here; their checked state is not
    ''' changed.
    ''' </summary>
    Private Sub PhanQuyenImportDiemThanhPhanVaDiemThi()
        Dim cp1 As Boolean = False
        Dim cp2 As Boolean = False
        For i As Integer = 0 To gobjUser.Quyen.Count - 1
            If gobjUser.Quyen(i).ID_quyen = 335 Then cp1 = True
            If gobjUser.Quyen(i).ID_quyen = 333 Then cp2 = True
        Next
        If cp1 = False Then
            radDiemThi.Enabled = False
            radDiemThiTH.Enabled = False
            cmbCot_diem.Enabled = False
        End If

        If cp2 = False Then
            radDiemTP.Enabled = False
            grdViewThanhPhan.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Builds a fresh DiemMonHoc only when both a specialisation and a subject are chosen, using
    ''' the class list, study attempt, exam semester and year. It then binds the exam-score view for
    ''' the selected exam attempt, rebuilds the columns and applies locks; otherwise it empties the
    ''' grid. Combo indexes become 1-based numbers, e.g. the second entry of cmbLan_hoc is attempt
    ''' 2.
    ''' </summary>
    Private Sub Load_dulieu_diem_thanhphan_thi()
        If (HeKhoaKhoaLop1.ID_chuyen_nganh > 0 And cmbID_mon.SelectedValue > 0) Then
            Dim ID_lop_list As String = HeKhoaKhoaLop1.ID_lop_list
            Dim clsDanhSach As DanhSachSinhVien_BLL = New DanhSachSinhVien_BLL(ID_lop_list, False)
            Dim dtDanh_sach_sinh_vien = clsDanhSach.Danh_sach_sinh_vien()
            clsDiemCore = New GarviLin.MarkCore.Business.DiemMonHoc(mID_he, cmbLan_hoc.SelectedIndex + 1, cmbHoc_ky_Thi.SelectedIndex + 1, cmbNam_hoc_Thi.Text, cmbID_mon.SelectedValue, ID_lop_list, dtDanh_sach_sinh_vien, False)
            ' DataSource is a DataView here; KhoaDuLieuThi and KhoaDuLieuThanhPhan cast it back
            ' and index it by grid row.
            grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThi(cmbLan_thi.SelectedIndex + 1)
            ' Must run after binding and before locking, because the lock routines address cells
            ' by the column names it creates.
            FormatDataView(clsDiemCore.Load_DiemKyHieu_List())
            ' Only radDiemThi selects exam locks here; any other checked option, the
            ' practical-exam option included, gets component locks.
            If radDiemThi.Checked = True Then
                KhoaDuLieuThi()
            Else
                KhoaDuLieuThanhPhan()
            End If
        Else
            grdViewDiem.DataSource = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Clears and rebuilds every grid column in a fixed order: lock icon, student identity, exam
    ''' eligibility, one column per checked component, averages, exam scores, letter-grade columns
    ''' under some regulations, the exam symbol dropdown, notes and four hidden state columns.
    ''' Visibility and number formats come from clsDiemCore.QuyChe and the subject-type flags, so
    ''' clsDiemCore must be set first. An exception is shown in a message box and leaves the grid
    ''' with only the columns added so far.
    ''' </summary>
    Private Sub FormatDataView(ByVal dtKyHieuDiem As DataTable)
        Try
            grdViewDiem.AllowUserToOrderColumns = True
            grdViewDiem.Columns.Clear()

            Dim colImgLock As DataGridViewImageColumn = New DataGridViewImageColumn()
            With colImgLock
                .Name = "imgLock"
                .HeaderText = "Khóa"
                .Width = 45
                .ReadOnly = True
            End With
            ' Unbound column; the lock routines write an icon into it for each row, and being
            ' added first it sits at the left.
            grdViewDiem.Columns.Add(colImgLock)


            Dim colMa_sv As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With colMa_sv
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã sinh viên"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(colMa_sv)

            Dim colHo_ten As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With colHo_ten
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 150
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(colHo_ten)

            Dim colNgay_sinh As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With colNgay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(colNgay_sinh)

            ' The class-name column is added for one unit code only, tested on clsDiemCore rather
            ' than on the form's field.
            If clsDiemCore.Don_vi_su_dung = "GARNENIA" Then
                Dim colTen_lop As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
                With colTen_lop
                    .Name = "Ten_lop"
                    .DataPropertyName = "Ten_lop"
                    .HeaderText = "Tên lớp"
                    .Width = 70
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                grdViewDiem.Columns.Add(colTen_lop)
            End If

            Dim colKhongDuDKThi As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With colKhongDuDKThi
                .Name = "KhongDuDKThi"
                .DataPropertyName = "KhongDuDKThi"
                .HeaderText = "K.đủ đk thi"
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(colKhongDuDKThi)

            ' stt_nhom sums ratios. In the Ty_le_nhom branch a group's ratio is added once per run
            ' of consecutive components with that Nhom_thanh_phan, e.g. groups 1,1,2 with group
            ' ratios 40 and 60 give 100. In the other branch each non-practical Ty_le is added.
            Dim stt_nhom As Integer = 0
            Dim Nhom As Integer = -1
            ' Only components marked Checked get a column. Its name, "TP" plus ID_thanh_phan,
            ' matches the field in the bound view, e.g. component 12 binds to "TP12", and the save
            ' code and cmdSave_Click use the same naming.
            For i As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                Dim colTP As DataGridViewTextBoxColumn
                If clsDiemCore.ThanhPhanDiem(i).Checked = True Then
                    colTP = New DataGridViewTextBoxColumn
                    With clsDiemCore.ThanhPhanDiem(i)

                        colTP.Name = "TP" & .ID_thanh_phan.ToString()
                        colTP.DataPropertyName = "TP" & .ID_thanh_phan.ToString()

                        ' A value of 0 puts Ty_le_nhom in the header; any other value puts Ty_le
                        ' there. A non-empty Cong_thuc_tinh_diem_TBCHP drops the ratio, so Ky_hieu
                        ' "A" with ratio 30 reads "A (30)" without a formula and "A" with one.
                        If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                            If clsDiemCore.Cong_thuc_tinh_diem_TBCHP <> "" Then
                                colTP.HeaderText = .Ky_hieu
                            Else
                                colTP.HeaderText = .Ky_hieu & " (" & .Ty_le_nhom.ToString & ")"
                            End If
                            If .Thuc_hanh = False Then
                                If Nhom <> .Nhom_thanh_phan Then
                                    stt_nhom += .Ty_le_nhom
                                End If
                                Nhom = .Nhom_thanh_phan
                                colTP.ToolTipText = .Ten_thanh_phan
                            ElseIf .Thuc_hanh = True And clsDiemCore.Mon_ly_thuyet_thuc_hanh = False Then
                                If Nhom <> .Nhom_thanh_phan Then
                                    stt_nhom += .Ty_le_nhom
                                End If
                                Nhom = .Nhom_thanh_phan
                                colTP.ToolTipText = .Ten_thanh_phan
                            Else
                                colTP.ToolTipText = .Ten_thanh_phan
                            End If
                        Else
                            If clsDiemCore.Cong_thuc_tinh_diem_TBCHP <> "" Then
                                colTP.HeaderText = .Ky_hieu
                            Else
                                colTP.HeaderText = .Ky_hieu & " (" & .Ty_le.ToString & ")"
                            End If
                            If .Thuc_hanh = False Then
                                stt_nhom += .Ty_le
                            End If
                        End If
                        ' Overwrites any tooltip set above, so every component column ends with
                        ' Ten_thanh_phan as its tooltip.
                        colTP.ToolTipText = .Ten_thanh_phan

                        colTP.DefaultCellStyle.WrapMode = DataGridViewTriState.True

                        colTP.Width = 40

                        ' Format "N" plus the rounding digits, e.g. ThanhPhan_lam_tron 1 gives
                        ' "N1" and shows 7.24 as 7.2; only the display is rounded, not the stored
                        ' value.
                        colTP.DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.ThanhPhan_lam_tron.ToString
                        colTP.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        colTP.DefaultCellStyle.NullValue = ""
                        ' Component cells are read-only in this grid, so component scores enter
                        ' only through the import.
                        colTP.ReadOnly = True
                    End With
                    grdViewDiem.Columns.Add(colTP)
                End If
            Next



            Dim colTBCBP As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With colTBCBP
                .Name = "TBCBP"
                .DataPropertyName = "TBCBP"
                .HeaderText = "TBCBP"
                .Width = 60
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCBP_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                ' The next test decides visibility on its own and replaces this one. TBCBP is
                ' hidden for practical-only subjects, when Tinh_theo_ty_le_thanh_phan is 0, and
                ' for theory-plus-practice subjects whose Tinh_TBC_diem_thi_LT_TH is 0. The
                ' unit-code check after the block can hide it again.
                If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                    .Visible = False
                Else
                    .Visible = True
                End If
                If clsDiemCore.Mon_thuc_hanh Or clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Or (clsDiemCore.Mon_ly_thuyet_thuc_hanh And clsDiemCore.QuyChe.Tinh_TBC_diem_thi_LT_TH = 0) Then
                    .Visible = False
                Else
                    .Visible = True
                End If
                .ReadOnly = True
            End With
            If clsDiemCore.Don_vi_su_dung = "PELVILIO" Then
                colTBCBP.Visible = False
            End If
            grdViewDiem.Columns.Add(colTBCBP)

            Dim colDiem_TH As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With colDiem_TH
                .Name = "Diem_thuc_hanh"
                .DataPropertyName = "Diem_thuc_hanh"
                .HeaderText = "Thi TH"
                .Width = 50
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.Thi_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
                ' Shown for theory-plus-practice and practical-only subjects. The column stays
                ' editable, but the lock routines can make single cells read-only.
                If clsDiemCore.Mon_ly_thuyet_thuc_hanh Or clsDiemCore.Mon_thuc_hanh Then
                    .Visible = True
                Else
                    .Visible = False
                End If

            End With
            grdViewDiem.Columns.Add(colDiem_TH)


            Dim colDiem_thi As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With colDiem_thi
                .Name = "Diem_thi"
                .DataPropertyName = "Diem_thi"
                ' Theory-plus-practice subjects head this as the theory exam, practical-only
                ' subjects hide it, and all others show it as the single exam.
                If clsDiemCore.Mon_ly_thuyet_thuc_hanh = True Then
                    .HeaderText = "Thi LT"
                Else
                    If clsDiemCore.Mon_thuc_hanh = True Then
                        .Visible = False
                    Else
                        .HeaderText = "Thi"
                        .Visible = True
                    End If
                End If
                .Width = 50
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.Thi_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""

            End With
            grdViewDiem.Columns.Add(colDiem_thi)

            Dim colTB_thi As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With colTB_thi
                .Name = "TB_diem_thi"
                .DataPropertyName = "TB_diem_thi"
                .HeaderText = "TB điểm thi"
                .Width = 60
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCBP_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                ' Visible only for theory-plus-practice subjects whose Tinh_TBC_diem_thi_LT_TH is
                ' 1, and formatted with the TBCBP rounding digits.
                If Not (clsDiemCore.Mon_ly_thuyet_thuc_hanh) Then
                    .Visible = False
                Else
                    If clsDiemCore.QuyChe.Tinh_TBC_diem_thi_LT_TH = 1 Then
                        .Visible = True
                    Else
                        .Visible = False
                    End If
                End If

                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(colTB_thi)


            Dim colTBCMH As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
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
            End With
            grdViewDiem.Columns.Add(colTBCMH)

            ' Letter-grade and grade-point columns are added only for these three regulation
            ' values.
            If clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81 Then
                Dim colDiem_chu As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
                With colDiem_chu
                    .Name = "Diem_chu"
                    .DataPropertyName = "Diem_chu"
                    .HeaderText = "Điểm chữ"
                    .Width = 50
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                grdViewDiem.Columns.Add(colDiem_chu)

                Dim colDiemSo As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
                With colDiemSo
                    .Name = "Diem_so"
                    .DataPropertyName = "Diem_so"
                    .HeaderText = "Điểm số"
                    .Width = 40
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                grdViewDiem.Columns.Add(colDiemSo)
            End If

            ' Ghi_chu appears as a dropdown whose items are the Ky_hieu values from
            ' Load_DiemKyHieu_List. cmdSave_Click may write "R" into this field.
            Dim colKy_hieu_thi As DataGridViewComboBoxColumn = New DataGridViewComboBoxColumn()
            With colKy_hieu_thi
                .Name = "Ghi_chu"
                .DataPropertyName = "Ghi_chu"
                .HeaderText = "Ký hiệu thi"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .MaxDropDownItems = 20
                .FlatStyle = FlatStyle.Standard
                .DropDownWidth = 80
                .DataSource = dtKyHieuDiem
                .ValueMember = "Ky_hieu"
                .DisplayMember = "Ky_hieu"
            End With
            grdViewDiem.Columns.Add(colKy_hieu_thi)


            Dim colGhi_chu_khac As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With colGhi_chu_khac
                .Name = "Ghi_chu_khac"
                .DataPropertyName = "Ghi_chu_khac"
                .HeaderText = "Ghi chú"
                .Width = 80
                .DefaultCellStyle.NullValue = ""
            End With
            grdViewDiem.Columns.Add(colGhi_chu_khac)

            ' These hidden columns are bound so their values can be read through row cells.
            ' KhoaDuLieuThi and KhoaDuLieuThanhPhan read Locked and status_edit by name and would
            ' throw if the columns were removed.
            Dim Locked As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With Locked
                .Name = "Locked"
                .DataPropertyName = "Locked"
                .HeaderText = ""
                .Visible = False
            End With
            grdViewDiem.Columns.Add(Locked)
            Dim status_edit As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With status_edit
                .Name = "status_edit"
                .DataPropertyName = "status_edit"
                .HeaderText = ""
                .Visible = False
            End With
            grdViewDiem.Columns.Add(status_edit)


            Dim colCong_thuc_tinh_diem As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With colCong_thuc_tinh_diem
                .Name = "Cong_thuc_tinh_diem"
                .DataPropertyName = "Cong_thuc_tinh_diem"
                .HeaderText = ""
                .Visible = False
            End With
            grdViewDiem.Columns.Add(colCong_thuc_tinh_diem)

            Dim colDu_lieu_tinh_diem As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With colDu_lieu_tinh_diem
                .Name = "Du_lieu_tinh_diem"
                .DataPropertyName = "Du_lieu_tinh_diem"
                .HeaderText = ""
                .Visible = False
            End With
            grdViewDiem.Columns.Add(colDu_lieu_tinh_diem)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the exam cells of each row from its lock flags. A row is fully locked (theory,
    ''' practical and symbol cells read-only, lock icon shown) when Locked is True. It is also fully
    ''' locked when a subject that is not theory-plus-practice has Locked_diem_thi True, or when a
    ''' theory-plus-practice subject has both exam flags True. Otherwise each locked part is made
    ''' read-only alone, and the icon is Edit when status_edit is True and Add when it is not. This
    ''' method never makes a cell editable again.
    ''' </summary>
    Private Sub KhoaDuLieuThi()
        Try
            ' Grid rows are bound to this view, so row i and dv(i) are the same record. Flags that
            ' have no grid column, such as Locked_diem_thi, are read from the view.
            Dim dv = CType(grdViewDiem.DataSource, DataView)
            Dim SoKhoa As Integer = 0
            For i As Integer = 0 To grdViewDiem.RowCount - 1
                ' The empty-string test lets DBNull through as unlocked before the late-bound
                ' comparison with True.
                If Convert.ToString(grdViewDiem.Rows(i).Cells("Locked").Value) <> "" AndAlso grdViewDiem.Rows(i).Cells("Locked").Value = True Then
                    SoKhoa += 1
                    grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True
                    Dim cell As New DataGridViewImageCell
                    cell.Value = My.Resources.Locked
                    cell.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(i).Cells("imgLock").Value = cell.Value
                Else
                    If (Not clsDiemCore.Mon_ly_thuyet_thuc_hanh) And dv(i)("Locked_diem_thi") = True Then
                        SoKhoa += 1
                        grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                        grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                        grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True
                        Dim cell As New DataGridViewImageCell
                        cell.Value = My.Resources.Locked
                        cell.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdViewDiem.Rows(i).Cells("imgLock").Value = cell.Value
                    Else
                        ' E.g. a theory-plus-practice row with only Locked_diem_thi True fails
                        ' this test and falls to the branch below. There only Diem_thi becomes
                        ' read-only, and the row shows Edit or Add.
                        If clsDiemCore.Mon_ly_thuyet_thuc_hanh And dv(i)("Locked_diem_thi") = True And dv(i)("Locked_diem_thuc_hanh") = True Then
                            SoKhoa += 1
                            grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                            grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                            grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True
                            Dim cell As New DataGridViewImageCell
                            cell.Value = My.Resources.Locked
                            cell.ImageLayout = DataGridViewImageCellLayout.Normal
                            grdViewDiem.Rows(i).Cells("imgLock").Value = cell.Value
                        Else
                            If dv(i)("Locked_diem_thi") = True Then
                                grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True

                            End If
                            If dv(i)("Locked_diem_thuc_hanh") = True Then
                                grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                            End If

                            If grdViewDiem.Rows(i).Cells("status_edit").Value Then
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
                    End If
                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' A row counts as locked when Locked or Locked_diem_TP is True. Every checked component column
    ''' present in the grid is then made read-only and the lock icon set. Other rows get Edit or Add
    ''' by status_edit, as in KhoaDuLieuThi. Exam cells are not touched here.
    ''' </summary>
    Private Sub KhoaDuLieuThanhPhan()
        Try
            Dim dv = CType(grdViewDiem.DataSource, DataView)
            Dim SoKhoa As Integer = 0
            Dim _akb As Boolean = False
            For i As Integer = 0 To grdViewDiem.RowCount - 1

                If (grdViewDiem.Rows(i).Cells("Locked").Value.ToString() <> "" AndAlso grdViewDiem.Rows(i).Cells("Locked").Value = True) Or (dv(i)("Locked_diem_TP").ToString <> "" AndAlso dv(i)("Locked_diem_TP") = True) Then
                    SoKhoa += 1
                    For j As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                        If clsDiemCore.ThanhPhanDiem(j).Checked = True Then
                            ' A component can be checked in ThanhPhanDiem without having a grid
                            ' column, and indexing a missing column name throws.
                            If grdViewDiem.Columns.Contains("TP" & clsDiemCore.ThanhPhanDiem(j).ID_thanh_phan.ToString()) = True Then
                                grdViewDiem.Rows(i).Cells("TP" & clsDiemCore.ThanhPhanDiem(j).ID_thanh_phan.ToString()).ReadOnly = True

                            End If
                        End If
                    Next

                    Dim cell As New DataGridViewImageCell
                    cell.Value = My.Resources.Locked
                    cell.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(i).Cells("imgLock").Value = cell.Value
                Else
                    If grdViewDiem.Rows(i).Cells("status_edit").Value Then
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
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Pushes every row whose Locked_diem_TP is empty or False into clsDiemCore and skips locked
    ''' rows. Each pushed row carries one DiemThanhPhan per checked component, plus an attendance
    ''' record when the view has a So_tiet_nghi field. Everything is then saved in one
    ''' Save_DiemThanhPhanVaDiemDanh call. Exceptions are rethrown to cmdSave_Click, which shows
    ''' them.
    ''' </summary>
    Private Sub Save_DiemThanhPhan(ByVal dvDiem As DataView)

        Try
            Dim edited As Boolean = False
            For i As Integer = 0 To dvDiem.Count - 1

                If dvDiem(i)("Locked_diem_TP").ToString = "" Or (dvDiem(i)("Locked_diem_TP").ToString <> "" AndAlso Not CBool(dvDiem(i)("Locked_diem_TP"))) Then
                    Dim diem_core As Diem = New Diem
                    Dim diem_thanh_phan As DiemThanhPhan = New DiemThanhPhan
                    Dim diem_danh As DiemDanh = New DiemDanh
                    edited = True
                    Dim ID_diem As Integer
                    Dim idx_diem_danh As Integer
                    Dim idx_diem As Integer
                    ' Both idx_diem and ID_diem must be present; if either is blank the row is
                    ' pushed with idx_diem -1 and ID_diem 0.
                    If dvDiem(i)("idx_diem").ToString <> "" And dvDiem(i)("ID_diem").ToString <> "" Then
                        idx_diem = dvDiem(i)("idx_diem").ToString
                        ID_diem = dvDiem(i)("ID_diem").ToString
                    Else
                        idx_diem = -1
                        ID_diem = 0
                    End If
                    diem_core.ID_diem = ID_diem
                    ' The grade record takes the exam semester and year here, while
                    ' Save_Diemthi_LyThuyetVaThucHanh fills it from the study semester and year
                    ' combos.
                    diem_core.Hoc_ky = cmbHoc_ky_Thi.SelectedIndex + 1
                    diem_core.Nam_hoc = cmbNam_hoc_Thi.Text
                    diem_core.ID_mon = cmbID_mon.SelectedValue
                    diem_core.ID_dt = dvDiem(i)("ID_dt")
                    diem_core.ID_sv = dvDiem(i)("ID_sv")
                    diem_core.ID_dv = gobjUser.ID_dv
                    diem_core.UserName = gobjUser.UserName
                    If dvDiem(i)("idx_diem_danh").ToString <> "" Then
                        idx_diem_danh = dvDiem(i)("idx_diem_danh").ToString
                    Else
                        idx_diem_danh = -1
                    End If

                    ' Attendance is pushed only when the loaded view has So_tiet_nghi; a blank
                    ' count is sent as -1.
                    If dvDiem.Table.Columns.Contains("So_tiet_nghi") Then
                        diem_danh.Hoc_ky_dd = cmbHoc_ky_Thi.SelectedIndex + 1
                        diem_danh.Nam_hoc_dd = cmbNam_hoc_Thi.Text
                        If dvDiem(i)("So_tiet_nghi").ToString <> "" Then
                            diem_danh.So_tiet_nghi = CDbl(dvDiem(i)("So_tiet_nghi").ToString)
                        Else
                            diem_danh.So_tiet_nghi = -1
                        End If
                        diem_danh.Ghi_chu = ""
                        diem_danh.UserName = gobjUser.UserName
                        diem_danh.Edited = True
                        clsDiemCore.Push_DiemDanh(idx_diem, diem_core, idx_diem_danh, diem_danh)
                    End If
                    For j As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                        If clsDiemCore.ThanhPhanDiem(j).Checked = True Then
                            Dim tp As ThanhPhanDiem = clsDiemCore.ThanhPhanDiem(j)
                            diem_thanh_phan = New DiemThanhPhan
                            With diem_thanh_phan
                                .ID_thanh_phan = tp.ID_thanh_phan
                                .Ty_le = tp.Ty_le
                                .Lan_kiem_tra = cmbLan_thi.SelectedIndex + 1
                                .Lan_hoc_TP = cmbLan_hoc.SelectedIndex + 1
                                .Hoc_ky_TP = cmbHoc_ky_Thi.SelectedIndex + 1
                                .Nam_hoc_TP = cmbNam_hoc_Thi.Text
                                ' A blank cell is sent as -1. Every checked component is pushed
                                ' for every unlocked row, so components the sheet did not fill
                                ' still send whatever the view holds.
                                If dvDiem(i)("TP" & tp.ID_thanh_phan.ToString()).ToString <> "" Then
                                    .Diem = dvDiem(i)("TP" & tp.ID_thanh_phan.ToString())
                                Else
                                    .Diem = -1
                                End If
                                ' Hashes the string "ID_diem-ID_thanh_phan-Diem", e.g. ID_diem 15,
                                ' component 3 and score 8 hash "15-3-8". Diem.ToString follows the
                                ' current culture, so a fractional score is written with that
                                ' culture's decimal separator.
                                .Hash_code = (ID_diem.ToString & "-" & .ID_thanh_phan.ToString & "-" & .Diem.ToString()).ToString.GetHashCode()
                                .Nhom_thanh_phan = tp.Nhom_thanh_phan
                                .Ty_le_nhom = tp.Ty_le_nhom
                                .UserName = gobjUser.UserName
                                .Edited = True

                            End With
                            clsDiemCore.Push_DiemThanhPhan(idx_diem, diem_core, diem_thanh_phan)
                            tp = Nothing
                        End If
                    Next
                End If

            Next
            ' Saves only when at least one row was pushed, so a fully locked view writes nothing.
            If edited = True Then
                clsDiemCore.Save_DiemThanhPhanVaDiemDanh()
            End If

        Catch ex As Exception
            Throw
        End Try
        ' Reached only when no exception escaped the loop or the save.
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' For each row, pushes either a theory exam score (radDiemThi) or a practical exam score
    ''' (radDiemThiTH), never both, and skips rows whose matching lock flag is True. It saves once
    ''' if anything was pushed. The period, attempt and subject are read from the combos before the
    ''' loop, so every row uses the same values.
    ''' </summary>
    Private Sub Save_Diemthi_LyThuyetVaThucHanh(ByVal dvDiem As DataView)
        Try
            Dim lt As Boolean, th As Boolean
            Dim hoc_ky As Integer = CInt(cmbHoc_ky.SelectedValue)
            Dim nam_hoc As String = cmbNam_hoc.Text
            Dim hoc_ky_thi As Integer = cmbHoc_ky_Thi.SelectedIndex + 1
            Dim nam_hoc_thi As String = cmbNam_hoc_Thi.Text
            Dim lan_hoc As Integer = cmbLan_hoc.SelectedIndex + 1
            Dim lan_thi As Integer = cmbLan_thi.SelectedIndex + 1
            Dim ID_mon As Integer = cmbID_mon.SelectedValue
            Dim idx_danh_sach As Integer = 0

            For i As Integer = 0 To dvDiem.Count - 1
                Dim diem_core As Diem = New Diem
                Dim diem_thi As DiemThi = New DiemThi
                Dim diem_thuc_hanh As DiemThucHanh = New DiemThucHanh
                Dim idx_diem, idx_diem_thi, idx_diem_thuc_hanh As Integer
                ' These index fields are converted with no blank check, so the loaded view must
                ' supply them for every row.
                idx_diem = dvDiem(i)("idx_diem")
                idx_diem_thi = dvDiem(i)("idx_diem_thi")
                idx_diem_thuc_hanh = dvDiem(i)("idx_diem_thuc_hanh")
                diem_core.Hoc_ky = hoc_ky
                diem_core.Nam_hoc = nam_hoc
                diem_core.ID_mon = ID_mon
                diem_core.ID_dv = gobjUser.ID_dv
                diem_core.ID_sv = dvDiem(i)("ID_sv")
                diem_core.ID_dt = dvDiem(i)("ID_dt")
                diem_core.UserName = gobjUser.UserName
                If radDiemThi.Checked = True AndAlso (dvDiem(i)("Locked_diem_thi").ToString() = "" OrElse Not CBool(dvDiem(i)("Locked_diem_thi"))) Then
                    diem_thi.Edited = True
                    diem_thi.Lan_hoc_thi = lan_hoc
                    diem_thi.Hoc_ky_thi = hoc_ky_thi
                    diem_thi.Nam_hoc_thi = nam_hoc_thi
                    diem_thi.Lan_thi = lan_thi
                    ' A blank or whitespace-only cell is sent as -1.
                    If dvDiem(i)("Diem_thi").ToString.Trim = "" Then
                        diem_thi.Diem_thi = -1
                    Else
                        diem_thi.Diem_thi = CDbl(dvDiem(i)("Diem_thi"))
                    End If
                    If dvDiem(i)("Ghi_chu").ToString <> "" Then
                        diem_thi.Ghi_chu = dvDiem(i)("Ghi_chu").ToString()
                    Else
                        diem_thi.Ghi_chu = ""
                    End If
                    If dvDiem(i)("Ghi_chu_khac").ToString <> "" Then
                        diem_thi.Ghi_chu_khac = dvDiem(i)("Ghi_chu_khac").ToString()
                    Else
                        diem_thi.Ghi_chu_khac = ""
                    End If

                    ' Hashes the exam attempt, study attempt, exam semester, year text and score
                    ' joined with no separator. E.g. attempts 1 and 1, semester 2, year text Y and
                    ' score 7 hash "112" followed by Y and then "7".
                    diem_thi.Hash_code = (lan_thi.ToString & lan_hoc.ToString() & hoc_ky_thi.ToString() & nam_hoc_thi.ToString() & diem_thi.Diem_thi.ToString()).GetHashCode()

                    diem_thi.UserName = gobjUser.UserName
                    clsDiemCore.Push_DiemThiLyThuyet(idx_diem, diem_core, idx_diem_thi, diem_thi)
                    lt = True

                ElseIf radDiemThiTH.Checked = True AndAlso (dvDiem(i)("Locked_diem_thuc_hanh").ToString() = "" OrElse Not CBool(dvDiem(i)("Locked_diem_thuc_hanh"))) Then
                    diem_thuc_hanh.Edited = True
                    diem_thuc_hanh.Hoc_ky_thuc_hanh = hoc_ky_thi
                    diem_thuc_hanh.Nam_hoc_thuc_hanh = nam_hoc_thi
                    diem_thuc_hanh.Lan_hoc_thuc_hanh = lan_hoc
                    diem_thuc_hanh.Lan_thi_thuc_hanh = lan_thi
                    If dvDiem(i)("Diem_thuc_hanh").ToString = "" Then
                        diem_thuc_hanh.Diem_thuc_hanh = -1
                    Else
                        diem_thuc_hanh.Diem_thuc_hanh = CDbl(dvDiem(i)("Diem_thuc_hanh"))
                    End If

                    diem_thuc_hanh.UserName = gobjUser.UserName
                    clsDiemCore.Push_DiemThiThucHanh(idx_diem, diem_core, idx_diem_thuc_hanh, diem_thuc_hanh)
                    th = True
                End If
            Next
            If (lt = True Or th = True) Then
                clsDiemCore.Save_DiemThiLyThuyetVaThucHanh()
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Builds the opening of the log text from the major option (rdNganh1, otherwise major 2) and
    ''' the import mode. The component variant leaves out the exam attempt. cmdSave_Click appends
    ''' the codes of matched students to it.
    ''' </summary>
    Private Function Noi_dung_nhap_lieu() As String
        Dim Noi_dung As String = ""

        If rdNganh1.Checked = True Then
            If radDiemThi.Checked = True Then
                Noi_dung = "Nhập điểm thi lý thuyết ngành 1, học kỳ " & cmbHoc_ky_Thi.Text & " năm học " & cmbNam_hoc_Thi.Text _
                   & " lần học " & cmbLan_hoc.Text & " lần thi " & cmbLan_thi.Text
                Noi_dung = Noi_dung & " môn học " & cmbID_mon.Text & " gồm những sinh viên sau: "
            ElseIf radDiemThiTH.Checked = True Then
                Noi_dung = "Nhập điểm thi thực hành ngành 1, học kỳ " & cmbHoc_ky_Thi.Text & " năm học " & cmbNam_hoc_Thi.Text _
                   & " lần học " & cmbLan_hoc.Text & " lần thi " & cmbLan_thi.Text
                Noi_dung = Noi_dung & " môn học " & cmbID_mon.Text & " gồm những sinh viên sau: "
            Else
                Noi_dung = "Nhập điểm thành phần ngành 1, học kỳ " & cmbHoc_ky_Thi.Text & " năm học " & cmbNam_hoc_Thi.Text _
                   & " lần học " & cmbLan_hoc.Text

                Noi_dung = Noi_dung & " môn học " & cmbID_mon.Text & " gồm những sinh viên sau: "
            End If
        Else
            If radDiemThi.Checked = True Then
                Noi_dung = "Nhập điểm thi lý thuyết ngành 2, học kỳ " & cmbHoc_ky_Thi.Text & " năm học " & cmbNam_hoc_Thi.Text _
                   & " lần học " & cmbLan_hoc.Text & " lần thi " & cmbLan_thi.Text
                Noi_dung = Noi_dung & " môn học " & cmbID_mon.Text & " gồm những sinh viên sau: "
            ElseIf radDiemThiTH.Checked = True Then
                Noi_dung = "Nhập điểm thi thực hành ngành 2, học kỳ " & cmbHoc_ky_Thi.Text & " năm học " & cmbNam_hoc_Thi.Text _
                   & " lần học " & cmbLan_hoc.Text & " lần thi " & cmbLan_thi.Text
                Noi_dung = Noi_dung & " môn học " & cmbID_mon.Text & " gồm những sinh viên sau: "
            Else
                Noi_dung = "Nhập điểm thành phần ngành 2, học kỳ " & cmbHoc_ky_Thi.Text & " năm học " & cmbNam_hoc_Thi.Text _
                   & " lần học " & cmbLan_hoc.Text

                Noi_dung = Noi_dung & " môn học " & cmbID_mon.Text & " gồm những sinh viên sau: "
            End If
        End If
        Return Noi_dung
    End Function
    ''' <summary>
    ''' Checks every input in one pass and marks each failing control. If any check fails it beeps,
    ''' shows one message and focuses the first failing control in check order. The score column is
    ''' required only in the two exam modes. The code and score columns must differ once a code
    ''' column is chosen. Returns True only when nothing failed.
    ''' </summary>
    Private Function Check_valid() As Boolean
        Dim ctrl As Control = Nothing
        If Not ErrorProvider1 Is Nothing Then ErrorProvider1.Dispose()


        If HeKhoaKhoaLop1.ID_chuyen_nganh <= 0 Then
            SetErrPro(HeKhoaKhoaLop1, ErrorProvider1, "Bạn phải chọn đến chuyên ngành để import", ErrorIconAlignment.MiddleLeft)
            If ctrl Is Nothing Then ctrl = HeKhoaKhoaLop1
        End If
        If cmbHoc_ky.SelectedIndex < 0 Then
            SetErrPro(cmbHoc_ky, ErrorProvider1, "Bạn phải chọn học kỳ", ErrorIconAlignment.MiddleLeft)
            If ctrl Is Nothing Then ctrl = cmbHoc_ky
        End If

        If cmbNam_hoc.SelectedIndex < 0 Then
            SetErrPro(cmbNam_hoc, ErrorProvider1, "Bạn phải chọn năm học", ErrorIconAlignment.MiddleLeft)
            If ctrl Is Nothing Then ctrl = cmbNam_hoc
        End If

        If cmbHoc_ky_Thi.SelectedIndex < 0 Then
            SetErrPro(cmbHoc_ky_Thi, ErrorProvider1, "Bạn phải chọn học kỳ nhập điểm", ErrorIconAlignment.MiddleLeft)
            If ctrl Is Nothing Then ctrl = cmbHoc_ky_Thi
        End If
        If cmbNam_hoc_Thi.SelectedIndex < 0 Then
            SetErrPro(cmbNam_hoc_Thi, ErrorProvider1, "Bạn phải chọn năm học nhập điểm", ErrorIconAlignment.MiddleLeft)
            If ctrl Is Nothing Then ctrl = cmbNam_hoc_Thi
        End If

        If cmbLan_hoc.SelectedIndex < 0 Then
            SetErrPro(cmbLan_hoc, ErrorProvider1, "Bạn phải chọn lần học", ErrorIconAlignment.MiddleLeft)
            If ctrl Is Nothing Then ctrl = cmbLan_hoc
        End If

        If cmbLan_thi.SelectedIndex < 0 Then
            SetErrPro(cmbLan_thi, ErrorProvider1, "Bạn phải chọn lần thi", ErrorIconAlignment.MiddleLeft)
            If ctrl Is Nothing Then ctrl = cmbLan_thi
        End If

        If cmbID_mon.SelectedIndex < 0 Then
            SetErrPro(cmbID_mon, ErrorProvider1, "Bạn phải chọn môn học", ErrorIconAlignment.MiddleLeft)
            If ctrl Is Nothing Then ctrl = cmbID_mon
        End If
        If cmbChonSheet.SelectedIndex < 0 Then
            SetErrPro(cmbChonSheet, ErrorProvider1, "Bạn phải chọn Sheet ", ErrorIconAlignment.MiddleLeft)
            If ctrl Is Nothing Then ctrl = cmbChonSheet
        End If

        If cmbCot_ma.SelectedIndex < 0 Then
            SetErrPro(cmbCot_ma, ErrorProvider1, "Bạn phải chọn cột mã", ErrorIconAlignment.MiddleLeft)
            If ctrl Is Nothing Then ctrl = cmbCot_ma
        End If

        If cmbCot_diem.SelectedIndex < 0 AndAlso (radDiemThi.Checked = True Or radDiemThiTH.Checked = True) Then
            SetErrPro(cmbCot_diem, ErrorProvider1, "Bạn phải chọn cột điểm", ErrorIconAlignment.MiddleLeft)
            If ctrl Is Nothing Then ctrl = cmbCot_diem
        End If

        ' In component mode cmbCot_diem can be blank, which never equals a chosen code column, so
        ' this check then passes.
        If Not cmbCot_ma.Text.Trim = "" And cmbCot_ma.Text = cmbCot_diem.Text Then
            SetErrPro(cmbCot_ma, ErrorProvider1, "Cột mã và cột điểm không được trùng nhau", ErrorIconAlignment.MiddleLeft)
            SetErrPro(cmbCot_diem, ErrorProvider1, "Cột mã và cột điểm không được trùng nhau", ErrorIconAlignment.MiddleLeft)

            If ctrl Is Nothing Then ctrl = cmbCot_ma
        End If


        If Not ctrl Is Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)

            Check_valid = False

            ctrl.Focus()

        Else
            Check_valid = True
        End If
    End Function
    ''' <summary>
    ''' Binds the component mapping grid, but only after a sheet has been read into mdtSource. When
    ''' the training program supplies a component string for the subject, only components whose
    ''' Ky_hieu occurs in it are kept; otherwise all are shown. Either view is sorted by Ky_hieu,
    ''' and the source-column dropdown is built from the sheet's column names.
    ''' </summary>
    Private Sub Fill_dataGrid_ThanhPhan_mon(ByVal dtTP As DataTable)
        Try

            Dim clsCTDT As ChuongTrinhDaoTao_BLL = New ChuongTrinhDaoTao_BLL()
            Dim mID_mon_tp As String = clsCTDT.Load_ChuongTrinhDaoTaoChiTiet_MonCongThuc(HeKhoaKhoaLop1.ID_he, HeKhoaKhoaLop1.ID_khoa, HeKhoaKhoaLop1.Khoa_hoc, HeKhoaKhoaLop1.ID_chuyen_nganh, cmbID_mon.SelectedValue)
            If mdtSource Is Nothing Then Return
            If mdtSource.Rows.Count <= 0 Then Return
            ' Gives each component row a place for the sheet column chosen for it; cmdSave_Click
            ' reads the value back.
            If dtTP.Columns.Contains("Cot_du_lieu_diem") = False Then dtTP.Columns.Add("Cot_du_lieu_diem")
            If mID_mon_tp <> "" Then
                Dim dtTP_New As New DataTable
                dtTP_New = dtTP.Clone
                For i As Integer = 0 To dtTP.Rows.Count - 1
                    ' Plain substring test: a string "A+B2" keeps Ky_hieu "B2" and also "B".
                    If (mID_mon_tp.Contains(dtTP.Rows(i)("Ky_hieu").ToString())) Then
                        Dim dr_new As DataRow = dtTP_New.NewRow
                        dr_new.ItemArray = dtTP.Rows(i).ItemArray
                        dtTP_New.Rows.Add(dr_new)
                    End If
                Next
                dtTP_New.DefaultView.Sort = "Ky_hieu"
                grdViewThanhPhan.DataSource = dtTP_New.DefaultView
            Else
                dtTP.DefaultView.Sort = "Ky_hieu"
                grdViewThanhPhan.DataSource = dtTP.DefaultView
            End If


            Dim _dt As DataTable = New DataTable
            _dt.Columns.Add("Cot_du_lieu_diem")

            ' Names are trimmed and upper-cased for the dropdown. cmdSave_Click uses the chosen
            ' text as a column name on sheet rows, and DataRow lookup by name falls back to a
            ' case-insensitive match.
            For i As Integer = 0 To mdtSource.Columns.Count - 1
                Dim drTmp As DataRow = _dt.NewRow
                drTmp("Cot_du_lieu_diem") = mdtSource.Columns(i).ColumnName.Trim.ToUpper
                _dt.Rows.Add(drTmp)
            Next
            ' Columns are rebuilt after binding, with the source-column list passed in for the
            ' dropdown.
            FormatDataView_ThanhPhanMon(_dt)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the mapping grid's columns. Chon, Ty_le, Ty_le_nhom, Nhom_thanh_phan and the source
    ''' column are editable; Ky_hieu and the name are not. Header sorting and column reordering are
    ''' off, so rows keep the Ky_hieu order the caller set. cmdSave_Click copies these edited values
    ''' into clsDiemCore.ThanhPhanDiem.
    ''' </summary>
    Private Sub FormatDataView_ThanhPhanMon(ByVal dtCotDuLieuDiem As DataTable)
        Try

            grdViewThanhPhan.AllowUserToOrderColumns = False
            grdViewThanhPhan.Columns.Clear()

            Dim Chon As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn
            With Chon
                .Name = "Chon"
                .DataPropertyName = "Chon"
                .HeaderText = "Chọn"
                .Width = 50
                .TrueValue = True
                .FalseValue = False

                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewThanhPhan.Columns.Add(Chon)

            Dim colKy_hieu As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With colKy_hieu
                .Name = "Ky_hieu"
                .DataPropertyName = "Ky_hieu"
                .HeaderText = "Ký hiệu"
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            grdViewThanhPhan.Columns.Add(colKy_hieu)

            Dim colTen_thanh_phan As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With colTen_thanh_phan
                .Name = "Ten_thanh_phan"
                .DataPropertyName = "Ten_thanh_phan"
                .HeaderText = "Thành phần"
                .Width = 90
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewThanhPhan.Columns.Add(colTen_thanh_phan)

            Dim colTy_le As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With colTy_le
                .Name = "Ty_le"
                .DataPropertyName = "Ty_le"
                .HeaderText = "Tỷ lệ"
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = False
            End With
            grdViewThanhPhan.Columns.Add(colTy_le)

            Dim colTy_le_nhom As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With colTy_le_nhom
                .Name = "Ty_le_nhom"
                .DataPropertyName = "Ty_le_nhom"
                .HeaderText = "Tỷ lệ nhóm"
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = False
            End With
            grdViewThanhPhan.Columns.Add(colTy_le_nhom)

            Dim colNhom As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With colNhom
                .Name = "Nhom_thanh_phan"
                .DataPropertyName = "Nhom_thanh_phan"
                .HeaderText = "Nhóm"
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = False
            End With
            grdViewThanhPhan.Columns.Add(colNhom)

            ' Only names taken from the loaded sheet can be chosen, so each mapping points at a
            ' column that existed when the sheet was read.
            Dim colCot_du_lieu_diem As DataGridViewComboBoxColumn = New DataGridViewComboBoxColumn
            With colCot_du_lieu_diem
                .Name = "Cot_du_lieu_diem"
                .DataPropertyName = "Cot_du_lieu_diem"
                .HeaderText = "Cột dữ liệu điểm nguồn"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .MaxDropDownItems = 20
                .FlatStyle = FlatStyle.Standard
                .DropDownWidth = 80
                .DataSource = dtCotDuLieuDiem
                .ValueMember = "Cot_du_lieu_diem"
                .DisplayMember = "Cot_du_lieu_diem"
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = False
            End With
            grdViewThanhPhan.Columns.Add(colCot_du_lieu_diem)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads cmbID_mon. v is the value Ky2to10 returns for the study semester and year, and stays
    ''' 0 until both are chosen. MonHoc_BLL receives v, or 0 when chkAll is checked. Users with an
    ''' ID_Bomon get their department's subjects, and only when v &gt; 0. Other users get the full
    ''' list for mID_dt_list when v &gt; 0; with v = 0 they get it only with chkAll checked, and an
    ''' empty table otherwise.
    ''' </summary>
    Private Sub Add_MonHoc()
        Try
            If Loader = False Then Return
            Dim v As Integer = 0
            If cmbHoc_ky.SelectedValue > 0 And Not cmbNam_hoc.Text = "" Then

                Dim Ky_hoc As Integer = CInt(cmbHoc_ky.SelectedValue)
                Dim Nam_hoc As String = cmbNam_hoc.Text
                v = Ky2to10(Ky_hoc, Nam_hoc, mNien_khoa)
            End If
            mdt_MonHoc = New DataTable
            If gobjUser.ID_Bomon > 0 Then
                If v > 0 Then
                    If chkAll.Checked = True Then
                        clsMonHoc = New MonHoc_BLL(mID_dt_list, 0)
                        mdt_MonHoc = clsMonHoc.DanhSach_MonHoc_BoMon(gobjUser.ID_Bomon)
                    Else
                        clsMonHoc = New MonHoc_BLL(mID_dt_list, v)
                        mdt_MonHoc = clsMonHoc.DanhSach_MonHoc_BoMon(gobjUser.ID_Bomon)
                    End If
                    Dim dv_mdt_MonHoc As DataView = mdt_MonHoc.DefaultView
                    If Not CompareData(cmbID_mon.DataSource, mdt_MonHoc) Then
                        FillCombo(cmbID_mon, mdt_MonHoc)
                    End If
                End If
            Else
                If v > 0 Then
                    If chkAll.Checked = True Then
                        clsMonHoc = New MonHoc_BLL(mID_dt_list, 0)
                        mdt_MonHoc = clsMonHoc.DanhSach_MonHoc
                    Else
                        clsMonHoc = New MonHoc_BLL(mID_dt_list, v)
                        mdt_MonHoc = clsMonHoc.DanhSach_MonHoc
                    End If
                    Dim dv_mdt_MonHoc As DataView = mdt_MonHoc.DefaultView
                    If Not CompareData(cmbID_mon.DataSource, mdt_MonHoc) Then
                        FillCombo(cmbID_mon, mdt_MonHoc)
                    End If

                Else
                    If chkAll.Checked = True Then
                        clsMonHoc = New MonHoc_BLL(mID_dt_list, 0)
                        mdt_MonHoc = clsMonHoc.DanhSach_MonHoc
                    Else
                        mdt_MonHoc = New DataTable
                    End If

                End If
            End If

            ' Rebinds only when the ID_mon sequence changed, e.g. the same IDs in the same order
            ' leave the combo alone; a changed but empty list clears its DataSource.
            If Not CompareData(mdt_MonHoc, cmbID_mon.DataSource) Then
                If mdt_MonHoc.Rows.Count > 0 Then
                    FillCombo(cmbID_mon, mdt_MonHoc)
                Else
                    cmbID_mon.DataSource = Nothing
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Returns True only when both tables exist, have the same row count and the same ID_mon at
    ''' every position. E.g. IDs 4,7 against 7,4 give False, and two empty tables give True. Any
    ''' exception, such as a missing ID_mon column, is shown and yields False.
    ''' </summary>
    Private Function CompareData(ByVal dt As DataTable, ByVal dt1 As DataTable) As Boolean
        Try
            If dt Is Nothing Or dt1 Is Nothing Then
                Return False
            End If
            If dt.Rows.Count <> dt1.Rows.Count Then Return False
            For I As Integer = 0 To dt.Rows.Count - 1
                If dt.Rows(I)("ID_mon") <> dt1.Rows(I)("ID_mon") Then
                    Return False
                End If
            Next
            Return True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Fills Ma_sv in the sheet table by matching each row's trimmed Ho_ten exactly against the
    ''' class list. The first student with that name supplies the code, and a row with no match
    ''' keeps its Ma_sv. The column is added as String if missing; a sheet without Ho_ten gets no
    ''' codes filled in.
    ''' </summary>
    Private Sub BoSungCotMaHocVien(ByVal dtDiem As DataTable)
        Dim clsDSHV As DanhSachSinhVien_BLL = New DanhSachSinhVien_BLL(HeKhoaKhoaLop1.ID_lop_list, False)
        Dim dv As DataView = clsDSHV.Danh_sach_sinh_vien().DefaultView
        If dtDiem.Columns.Contains("Ma_sv") = False Then
            dtDiem.Columns.Add("Ma_sv", GetType(System.String))

        End If
        If dtDiem.Columns.Contains("Ho_ten") Then
            For i As Integer = 0 To dtDiem.Rows.Count - 1
                ' Single quotes are doubled so a name containing an apostrophe stays a valid
                ' RowFilter literal.
                dv.RowFilter = "Ho_ten='" & dtDiem.Rows(i)("Ho_ten").ToString.Trim().Replace("'", "''") & "'"
                If dv.Count > 0 Then
                    dtDiem.Rows(i)("Ma_sv") = dv(0)("Ma_sv").ToString()
                End If
            Next
        End If
    End Sub
#Region " Các sự kiện load form "

    ''' <summary>
    ''' The Delete key is passed to HandleCombo_Delkey with the whole form.
    ''' </summary>
    Private Sub frmNhapDiemExcel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub
    ''' <summary>
    ''' Fills the period, attempt and font combos, loads the faculty/course control, applies the
    ''' save permission and prepares the three grids. Unit-specific changes come after the grid
    ''' setup. Loader is set True last, so handlers raised during setup skip their work.
    ''' </summary>
    Private Sub frmNhapDiemExcel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        Add_Hocky(cmbHoc_ky_Thi)
        Add_Namhoc(cmbNam_hoc_Thi)
        Add_Lanhoc(cmbLan_hoc)
        Add_Hocky(cmbHoc_ky)
        Add_Namhoc(cmbNam_hoc)

        ' Selects the first exam attempt before any grade data loads; Add_LanThi later refills
        ' this combo.
        cmbLan_thi.SelectedIndex = 0
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        getFont(cmbFont)
        cmbFont.SelectedIndex = 0
        SetQuyenTruyCap(Nothing, cmdSave, Nothing, Nothing)

        SetUpDataGridView(grdViewThanhPhan)
        SetUpDataGridView(grdViewExcel)
        SetUpDataGridView(grdViewDiem)

        ' This grid takes its columns from whatever sheet is read, unlike grdViewDiem and
        ' grdViewThanhPhan, whose columns are built in code.
        grdViewExcel.AutoGenerateColumns = True

        TuyBienTheoDonViSuDung()
        Loader = True
    End Sub
    ''' <summary>
    ''' Fills the whole form with a vertical gradient between the two global colours; the brush is
    ''' disposed after each paint.
    ''' </summary>
    Private Sub frmNhapDiemExcel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim r As Rectangle
        r = New Rectangle(0, 0, Me.Width, Me.Height)
        Dim b As Brush
        b = New System.Drawing.Drawing2D.LinearGradientBrush(r, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        b.Dispose()
    End Sub

#End Region

    ''' <summary>
    ''' Converts the text of the loaded sheet from the font chosen in cmbFont. Both a font and a
    ''' loaded sheet are required; a missing one produces a message instead.
    ''' </summary>
    Private Sub cmdFontFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If cmbFont.Text <> "" Then
            If Not grdViewExcel.DataSource Is Nothing Then
                Me.Cursor = Cursors.WaitCursor
                Convert_font(cmbFont.Text, grdViewExcel.DataSource)
                Me.Cursor = Cursors.Default
            Else
                Thongbao("Không có dữ liệu để chuyển đổi, bạn hãy mở file dữ liệu để chuyển đổi ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Else
            Thongbao("Bạn hãy chọn font chữ của file dữ liệu nguồn !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            cmbFont.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick an .xlsx file, lists its sheets in cmbChonSheet and selects the first
    ''' one. xlsFileName is set before the read, so it holds the new path even when listing the
    ''' sheets fails; the error message asks the user to close a workbook that is already open.
    ''' </summary>
    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        With dlgOpenFile
            .Filter = "Tệp file Excel|*.xlsx"
            .FilterIndex = 1
        End With
        If dlgOpenFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor

            xlsFileName = dlgOpenFile.FileName

            Try
                Dim excl As New ExportToExcel
                Dim dt As DataTable = excl.GetSheetNameTable(xlsFileName)
                'Fill bảng vào combo
                FillCombo(cmbChonSheet, dt.DefaultView, "SheetName", "SheetName1")
                ' Selecting index 0 reads that sheet through cmbChonSheet_SelectedIndexChanged,
                ' which needs Loader True, as it is after form load.
                cmbChonSheet.SelectedIndex = 0
                Loader = True

            Catch ex As Exception

                Thongbao("Bạn phải đóng file excel đang mở, có lỗi sảy ra như sau :" & ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try


            Me.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Reads the chosen sheet into mdtSource, shows it and lists its column names in both column
    ''' combos. It then builds a DiemMonHoc from ID_he alone to get the component list and refills
    ''' the mapping grid. Loader is False during the read so handlers raised by these changes skip
    ''' work, and it is set True again on both success and failure.
    ''' </summary>
    Private Sub cmbChonSheet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbChonSheet.SelectedIndexChanged
        If Loader = False Then Exit Sub
        If cmbChonSheet.SelectedIndex >= 0 Then 'Phần này là lấy danh sách sinh viên trong file excel đưa vào datagrid
            Me.Cursor = Cursors.WaitCursor
            If Not xlsFileName.Trim = "" Then
                Try
                    Loader = False
                    grdViewExcel.DataSource = Nothing

                    cmbCot_ma.Items.Clear()
                    cmbCot_diem.Items.Clear()
                    Dim excl As New ExportToExcel
                    mdtSource = excl.GetDataTable(xlsFileName, cmbChonSheet.Text, 1)
                    ' For one unit code, student codes are looked up by name before the sheet is
                    ' shown.
                    If Don_vi_su_dung = "ZENNONIX" Then
                        BoSungCotMaHocVien(mdtSource)
                    End If
                    grdViewExcel.DataSource = mdtSource
                    If mdtSource.Columns.Count > 0 Then
                        For i As Integer = 0 To mdtSource.Columns.Count - 1

                            cmbCot_ma.Items.Add(mdtSource.Columns(i).ColumnName)
                            cmbCot_diem.Items.Add(mdtSource.Columns(i).ColumnName)
                            ' Sheet columns are made writable so their cells can be changed in
                            ' place after loading.
                            mdtSource.Columns(i).ReadOnly = False
                        Next
                    End If

                    ' Replaces clsDiemCore with an instance built from ID_he only; the grade
                    ' grid's instance is rebuilt at the next reload or save.
                    clsDiemCore = New GarviLin.MarkCore.Business.DiemMonHoc(HeKhoaKhoaLop1.ID_he)
                    ' Copy gives the mapping grid its own table, so the added Cot_du_lieu_diem
                    ' column and user edits leave clsDiemCore.DanhSachThanhPhan unchanged.
                    Dim ddt As DataTable = clsDiemCore.DanhSachThanhPhan.Copy()
                    Fill_dataGrid_ThanhPhan_mon(ddt)
                    Loader = True
                Catch ex As Exception
                    Loader = True
                    Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End Try
            End If
            Me.Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Stores the program list, academic-cohort text and system ID from the chosen class, then
    ''' refreshes subjects and exam attempts and reloads the grade grid.
    ''' </summary>
    Private Sub HeKhoaKhoaLop1_HeKhoaKhoaChuyenNganhLop_Selected_() Handles HeKhoaKhoaLop1.HeKhoaKhoaChuyenNganhLop_Selected_
        Try
            mID_dt_list = HeKhoaKhoaLop1.ID_dt_list_new

            mNien_khoa = HeKhoaKhoaLop1.Nien_khoa
            mID_he = HeKhoaKhoaLop1.ID_he
            Add_MonHoc()
            ' The retake count comes from whichever clsDiemCore was built last, since this handler
            ' does not build one before this call.
            Add_LanThi(cmbLan_thi, clsDiemCore.QuyChe.So_lan_thi_lai)
            Load_dulieu_diem_thanhphan_thi()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Handles all three mode options. CheckedChanged fires for the option being cleared and for
    ''' the one being set, so locks are applied twice per switch. Exam modes enable the score column
    ''' combo and disable the mapping grid, and component mode does the reverse.
    ''' </summary>
    Private Sub radDiemThi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radDiemTP.CheckedChanged, radDiemThi.CheckedChanged, radDiemThiTH.CheckedChanged
        If radDiemThi.Checked = True Or radDiemThiTH.Checked = True Then
            cmbCot_diem.Enabled = True
            grdViewThanhPhan.Enabled = False
            KhoaDuLieuThi()
        ElseIf radDiemTP.Checked = True Then
            cmbCot_diem.Enabled = False
            grdViewThanhPhan.Enabled = True
            KhoaDuLieuThanhPhan()
        End If
    End Sub
    ''' <summary>
    ''' Toggling chkAll switches between the full subject list and the one filtered by semester.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            Add_MonHoc()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' A new subject, study attempt or exam attempt changes which records apply, so the grade grid
    ''' is reloaded.
    ''' </summary>
    Private Sub cmbID_mon_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_mon.SelectedIndexChanged, cmbLan_hoc.SelectedIndexChanged, cmbLan_thi.SelectedIndexChanged
        Try
            Load_dulieu_diem_thanhphan_thi()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Reruns the search, then copies the study semester and year into the exam semester and year
    ''' combos. For two unit codes those combos are disabled and change only this way.
    ''' </summary>
    Private Sub cmbHoc_ky_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        cmdSearch_Click(sender, e)
        cmbHoc_ky_Thi.SelectedIndex = cmbHoc_ky.SelectedIndex
        cmbNam_hoc_Thi.Text = cmbNam_hoc.Text
    End Sub
    ''' <summary>
    ''' Builds a fresh DiemMonHoc from mID_he, then refreshes subjects, exam attempts and the
    ''' mapping grid from its component list; the mapping grid stays unbound until a sheet is
    ''' loaded.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Try
            clsDiemCore = New GarviLin.MarkCore.Business.DiemMonHoc(mID_he)
            Add_MonHoc()
            Add_LanThi(cmbLan_thi, clsDiemCore.QuyChe.So_lan_thi_lai)
            Fill_dataGrid_ThanhPhan_mon(clsDiemCore.DanhSachThanhPhan.Copy)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Runs the import. After validation it loads the student list for major 1 (class list) or
    ''' major 2 (program list) and builds a DiemMonHoc for the chosen period and subject. It loads
    ''' exam or component rows and matches sheet rows to them by student code, ignoring case.
    ''' Non-numeric values and values outside 0..Thang_nhap_diem are skipped. It then saves, reloads
    ''' the grade grid and logs the matched codes.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If Not Check_valid() Then Exit Sub
            Dim dtExcel As DataTable = grdViewExcel.DataSource
            Dim ID_he, Lan_hoc, Lan_thi, Hoc_Ky, ID_mon As Integer
            Dim Nam_hoc As String
            ' This local holds the class ID list passed to the student list and to DiemMonHoc; it
            ' hides the field of the same name.
            Dim xlsFileName As String
            ID_he = HeKhoaKhoaLop1.ID_he
            Lan_hoc = cmbLan_hoc.SelectedIndex + 1
            Lan_thi = cmbLan_thi.SelectedIndex + 1
            ' The exam semester is taken from SelectedValue here, where the other methods use
            ' SelectedIndex + 1.
            Hoc_Ky = cmbHoc_ky_Thi.SelectedValue
            Nam_hoc = cmbNam_hoc_Thi.Text
            ID_mon = cmbID_mon.SelectedValue
            xlsFileName = HeKhoaKhoaLop1.ID_lop_list
            Dim dt_ds_sv As DataTable = Nothing
            Dim Noi_dung As String = Noi_dung_nhap_lieu()       'Nội dung của thông báo
            cmbLan_thi.Focus()                                  'Lấy nội dung trước khi di chuyển focus (để trách bị update dữ liệu thay đổi).

            If rdNganh1.Checked = True Then
                Dim dsSV As DanhSachSinhVien_BLL = New DanhSachSinhVien_BLL(xlsFileName, False)
                dt_ds_sv = dsSV.Danh_sach_sinh_vien()

            ElseIf rdNganh2.Checked = True Then
                Dim dsSV_nganh2 As DanhSachNganh2_BLL = New DanhSachNganh2_BLL
                dt_ds_sv = dsSV_nganh2.Load_DanhSachSinhVienNganh2_List(HeKhoaKhoaLop1.ID_dt_list)
            End If
            Dim dt As DataTable = New DataTable
            ' The list stays Nothing only when neither major option is checked, and the import
            ' stops here.
            If dt_ds_sv Is Nothing Then
                Thongbao("Không có danh sách sinh viên để chuyển dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            ' With no students or no subject, dt stays an empty table. The loops then match
            ' nothing and the saves push nothing, but the log entry and the success message still
            ' follow.
            If (dt_ds_sv.Rows.Count > 0 And ID_mon > 0) Then
                clsDiemCore = New GarviLin.MarkCore.Business.DiemMonHoc(ID_he, Lan_hoc, Hoc_Ky, Nam_hoc, ID_mon, xlsFileName, dt_ds_sv, False)
                ' Taken from this instance so the range checks below use the limit for this
                ' subject.
                Thang_nhap_diem = clsDiemCore.Thang_nhap_diem
                If radDiemThi.Checked = True Or radDiemThiTH.Checked Then
                    dt = clsDiemCore.Load_DanhSachDiemThi(Lan_thi).Table
                ElseIf radDiemTP.Checked = True Then
                    dt = clsDiemCore.Load_DanhSachDiemThanhPhan(Lan_thi).Table
                End If

            End If
            If radDiemThi.Checked = True Or radDiemThiTH.Checked = True Then
                ' Each grade row is compared with each sheet row. If a code appears on several
                ' sheet rows, the last valid one wins and the code is logged once per matching row
                ' with a valid score. With Thang_nhap_diem 10, "7.5" is written, while "10.5",
                ' "abc" or a blank leave the loaded value.
                For Each rowDiem As DataRow In dt.Rows
                    For Each rowExcel As DataRow In dtExcel.Rows()
                        If rowDiem("Ma_sv").ToString.ToUpper = rowExcel(cmbCot_ma.Text).ToString.ToUpper() Then
                            If Not rowExcel(cmbCot_diem.Text).ToString() = "" AndAlso IsNumeric(rowExcel(cmbCot_diem.Text)) Then
                                If rowExcel(cmbCot_diem.Text) >= 0 And rowExcel(cmbCot_diem.Text) <= Thang_nhap_diem Then
                                    If Not rowExcel(cmbCot_diem.Text).ToString.Trim = "" Then
                                        Dim du_lieu As Double = CDbl(rowExcel(cmbCot_diem.Text))
                                        If radDiemThi.Checked = True Then
                                            rowDiem("Diem_thi") = du_lieu
                                        ElseIf radDiemThiTH.Checked = True Then
                                            rowDiem("Diem_thuc_hanh") = du_lieu
                                        End If
                                        ' When the sheet has a non-blank Truong_cong_nhan_diem,
                                        ' its text goes to Ghi_chu_khac and the symbol becomes
                                        ' "R"; this happens only on rows whose score was accepted.
                                        If rowExcel.Table.Columns.Contains("Truong_cong_nhan_diem") Then
                                            If Not rowExcel("Truong_cong_nhan_diem").ToString.Trim = "" Then
                                                rowDiem("Ghi_chu_khac") = rowExcel("Truong_cong_nhan_diem").ToString.Trim()
                                                rowDiem("Ghi_chu") = "R"
                                            End If
                                        End If
                                        Noi_dung = Noi_dung & rowDiem("Ma_sv").ToString() & "; "
                                    End If
                                End If
                            End If
                        End If
                    Next
                Next
                ' Set on this instance before the save; the component path does not set it.
                clsDiemCore.Import_excel_diem_thi = True
                ' The save pushes every unlocked row, unmatched students included, with the values
                ' the view holds.
                Save_Diemthi_LyThuyetVaThucHanh(dt.DefaultView())
                Load_dulieu_diem_thanhphan_thi()
            End If
            If radDiemTP.Checked = True Then
                ' Copies the mapping grid's values into clsDiemCore.ThanhPhanDiem. A row without a
                ' source column is unchecked first. A component Tim_idx cannot find is ignored.
                ' Each found component gets a TP column in dt if the loaded table lacks one.
                ' Save_DiemThanhPhan then pushes exactly the components checked here that
                ' clsDiemCore knows.
                Dim dv_ThanhPhanDiem As DataView = grdViewThanhPhan.DataSource
                For i As Integer = 0 To dv_ThanhPhanDiem.Count - 1
                    Dim tp As ThanhPhanDiem = New ThanhPhanDiem
                    ' Writing False into the view also unticks the row in the grid.
                    If dv_ThanhPhanDiem(i)("Cot_du_lieu_diem").ToString = "" Then
                        dv_ThanhPhanDiem(i)("Chon") = False
                    End If
                    tp.Checked = dv_ThanhPhanDiem(i)("Chon")
                    tp.ID_thanh_phan = dv_ThanhPhanDiem(i)("ID_thanh_phan")
                    tp.STT = dv_ThanhPhanDiem(i)("STT")
                    tp.Ky_hieu = dv_ThanhPhanDiem(i)("Ky_hieu")
                    tp.Ten_thanh_phan = dv_ThanhPhanDiem(i)("Ten_thanh_phan")
                    tp.Ty_le = dv_ThanhPhanDiem(i)("Ty_le")
                    tp.Chuyen_can = dv_ThanhPhanDiem(i)("Chuyen_can")
                    tp.Nhom_thanh_phan = dv_ThanhPhanDiem(i)("Nhom_thanh_phan")
                    tp.Ty_le_nhom = dv_ThanhPhanDiem(i)("Ty_le_nhom")

                    Dim idx As Integer = clsDiemCore.ThanhPhanDiem.Tim_idx(tp.ID_thanh_phan)
                    If idx >= 0 Then
                        With clsDiemCore.ThanhPhanDiem(idx)
                            tp.Edited = True
                            ' Replaces the whole entry, so the ratios, group and checked state
                            ' edited in the grid are the ones saved.
                            clsDiemCore.ThanhPhanDiem(idx) = tp
                            If Not dt.Columns.Contains("TP" & dv_ThanhPhanDiem(i)("ID_thanh_phan").ToString()) Then
                                dt.Columns.Add("TP" & dv_ThanhPhanDiem(i)("ID_thanh_phan").ToString)
                            End If
                        End With
                    End If
                Next
                ' For each matched student, each checked component with a source column takes the
                ' sheet value when it is numeric and within 0..Thang_nhap_diem. E.g. component 5
                ' mapped to column "GK" writes 6 into TP5. The student's code is logged for each
                ' matching sheet row even when no component value was taken.
                For Each rowDiem As DataRow In dt.Rows
                    For Each rowExcel As DataRow In dtExcel.Rows()
                        If rowDiem("Ma_sv").ToString.ToUpper = rowExcel(cmbCot_ma.Text).ToString.ToUpper() Then
                            For Dem As Integer = 0 To dv_ThanhPhanDiem.Count - 1
                                If dv_ThanhPhanDiem(Dem)("Chon") = True Then
                                    If Not dv_ThanhPhanDiem(Dem)("Cot_du_lieu_diem").ToString = "" Then
                                        ' The empty Then branch passes numeric cells on; a blank
                                        ' or non-numeric cell skips to the next component and
                                        ' keeps the loaded value.
                                        If rowExcel(dv_ThanhPhanDiem(Dem)("Cot_du_lieu_diem")).ToString() <> "" And IsNumeric(rowExcel(dv_ThanhPhanDiem(Dem)("Cot_du_lieu_diem"))) Then
                                        Else
                                            Continue For
                                        End If
                                        If rowExcel(dv_ThanhPhanDiem(Dem)("Cot_du_lieu_diem")) >= 0 And rowExcel(dv_ThanhPhanDiem(Dem)("Cot_du_lieu_diem")) <= Thang_nhap_diem Then
                                            Dim du_lieu As Double = CDbl(rowExcel(dv_ThanhPhanDiem(Dem)("Cot_du_lieu_diem")))
                                            If radDiemTP.Checked = True Then
                                                rowDiem("TP" & dv_ThanhPhanDiem(Dem)("ID_thanh_phan").ToString()) = du_lieu
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                            Noi_dung = Noi_dung & rowDiem("Ma_sv").ToString() & "; "
                        End If
                    Next
                Next
                ' Saves the filled rows, then reloads the grid so the stored values and lock icons
                ' show.
                Save_DiemThanhPhan(dt.DefaultView())
                Load_dulieu_diem_thanhphan_thi()
            End If

            ' The log entry and the success message are reached only when no exception occurred
            ' above.
            SaveLog(LoaiSuKien.Them, Noi_dung)
            Thongbao("Bạn đã import dữ liệu điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Locks every row whose TBCMH is not empty, for the selected attempt and period; rows without
    ''' a final average are left as they are. For theory-plus-practice subjects the practical record
    ''' is locked before the theory one. The grid is reloaded afterwards so the lock icons appear.
    ''' </summary>
    Private Sub cmdLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLock.Click
        Try
            ' The grid's DataSource is a DataView, and Table is reached through late binding to
            ' walk the underlying rows.
            Dim dt As DataTable = grdViewDiem.DataSource.Table()
            For i As Integer = 0 To dt.Rows.Count - 1
                If dt.Rows(i)("TBCMH").ToString <> "" Then
                    If clsDiemCore.Mon_ly_thuyet_thuc_hanh Then
                        clsDiemCore.Locked_DiemThucHanh(dt.Rows(i)("ID_diem"), cmbLan_hoc.SelectedIndex + 1, cmbHoc_ky_Thi.SelectedValue, cmbNam_hoc_Thi.Text, cmbLan_thi.SelectedIndex + 1, True)
                    End If
                    clsDiemCore.Locked_DiemThi(dt.Rows(i)("ID_diem"), cmbLan_thi.SelectedIndex + 1, cmbLan_hoc.SelectedIndex + 1, cmbHoc_ky_Thi.SelectedValue, cmbNam_hoc_Thi.Text, True)
                End If
            Next
            Load_dulieu_diem_thanhphan_thi()

            Thongbao("Đã khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class

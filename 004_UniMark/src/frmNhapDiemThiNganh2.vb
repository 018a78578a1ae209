' Enters theory and practical exam scores for the students of the node picked in TreeViewNganh2,
' for one subject, study attempt, exam attempt, semester and year. A tree selection loads the
' node's subjects and student list. A subject or period change then builds a new DiemMonHoc, binds
' its score view to grdViewDiem and rebuilds the columns from its grading rules. After that it
' applies the sort and the filter, and KhoaDuLieu marks locked rows and sets the button states.
' Saving pushes each modified row into DiemMonHoc, persists it in one call and reloads. The Loader
' flag silences the combo and tree handlers while code fills or sets lists, and DataChange drives
' the unsaved-changes prompt shown before any reload or close.
Imports GarviLin.MarkCore.Business
Imports GarviLin.MarkCore.Entity
Imports GarviLin.BLL.Business
Imports GarviLin.Entity
Imports GarviLin.UniLibrary

Public Class frmNhapDiemThiNganh2
    ''' <summary>
    ''' Replaced by a new DiemMonHoc on every subject reload in cmbMonHoc_SelectedIndexChanged.
    ''' Column layout, score rows, pushes, save, delete, lock and report data all go through the
    ''' current instance, so they act on the subject and period of the last load.
    ''' </summary>
    Dim clsDiemCore As New DiemMonHoc
    Dim dsID_lop As String = "0"
    Dim mID_he As Integer = 0
    ''' <summary>
    ''' Period values captured at the last subject load. cmdDelete_Click passes mLan_hoc, mHoc_ky
    ''' and mNam_hoc from here instead of reading the combos again.
    ''' </summary>
    Dim mHoc_ky As Integer
    Dim mLan_hoc As Integer
    Dim mLan_kiem_tra As Integer
    Dim mID_mon As Integer
    Dim mNam_hoc As String = ""
    Dim mID_dt As Integer = "0"
    Dim Lam_tron_TBCMH As Integer = 0
    Dim Lam_tron_diem_thi As Integer = 0
    ''' <summary>
    ''' Guard for the combo and tree handlers: while False they return at once, so filling or
    ''' selecting combo items from code loads nothing. It stays False until the end of the Load
    ''' handler and is dropped briefly in trvLop_Select and AutoTest.
    ''' </summary>
    Dim Loader As Boolean = False
    Dim FlagSave As Boolean = True
    Dim clsCTDT As ChuongTrinhDaoTao_BLL
    ''' <summary>
    ''' Student list of the selected tree node. cmbMonHoc_SelectedIndexChanged only builds a score
    ''' view when this table has rows; otherwise it unbinds the grid.
    ''' </summary>
    Dim mdtDanhSachSinhVien As New DataTable
    Dim dtMon As DataTable
    Dim mLan_thi As Integer = 1
    Dim mKhoa_hoc As Integer = 0
    Dim mSo_hoc_trinh As Integer = 0
    ''' <summary>
    ''' Last cell the pointer entered, recorded by dataGridView_CellMouseEnter. The formula menu
    ''' item reads it to find the row that was right-clicked. Header cells give a negative row or
    ''' column index.
    ''' </summary>
    Private mouseLocation As DataGridViewCellEventArgs
    ''' <summary>
    ''' A single menu item kept for the life of the form. WithEvents keeps its Click handler wired
    ''' while the TBCMH column it is attached to is recreated on each rebuild.
    ''' </summary>
    Private WithEvents toolStripItem1 As New ToolStripMenuItem
    ''' <summary>
    ''' Set by any grid cell value change. Cleared after a save, after the unsaved-changes prompt,
    ''' or when the user declines on close. Together with cmdSave.Enabled it decides whether the
    ''' user is asked to save.
    ''' </summary>
    Dim DataChange As Boolean = False
    ''' <summary>
    ''' Upper bound for typed scores in grdViewDiem_CellEndEdit. It starts at 10, may be raised from
    ''' a system parameter at load, and is overwritten from DiemMonHoc on each subject load.
    ''' </summary>
    Dim Thang_nhap_diem As Integer = 10
    Dim Don_vi_su_dung As String = ""
    ''' <summary>
    ''' Applies per-installation settings once, at load. The parameter only replaces the default
    ''' when it is numeric and above 10: "20" gives 20, while "8", "abc" or an empty value leave 10
    ''' in place.
    ''' </summary>
    Private Sub TuyBienTheoDonViSuDung()
        Dim clsThamSo As New ThamSoHeThong_BLL
        Dim Thang_diem_gioi_han As String = clsThamSo.Doc_tham_so("Thang_nhap_diem")
        If Thang_diem_gioi_han <> "" AndAlso IsNumeric(Thang_diem_gioi_han) AndAlso CInt(Thang_diem_gioi_han) > 10 Then
            Me.Thang_nhap_diem = CInt(Thang_diem_gioi_han)
        End If
        ' The unlock button is made visible only for this one deployment code; for any other code
        ' its visibility is left as it was.
        If gDon_vi_su_dung = "PELVILIO" Then
            Me.cmdUnLock.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Fills the period combos and picks the first entry of the study-attempt, display and order
    ''' combos. It runs while Loader is still False, so these selections load nothing. Index 0 of
    ''' cmbHien_thi means no filter, and index 0 of cmbOrder sorts by Ma_sv.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Add_Lanhoc(cmbLan_hoc)
            Add_Hocky(cmbHoc_ky)
            Add_Namhoc(cmbNam_hoc)
            ' The exam semester and year combos are filled by the same helpers as the study ones,
            ' so their indexes line up. cmbHocKy_NamHoc_SelectedIndexChanged relies on this when
            ' it copies indexes across.
            Add_Hocky(cmbHoc_ky_Thi)
            Add_Namhoc(cmbNam_hoc_Thi)
            cmbLan_hoc.SelectedIndex = 0
            cmbHien_thi.SelectedIndex = 0
            cmbOrder.SelectedIndex = 0
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try

    End Sub
    ''' <summary>
    ''' Loads the subjects of the program in mID_dt into cmbID_mon. The combo is rebound only when
    ''' the subject IDs differ from those shown. Reselecting the same program therefore keeps the
    ''' current subject selected and fires no selection change.
    ''' </summary>
    Private Sub Add_MonHoc()
        Try
            'Load cmbID_mon
            clsCTDT = New ChuongTrinhDaoTao_BLL
            dtMon = clsCTDT.Load_MonHocTrongCTDT(mID_dt, 0, 0)
            ' On the first call the combo has no DataView source yet, so CompareData returns False
            ' and the list is filled.
            If CompareData(cmbID_mon.DataSource, dtMon.DefaultView) = False Then
                FillCombo(cmbID_mon, dtMon.DefaultView, "ID_mon", "Ten_mon")
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when both views exist, have the same count, and carry the same ID_mon at
    ''' each position. Order matters: IDs 5,7,9 against 5,7,9 give True, but 5,7,9 against 5,9,7
    ''' give False at index 1, and 5,7 against 5,7,9 give False on the count.
    ''' </summary>
    Private Function CompareData(ByVal dv As DataView, ByVal dv1 As DataView) As Boolean
        If dv Is Nothing Or dv1 Is Nothing Then
            Return False
        End If
        If dv.Count <> dv1.Count Then
            Return False
        End If
        For i As Int32 = 0 To dv.Count - 1 Step 1
            If dv.Item(i).Item("ID_mon") <> dv1.Item(i).Item("ID_mon") Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Rebuilds every grid column from the grading rules held by clsDiemCore, so it must run after
    ''' clsDiemCore is rebuilt and after the DataSource is set. Columns bind to the score view
    ''' through DataPropertyName. The exam, practical, symbol and note columns are left editable;
    ''' the identity, component, average and grade columns are read-only. dtKyHieuDiem becomes the
    ''' item list of the Ghi_chu drop-down.
    ''' </summary>
    Private Sub FormatDataView(ByVal dtKyHieuDiem As DataTable)
        Try
            grdViewDiem.AllowUserToOrderColumns = True
            ' Clearing first drops the previous subject's component columns, whose number and
            ' names can differ from one subject to the next.
            grdViewDiem.Columns.Clear()
            ' Unbound image column. KhoaDuLieu fills it per row with a lock, edit or add image.
            Dim imgLocked_Column As New DataGridViewImageColumn
            With imgLocked_Column
                .Name = "imgLock"
                .HeaderText = "Khóa"
                .Width = 45
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(imgLocked_Column)

            ' Them TextBox Column Ma_sv
            Dim Ma_sv_Column As New DataGridViewTextBoxColumn
            With Ma_sv_Column
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã sinh viên"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(Ma_sv_Column)

            ' Them TextBox Column Ho_ten
            Dim Ho_ten_Column As New DataGridViewTextBoxColumn
            With Ho_ten_Column
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 150
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(Ho_ten_Column)

            ' Them TextBox Column Ngay_sinh
            Dim Ngay_sinh_Column As New DataGridViewTextBoxColumn
            With Ngay_sinh_Column
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(Ngay_sinh_Column)

            ' Them TextBox Column KhongDuDKThi
            Dim KhongDuDKThi_Column As New DataGridViewTextBoxColumn
            With KhongDuDKThi_Column
                .Name = "KhongDuDKThi"
                .DataPropertyName = "KhongDuDKThi"
                .HeaderText = "K.đủ đk thi"
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(KhongDuDKThi_Column)

            ' TongTyLeNhomThanhPhan sums weights while the component columns are added. In
            ' per-component mode it feeds the exam column header built further down.
            Dim NhomThanhPhan, TongTyLeNhomThanhPhan As Integer
            TongTyLeNhomThanhPhan = 0
            NhomThanhPhan = -1
            ' Them cac cot thanh phan diem thi
            For idx As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1 Step 1
                If clsDiemCore.ThanhPhanDiem(idx).Checked = True Then
                    Dim TP_Column As New DataGridViewTextBoxColumn
                    With TP_Column
                        .Name = "TP" & clsDiemCore.ThanhPhanDiem(idx).ID_thanh_phan.ToString
                        .DataPropertyName = "TP" & clsDiemCore.ThanhPhanDiem(idx).ID_thanh_phan.ToString

                        ' With a non-empty averaging formula string the header is the bare symbol.
                        ' Otherwise the weight is appended in brackets: the group weight in this
                        ' branch, the component weight in the branch below.
                        If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                            ' Tinh theo ty le nhom
                            If clsDiemCore.Cong_thuc_tinh_diem_TBCHP <> "" Then
                                .HeaderText = clsDiemCore.ThanhPhanDiem(idx).Ky_hieu
                            Else
                                .HeaderText = clsDiemCore.ThanhPhanDiem(idx).Ky_hieu & " (" & clsDiemCore.ThanhPhanDiem(idx).Ty_le_nhom.ToString & ")"
                            End If
                            If clsDiemCore.ThanhPhanDiem(idx).Thuc_hanh = False Then
                                If NhomThanhPhan <> clsDiemCore.ThanhPhanDiem(idx).Nhom_thanh_phan Then
                                    TongTyLeNhomThanhPhan = TongTyLeNhomThanhPhan + clsDiemCore.ThanhPhanDiem(idx).Ty_le_nhom
                                End If
                                NhomThanhPhan = clsDiemCore.ThanhPhanDiem(idx).Nhom_thanh_phan
                                .ToolTipText = clsDiemCore.ThanhPhanDiem(idx).Ten_thanh_phan
                            ElseIf clsDiemCore.ThanhPhanDiem(idx).Thuc_hanh = True And clsDiemCore.Mon_ly_thuyet_thuc_hanh = False Then
                                'Mon thi ly thuyet
                                If NhomThanhPhan <> clsDiemCore.ThanhPhanDiem(idx).Nhom_thanh_phan Then
                                    TongTyLeNhomThanhPhan = TongTyLeNhomThanhPhan + clsDiemCore.ThanhPhanDiem(idx).Ty_le_nhom
                                End If
                                NhomThanhPhan = clsDiemCore.ThanhPhanDiem(idx).Nhom_thanh_phan
                                .ToolTipText = clsDiemCore.ThanhPhanDiem(idx).Ten_thanh_phan
                            Else
                                'Mon ly thuyet thuc hanh
                                .ToolTipText = clsDiemCore.ThanhPhanDiem(idx).Ten_thanh_phan
                            End If
                        Else
                            'Tinh theo ty le thanh phan
                            If clsDiemCore.Cong_thuc_tinh_diem_TBCHP <> "" Then
                                .HeaderText = clsDiemCore.ThanhPhanDiem(idx).Ky_hieu
                            Else
                                .HeaderText = clsDiemCore.ThanhPhanDiem(idx).Ky_hieu & " (" & clsDiemCore.ThanhPhanDiem(idx).Ty_le.ToString & ")"
                            End If

                            ' Only theory components add their Ty_le here; practical ones are left
                            ' out. For example, theory components of 10 and 20 plus a practical
                            ' one of 30 give 30, and the exam header becomes Thi (70).
                            If clsDiemCore.ThanhPhanDiem(idx).Thuc_hanh = False Then
                                'Mon thi ly thuyet
                                TongTyLeNhomThanhPhan = TongTyLeNhomThanhPhan + clsDiemCore.ThanhPhanDiem(idx).Ty_le
                            Else
                                'Neu Mon thi ly thuyet thuc hanh khong tinh TBCBP va TBCMH
                            End If
                        End If
                        ' Set after the branches, so each component column gets its full component
                        ' name as tooltip, whatever branch ran.
                        .ToolTipText = clsDiemCore.ThanhPhanDiem(idx).Ten_thanh_phan
                        .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                        .Width = 40
                        ' Format is "N" plus the rounding digits. With ThanhPhan_lam_tron 1 the
                        ' format is N1, and a stored 6.48 displays as 6.5 while the stored value
                        ' is unchanged.
                        .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.ThanhPhan_lam_tron.ToString
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True
                    End With
                    grdViewDiem.Columns.Add(TP_Column)
                End If
            Next

            Dim TBCBP_Column As New DataGridViewTextBoxColumn
            With TBCBP_Column
                .Name = "TBCBP"
                .DataPropertyName = "TBCBP"
                .HeaderText = "TBCBP"
                .Width = 60
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCBP_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                    .Visible = False
                Else
                    .Visible = True
                End If
                ' This test assigns Visible in both branches, so it decides whether TBCBP shows.
                ' It is hidden for practical-only subjects, in per-group mode, and for combined
                ' theory/practical subjects whose rules set Tinh_TBC_diem_thi_LT_TH to 0.
                If clsDiemCore.Mon_thuc_hanh Or clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Or (clsDiemCore.Mon_ly_thuyet_thuc_hanh And clsDiemCore.QuyChe.Tinh_TBC_diem_thi_LT_TH = 0) Then
                    .Visible = False
                Else
                    .Visible = True
                End If

                .ReadOnly = True
            End With
            ' One deployment code hides TBCBP regardless of the rules above.
            If clsDiemCore.Don_vi_su_dung = "PELVILIO" Then
                TBCBP_Column.Visible = False
            End If
            grdViewDiem.Columns.Add(TBCBP_Column)

            ' Them TextBox Column Diem_thuc_hanh
            Dim Diem_thuc_hanh_Column As New DataGridViewTextBoxColumn
            With Diem_thuc_hanh_Column
                .Name = "Diem_thuc_hanh"
                .DataPropertyName = "Diem_thuc_hanh"
                .HeaderText = "Thi TH"
                .Width = 50
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.Thi_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
                If clsDiemCore.Mon_ly_thuyet_thuc_hanh = True Then
                    .Visible = True
                Else
                    .Visible = False
                End If

            End With
            grdViewDiem.Columns.Add(Diem_thuc_hanh_Column)

            Dim Diem_thi_Column As New DataGridViewTextBoxColumn
            With Diem_thi_Column
                .Name = "Diem_thi"
                .DataPropertyName = "Diem_thi"
                ' Header depends on the subject kind. Combined subjects label this the theory
                ' exam, and practical-only subjects hide it. Other subjects show the exam weight:
                ' 100 minus the theory component total in per-component mode, or Thi_he_so in
                ' per-group mode.
                If clsDiemCore.Mon_ly_thuyet_thuc_hanh = True Then
                    .HeaderText = "Thi LT"
                ElseIf clsDiemCore.Mon_thuc_hanh = True Then
                    .Visible = False
                Else
                    If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 1 Then
                        .HeaderText = "Thi (" & (100 - TongTyLeNhomThanhPhan).ToString & ")"
                    Else
                        .HeaderText = "Thi (" & clsDiemCore.QuyChe.Thi_he_so.ToString & ")"
                    End If
                    .Visible = True
                End If
                .Width = 50
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.Thi_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""

            End With
            grdViewDiem.Columns.Add(Diem_thi_Column)

            ' Them TextBox Column TB_diem_thi
            Dim TB_diem_thi_Column As New DataGridViewTextBoxColumn
            ' Average of the theory and practical exams. It is shown only for combined subjects
            ' whose rules set Tinh_TBC_diem_thi_LT_TH to 1.
            With TB_diem_thi_Column
                .Name = "TB_diem_thi"
                .DataPropertyName = "TB_diem_thi"
                .HeaderText = "TB điểm thi"
                .Width = 60
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCBP_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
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
            End With
            grdViewDiem.Columns.Add(TB_diem_thi_Column)

            ' Them TextBox Column TBCMH
            Dim TBCMH_Column As New DataGridViewTextBoxColumn
            With TBCMH_Column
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
            grdViewDiem.Columns.Add(TBCMH_Column)

            ' Letter and point grade columns are added only under the credit rules and the two
            ' EnumQuyChe rules tested here. Under other rules the columns do not exist, so code
            ' that looks them up by name cannot assume them.
            If clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81 Then
                ' Them TextBox Column Diem_chu
                Dim Diem_chu_Column As New DataGridViewTextBoxColumn
                With Diem_chu_Column
                    .Name = "Diem_chu"
                    .DataPropertyName = "Diem_chu"
                    .HeaderText = "Điểm chữ"
                    .Width = 50
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                grdViewDiem.Columns.Add(Diem_chu_Column)


                ' Them TextBox Column Diem_so
                Dim Diem_so_Column As New DataGridViewTextBoxColumn
                With Diem_so_Column
                    .Name = "Diem_so"
                    .DataPropertyName = "Diem_so"
                    .HeaderText = "Điểm số"
                    .Width = 40
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                grdViewDiem.Columns.Add(Diem_so_Column)
            End If


            ' Drop-down of exam symbols bound to dtKyHieuDiem by Ky_hieu. A stored value missing
            ' from that list raises the grid DataError event handled further down.
            Dim Ghi_chu_diem As New DataGridViewComboBoxColumn
            With Ghi_chu_diem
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
            grdViewDiem.Columns.Add(Ghi_chu_diem)

            Dim Ghi_chu_khac As New DataGridViewTextBoxColumn
            With Ghi_chu_khac
                .Name = "Ghi_chu_khac"
                .DataPropertyName = "Ghi_chu_khac"
                .HeaderText = "Ghi chú"
                .Width = 80
                .DefaultCellStyle.NullValue = ""
            End With
            grdViewDiem.Columns.Add(Ghi_chu_khac)

            ' Hidden data columns: Locked and status_edit are read by KhoaDuLieu, and the two
            ' formula columns feed the dialog opened from the TBCMH menu.
            Dim txtColHienthiPrimaryKey As New DataGridViewTextBoxColumn
            With txtColHienthiPrimaryKey
                .Name = "Locked"
                .DataPropertyName = "Locked"
                .HeaderText = ""
                .Visible = False
            End With
            grdViewDiem.Columns.Add(txtColHienthiPrimaryKey)

            Dim Status_Edit_Key As New DataGridViewTextBoxColumn
            With Status_Edit_Key
                .Name = "status_edit"
                .DataPropertyName = "status_edit"
                .HeaderText = ""
                .Visible = False
            End With
            grdViewDiem.Columns.Add(Status_Edit_Key)

            Dim Cong_thuc_tinh_diem As New DataGridViewTextBoxColumn
            With Cong_thuc_tinh_diem
                .Name = "Cong_thuc_tinh_diem"
                .DataPropertyName = "Cong_thuc_tinh_diem"
                .HeaderText = ""
                .Visible = False
            End With
            grdViewDiem.Columns.Add(Cong_thuc_tinh_diem)

            Dim Du_lieu_tinh_diem As New DataGridViewTextBoxColumn
            With Du_lieu_tinh_diem
                .Name = "Du_lieu_tinh_diem"
                .DataPropertyName = "Du_lieu_tinh_diem"
                .HeaderText = ""
                .Visible = False
            End With
            grdViewDiem.Columns.Add(Du_lieu_tinh_diem)
            ' Must come after TBCMH is added, since AddContextMenu looks that column up by name.
            Me.AddContextMenu()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub

    ''' <summary>
    ''' Classifies each shown row as fully locked, partly locked, edited or new. It sets the cell
    ''' ReadOnly flags and the imgLock image, then enables or disables Save, Delete and Lock. Grid
    ''' row idx is read together with view row idx of the same DataView, so it has to run again
    ''' after any sort or filter change; the sort and filter handlers call it for that reason.
    ''' </summary>
    Private Sub KhoaDuLieu()
        Try
            Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)
            Dim Lock_count As Integer = 0
            For idx As Int32 = 0 To grdViewDiem.RowCount - 1 Step 1

                ' A row counts as fully locked in three cases: its row-level Locked flag is set;
                ' the subject is theory-only and its exam score is locked; or the subject is
                ' combined and both its exam and practical scores are locked. Each case makes the
                ' exam, practical and symbol cells read-only and shows the lock image.
                If grdViewDiem.Rows(idx).Cells("Locked").Value = True Then
                    Lock_count += 1
                    grdViewDiem.Rows(idx).Cells("Diem_thi").ReadOnly = True
                    grdViewDiem.Rows(idx).Cells("Diem_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(idx).Cells("Ghi_chu").ReadOnly = True
                    Dim lockedCell As New DataGridViewImageCell
                    lockedCell.Value = My.Resources.Locked
                    lockedCell.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(idx).Cells("imgLock").Value = lockedCell.Value

                ElseIf (clsDiemCore.Mon_ly_thuyet_thuc_hanh = False) And (dv(idx).Item("Locked_diem_thi") = True) Then
                    Lock_count += 1
                    grdViewDiem.Rows(idx).Cells("Diem_thi").ReadOnly = True
                    grdViewDiem.Rows(idx).Cells("Diem_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(idx).Cells("Ghi_chu").ReadOnly = True
                    Dim lockedCell As New DataGridViewImageCell
                    lockedCell.Value = My.Resources.Locked
                    lockedCell.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(idx).Cells("imgLock").Value = lockedCell.Value

                ElseIf (clsDiemCore.Mon_ly_thuyet_thuc_hanh = True) And (dv(idx).Item("Locked_diem_thi") = True) And (dv(idx).Item("Locked_diem_thuc_hanh") = True) Then
                    Lock_count += 1
                    grdViewDiem.Rows(idx).Cells("Diem_thi").ReadOnly = True
                    grdViewDiem.Rows(idx).Cells("Diem_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(idx).Cells("Ghi_chu").ReadOnly = True
                    Dim lockedCell As New DataGridViewImageCell
                    lockedCell.Value = My.Resources.Locked
                    lockedCell.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(idx).Cells("imgLock").Value = lockedCell.Value

                Else
                    ' Partly locked rows make only the locked score cell read-only and keep the
                    ' others editable. The image then depends on status_edit: True shows the edit
                    ' image, anything else shows the add image.
                    If dv(idx).Item("Locked_diem_thi") = True Then
                        grdViewDiem.Rows(idx).Cells("Diem_thi").ReadOnly = True
                    End If
                    If dv(idx).Item("Locked_diem_thuc_hanh") = True Then
                        grdViewDiem.Rows(idx).Cells("Diem_thuc_hanh").ReadOnly = True
                    End If

                    If CBool(grdViewDiem.Rows(idx).Cells("status_edit").Value) = True Then
                        Dim editCell As New DataGridViewImageCell
                        editCell.Value = My.Resources.Edit
                        editCell.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdViewDiem.Rows(idx).Cells("imgLock").Value = editCell.Value
                    Else
                        ' Add moi
                        Dim addCell As New DataGridViewImageCell
                        addCell.Value = My.Resources.Add
                        addCell.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdViewDiem.Rows(idx).Cells("imgLock").Value = addCell.Value
                    End If
                End If
            Next
            ' The buttons are disabled only when the view has rows and every one is fully locked.
            ' For example, 30 locked out of 30 disables them, while 29 out of 30 keeps them on.
            ' They are re-enabled first and then passed to SetQuyenTruyCap, the same call the Load
            ' handler makes.
            If (Not dv Is Nothing AndAlso dv.Count = Lock_count) And (dv.Count > 0) Then
                cmdSave.Enabled = False
                cmdDelete.Enabled = False
                cmdLock.Enabled = False
            Else
                cmdSave.Enabled = True
                cmdDelete.Enabled = True
                cmdLock.Enabled = True
                SetQuyenTruyCap(Nothing, cmdSave, Nothing, cmdDelete)
                SetQuyenTruyCap(Nothing, cmdLock, Nothing, Nothing)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub
    ''' <summary>
    ''' Sets only the per-score ReadOnly flags, with no images or button changes.
    ''' </summary>
    Private Sub KhoaDuLieu_DiemThi_DiemThucHanh()
        Try
            ' Khoa Diem thi
            Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)
            For idx As Int32 = 0 To grdViewDiem.RowCount - 1 Step 1
                ' The empty-string test comes first, so a DBNull flag is skipped before it is
                ' compared with True.
                If dv(idx).Item("Locked_diem_thi").ToString <> "" AndAlso dv.Item(idx).Item("Locked_diem_thi") = True Then
                    grdViewDiem.Rows(idx).Cells("Diem_thi").ReadOnly = True
                End If
                If dv(idx).Item("Locked_diem_thuc_hanh").ToString <> "" AndAlso dv.Item(idx).Item("Locked_diem_thuc_hanh") = True Then
                    grdViewDiem.Rows(idx).Cells("Diem_thuc_hanh").ReadOnly = True
                End If
            Next

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub

    ''' <summary>
    ''' Offers to save pending edits before the grid is replaced; it is called at the start of each
    ''' reload and on Escape. It asks only when something changed and Save is enabled, so it stays
    ''' silent when all rows are locked.
    ''' </summary>
    Private Sub Check_DanhSachDiemThi_Thaydoi()
        If DataChange = True And cmdSave.Enabled = True Then
            If Thongbao("Bạn vừa nhập mới hoặc thay đổi điểm, bạn có muốn lưu lại không?", MsgBoxStyle.YesNo, "Thông báo") = MsgBoxResult.Yes Then
                ' Mặc định lưu toàn bộ điểm lần thi hiện tại 
                cmdSave_Click(Nothing, Nothing)
            End If
        End If
        ' Cleared whatever the answer. After a No, the reload that follows replaces the grid and
        ' drops the edits without asking again.
        DataChange = False
    End Sub
    ''' <summary>
    ''' Puts the shared menu item's strip (a fresh one the first time) on the newly built TBCMH column.
    ''' </summary>
    Private Sub AddContextMenu()
        toolStripItem1.Text = "Công thức tính TBCHP"

        Dim columnContextMenu As ContextMenuStrip = If(TryCast(toolStripItem1.Owner, ContextMenuStrip), New ContextMenuStrip)
        ' FormatDataView recreates the TBCMH column on every reload, so the strip has to be
        ' attached again each time. The same item then moves onto the new column's strip.
        grdViewDiem.Columns("TBCMH").ContextMenuStrip = columnContextMenu
        grdViewDiem.Columns("TBCMH").ContextMenuStrip.Items.Add(toolStripItem1)
    End Sub

    ''' <summary>
    ''' Shows the averaging formula of the row last under the pointer, read from mouseLocation
    ''' rather than from the current cell.
    ''' </summary>
    Private Sub toolStripItem1_Click( _
                    ByVal sender As Object, _
                    ByVal args As EventArgs) Handles toolStripItem1.Click
        ' Exits when no cell has been entered yet, or when the pointer was last over a header.
        If mouseLocation Is Nothing OrElse mouseLocation.RowIndex < 0 OrElse mouseLocation.ColumnIndex < 0 Then Exit Sub
        ' The clicked cell stays red until the grid is rebound or its columns are rebuilt.
        grdViewDiem.Rows(mouseLocation.RowIndex).Cells(mouseLocation.ColumnIndex).Style.BackColor = Color.Red
        ' The formula text and its input data come from the hidden Cong_thuc_tinh_diem and
        ' Du_lieu_tinh_diem columns of the same row.
        Dim formular As String = grdViewDiem.Rows(mouseLocation.RowIndex).Cells(grdViewDiem.Columns("Cong_thuc_tinh_diem").Index).Value.ToString
        Dim data As String = grdViewDiem.Rows(mouseLocation.RowIndex).Cells(grdViewDiem.Columns("Du_lieu_tinh_diem").Index).Value.ToString
        Dim frmCongthuc As New frmCongThucTinhDiemTBCHP
        frmCongthuc.ShowDialog(formular, data)
    End Sub
    ''' <summary>
    ''' Records each cell entered, so mouseLocation holds the most recent one, in whatever column it
    ''' lies.
    ''' </summary>
    Private Sub dataGridView_CellMouseEnter(ByVal sender As System.Object, ByVal location As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewDiem.CellMouseEnter
        mouseLocation = location
    End Sub
    ''' <summary>
    ''' Runs the form end to end without user input: it sets up the tree, runs the Load handler,
    ''' selects the period and subject, fills random exam scores and saves. It returns False only
    ''' when an exception escapes here. Errors that the handlers catch and show themselves still
    ''' give True.
    ''' </summary>
    Public Function AutoTest( _
                ByVal ID_he As Integer, _
                ByVal ID_chuyen_nganh As Integer, _
                ByVal ID_dt As Integer, _
                ByVal ID_mon As Integer, _
                ByVal Hoc_ky As Integer, _
                ByVal Nam_hoc As String) As Boolean
        Try
            ' Khoi tao du lieu cho test
            Me.TreeViewNganh2.KhoiTaoDuLieu(ID_he, ID_chuyen_nganh, ID_dt)
            ' Load du lieu
            Me.frmNhapDiemThiNganh2_Load(Nothing, Nothing)
            ' Loader is dropped while the semester and year are set, so
            ' cmbHocKy_NamHoc_SelectedIndexChanged loads no subjects yet. trvLop_Select then loads
            ' subjects and students. Setting cmbID_mon.SelectedValue with Loader back on loads the
            ' grid.
            Me.Loader = False
            ' Semester numbers start at 1 and combo indexes at 0, so Hoc_ky 1 selects index 0.
            Me.cmbHoc_ky.SelectedIndex = Hoc_ky - 1
            Me.cmbNam_hoc.Text = Nam_hoc
            Me.Loader = True
            Me.trvLop_Select()
            Me.cmbID_mon.SelectedValue = ID_mon
            ' Tao ngau nhien du lieu diem
            Dim dv As DataView = CType(Me.grdViewDiem.DataSource, DataView)
            Dim r As New Random
            Dim d As Integer = 0
            For idx As Int32 = 0 To dv.Count - 1 Step 1
                ' Random.Next(4, 10) returns 4 to 9. A 5 is stored as empty, so rows get 4, 6, 7,
                ' 8, 9 or no score.
                d = r.Next(4, 10)
                If d = 5 Then
                    dv(idx).Item("Diem_thi") = DBNull.Value
                Else
                    dv(idx).Item("Diem_thi") = d
                End If
            Next
            ' Set explicitly so the save path runs as if the user had typed the values.
            Me.DataChange = True
            ' Lưu điểm
            Me.cmdSave_Click(Nothing, Nothing)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Order matters here. The tree and grid are set up before the combos are filled, and Loader
    ''' becomes True only at the end, so the selections made in LoadComboBox load no data.
    ''' </summary>
    Private Sub frmNhapDiemThiNganh2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Kept in a field for cmdDelete_Click, which compares it with one deployment code.
            Don_vi_su_dung = mdlCommon.gDon_vi_su_dung

            Me.TreeViewNganh2.Load_TreeView()
            SetUpDataGridView(grdViewDiem)
            cmbID_mon.AutoCompleteMode = AutoCompleteMode.Suggest
            cmbID_mon.AutoCompleteSource = AutoCompleteSource.ListItems
            LoadComboBox()
            SetQuyenTruyCap(Nothing, cmdSave, Nothing, cmdDelete)
            SetQuyenTruyCap(Nothing, cmdLock, cmdKy_hieu, Nothing)
            ThietLapHienThiBaoCao(cmdPrint, Nothing)
            TuyBienTheoDonViSuDung()
            Me.Loader = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try

    End Sub

    ''' <summary>
    ''' Fills the whole form with a gradient between the two global background colours at 90
    ''' degrees. The brush is disposed after each paint.
    ''' </summary>
    Private Sub frmNhapDiemThiNganh2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim oRect As New Rectangle(0, 0, Width, Height)
        Dim oBrush As Brush = New Drawing2D.LinearGradientBrush(oRect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(oBrush, 0, 0, Width, Height)
        oBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Escape runs the unsaved-changes prompt before closing.
    ''' </summary>
    Private Sub frmNhapDiemThiNganh2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
        If e.KeyCode = Windows.Forms.Keys.Escape Then
            Check_DanhSachDiemThi_Thaydoi()
            Close()
        End If
        ' Ctrl+S saves only while Save is enabled, which matches the button state KhoaDuLieu sets.
        If e.Control And e.KeyCode = Keys.S AndAlso cmdSave.Enabled Then
            cmdSave_Click(Nothing, Nothing)
        End If
    End Sub


    ''' <summary>
    ''' Handles a new tree node selection and ends by loading the grid once for the current subject.
    ''' </summary>
    Private Sub trvLop_Select() Handles TreeViewNganh2.TreeNodeSelected_
        Try
            If Loader Then
                Check_DanhSachDiemThi_Thaydoi()

                ' Only nodes with ID_chuyen_nganh above 0 load anything; other nodes leave the
                ' grid as it is.
                If Me.TreeViewNganh2.ID_chuyen_nganh > 0 Then
                    mID_dt = Me.TreeViewNganh2.ID_dt
                    ' Held False while the subject list and attempt combo are refilled, so their
                    ' selection events do not reload the grid with the previous student list. The
                    ' grid is then loaded once by calling cmbMonHoc_SelectedIndexChanged directly.
                    Loader = False
                    If mID_dt > 0 Then
                        Add_MonHoc()
                    End If
                    ' Lấy danh sách sinh viên
                    Dim clsDsSinhVien As New DanhSachNganh2_BLL
                    mdtDanhSachSinhVien = clsDsSinhVien.Load_DanhSachSinhVienNganh2_List(mID_dt)
                    ' The number of attempts offered comes from the rules of the DiemMonHoc
                    ' currently held. That is the subject loaded last, or the default instance
                    ' before any load.
                    Add_LanThi(cmbLan_thi, clsDiemCore.QuyChe.So_lan_thi_lai)
                    Loader = True
                    cmbMonHoc_SelectedIndexChanged(Nothing, Nothing)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub
    ''' <summary>
    ''' Collects the modified rows into DiemMonHoc, persists them in one call, logs the student
    ''' codes and reloads the subject.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Me.Cursor = Cursors.WaitCursor
        ' Moving focus off the grid ends any cell still being edited, so its value reaches the
        ' DataView before RowState is checked.
        lblTong_so_sv.Focus()
        Try
            ' Study semester and year come from cmbHoc_ky and cmbNam_hoc and go into the Diem
            ' record. Exam semester and year come from the exam combos and go into both the theory
            ' and the practical exam records.
            Dim Hoc_ky_thuc_hanh As Integer = CInt(cmbHoc_ky.SelectedValue)
            Dim Nam_hoc_thuc_hanh As String = cmbNam_hoc.Text
            Dim Hoc_ky_thi As Integer = CInt(cmbHoc_ky_Thi.SelectedValue)
            Dim Nam_hoc_thi As String = cmbNam_hoc_Thi.Text
            Dim Lan_hoc As Integer = CInt(cmbLan_hoc.SelectedValue)
            Dim Lan_Thi As Integer = CInt(cmbLan_thi.SelectedValue)
            Dim mID_mon As Integer = CInt(cmbID_mon.SelectedValue)

            ' A zero subject ID, as when nothing is selected, stops the save before any row is
            ' read.
            If mID_mon = 0 Then
                Thongbao("Bạn phải chọn môn học !", MsgBoxStyle.Information, "Thông báo")
                Exit Sub
            End If
            Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)
            Dim syntax_sql As String = "Nhập điểm thi ngành 2 học kỳ " & cmbHoc_ky_Thi.SelectedValue.ToString & " năm học " & cmbNam_hoc_Thi.Text & " lần học " & cmbLan_hoc.Text & " lần thi " & cmbLan_thi.Text
            syntax_sql = syntax_sql & " hoc phần " & cmbID_mon.Text & " gồm những sinh viên sau: "
            ' Set before any row is pushed, so the value is in place for the whole save.
            clsDiemCore.Cap_nhat_diem_hoc_phan = chkAll.Checked
            For idx As Int32 = 0 To dv.Count - 1 Step 1
                ' Only rows whose DataRow is Modified are pushed; Unchanged rows are skipped. Both
                ' the theory and the practical score of such a row are pushed, even if only one of
                ' them was edited. The three idx values are read from the row and passed unchanged
                ' to the Push calls.
                If dv(idx).Row.RowState = DataRowState.Modified Then
                    Dim clsDiem As New Diem
                    Dim clsDiemThi As New DiemThi
                    Dim clsDiemThucHanh As New DiemThucHanh
                    Dim idx_Diem As Integer = CInt(dv(idx).Item("idx_diem"))
                    Dim idx_Diem_Thi As Integer = CInt(dv(idx).Item("idx_diem_thi"))
                    Dim idx_Diem_Thuc_Hanh As Integer = CInt(dv(idx).Item("idx_diem_thuc_hanh"))

                    clsDiem.Hoc_ky = Hoc_ky_thuc_hanh
                    clsDiem.Nam_hoc = Nam_hoc_thuc_hanh
                    clsDiem.ID_mon = mID_mon
                    clsDiem.ID_dv = gobjUser.ID_dv
                    clsDiem.ID_sv = dv(idx).Item("ID_sv")
                    clsDiem.ID_dt = dv(idx).Item("ID_dt")
                    clsDiem.UserName = gobjUser.UserName

                    clsDiemThi.Edited = True
                    clsDiemThi.Lan_hoc_thi = Lan_hoc
                    clsDiemThi.Hoc_ky_thi = Hoc_ky_thi
                    clsDiemThi.Nam_hoc_thi = Nam_hoc_thi
                    clsDiemThi.Lan_thi = Lan_Thi
                    ' An empty cell is sent as -1, so a cleared exam score is distinct from a real
                    ' score of 0.
                    If dv(idx).Item("Diem_thi").ToString = "" Then
                        clsDiemThi.Diem_thi = -1
                    Else
                        clsDiemThi.Diem_thi = dv(idx).Item("Diem_thi")
                    End If

                    clsDiemThi.Ghi_chu = dv(idx).Item("Ghi_chu").ToString
                    clsDiemThi.Ghi_chu_khac = dv(idx).Item("Ghi_chu_khac").ToString
                    ' Hash built from the attempt, study attempt, exam semester, exam year and
                    ' score text, joined without separators.
                    clsDiemThi.Hash_code = (Lan_Thi.ToString & Lan_hoc.ToString & Hoc_ky_thi.ToString & Nam_hoc_thi.ToString & clsDiemThi.Diem_thi.ToString).GetHashCode
                    clsDiemThi.UserName = gobjUser.UserName

                    clsDiemCore.Push_DiemThiLyThuyet(idx_Diem, clsDiem, idx_Diem_Thi, clsDiemThi)

                    clsDiemThucHanh.Edited = True
                    ' The practical record reuses the exam semester and year, not the study ones
                    ' given to Diem.
                    clsDiemThucHanh.Hoc_ky_thuc_hanh = Hoc_ky_thi
                    clsDiemThucHanh.Nam_hoc_thuc_hanh = Nam_hoc_thi
                    clsDiemThucHanh.Lan_hoc_thuc_hanh = Lan_hoc
                    clsDiemThucHanh.Lan_thi_thuc_hanh = Lan_Thi
                    If dv(idx).Item("Diem_thuc_hanh").ToString = "" Then
                        clsDiemThucHanh.Diem_thuc_hanh = -1
                    Else
                        clsDiemThucHanh.Diem_thuc_hanh = dv(idx).Item("Diem_thuc_hanh")
                    End If

                    clsDiemThucHanh.UserName = gobjUser.UserName
                    clsDiemCore.Push_DiemThiThucHanh(idx_Diem, clsDiem, idx_Diem_Thuc_Hanh, clsDiemThucHanh)

                    syntax_sql = syntax_sql & dv(idx).Item("Ma_sv").ToString & "; "
                End If
            Next
            ' Nothing reaches storage until this single call, after all rows have been pushed.
            clsDiemCore.Save_DiemThiLyThuyetVaThucHanh()

            ' Cleared before the reload so the reload's unsaved-changes check asks nothing. The
            ' reload also resets RowState, the cell locks and the images.
            DataChange = False
            ' The log text lists the Ma_sv of each pushed row.
            SaveLog(LoaiSuKien.Them, syntax_sql)
            cmbMonHoc_SelectedIndexChanged(sender, e)
            Thongbao("Đã lưu điểm thành công", MsgBoxStyle.Information, "Thông báo")
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' After one confirmation, deletes the exam and practical scores of each row of the underlying
    ''' table, including rows hidden by the grid filter.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If Thongbao("Chắc chắn bạn muốn xoá điểm của tất cả các sinh viên không?", MsgBoxStyle.YesNo Or vbCritical, "Thông báo") = MsgBoxResult.Yes Then
                Dim dtDiem As DataTable = CType(grdViewDiem.DataSource.Table, DataTable)
                Dim mID_diem As Integer
                Dim Hoc_ky As Integer = CInt(cmbHoc_ky_Thi.SelectedValue)
                Dim Nam_hoc As String = cmbNam_hoc_Thi.Text
                Dim Lan_thi As Integer = CInt(cmbLan_thi.SelectedValue)
                Dim Lan_hoc As Integer = cmbLan_hoc.SelectedIndex + 1
                Dim syntax_sql As String = "Xóa điểm thi ngành 2 học kỳ " & cmbHoc_ky_Thi.SelectedValue.ToString & " năm học " & cmbNam_hoc_Thi.Text & " lần học " & cmbLan_hoc.Text & " lần thi " & cmbLan_thi.Text
                syntax_sql = syntax_sql & " hoc phần " & cmbID_mon.Text & " gồm những sinh viên sau: "
                For index = 0 To dtDiem.Rows.Count - 1 Step 1
                    ' Rows with Locked set are skipped entirely. Otherwise each score is deleted
                    ' only when its own lock is off and its cell is not empty.
                    If Not CBool(dtDiem.Rows(index)("Locked")) Then
                        If (Not CBool(dtDiem.Rows(index)("Locked_diem_thi")) And dtDiem.Rows(index)("Diem_thi").ToString <> "") Then
                            ' "0" is prefixed so an empty ID_diem converts to 0 instead of
                            ' failing. An empty value gives "0"; an ID of 123 gives "0123", which
                            ' converts to 123.
                            mID_diem = CInt("0" & dtDiem.Rows(index)("ID_diem").ToString)
                            ' The attempt comes from cmbLan_thi, while the study attempt, semester
                            ' and year are the values captured at the last subject load.
                            clsDiemCore.Delete_DiemThi(mID_diem, Lan_thi, mLan_hoc, mHoc_ky, mNam_hoc, gobjUser.UserName)
                        End If
                        If (Not CBool(dtDiem.Rows(index)("Locked_diem_thuc_hanh")) And dtDiem.Rows(index)("Diem_thuc_hanh").ToString <> "") Then
                            mID_diem = CInt("0" & dtDiem.Rows(index)("ID_diem").ToString)
                            clsDiemCore.Delete_DiemThucHanh(mID_diem, Lan_thi, mLan_hoc, mHoc_ky, mNam_hoc, gobjUser.UserName)
                        End If
                        ' Ma_sv is logged for each unlocked row, whether or not a score was
                        ' deleted.
                        syntax_sql = syntax_sql & dtDiem.Rows(index)("Ma_sv").ToString & "; "
                    End If
                    ' For one deployment code the course-level score is also deleted for each row,
                    ' locked or not, with the same ID conversion.
                    If Don_vi_su_dung = "PELVILIO" Then
                        mID_diem = CInt("0" & dtDiem.Rows(index)("ID_diem").ToString)
                        clsDiemCore.Delete_DiemHocPhan(mID_diem, Lan_thi, mLan_hoc, mHoc_ky, mNam_hoc)
                    End If
                Next
                ' Reloads before logging, so the grid shows what is left after the deletes.
                cmbMonHoc_SelectedIndexChanged(Nothing, Nothing)
                SaveLog(LoaiSuKien.Xoa, syntax_sql)
                Thongbao("Đã xoá điểm thành công", MsgBoxStyle.Information, "Thông báo")
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub

    ''' <summary>
    ''' Exports the grid as it stands, so columns and rows follow the current layout, filter and
    ''' sort.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim clsExcel As New ExportToExcel
            clsExcel.ExportFromDataGridViewToExcel(Me.grdViewDiem, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' With pending edits and Save enabled, a Yes saves before closing.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        If DataChange = True And cmdSave.Enabled Then
            If Thongbao("Bạn vừa nhập mới hoặc thay đổi điểm thi, bạn có muốn lưu lại không?", MsgBoxStyle.YesNo, "Thông báo") = MsgBoxResult.Yes Then
                cmdSave_Click(sender, e)
                FlagSave = False
            Else
                ' On No the flag is cleared and the subject reloaded, dropping the unsaved edits
                ' from the grid before the form closes.
                FlagSave = False
                DataChange = False
                cmbMonHoc_SelectedIndexChanged(sender, e)
            End If
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Locks every row of the underlying table that has a TBCMH value, for the current attempt and
    ''' exam period. The attempt and study attempt are the combo index plus 1, so index 0 means
    ''' attempt 1.
    ''' </summary>
    Private Sub cmdLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLock.Click
        Try
            Dim dtDiem As DataTable = CType(grdViewDiem.DataSource.Table, DataTable)
            For idx As Int32 = 0 To dtDiem.Rows.Count - 1 Step 1
                ' Rows with an empty TBCMH are left untouched.
                If dtDiem.Rows(idx)("TBCMH").ToString <> "" Then
                    clsDiemCore.Locked_DiemThi(CInt(dtDiem.Rows(idx)("ID_diem")), cmbLan_thi.SelectedIndex + 1, cmbLan_hoc.SelectedIndex + 1, CInt(cmbHoc_ky_Thi.SelectedValue), cmbNam_hoc_Thi.Text, True)
                End If
            Next
            ' The reload lets KhoaDuLieu show the new lock images and disable the buttons once all
            ' rows are locked.
            cmbMonHoc_SelectedIndexChanged(sender, e)
            Thongbao("Đã khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo")
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub
    ''' <summary>
    ''' Mirror of cmdLock_Click that passes False, for the same rows and period. The button is made
    ''' visible only for one deployment code.
    ''' </summary>
    Private Sub cmdUnLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnLock.Click
        Try
            Dim dtDiem As DataTable = CType(grdViewDiem.DataSource.Table, DataTable)
            For idx As Int32 = 0 To dtDiem.Rows.Count - 1 Step 1
                If dtDiem.Rows(idx)("TBCMH").ToString <> "" Then
                    clsDiemCore.Locked_DiemThi(CInt(dtDiem.Rows(idx)("ID_diem")), cmbLan_thi.SelectedIndex + 1, cmbLan_hoc.SelectedIndex + 1, CInt(cmbHoc_ky_Thi.SelectedValue), cmbNam_hoc_Thi.Text, False)
                End If
            Next
            cmbMonHoc_SelectedIndexChanged(sender, e)
            Thongbao("Đã mở khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo")
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub
    ''' <summary>
    ''' A change of study semester or year reloads the subject list and copies the same index into
    ''' the exam semester and year combos.
    ''' </summary>
    Private Sub cmbHocKy_NamHoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        Try
            If Loader Then
                Add_MonHoc()
                ' The exam combos' change handler then reloads the grid. Study and exam period
                ' therefore start equal, and the exam period can be changed on its own afterwards.
                cmbHoc_ky_Thi.SelectedIndex = cmbHoc_ky.SelectedIndex
                cmbNam_hoc_Thi.SelectedIndex = cmbNam_hoc.SelectedIndex
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub
    ''' <summary>
    ''' Central reload. It runs on subject, study-attempt and exam-period changes, and is called
    ''' directly after save, delete, lock and tree selection. It checks for unsaved edits, captures
    ''' the period into fields, builds a new DiemMonHoc, binds its score view, rebuilds the columns,
    ''' then applies the sort and the filter, which in turn reapply the lock marks.
    ''' </summary>
    Private Sub cmbMonHoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_mon.SelectedIndexChanged, cmbLan_hoc.SelectedIndexChanged, cmbHoc_ky_Thi.SelectedIndexChanged, cmbNam_hoc_Thi.SelectedIndexChanged
        Try
            If Loader Then
                Check_DanhSachDiemThi_Thaydoi()

                ' An empty subject text exits before the wait cursor is set, so nothing needs
                ' restoring.
                If cmbID_mon.Text = "" Then
                    Exit Sub
                End If
                Me.Cursor = Cursors.WaitCursor
                mID_he = Me.TreeViewNganh2.ID_he
                mHoc_ky = CInt(cmbHoc_ky_Thi.SelectedValue)
                mNam_hoc = cmbNam_hoc_Thi.Text
                mLan_hoc = CInt(cmbLan_hoc.SelectedValue)
                mID_mon = CInt(cmbID_mon.SelectedValue)


                Dim dtKyHieuDiem As New DataTable

                'Them moi
                If mdtDanhSachSinhVien.Rows.Count > 0 And mID_mon > 0 Then
                    clsDiemCore = New DiemMonHoc(mID_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_dt, mdtDanhSachSinhVien)
                    ' The ceiling from DiemMonHoc replaces the parameter read at load, so
                    ' CellEndEdit checks against the loaded subject's value.
                    Thang_nhap_diem = CInt(Me.clsDiemCore.Thang_nhap_diem)
                    ' mLan_thi follows the attempt shown in cmbLan_thi, and is 1 when none is
                    ' selected.
                    mLan_thi = Math.Max(cmbLan_thi.SelectedIndex + 1, 1)
                    ' Loads the rows of the exam attempt currently chosen in cmbLan_thi.
                    grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThi(mLan_thi)
                    dtKyHieuDiem = clsDiemCore.Load_DiemKyHieu_List
                    ' The columns are rebuilt after binding, so the component columns match the
                    ' new rules.
                    FormatDataView(dtKyHieuDiem)
                    ' Sort runs before filter. Both call KhoaDuLieu, so the final lock marks match
                    ' the sorted and filtered rows.
                    cmbOrder_SelectedIndexChanged(Nothing, Nothing)
                    cmbHien_thi_SelectedIndexChanged(Nothing, Nothing)
                Else
                    grdViewDiem.DataSource = Nothing
                End If
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub

    ''' <summary>
    ''' Switching attempt reloads the rows for that attempt from the same DiemMonHoc, so the columns
    ''' and rules stay as they are.
    ''' </summary>
    Private Sub cmbLan_thi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLan_thi.SelectedIndexChanged
        Try
            If Loader And cmbLan_thi.SelectedIndex >= 0 Then
                ' Index 0 loads attempt 1. The filter is reapplied because its conditions depend
                ' on the attempt.
                grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThi(cmbLan_thi.SelectedIndex + 1)
                cmbHien_thi_SelectedIndexChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the RowFilter from the display choice and the attempt. Attempt 1 with index 0 shows
    ''' all rows, and attempt 1 with index 1 gives Hoc_lai=1. Attempt 2 with index 0 gives
    ''' Thi_lai=1, and attempt 2 with index 2 gives Thi_lai=0. On attempt 1, index 2 adds no
    ''' condition.
    ''' </summary>
    Private Sub cmbHien_thi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHien_thi.SelectedIndexChanged
        Try
            If Loader And (Not grdViewDiem.DataSource Is Nothing) Then
                Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)
                Dim syntax As String = ""
                If cmbHien_thi.SelectedIndex = 1 Then
                    syntax = "Hoc_lai=1"
                End If
                ' The Thi_lai conditions apply only from the second attempt on, that is,
                ' cmbLan_thi index 1 or more.
                If cmbLan_thi.SelectedIndex >= 1 Then
                    If cmbHien_thi.SelectedIndex = 2 Then
                        syntax = "Thi_lai=0"
                    Else
                        If syntax <> "" Then
                            syntax = syntax & "AND Thi_lai=1 "
                        Else
                            syntax = "Thi_lai=1 "
                        End If
                    End If
                End If
                dv.RowFilter = syntax
                ' Filtering changes which grid row maps to which view row, so the locks and images
                ' are recomputed.
                KhoaDuLieu()
                If Not grdViewDiem.DataSource Is Nothing Then
                    ' The label shows the count after filtering, not the size of the table.
                    lblTong_so_sv.Text = grdViewDiem.DataSource.Count
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub

    ''' <summary>
    ''' Checks typed exam and practical scores. Other columns are not checked.
    ''' </summary>
    Private Sub grdViewDiem_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewDiem.CellEndEdit
        Try
            If e.ColumnIndex = grdViewDiem.Columns("Diem_thi").Index Then
                ' A non-numeric entry is cleared with a message. For example, "abc" becomes empty,
                ' and the range test below then skips it.
                If grdViewDiem.CurrentCell.Value.ToString <> "" AndAlso Not IsNumeric(grdViewDiem.CurrentCell.Value) Then
                    Thongbao("Bạn phải nhập điểm là số !", MsgBoxStyle.Information, "Thông báo")
                    grdViewDiem.CurrentCell.Value = DBNull.Value
                End If
                ' A number below 0 or above Thang_nhap_diem is also cleared. With the default
                ' ceiling of 10, "8.5" stays, while "11" and "-1" are cleared.
                If grdViewDiem.CurrentCell.Value.ToString <> "" AndAlso (grdViewDiem.CurrentCell.Value < 0 Or grdViewDiem.CurrentCell.Value > Me.Thang_nhap_diem) Then
                    Thongbao("Bạn phải nhập điểm là số từ 0 đến " & Me.Thang_nhap_diem.ToString & " !", MsgBoxStyle.Information, "Thông báo")
                    grdViewDiem.CurrentCell.Value = DBNull.Value
                End If
            End If

            If e.ColumnIndex = grdViewDiem.Columns("Diem_thuc_hanh").Index Then
                If grdViewDiem.CurrentCell.Value.ToString <> "" AndAlso Not IsNumeric(grdViewDiem.CurrentCell.Value) Then
                    Thongbao("Bạn phải nhập điểm là số !", MsgBoxStyle.Information, "Thông báo")
                    grdViewDiem.CurrentCell.Value = DBNull.Value
                End If
                If grdViewDiem.CurrentCell.Value.ToString <> "" AndAlso (grdViewDiem.CurrentCell.Value < 0 Or grdViewDiem.CurrentCell.Value > Me.Thang_nhap_diem) Then
                    Thongbao("Bạn phải nhập điểm là số từ 0 đến " & Me.Thang_nhap_diem.ToString & " !", MsgBoxStyle.Information, "Thông báo")
                    grdViewDiem.CurrentCell.Value = DBNull.Value
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub
    ''' <summary>
    ''' Opens the detail form for the score record of the current row.
    ''' </summary>
    Private Sub grdViewDiem_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewDiem.DoubleClick
        Try
            If Not grdViewDiem.CurrentRow Is Nothing Then
                Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)
                Dim CurrentRowIndex As Integer = grdViewDiem.CurrentRow.Index
                ' The grid row index is used directly on the DataView, which holds because the
                ' grid is bound to it. Rows with an empty ID_diem are ignored.
                If CurrentRowIndex >= 0 AndAlso dv(CurrentRowIndex)("ID_diem").ToString <> "" Then
                    Dim mID_diem As Integer = CInt(dv(CurrentRowIndex)("ID_diem"))
                    Dim frm As New frmThongTinDiemChiTietSinhVienMonHoc(mID_diem)
                    frm.ShowDialog()
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub
    ''' <summary>
    ''' Sorts by Ma_sv at index 0 or by Hoten_order at index 1; any other index leaves the sort
    ''' unchanged.
    ''' </summary>
    Private Sub cmbOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrder.SelectedIndexChanged
        Try
            If Loader And (Not grdViewDiem.DataSource Is Nothing) Then
                Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)
                If Not dv Is Nothing Then
                    Select Case cmbOrder.SelectedIndex
                        Case 0
                            dv.Sort = "Ma_sv"
                        Case 1
                            dv.Sort = "Hoten_order"
                    End Select
                End If
                ' Sorting moves rows under the grid, so KhoaDuLieu reruns to put the lock flags
                ' and images on the right rows.
                KhoaDuLieu()
                grdViewDiem.DataSource = dv
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub

    ''' <summary>
    ''' DataSource is late bound, so Count reads the bound DataView. The label shows how many rows
    ''' are visible through it.
    ''' </summary>
    Private Sub grdViewDiem_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewDiem.DataSourceChanged
        Try
            If Not grdViewDiem.DataSource Is Nothing Then
                lblTong_so_sv.Text = grdViewDiem.DataSource.Count
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub

    ''' <summary>
    ''' Having a handler keeps the grid from showing its default error dialog, for example when a
    ''' Ghi_chu value is not in the symbol list. Such errors are otherwise ignored.
    ''' </summary>
    Private Sub grdViewDiem_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdViewDiem.DataError
        Try
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub

    ''' <summary>
    ''' Fires both for typed edits and for values set in code, such as CellEndEdit clearing an
    ''' invalid score, so that clearing also counts as a change.
    ''' </summary>
    Private Sub grdViewDiem_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewDiem.CellValueChanged
        DataChange = True
    End Sub

    ''' <summary>
    ''' Prints the theory result sheet without TBCBP from the current view, so the grid filter and
    ''' sort carry into the report.
    ''' </summary>
    Private Sub cmdPrint_diem_ly_thuyet_khongco_TBCBP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_diem_ly_thuyet_khongco_TBCBP.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not grdViewDiem.DataSource Is Nothing Then
                Dim Tieu_de As String = ""
                Dim Thong_tin_hoc_ky As String = ""
                Dim Thong_tin_mon_hoc As String = ""

                ' There are two header layouts. With a tree title, the title is appended to the
                ' subject line; without one, it takes the semester line and the period moves into
                ' the title.
                If Me.TreeViewNganh2.Tieu_de <> "" Then
                    Tieu_de = "KẾT QUẢ HỌC TẬP HỌC PHẦN LẦN: " & cmbLan_thi.Text
                    Thong_tin_hoc_ky = "Lần học:" & cmbLan_hoc.SelectedValue.ToString & " Học kỳ: " & cmbHoc_ky.Text & " Năm học: " & cmbNam_hoc.Text
                    Thong_tin_mon_hoc = "Học phần: " & cmbID_mon.Text & " - " & Me.TreeViewNganh2.Tieu_de.ToUpper
                Else
                    Tieu_de = "KẾT QUẢ HỌC TẬP LẦN:" & cmbLan_thi.Text
                    Tieu_de = Tieu_de & "Lần học:" & cmbLan_hoc.SelectedValue.ToString & " HỌC KỲ:" & cmbHoc_ky.Text & " NĂM HỌC: " & cmbNam_hoc.Text
                    Thong_tin_hoc_ky = Me.TreeViewNganh2.Tieu_de
                    Thong_tin_mon_hoc = "Học phần: " & cmbID_mon.Text
                End If

                ' The selected component list from DanhSachThanhPhanChon is passed to the report
                ' builder alongside the rows.
                Dim dtExcel As DataTable = clsDiemCore.DanhSachThanhPhanChon
                Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)
                TaoBaoCaoBangKetQuaDiemHocPhan(Me.C1Report1, 2220, 6034, 360, 360, "BangKetQuaDiemQuaTrinhHocPhanLyThuyetNienCheKhongCoTBCBP", dv, Tieu_de, Thong_tin_hoc_ky, Thong_tin_mon_hoc, dtExcel)
                Dim frm As New frmReportView
                frm.mReportName = "BangKetQuaDiemQuaTrinhHocPhanLyThuyetNienCheKhongCoTBCBP"
                frm.mdtData = dv
                frm.ShowDialog(Me.C1Report1, False)
            Else
                Thongbao("Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo")
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Prints the group component score sheet from the current view.
    ''' </summary>
    Private Sub cmdThiNhom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThiNhom.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not grdViewDiem.DataSource Is Nothing Then
                Dim Tieu_de As String = ""
                Dim Thong_tin_hoc_ky As String = ""
                Dim Thong_tin_mon_hoc As String = ""

                If Me.TreeViewNganh2.Tieu_de <> "" Then
                    Tieu_de = "BẢNG TỔNG HỢP ĐIỂM HỌC PHẦN LẦN: " & cmbLan_thi.Text
                    ' The study attempt is printed as a dotted blank instead of the combo value.
                    Thong_tin_hoc_ky = "Lần học: .........Học kỳ: " & cmbHoc_ky.Text & " Năm học: " & cmbNam_hoc.Text
                    Thong_tin_mon_hoc = "Học phần: " & cmbID_mon.Text & " - " & Me.TreeViewNganh2.Tieu_de.ToUpper
                Else
                    Tieu_de = "KẾT QUẢ HỌC TẬP LẦN:" & cmbLan_thi.Text
                    Tieu_de = Tieu_de & "Lần học: .......... HỌC KỲ:" & cmbHoc_ky.Text & " NĂM HỌC: " & cmbNam_hoc.Text
                    Thong_tin_hoc_ky = Me.TreeViewNganh2.Tieu_de
                    Thong_tin_mon_hoc = "Học phần: " & cmbID_mon.Text & " ĐVHT: " & mSo_hoc_trinh.ToString
                End If
                Dim dtExcel As DataTable = clsDiemCore.DanhSachThanhPhanChon
                Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)

                ' Combined theory/practical subjects use a separate builder. The report name
                ' handed to frmReportView is the same in both cases.
                If clsDiemCore.Mon_ly_thuyet_thuc_hanh = True Then
                    TaoBaoCao_BangDiemThiNhomThanhPhan_Mon_LyThuyet_ThucHanh(Me.C1Report1, "BangDiemQuaTrinhNhomThanhPhanThi_MonLT_ThucHanh", dv, Tieu_de, Thong_tin_hoc_ky, Thong_tin_mon_hoc, dtExcel)
                Else
                    TaoBaoCao_BangDiemThiNhomThanhPhan(Me.C1Report1, "BangDiemQuaTrinhNhomThanhPhanThi", dv, Tieu_de, Thong_tin_hoc_ky, Thong_tin_mon_hoc, dtExcel)
                End If

                Dim frm As New frmReportView
                frm.mReportName = "BangDiemQuaTrinhNhomThanhPhanThi"
                frm.mdtData = dv
                frm.ShowDialog(Me.C1Report1, False)
            Else
                Thongbao("Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo")
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Opens the BangDiemThiSoChu report on the current view by name; no layout is built on this
    ''' form.
    ''' </summary>
    Private Sub cmdPrintThiSoChu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintThiSoChu.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not grdViewDiem.DataSource Is Nothing Then
                Dim Tieu_de As String = "BẢNG ĐIỂM THI HỌC PHẦN LẦN THI " & cmbLan_thi.Text
                Dim Thong_tin_hoc_ky As String = "Lần học:" & cmbLan_hoc.SelectedValue.ToString & " Học kỳ: " & cmbHoc_ky.Text & " Năm học: " & cmbNam_hoc.Text
                Dim Thong_tin_mon_hoc As String = "Tên học phần: " & cmbID_mon.Text & " - " & Me.TreeViewNganh2.Tieu_de

                Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)

                Dim frm As New frmReportView
                frm.ShowDialog("BangDiemThiSoChu", dv, Tieu_de, Thong_tin_hoc_ky, Thong_tin_mon_hoc, "", False)
            Else
                Thongbao("Không có dữ liệu, Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo")
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Prints the marking sheet from the current view, opened by report name.
    ''' </summary>
    Private Sub cmdBangChamThiTrungCap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBangChamThiTrungCap.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not grdViewDiem.DataSource Is Nothing Then
                Dim Tieu_de As String = "BẢNG ĐIỂM CHẤM THI HỌC PHẦN"
                Dim Thong_tin_hoc_ky As String = "Lần học:" & cmbLan_hoc.SelectedValue.ToString & " Học kỳ: " & cmbHoc_ky.Text & " Năm học: " & cmbNam_hoc.Text
                ' The tree title appears twice in the subject line.
                Dim Thong_tin_mon_hoc As String = "Tên học phần: " & cmbID_mon.Text & " - " & Me.TreeViewNganh2.Tieu_de & " - " & Me.TreeViewNganh2.Tieu_de

                Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)

                Dim frm As New frmReportView
                frm.ShowDialog("BangChamDiemThiHocPhanLyThuyetTrungCap", dv, Tieu_de, Thong_tin_hoc_ky, Thong_tin_mon_hoc, "", False)
            Else
                Thongbao("Không có dữ liệu, Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo")
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Prints the result sheet from the current view with the same two header layouts as the other
    ''' result sheets.
    ''' </summary>
    Private Sub cmdBangKetQuaTrungCap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBangKetQuaTrungCap.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not grdViewDiem.DataSource Is Nothing Then
                Dim Tieu_de As String = ""
                Dim Thong_tin_hoc_ky As String = ""
                Dim Thong_tin_mon_hoc As String = ""

                If Me.TreeViewNganh2.Tieu_de <> "" Then
                    Tieu_de = "KẾT QUẢ HỌC TẬP HỌC PHẦN LẦN: " & cmbLan_thi.Text
                    Thong_tin_hoc_ky = "Lần học:" & cmbLan_hoc.SelectedValue.ToString & " Học kỳ: " & cmbHoc_ky.Text & " Năm học: " & cmbNam_hoc.Text
                    Thong_tin_mon_hoc = "Học phần: " & cmbID_mon.Text & " - " & Me.TreeViewNganh2.Tieu_de.ToUpper
                Else
                    Tieu_de = "KẾT QUẢ HỌC TẬP LẦN:" & cmbLan_thi.Text & " HỌC KỲ:" & cmbHoc_ky.Text & " NĂM HỌC: " & cmbNam_hoc.Text
                    Thong_tin_hoc_ky = Me.TreeViewNganh2.Tieu_de
                    Thong_tin_mon_hoc = "Môn học: " & cmbID_mon.Text
                End If
                Dim dtExcel As DataTable = clsDiemCore.DanhSachThanhPhanChon
                Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)
                Dim frm As New frmReportView
                ' The builder and the report name both depend on whether the subject combines
                ' theory and practical.
                If clsDiemCore.Mon_ly_thuyet_thuc_hanh = True Then
                    TaoBaoCaoBangKetQuaDiemHocPhan_Mon_lythuyet_thuchanh(Me.C1Report1, 2010, 6259, 330, 330, "BangKetQuaDiemQuaTrinhHocPhanLyThuyetThucHanh", dv, Tieu_de, Thong_tin_hoc_ky, Thong_tin_mon_hoc, dtExcel)
                    frm.mReportName = "BangKetQuaDiemQuaTrinhHocPhanLyThuyetThucHanh"
                Else
                    TaoBaoCaoBangKetQuaDiemHocPhan(Me.C1Report1, 2010, 6259, 330, 330, "BangKetQuaDiemQuaTrinhHocPhanLyThuyetNienCheTrungCap", dv, Tieu_de, Thong_tin_hoc_ky, Thong_tin_mon_hoc, dtExcel)
                    frm.mReportName = "BangKetQuaDiemQuaTrinhHocPhanLyThuyetNienCheTrungCap"
                End If

                frm.mdtData = dv
                frm.ShowDialog(Me.C1Report1, False)
            Else
                Thongbao("Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo")
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Prints the class list for the exam, and returns quietly when no view is bound. The date line
    ''' holds today's date.
    ''' </summary>
    Private Sub cmdPrint_ds_thi_lop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_ds_thi_lop.Click
        Try
            Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)
            If dv Is Nothing Then
                Exit Sub
            End If
            Dim tieu_de As String = "DANH SÁCH LỚP " & Me.TreeViewNganh2.Tieu_de.ToUpper
            Dim thong_tin_mon As String = ""
            thong_tin_mon = "MÔN THI: " & cmbID_mon.Text
            Dim thoi_gian_thi As String = "NGÀY THI:.................."
            Dim thong_tin_ky_thi As String = "Ngày lập: " & Now.Date
            ' From attempt 2 on, the title changes to the results of that attempt. CDbl needs the
            ' cmbLan_thi text to be numeric.
            If CDbl(cmbLan_thi.Text) >= 2 Then
                tieu_de = "KẾT QUẢ THI LẦN " & cmbLan_thi.Text & " LỚP " & Me.TreeViewNganh2.Tieu_de.ToUpper
            End If
            Dim tenbaocao As String = "DanhSachThiTheoLop"
            Dim frm As New frmReportView
            frm.ShowDialog(tenbaocao, dv, tieu_de, thong_tin_mon, thoi_gian_thi, thong_tin_ky_thi, False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub

    ''' <summary>
    ''' Prints the practical marking sheet with the same two header layouts as the other result
    ''' sheets.
    ''' </summary>
    Private Sub cmdPrint_TinChi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not grdViewDiem.DataSource Is Nothing Then
                Dim Tieu_de As String = ""
                Dim Thong_tin_hoc_ky As String = ""
                Dim Thong_tin_mon_hoc As String = ""

                If Me.TreeViewNganh2.Tieu_de <> "" Then
                    Tieu_de = "KẾT QUẢ HỌC TẬP HỌC PHẦN LẦN: " & cmbLan_thi.Text
                    Thong_tin_hoc_ky = "Học kỳ: " & cmbHoc_ky.Text & " Năm học: " & cmbNam_hoc.Text
                    Thong_tin_mon_hoc = "Học phần: " & cmbID_mon.Text & " - " & Me.TreeViewNganh2.Tieu_de.ToUpper
                Else
                    Tieu_de = "KẾT QUẢ HỌC TẬP LẦN:" & cmbLan_thi.Text & " HỌC KỲ:" & cmbHoc_ky.Text & " NĂM HỌC: " & cmbNam_hoc.Text
                    Thong_tin_hoc_ky = Me.TreeViewNganh2.Tieu_de
                    Thong_tin_mon_hoc = "Môn học: " & cmbID_mon.Text
                End If
                Dim dtExcel As DataTable = clsDiemCore.DanhSachThanhPhanChon
                ' Unlike the other result sheets, this passes the underlying DataTable. Rows
                ' hidden by the grid filter are included, and the grid sort does not apply.
                Dim dtData As DataTable = CType(grdViewDiem.DataSource.Table, DataTable)

                TaoBaoCaoBangKetQuaDiemHocPhan(Me.C1Report1, 2790, 6034, 360, 360, "BangChamDiemHocPhanThucHanh", dtData, Tieu_de, Thong_tin_hoc_ky, Thong_tin_mon_hoc, dtExcel)
                Dim frm As New frmReportView
                frm.ShowDialog(Me.C1Report1, False)
            Else
                Thongbao("Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo")
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Theory result sheet. The report name and the current view are also handed to frmReportView.
    ''' </summary>
    Private Sub cmdPrint_ChuSo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintBangDiemQuaTrinhHocPhanLyThuyet.Click
        Me.Cursor = Cursors.WaitCursor
        Try

            If Not grdViewDiem.DataSource Is Nothing Then
                Dim Tieu_de As String = ""
                Dim Thong_tin_hoc_ky As String = ""
                Dim Thong_tin_mon_hoc As String = ""

                If Me.TreeViewNganh2.Tieu_de <> "" Then
                    Tieu_de = "KẾT QUẢ HỌC TẬP HỌC PHẦN LẦN: " & cmbLan_thi.Text
                    Thong_tin_hoc_ky = "Học kỳ: " & cmbHoc_ky.Text & " Năm học: " & cmbNam_hoc.Text
                    Thong_tin_mon_hoc = "Học phần: " & cmbID_mon.Text & " - " & Me.TreeViewNganh2.Tieu_de.ToUpper
                Else
                    Tieu_de = "KẾT QUẢ HỌC TẬP LẦN:" & cmbLan_thi.Text & " HỌC KỲ:" & cmbHoc_ky.Text & " NĂM HỌC: " & cmbNam_hoc.Text
                    Thong_tin_hoc_ky = Me.TreeViewNganh2.Tieu_de
                    Thong_tin_mon_hoc = "Học phần: " & cmbID_mon.Text
                End If

                Dim dtExcel As DataTable = clsDiemCore.DanhSachThanhPhanChon
                Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)

                TaoBaoCaoBangKetQuaDiemHocPhan(Me.C1Report1, 2205, 6034, 360, 360, "BangKetQuaDiemQuaTrinhHocPhanLyThuyetNienChe", dv, Tieu_de, Thong_tin_hoc_ky, Thong_tin_mon_hoc, dtExcel)
                Dim frm As New frmReportView
                frm.mReportName = "BangKetQuaDiemQuaTrinhHocPhanLyThuyetNienChe"
                frm.mdtData = dv
                frm.ShowDialog(Me.C1Report1, False)
            Else
                Thongbao("Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo")
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Practical result sheet, built like the theory sheet above except for the report name.
    ''' </summary>
    Private Sub cmdPrint_Diem10va4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintBangDiemQuaTrinhHocPhanThucHanh.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not grdViewDiem.DataSource Is Nothing Then
                Dim Tieu_de As String = ""
                Dim Thong_tin_hoc_ky As String = ""
                Dim Thong_tin_mon_hoc As String = ""

                If Me.TreeViewNganh2.Tieu_de <> "" Then
                    Tieu_de = "KẾT QUẢ HỌC TẬP HỌC PHẦN LẦN: " & cmbLan_thi.Text
                    Thong_tin_hoc_ky = "Học kỳ: " & cmbHoc_ky.Text & " Năm học: " & cmbNam_hoc.Text
                    Thong_tin_mon_hoc = "Học phần: " & cmbID_mon.Text & " - " & Me.TreeViewNganh2.Tieu_de.ToUpper
                Else
                    Tieu_de = "KẾT QUẢ HỌC TẬP LẦN:" & cmbLan_thi.Text & " HỌC KỲ:" & cmbHoc_ky.Text & " NĂM HỌC: " & cmbNam_hoc.Text
                    Thong_tin_hoc_ky = Me.TreeViewNganh2.Tieu_de
                    Thong_tin_mon_hoc = "Học phần: " & cmbID_mon.Text
                End If

                Dim dtExcel As DataTable = clsDiemCore.DanhSachThanhPhanChon
                Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)

                TaoBaoCaoBangKetQuaDiemHocPhan(Me.C1Report1, 2205, 6034, 360, 360, "BangKetQuaDiemQuaTrinhHocPhanThucHanhNienChe", dv, Tieu_de, Thong_tin_hoc_ky, Thong_tin_mon_hoc, dtExcel)

                Dim frm As New frmReportView
                frm.mReportName = "BangKetQuaDiemQuaTrinhHocPhanThucHanhNienChe"
                frm.mdtData = dv
                frm.ShowDialog(Me.C1Report1, False)
            Else
                Thongbao("Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo")
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Opens the exam symbol catalogue. The Ghi_chu drop-down takes its items when the columns are
    ''' rebuilt, so symbols added here appear after the next subject load.
    ''' </summary>
    Private Sub cmdKy_hieu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKy_hieu.Click
        Dim frm As New GarviLin.Catalogue.frmDMDiemKyHieu
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Prints the theory marking sheet. It works like the intermediate-level marking sheet but puts
    ''' the attempt in the title.
    ''' </summary>
    Private Sub cmdPrintBangChamDiemThiLyThuyet_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrintBangChamDiemThiLyThuyet.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not grdViewDiem.DataSource Is Nothing Then
                Dim Tieu_de As String = "BẢNG ĐIỂM CHẤM THI HỌC PHẦN LẦN " & cmbLan_thi.Text
                Dim Thong_tin_hoc_ky As String = "Lần học:" & cmbLan_hoc.SelectedValue.ToString & "Học kỳ: " & cmbHoc_ky.Text & " Năm học: " & cmbNam_hoc.Text
                Dim Thong_tin_mon_hoc As String = "Tên học phần: " & cmbID_mon.Text & " - " & Me.TreeViewNganh2.Tieu_de & " - " & Me.TreeViewNganh2.Tieu_de

                Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)

                Dim frm As New frmReportView
                frm.ShowDialog("BangChamDiemThiHocPhanLyThuyet", dv, Tieu_de, Thong_tin_hoc_ky, Thong_tin_mon_hoc, "", False)
            Else
                Thongbao("Không có dữ liệu, Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo")
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
        Me.Cursor = Cursors.Default
    End Sub
End Class

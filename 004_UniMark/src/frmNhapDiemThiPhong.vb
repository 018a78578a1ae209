' Lets a user enter, lock, unlock, delete and print exam and practical scores for the exam session
' or exam room picked in the trvPhongThi tree. Selecting a node, or changing the study-attempt
' combo, loads the student list through TochucThi_BLL and builds a new DiemMonHoc in clsDiemCore.
' Its DataView is bound to grdViewDiem, FormatDataView rebuilds every column, and KhoaDuLieu marks
' locked rows read-only and sets their row icons. The m-prefixed fields keep the current
' selection, and the save, delete, lock and print handlers reuse them, so those handlers only work
' after a load. DataChange records unsaved exam-score edits, and Check_DanhSachDiemThi_Thaydoi
' offers to save them before any reload.
Imports GarviLin.MarkCore.Business
Imports GarviLin.MarkCore.Entity
Imports System.Drawing
Imports GarviLin.UniLibrary
Imports GarviLin.Entity.Entity

Public Class frmNhapDiemThiPhong
#Region "Khai bao bien rieng"
    ''' <summary>
    ''' Score engine for the current selection. It is replaced by a new DiemMonHoc on every node
    ''' select, study-attempt change and delete, and the columns, save, lock and print code all read
    ''' the instance that matches the bound grid.
    ''' </summary>
    Dim clsDiemCore As New DiemMonHoc
    Dim So_lan_thi_lai As Integer = 2
    Dim Lam_tron_TBCMH As Integer = 0
    Dim Lam_tron_diem_thi As Integer = 0
    ''' <summary>
    ''' Set to True only as the last step of Load. The combo assignments in LoadComboBox raise
    ''' SelectedIndexChanged while it is still False, and the handlers that check it then return
    ''' without loading anything.
    ''' </summary>
    Dim Loader As Boolean = False

    ''' <summary>
    ''' Selection state copied from trvPhongThi in trvPhongThi_Select. mLan_hoc is also reset from
    ''' the study-attempt combo. The delete, lock and save calls pass these values, so they describe
    ''' whatever was loaded last.
    ''' </summary>
    Dim mHoc_ky As Integer
    Dim mLan_hoc As Integer
    Dim mLan_kiem_tra As Integer
    Dim mID_mon As Integer
    Dim mNam_hoc As String = ""
    Dim mID_thi As Integer = 0
    Dim mLan_thi As Integer = 0
    Dim mID_phong_thi As Integer = 0
    Dim mID_he As Integer = 0
    Dim mTen_mon As String = ""
    Dim mID_khoa As Integer = 0
    Dim mTen_khoa As String = ""
    ''' <summary>
    ''' Exam date, session and time. Each print handler refills these from the first row of
    ''' clsTCThi.DanhSachMonToChucThi, and they keep their previous values when that table is empty.
    ''' </summary>
    Dim mNgay_thi As String = ""
    Dim mCa_thi As String = ""
    Dim mGio_thi As String = ""
    ''' <summary>
    ''' Room name taken from the first loaded row, but only when a room (not a whole session) is
    ''' selected. Otherwise it is empty, and the report headers then start with a tab.
    ''' </summary>
    Dim mTen_phong As String = ""
    ''' <summary>
    ''' Set by grdViewDiem_CellValueChanged for exam-score edits only. It is cleared after a save,
    ''' after the save prompt, and on each reload.
    ''' </summary>
    Dim DataChange As Boolean = False
    Dim mFlag As Boolean = False
    ''' <summary>
    ''' Created in trvPhongThi_Select for the selected session and room. The print handlers call
    ''' DanhSachMonToChucThi on it, and they only reach that call once the grid has data, which
    ''' happens only after a select has created it.
    ''' </summary>
    Dim clsTCThi As GarviLin.BLL.Business.TochucThi_BLL
    ''' <summary>
    ''' Students of the selected room or session. The DiemMonHoc constructor receives it, and the
    ''' study-attempt handler and delete reuse it without querying again. Before the first select it
    ''' is an empty table, so those reloads clear the grid.
    ''' </summary>
    Dim mdtDanhSachSinhVien As New DataTable
    ''' <summary>
    ''' Last grid cell the mouse entered. The TBCMH context menu has no cell of its own, so its
    ''' click handler treats this cell as the one that was right-clicked.
    ''' </summary>
    Dim mouseLocation As DataGridViewCellEventArgs
    ''' <summary>
    ''' One menu item for the whole form life. WithEvents wires toolStripItem1_Click, and
    ''' AddContextMenu re-attaches this same instance on every column rebuild.
    ''' </summary>
    Private WithEvents toolStripItem1 As New System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Upper bound used by grdViewDiem_CellEndEdit to validate exam scores, starting at 10.
    ''' TuyBienTheoDonViSuDung may raise it, and each node select replaces it with
    ''' clsDiemCore.Thang_nhap_diem.
    ''' </summary>
    Dim Thang_nhap_diem As Integer = 10
    Dim Don_vi_su_dung As String = ""
#End Region
    ''' <summary>
    ''' Applies the score scale from system parameters and then the per-unit rules. The unit cases
    ''' run after the parameter, so they win over it. For example, parameter "20" with an unlisted
    ''' unit gives 20, while parameter "20" with a case that assigns 100 gives 100.
    ''' </summary>
    Private Sub TuyBienTheoDonViSuDung()
        Dim clsTS As New GarviLin.BLL.Business.ThamSoHeThong_BLL
        Dim strHosoSV As String = clsTS.Doc_tham_so("Thang_nhap_diem")
        ' Only a numeric value above 10 is accepted. "8" or "" leaves the default 10. AndAlso
        ' stops before CInt so a non-numeric text never reaches the conversion.
        If strHosoSV <> "" AndAlso IsNumeric(strHosoSV) AndAlso CInt(strHosoSV) > 10 Then
            Thang_nhap_diem = CInt(strHosoSV)
        End If
        ' One unit code shows the unlock button. Two others force a fixed scale that ignores the
        ' parameter read above.
        Select Case gDon_vi_su_dung
            Case "PELVILIO"
                cmdUnLock.Visible = True
            Case "LORRIRIX"
                Thang_nhap_diem = 1000
            Case "ZALRELIO"
                Thang_nhap_diem = 100
        End Select
    End Sub
    ''' <summary>
    ''' Rebuilds every grid column from scratch to match the current subject type and grading rules
    ''' in clsDiemCore. Column Names equal their DataPropertyNames, and KhoaDuLieu, the context menu
    ''' and the handlers look cells up by these names. Only the practical score, exam score, note
    ''' combo and free-text note columns accept input. The component, average and grade columns stay
    ''' read-only, and four hidden columns carry lock flags and formula data.
    ''' </summary>
    Private Sub FormatDataView(ByVal dtKyHieuDiem As DataTable)
        Try
            grdViewDiem.AllowUserToOrderColumns = True
            ' Clearing is needed because this runs on every reload. Without it, adding columns
            ' with the same Names again would collide.
            grdViewDiem.Columns.Clear()
            'tạo icon khóa
            Dim imgLock As New DataGridViewImageColumn
            With imgLock
                .Name = "imgLock"
                .HeaderText = My.Resources.imgLock
                .Width = 45
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(imgLock)

            Dim SBD As New DataGridViewTextBoxColumn
            With SBD
                .Name = "So_bao_danh"
                .DataPropertyName = "So_bao_danh"
                .HeaderText = My.Resources.So_bao_danh
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(SBD)

            Dim maSV As New DataGridViewTextBoxColumn
            With maSV
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = My.Resources.Ma_sv
                .Width = 120
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(maSV)

            Dim hoten As New DataGridViewTextBoxColumn
            With hoten
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = My.Resources.Ho_ten
                .Width = 150
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(hoten)

            Dim ngaysinh As New DataGridViewTextBoxColumn
            With ngaysinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = My.Resources.Ngay_sinh
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(ngaysinh)

            Dim KhongDuDKThi As New DataGridViewTextBoxColumn
            With KhongDuDKThi
                .Name = "KhongDuDKThi"
                .DataPropertyName = "KhongDuDKThi"
                .HeaderText = My.Resources.KhongDuDKThi
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(KhongDuDKThi)

            ' Sum of the weights of the components that count toward the score. In proportional
            ' mode the exam header shows 100 minus this sum.
            Dim Tong_ty_le_thanh_phan_dung_tinh_diem As Integer = 0
            ' Group of the last counted component. In group mode a group's weight is added once
            ' per run of same-group components, so it relies on a group's components being
            ' adjacent. Example: groups 1, 1, 2 with group weights 30, 30, 20 add 30 + 20 = 50.
            Dim Nhom_thanh_phan_hien_tai As Integer = -1
            ' Only checked components become columns. They are named "TP" plus the component ID,
            ' so ID 12 binds to data column "TP12".
            For i As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                If clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(i).Checked Then
                    Dim TP As New DataGridViewTextBoxColumn
                    With clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(i)
                        TP.Name = "TP" + .ID_thanh_phan.ToString
                        TP.DataPropertyName = "TP" + .ID_thanh_phan.ToString
                        ' Group mode (0) labels the header with the group weight, and proportional
                        ' mode (1) below uses the component's own weight. When a TBCHP formula
                        ' string is set, the header shows only the symbol.
                        If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                            If clsDiemCore.Cong_thuc_tinh_diem_TBCHP <> "" Then
                                TP.HeaderText = .Ky_hieu
                            Else
                                TP.HeaderText = .Ky_hieu + " (" + .Ty_le_nhom.ToString + ")"
                            End If

                            ' Theory components always count toward the total. Practical
                            ' components count only when the subject is not a combined
                            ' theory-practice one. In a combined subject they only get a tooltip.
                            If Not .Thuc_hanh Then
                                If Nhom_thanh_phan_hien_tai <> .Nhom_thanh_phan Then
                                    Tong_ty_le_thanh_phan_dung_tinh_diem += .Ty_le_nhom
                                End If
                                Nhom_thanh_phan_hien_tai = .Nhom_thanh_phan
                                TP.ToolTipText = .Ten_thanh_phan
                            ElseIf (.Thuc_hanh And Not clsDiemCore.Mon_ly_thuyet_thuc_hanh) Then
                                If Nhom_thanh_phan_hien_tai <> .Nhom_thanh_phan Then
                                    Tong_ty_le_thanh_phan_dung_tinh_diem += .Ty_le_nhom
                                End If
                                Nhom_thanh_phan_hien_tai = .Nhom_thanh_phan
                                TP.ToolTipText = .Ten_thanh_phan
                            Else
                                TP.ToolTipText = .Ten_thanh_phan
                            End If

                        Else
                            ' Proportional mode adds each theory component's Ty_le, and practical
                            ' ones never count. Example: theory components at 20 and 30 sum to 50,
                            ' so the exam header reads "(50)".
                            If clsDiemCore.Cong_thuc_tinh_diem_TBCHP <> "" Then
                                TP.HeaderText = .Ky_hieu
                            Else
                                TP.HeaderText = .Ky_hieu + " (" + .Ty_le.ToString + ")"
                            End If
                            If Not .Thuc_hanh Then
                                Tong_ty_le_thanh_phan_dung_tinh_diem += .Ty_le
                            End If


                        End If
                        ' Set after both branches so every component column gets its name as
                        ' tooltip, whichever mode built it.
                        TP.ToolTipText = .Ten_thanh_phan
                        TP.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                        TP.Width = 40
                        ' The number format follows the rounding digits, so ThanhPhan_lam_tron 1
                        ' gives "N1" and 7.25 displays as 7.3.
                        TP.DefaultCellStyle.Format = "N" + clsDiemCore.QuyChe.ThanhPhan_lam_tron.ToString
                        TP.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        TP.DefaultCellStyle.NullValue = ""
                        ' Component scores are shown for reference only. This form writes exam and
                        ' practical scores only.
                        TP.ReadOnly = True
                    End With
                    grdViewDiem.Columns.Add(TP)
                End If
            Next

            ' Component average column. Its visibility is worked out below from the subject type
            ' and rules.
            Dim TBCBP As New DataGridViewTextBoxColumn
            With TBCBP
                .Name = "TBCBP"
                .DataPropertyName = "TBCBP"
                .HeaderText = My.Resources.TBCBP
                .Width = 60
                .DefaultCellStyle.Format = "N" + clsDiemCore.QuyChe.TBCBP_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                    .Visible = False
                Else
                    .Visible = True
                End If
                ' This condition decides visibility, since it overrides the one just above. The
                ' PELVILIO check below then hides the column regardless.
                If clsDiemCore.Mon_thuc_hanh Or clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Or (clsDiemCore.Mon_ly_thuyet_thuc_hanh And clsDiemCore.QuyChe.Tinh_TBC_diem_thi_LT_TH = 0) Then
                    .Visible = False
                Else
                    .Visible = True
                End If
                .ReadOnly = True
            End With
            If clsDiemCore.Don_vi_su_dung = "PELVILIO" Then
                TBCBP.Visible = False
            End If
            grdViewDiem.Columns.Add(TBCBP)

            ' Editable practical score, shown only for practical or combined theory-practice
            ' subjects.
            Dim Diem_thuc_hanh As New DataGridViewTextBoxColumn
            With Diem_thuc_hanh
                .Name = "Diem_thuc_hanh"
                .DataPropertyName = "Diem_thuc_hanh"
                .HeaderText = My.Resources.Diem_thuc_hanh
                .Width = 50
                .DefaultCellStyle.Format = "N" + clsDiemCore.QuyChe.Thi_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
                If clsDiemCore.Mon_ly_thuyet_thuc_hanh Or clsDiemCore.Mon_thuc_hanh Then
                    .Visible = True
                Else
                    .Visible = False
                End If
            End With
            grdViewDiem.Columns.Add(Diem_thuc_hanh)

            ' Exam score column. It has no ReadOnly setting, so it stays editable. A combined
            ' subject gets the plain header and keeps its default visibility, and a practical-only
            ' subject hides it. Any other subject shows its weight: 100 minus the component total
            ' in proportional mode, or Thi_he_so in group mode.
            Dim Diem_thi As New DataGridViewTextBoxColumn
            With Diem_thi
                .Name = "Diem_thi"
                .DataPropertyName = "Diem_thi"
                If clsDiemCore.Mon_ly_thuyet_thuc_hanh Then
                    .HeaderText = My.Resources.Diem_thi
                Else
                    If clsDiemCore.Mon_thuc_hanh Then
                        .Visible = False
                    Else
                        If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 1 Then
                            ' Example: components totalling 40 in proportional mode give a header
                            ' ending in "(60)".
                            .HeaderText = My.Resources.Thi + " (" + (100 - Tong_ty_le_thanh_phan_dung_tinh_diem).ToString + ")"
                        Else
                            .HeaderText = My.Resources.Thi + " (" + clsDiemCore.QuyChe.Thi_he_so.ToString + ")"
                        End If
                        .Visible = True
                    End If
                End If


                .Width = 50
                .DefaultCellStyle.Format = "N" + clsDiemCore.QuyChe.Thi_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
            End With
            grdViewDiem.Columns.Add(Diem_thi)

            ' Averaged theory and practical exam score. It is shown only for combined subjects
            ' whose rules set Tinh_TBC_diem_thi_LT_TH to 1.
            Dim TB_diem_thi As New DataGridViewTextBoxColumn
            With TB_diem_thi
                .Name = "TB_diem_thi"
                .DataPropertyName = "TB_diem_thi"
                .HeaderText = My.Resources.TB_diem_thi
                .Width = 60
                .DefaultCellStyle.Format = "N" + clsDiemCore.QuyChe.TBCBP_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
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
            End With
            grdViewDiem.Columns.Add(TB_diem_thi)

            ' Subject average. It uses the graduation-subject rounding when Mon_tot_nghiep is set.
            ' AddContextMenu later hangs the formula menu on this column by its Name.
            Dim TBCMH As New DataGridViewTextBoxColumn
            With TBCMH
                .Name = "TBCMH"
                .DataPropertyName = "TBCMH"
                .HeaderText = My.Resources.TBCMH
                .ToolTipText = "TBCMH"
                .Width = 50
                If clsDiemCore.Mon_tot_nghiep Then
                    .DefaultCellStyle.Format = "N" + clsDiemCore.QuyChe.TBCHP_tot_nghiep_lam_tron.ToString
                Else
                    .DefaultCellStyle.Format = "N" + clsDiemCore.QuyChe.TBCHP_lam_tron.ToString
                End If
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(TBCMH)

            ' Letter grade and converted score columns are added only under the three credit-style
            ' rule sets tested here. Under other rules these columns do not exist in the grid.
            If clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81 Then
                Dim Diem_chu As New DataGridViewTextBoxColumn
                With Diem_chu
                    .Name = "Diem_chu"
                    .DataPropertyName = "Diem_chu"
                    .HeaderText = My.Resources.Diem_chu
                    .Width = 50
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                grdViewDiem.Columns.Add(Diem_chu)

                Dim Diem_so As New DataGridViewTextBoxColumn
                With Diem_so
                    .Name = "Diem_so"
                    .DataPropertyName = "Diem_so"
                    .HeaderText = My.Resources.Diem_so
                    .Width = 40
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                grdViewDiem.Columns.Add(Diem_so)
            End If

            ' Note chosen from the score-symbol list. Items and stored values are both Ky_hieu. A
            ' stored value missing from dtKyHieuDiem makes the grid raise DataError, which
            ' grdViewDiem_DataError absorbs.
            Dim Ghi_chu As New DataGridViewComboBoxColumn
            With Ghi_chu
                .Name = "Ghi_chu"
                .DataPropertyName = "Ghi_chu"
                .HeaderText = My.Resources.Ghi_chu_thi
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
            grdViewDiem.Columns.Add(Ghi_chu)

            Dim Ghi_chu_khac As New DataGridViewTextBoxColumn
            With Ghi_chu_khac
                .Name = "Ghi_chu_khac"
                .DataPropertyName = "Ghi_chu_khac"
                .HeaderText = My.Resources.Ghi_chu_khac
                .Width = 150
                .DefaultCellStyle.NullValue = ""
            End With
            grdViewDiem.Columns.Add(Ghi_chu_khac)

            ' Hidden columns. Locked and status_edit feed the lock and icon decisions in
            ' KhoaDuLieu. The two formula columns are read by toolStripItem1_Click to show how
            ' TBCHP was computed.
            Dim locked As New DataGridViewTextBoxColumn
            With locked
                .Name = "Locked"
                .DataPropertyName = "Locked"
                .HeaderText = ""
                .Visible = False
            End With
            grdViewDiem.Columns.Add(locked)

            Dim status_edit As New DataGridViewTextBoxColumn
            With status_edit
                .Name = "status_edit"
                .DataPropertyName = "status_edit"
                .HeaderText = ""
                .Visible = False
            End With
            grdViewDiem.Columns.Add(status_edit)

            Dim Cong_thuc_tinh_diem As New DataGridViewTextBoxColumn
            With Cong_thuc_tinh_diem
                .Name = "Cong_thuc_tinh_diem"
                .DataPropertyName = "Cong_thuc_tinh_diem"
                .HeaderText = ""
                .Visible = False
            End With
            grdViewDiem.Columns.Add(Cong_thuc_tinh_diem)

            Dim du_lieu_tinh_diem As New DataGridViewTextBoxColumn
            With du_lieu_tinh_diem
                .Name = "Du_lieu_tinh_diem"
                .DataPropertyName = "Du_lieu_tinh_diem"
                .HeaderText = ""
                .Visible = False
            End With
            grdViewDiem.Columns.Add(du_lieu_tinh_diem)
            ' Must run after the TBCMH column is added, because AddContextMenu looks that column
            ' up by Name.
            AddContextMenu()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Walks the grid rows and indexes the bound view with the same i, so it relies on grid row i
    ''' being view row i. A row counts as locked when Locked is set. For a non-combined subject
    ''' Locked_diem_thi alone is enough, and for a combined subject both the theory and practical
    ''' exam flags must be set. A locked row gets read-only score and note cells and the lock icon.
    ''' Any other row locks only the flagged score cells and gets the edit icon when status_edit is
    ''' true, or the add icon otherwise.
    ''' </summary>
    Private Sub KhoaDuLieu()
        'Chon cac sinh vien da nhap diem thi de khoa
        Try
            ' The view rather than the grid is read, because the Locked_diem_thi and
            ' Locked_diem_thuc_hanh flags have no grid columns.
            Dim dtv As DataView = grdViewDiem.DataSource
            Dim so_sinh_vien_da_nhap_diem_thi As Integer = 0
            For i As Integer = 0 To grdViewDiem.RowCount - 1
                If grdViewDiem.Rows(i).Cells("Locked").Value = True Then
                    so_sinh_vien_da_nhap_diem_thi += 1
                    grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True
                    Dim img As New DataGridViewImageCell()
                    img.Value = My.Resources.Locked
                    img.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(i).Cells("imgLock").Value = img.Value
                Else
                    If Not clsDiemCore.Mon_ly_thuyet_thuc_hanh And dtv(i)("Locked_diem_thi") = True Then
                        so_sinh_vien_da_nhap_diem_thi += 1
                        grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                        grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                        grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True
                        Dim img As New DataGridViewImageCell()
                        img.Value = My.Resources.Locked
                        img.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdViewDiem.Rows(i).Cells("imgLock").Value = img.Value
                    ElseIf clsDiemCore.Mon_ly_thuyet_thuc_hanh And dtv(i)("Locked_diem_thi") = True And dtv(i)("Locked_diem_thuc_hanh") = True Then
                        so_sinh_vien_da_nhap_diem_thi += 1
                        grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                        grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                        grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True
                        Dim img As New DataGridViewImageCell()
                        img.Value = My.Resources.Locked
                        img.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdViewDiem.Rows(i).Cells("imgLock").Value = img.Value
                    Else
                        ' Partly locked row: each score cell is locked on its own flag, so a
                        ' locked exam score with an open practical score still lets the practical
                        ' score be edited.
                        If dtv(i)("Locked_diem_thi") = True Then grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                        If dtv(i)("Locked_diem_thuc_hanh") = True Then grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                        If CBool(grdViewDiem.Rows(i).Cells("status_edit").Value) Then
                            Dim imgT As New DataGridViewImageCell()
                            imgT.Value = My.Resources.Edit
                            imgT.ImageLayout = DataGridViewImageCellLayout.Normal
                            grdViewDiem.Rows(i).Cells("imgLock").Value = imgT.Value
                        Else
                            Dim imgT As New DataGridViewImageCell()
                            imgT.Value = My.Resources.Add
                            imgT.ImageLayout = DataGridViewImageCellLayout.Normal
                            grdViewDiem.Rows(i).Cells("imgLock").Value = imgT.Value
                        End If

                    End If

                End If
            Next
            ' Counts come from the filtered view. When every visible row is locked, for example 25
            ' of 25, save, delete and lock are disabled. An empty view (0 rows) leaves them
            ' enabled.
            If dtv IsNot Nothing AndAlso dtv.Count = so_sinh_vien_da_nhap_diem_thi And dtv.Count > 0 Then
                cmdSave.Enabled = False
                cmdDelete.Enabled = False
                cmdLock.Enabled = False
            Else
                ' The buttons are first re-enabled and then passed to SetQuyenTruyCap, the same
                ' call Load makes for them.
                cmdSave.Enabled = True
                cmdDelete.Enabled = True
                cmdLock.Enabled = True
                SetQuyenTruyCap(Nothing, cmdSave, Nothing, cmdDelete)
                SetQuyenTruyCap(Nothing, cmdLock, Nothing, Nothing)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the study-attempt list and selects the first item of each combo. Each assignment
    ''' raises its SelectedIndexChanged handler while Loader is still False, so no data loads yet.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Add_Lanhoc(cmbLan_hoc)
            cmbLan_hoc.SelectedIndex = 0
            cmbHien_thi.SelectedIndex = 0
            cmbOrder.SelectedIndex = 0
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Prompts only when there are unsaved exam-score edits and saving is enabled. Yes runs
    ''' cmdSave_Click directly. The flag is cleared either way, so answering No drops the pending
    ''' edits when the caller reloads right after.
    ''' </summary>
    Private Sub Check_DanhSachDiemThi_Thaydoi()
        If DataChange And cmdSave.Enabled = True Then
            If Thongbao("Bạn vừa nhập mới hoặc thay đổi điểm, bạn có muốn lưu lại không?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                cmdSave_Click(Nothing, Nothing)
            End If
        End If
        DataChange = False
    End Sub

    ''' <summary>
    ''' The same toolStripItem1 instance and its strip (a new one the first time) go onto the TBCMH
    ''' column each time the columns are rebuilt.
    ''' </summary>
    Private Sub AddContextMenu()
        toolStripItem1.Text = "Công thức tính TBCHP"
        Dim ContextStrip As ContextMenuStrip = If(TryCast(toolStripItem1.Owner, ContextMenuStrip), New ContextMenuStrip)
        grdViewDiem.Columns("TBCMH").ContextMenuStrip = ContextStrip
        grdViewDiem.Columns("TBCMH").ContextMenuStrip.Items.Add(toolStripItem1)
    End Sub

    ''' <summary>
    ''' Loader is set last, after the combos, grid setup, permissions, report setup and unit rules,
    ''' so no handler loads data during this setup.
    ''' </summary>
    Private Sub frmNhapDiemThi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LoadComboBox()
            SetUpDataGridView(grdViewDiem)
            SetQuyenTruyCap(Nothing, cmdSave, cmdUnLock, cmdDelete)
            SetQuyenTruyCap(Nothing, cmdLock, cmdKy_hieu_diem, Nothing)
            ThietLapHienThiBaoCao(cmdPrint, Nothing)
            TuyBienTheoDonViSuDung()
            Loader = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Paints a vertical gradient between the two global background colours across the whole form.
    ''' The brush is disposed after each paint.
    ''' </summary>
    Private Sub frmNhapDiemThiLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim bg As Brush
        Dim rec As New System.Drawing.Rectangle(0, 0, Me.Width, Me.Height)
        bg = New System.Drawing.Drawing2D.LinearGradientBrush(rec, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(bg, 0, 0, Me.Width, Me.Height)
        bg.Dispose()
    End Sub

    Private Sub frmNhapDiemThiPhong_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

    ''' <summary>
    ''' Acts on the row of the last cell the mouse entered. It returns when no cell was entered or
    ''' the index is a header's -1. The clicked cell is coloured red and keeps that colour until the
    ''' grid rebuilds. The row's hidden formula and input-data strings are passed to the formula
    ''' dialog.
    ''' </summary>
    Private Sub toolStripItem1_Click(ByVal sender As Object, ByVal args As EventArgs) Handles toolStripItem1.Click
        If mouseLocation Is Nothing OrElse mouseLocation.RowIndex < 0 OrElse mouseLocation.ColumnIndex < 0 Then Exit Sub
        grdViewDiem.Rows(mouseLocation.RowIndex).Cells(mouseLocation.ColumnIndex).Style.BackColor = Color.Red
        Dim Cong_thuc As String = grdViewDiem.Rows(mouseLocation.RowIndex).Cells(grdViewDiem.Columns("Cong_thuc_tinh_diem").Index).Value.ToString
        Dim Dulieu As String = grdViewDiem.Rows(mouseLocation.RowIndex).Cells(grdViewDiem.Columns("Du_lieu_tinh_diem").Index).Value.ToString
        Dim frmCongThuc As New frmCongThucTinhDiemTBCHP()
        frmCongThuc.ShowDialog(Cong_thuc, Dulieu)
    End Sub

    ''' <summary>
    ''' Fires for every cell the pointer crosses, so at right-click time mouseLocation holds the
    ''' cell under the pointer.
    ''' </summary>
    Private Sub dataGridView_CellMouseEnter(ByVal sender As Object, ByVal location As DataGridViewCellEventArgs) Handles grdViewDiem.CellMouseEnter
        mouseLocation = location
    End Sub

    ''' <summary>
    ''' Saves exam and practical scores for the rows chosen below, then logs the student codes and
    ''' reloads through the study-attempt handler. Check_DanhSachDiemThi_Thaydoi also calls it with
    ''' Nothing arguments. Moving focus to a label and calling EndCurrentEdit push the cell being
    ''' edited into its DataRow, so its RowState is already Modified when the loop reads it.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Label2.Focus()
            If Loader Then
                Dim ID_MHDK As Integer
                Dim dtvDiem As DataView = grdViewDiem.DataSource
                Dim LoadStatus As Boolean
                Dim luu As Boolean
                Dim updateYN As Boolean
                Dim ID_diem As Integer
                Dim ID_thanh_phan As Integer
                Dim str_log As String
                str_log = "Nhập điểm thi học kỳ " + trvPhongThi.Hoc_ky.ToString + " năm học " + trvPhongThi.Nam_hoc + " lần học " + cmbLan_hoc.Text + " lần thi " + trvPhongThi.Lan_thi.ToString
                str_log += " hoc phần " + trvPhongThi.Ten_mon + " gồm những sinh viên sau: "
                ' The checkbox decides whether DiemMonHoc also recomputes the subject score when
                ' saving.
                clsDiemCore.Cap_nhat_diem_hoc_phan = chkTinhLaiDiem.Checked
                grdViewDiem.BindingContext(dtvDiem).EndCurrentEdit()

                For i As Integer = 0 To dtvDiem.Count - 1
                    updateYN = dtvDiem(i).Row.RowState = DataRowState.Modified
                    LoadStatus = dtvDiem.Count = 1
                    ' And binds tighter than Or. A row is saved when it was modified, when the
                    ' view has exactly one row, or when it has a note but no exam score. Example:
                    ' an unchanged row with note "V" and a blank score is still saved.
                    luu = updateYN Or LoadStatus Or dtvDiem(i)("Ghi_chu").ToString <> "" And dtvDiem(i)("Diem_thi").ToString = ""

                    If luu Then
                        Dim _Diem As New Diem
                        Dim _Diem_thi As New DiemThi
                        Dim _Diem_thuc_hanh As New DiemThucHanh
                        ' ID_thanh_phan holds idx_diem_thi and ID_MHDK holds idx_diem_thuc_hanh.
                        ' Both are handed unchanged to the Push calls below.
                        ID_diem = CInt(dtvDiem(i)("idx_diem"))
                        ID_thanh_phan = CInt(dtvDiem(i)("idx_diem_thi"))
                        ID_MHDK = CInt(dtvDiem(i)("idx_diem_thuc_hanh"))
                        '--------------------------------------
                        _Diem.Hoc_ky = mHoc_ky
                        _Diem.Nam_hoc = mNam_hoc
                        _Diem.ID_mon = mID_mon
                        _Diem.ID_dv = gobjUser.ID_dv
                        _Diem.ID_sv = CInt(dtvDiem(i)("ID_sv"))
                        ' A positive ID_dt2 is used as the training ID, and otherwise ID_dt.
                        If dtvDiem(i)("ID_dt2") > 0 Then
                            _Diem.ID_dt = CInt(dtvDiem(i)("ID_dt2"))
                        Else
                            _Diem.ID_dt = CInt(dtvDiem(i)("ID_dt"))
                        End If
                        _Diem.Hoc_lai = CBool(dtvDiem(i)("Hoc_lai"))
                        _Diem.UserName = gobjUser.UserName
                        '======================================
                        _Diem_thi.Edited = True
                        _Diem_thi.Lan_hoc_thi = mLan_hoc
                        _Diem_thi.Hoc_ky_thi = mHoc_ky
                        _Diem_thi.Nam_hoc_thi = mNam_hoc
                        _Diem_thi.Lan_thi = mLan_thi
                        ' A blank exam score is sent as -1. When a note is present with a blank
                        ' score, the value becomes 0 instead.
                        If dtvDiem(i)("Diem_thi").ToString = "" Then
                            _Diem_thi.Diem_thi = -1
                        Else
                            _Diem_thi.Diem_thi = CDbl(dtvDiem(i)("Diem_thi"))
                        End If
                        If dtvDiem(i)("Ghi_chu").ToString <> "" And dtvDiem(i)("Diem_thi").ToString = "" Then
                            _Diem_thi.Diem_thi = 0
                        End If
                        _Diem_thi.Ghi_chu = dtvDiem(i)("Ghi_chu").ToString
                        _Diem_thi.Ghi_chu_khac = dtvDiem(i)("Ghi_chu_khac").ToString
                        ' Hash of a concatenated string. Example: lan_thi 1, lan_hoc 1, hoc_ky 2,
                        ' score 7.5 form "11227.5" before GetHashCode.
                        _Diem_thi.Hash_code = (mLan_thi.ToString + mLan_hoc.ToString + mHoc_ky.ToString + mHoc_ky.ToString + _Diem_thi.Diem_thi.ToString).GetHashCode()
                        _Diem_thi.UserName = gobjUser.UserName
                        ' Both Push calls share the same _Diem and ID_diem.
                        ' Save_DiemThiLyThuyetVaThucHanh runs once after the loop for all pushed
                        ' rows.
                        clsDiemCore.Push_DiemThiLyThuyet(ID_diem, _Diem, ID_thanh_phan, _Diem_thi)
                        '-------------------------------------------------------------------------------
                        _Diem_thuc_hanh.Edited = True
                        _Diem_thuc_hanh.Hoc_ky_thuc_hanh = mHoc_ky
                        _Diem_thuc_hanh.Nam_hoc_thuc_hanh = mNam_hoc
                        _Diem_thuc_hanh.Lan_thi_thuc_hanh = mLan_thi
                        If dtvDiem(i)("Diem_thuc_hanh").ToString = "" Then
                            _Diem_thuc_hanh.Diem_thuc_hanh = -1
                        Else
                            _Diem_thuc_hanh.Diem_thuc_hanh = CDbl(dtvDiem(i)("Diem_thuc_hanh"))
                        End If
                        _Diem_thuc_hanh.UserName = gobjUser.UserName
                        ' The practical score is pushed for every saved row, as -1 when blank,
                        ' whatever the subject type.
                        clsDiemCore.Push_DiemThiThucHanh(ID_diem, _Diem, ID_MHDK, _Diem_thuc_hanh)
                        str_log += dtvDiem(i)("Ma_sv").ToString + "; "
                    End If

                Next
                clsDiemCore.Save_DiemThiLyThuyetVaThucHanh()
                ' Cleared before the reload on the next lines, so the reload's unsaved-change
                ' check does not prompt again.
                DataChange = False
                SaveLog(LoaiSuKien.Xoa, str_log)
                cmbLan_hoc_SelectedIndexChanged(Nothing, Nothing)
                Thongbao("Đã lưu điểm thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, deletes the stored exam and practical scores of all unlocked students.
    ''' It walks the underlying table, so rows hidden by the display filter are included. A score is
    ''' deleted only when it is non-blank and not locked by its own flag. Every unlocked student's
    ''' code is logged, even one with nothing to delete.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If Thongbao("Chắc chắn bạn muốn xoá điểm của tất cả các sinh viên không?", _
                   MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then

                Dim dtb As DataTable = grdViewDiem.DataSource.Table
                Dim ID_Diem As Integer
                Dim str_log As String
                str_log = "Xóa điểm thi học kỳ " + trvPhongThi.Hoc_ky.ToString + " năm học " + trvPhongThi.Nam_hoc + " lần học " + cmbLan_hoc.Text + " lần thi " + trvPhongThi.Lan_thi.ToString
                str_log += " hoc phần " + trvPhongThi.Ten_mon + " gồm những sinh viên sau: "

                For i As Integer = 0 To dtb.Rows.Count - 1

                    If Not CBool(dtb.Rows(i)("Locked")) Then
                        If Not CBool(dtb.Rows(i)("Locked_diem_thi")) And dtb.Rows(i)("Diem_thi").ToString <> "" Then
                            ' Prefixing "0" turns a blank ID into 0 ("" becomes "0", which gives
                            ' 0) and leaves real IDs unchanged ("57" becomes "057", which gives
                            ' 57).
                            ID_Diem = CInt("0" & dtb.Rows(i)("ID_diem").ToString)
                            clsDiemCore.Delete_DiemThi(ID_Diem, mLan_thi, mLan_hoc, mHoc_ky, mNam_hoc, gobjUser.UserName)
                        End If

                        If Not CBool(dtb.Rows(i)("Locked_diem_thuc_hanh")) And dtb.Rows(i)("Diem_thuc_hanh").ToString <> "" Then
                            ID_Diem = CInt("0" & dtb.Rows(i)("ID_diem").ToString)
                            clsDiemCore.Delete_DiemThucHanh(ID_Diem, mLan_thi, mLan_hoc, mHoc_ky, mNam_hoc, gobjUser.UserName)
                        End If
                        str_log += dtb.Rows(i)("Ma_sv").ToString + "; "
                    End If
                Next

                ' A fresh DiemMonHoc with subject recompute forced on is saved after the deletes.
                ' The grid is then rebound and reformatted, and the study-attempt handler below
                ' reloads once more.
                clsDiemCore = New DiemMonHoc(mID_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_thi, mID_phong_thi, 0, mdtDanhSachSinhVien)
                clsDiemCore.Cap_nhat_diem_hoc_phan = True

                clsDiemCore.Save_DiemThiLyThuyetVaThucHanh()
                grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThi(mLan_thi)
                'Load combbox ky hieu diem
                Dim dtCbo As DataTable = clsDiemCore.Load_DiemKyHieu_List()
                'Format dataview
                FormatDataView(dtCbo)

                SaveLog(LoaiSuKien.Xoa, str_log)
                cmbLan_hoc_SelectedIndexChanged(Nothing, Nothing)
                Thongbao("Đã xoá điểm thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Exports the grid as shown through the shared ExportToExcel helper. The cursor is reset after
    ''' the Try, so it comes back even when the export fails.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim xlsExcel As New ExportToExcel
            xlsExcel.ExportFromDataGridViewToExcel(grdViewDiem, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Locks the exam scores of every row in the underlying table that has a subject average,
    ''' ignoring the display filter. Rows with a blank TBCMH stay open. The node reload afterwards
    ''' can first ask to save pending edits.
    ''' </summary>
    Private Sub cmdLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLock.Click
        Try
            Dim dtbLT As DataTable = grdViewDiem.DataSource.Table
            For i As Integer = 0 To dtbLT.Rows.Count - 1
                If dtbLT.Rows(i)("TBCMH").ToString <> "" Then
                    clsDiemCore.Locked_DiemThi(CInt(dtbLT.Rows(i)("ID_diem")), mLan_thi, mLan_hoc, mHoc_ky, mNam_hoc, True)
                End If
            Next
            trvPhongThi_Select()
            Thongbao("Đã khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of cmdLock_Click with False. Only rows that have a subject average are unlocked.
    ''' </summary>
    Private Sub cmdUnLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnLock.Click
        Try
            Dim dtbLT As DataTable = grdViewDiem.DataSource.Table
            For i As Integer = 0 To dtbLT.Rows.Count - 1
                If dtbLT.Rows(i)("TBCMH").ToString <> "" Then
                    clsDiemCore.Locked_DiemThi(CInt(dtbLT.Rows(i)("ID_diem")), mLan_thi, mLan_hoc, mHoc_ky, mNam_hoc, False)
                End If
            Next
            trvPhongThi_Select()
            Thongbao("Đã mở khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdKy_hieu_diem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKy_hieu_diem.Click
        Dim DanhMuc As New GarviLin.Catalogue.frmDMDiemKyHieu
        DanhMuc.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the Excel import dialog. The grid is not reloaded when it closes.
    ''' </summary>
    Private Sub cmdImportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportExcel.Click
        Dim frm As New frmNhapDiemThiPhongImportExcel
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' A cleared selection (-1) is ignored, and any real choice reloads the current node.
    ''' </summary>
    Private Sub cmbID_ngoai_ngu_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_ngoai_ngu.SelectedIndexChanged
        If cmbID_ngoai_ngu.SelectedIndex = -1 Then Exit Sub
        trvPhongThi_Select()
    End Sub

    ''' <summary>
    ''' Builds the row filter from the display combo. Index 1 shows retaken courses only. For a
    ''' resit (exam attempt 2 or more), index 2 shows non-resit rows and other indexes add the resit
    ''' condition. Example: index 0 at attempt 2 gives "Thi_lai=1 ", and index 1 at attempt 1 gives
    ''' "Hoc_lai=1". Filtering regenerates the grid rows, so KhoaDuLieu is rerun and the count box
    ''' shows the filtered count.
    ''' </summary>
    Private Sub cmbHien_thi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHien_thi.SelectedIndexChanged
        Try
            If Loader And grdViewDiem.DataSource IsNot Nothing Then
                Dim dv As DataView = grdViewDiem.DataSource
                Dim filter As String = ""
                If cmbHien_thi.SelectedIndex = 1 Then
                    filter = "Hoc_lai=1"
                End If
                If mLan_thi >= 2 Then
                    If cmbHien_thi.SelectedIndex = 2 Then
                        filter = "Thi_lai=0"
                    Else
                        If filter <> "" Then
                            filter += "AND Thi_lai=1 "
                        Else
                            filter = "Thi_lai=1 "
                        End If
                    End If
                End If
                dv.RowFilter = filter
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
    ''' Main load path for a tree selection. It first offers to save pending edits. It needs a
    ''' session or room ID above 0, or else it clears the grid. A room loads that room's students,
    ''' and a session alone loads the whole session. The DiemMonHoc and grid are built only when
    ''' students exist and a subject is set. Order matters: bind, then rebuild columns, then filter,
    ''' then lock, because the later steps read columns and rows the earlier ones create.
    ''' </summary>
    Private Sub trvPhongThi_Select() Handles trvPhongThi.TreeNodeSelected_
        Try
            If Loader Then
                Check_DanhSachDiemThi_Thaydoi()
                If trvPhongThi.ID_thi > 0 Or trvPhongThi.ID_phong_thi > 0 Then
                    DataChange = False
                    mID_he = trvPhongThi.ID_he
                    mID_mon = trvPhongThi.ID_mon
                    mTen_mon = trvPhongThi.Ten_mon
                    mHoc_ky = trvPhongThi.Hoc_ky
                    mNam_hoc = trvPhongThi.Nam_hoc
                    ' Here the attempt comes from SelectedValue. The study-attempt handler derives
                    ' it as SelectedIndex + 1 instead.
                    mLan_hoc = CInt(cmbLan_hoc.SelectedValue)
                    mLan_thi = trvPhongThi.Lan_thi
                    mID_thi = trvPhongThi.ID_thi
                    mID_phong_thi = trvPhongThi.ID_phong_thi
                    Dim dt As New DataTable
                    clsTCThi = New GarviLin.BLL.Business.TochucThi_BLL(mID_thi, False, mID_phong_thi)
                    If mID_phong_thi > 0 Then
                        mdtDanhSachSinhVien = clsTCThi.DanhSachSinhVienTheoPhongThi(mID_thi, mID_phong_thi)
                    Else
                        mdtDanhSachSinhVien = clsTCThi.DanhSachSinhVienTheoDotThi(mID_thi)
                    End If

                    If mdtDanhSachSinhVien.Rows.Count > 0 And mID_mon > 0 Then
                        clsDiemCore = New DiemMonHoc(mID_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_thi, mID_phong_thi, 0, mdtDanhSachSinhVien)
                        ' The score scale is replaced with the value from the new DiemMonHoc,
                        ' overriding whatever TuyBienTheoDonViSuDung set.
                        Thang_nhap_diem = clsDiemCore.Thang_nhap_diem
                        'Load Diem thi
                        Dim dv As DataView = clsDiemCore.Load_DanhSachDiemThi(mLan_thi)
                        ' Sorting by exam number, then student code, then OrderBy gives a stable
                        ' display order. The print handlers reuse the same key.
                        dv.Sort = "So_bao_danh, Ma_sv, OrderBy"
                        If mID_phong_thi > 0 AndAlso dv.Count > 0 Then
                            mTen_phong = dv(0)("Ten_phong").ToString
                        Else
                            mTen_phong = ""
                        End If
                        grdViewDiem.DataSource = dv
                        'Load combbox ky hieu diem
                        dt = clsDiemCore.Load_DiemKyHieu_List()
                        'Format dataview
                        FormatDataView(dt)
                        'Filter
                        cmbHien_thi_SelectedIndexChanged(Nothing, Nothing)
                        KhoaDuLieu()
                        If grdViewDiem.DataSource IsNot Nothing Then
                            txtSo_sv.Text = grdViewDiem.DataSource.Count
                        End If

                    Else
                        grdViewDiem.DataSource = Nothing
                    End If
                    Me.Cursor = Cursors.Default
                    SetQuyenTruyCap(Nothing, cmdSave, Nothing, cmdDelete)
                Else
                    grdViewDiem.DataSource = Nothing
                End If

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Validates a finished exam-score edit. Non-numeric text is reported and cleared to DBNull.
    ''' The second check then sees an empty value and skips. A number outside 0 to Thang_nhap_diem
    ''' is also cleared. Example: with scale 10, 11 is cleared and 9.5 is kept.
    ''' </summary>
    Private Sub grdViewDiem_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewDiem.CellEndEdit
        If e.ColumnIndex = grdViewDiem.Columns("Diem_thi").Index Then
            If grdViewDiem.CurrentCell.Value.ToString <> "" AndAlso Not IsNumeric(grdViewDiem.CurrentCell.Value) Then
                Thongbao("Bạn phải nhập điểm là số !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                grdViewDiem.CurrentCell.Value = DBNull.Value
            End If
            If Not grdViewDiem.CurrentCell.Value.ToString = "" AndAlso (grdViewDiem.CurrentCell.Value < 0 Or grdViewDiem.CurrentCell.Value > Thang_nhap_diem) Then
                Thongbao("Bạn phải nhập điểm là số từ 0 đến " + Thang_nhap_diem.ToString + " !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                grdViewDiem.CurrentCell.Value = DBNull.Value
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the student's score details for the double-clicked row. The grid row index is used
    ''' directly as the view index, and a blank ID_diem opens nothing.
    ''' </summary>
    Private Sub grdViewDiem_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewDiem.DoubleClick
        Try
            If grdViewDiem.CurrentRow IsNot Nothing Then
                Dim dtvDiem As DataView = grdViewDiem.DataSource
                Dim dong As Integer = grdViewDiem.CurrentRow.Index

                If dong >= 0 AndAlso dtvDiem(dong)("ID_diem").ToString <> "" Then
                    Dim ID_diem As Integer = CInt(dtvDiem(dong)("ID_diem"))
                    Dim frm As frmThongTinDiemChiTietSinhVienMonHoc
                    frm = New frmThongTinDiemChiTietSinhVienMonHoc(ID_diem)
                    frm.ShowDialog()
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Only exam-score changes on the selected current cell set DataChange, so values written while
    ''' binding or formatting do not count as user edits. Practical score and note edits are not
    ''' tracked here.
    ''' </summary>
    Private Sub grdViewDiem_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewDiem.CellValueChanged
        If e.ColumnIndex = grdViewDiem.Columns("Diem_thi").Index Then
            If (grdViewDiem.CurrentCell.State And DataGridViewElementStates.Selected) = DataGridViewElementStates.Selected Then
                DataChange = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Because a handler is attached, the grid's default error dialog is not shown, and invalid
    ''' cell values such as unknown combo symbols are silently ignored.
    ''' </summary>
    Private Sub grdViewDiem_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdViewDiem.DataError
        Try

        Catch ex As Exception
            Thongbao("Thông tin lỗi: " & ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Prepares a copy of the table for the CDCN4 score sheet. It adds fixed header-text columns
    ''' and makes sure TP1 and TP12 to TP16 exist so the report fields bind. TP12 to TP15 are joined
    ''' into cac_bai_kien_tra. Example: "7", "", "8", "" gives "7, 8". The second loop restarts the
    ''' text at k = 12, so the first loop's appends are overwritten.
    ''' </summary>
    Private Sub cmdPrint_BangDiem_CDCN4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        Try
            If trvPhongThi.ID_thi > 0 Then
                'Lay danh sach cac thanh phan cua mon hoc trong khao thi
                Dim clsTCThi As New GarviLin.BLL.Business.TochucThi_BLL(mID_thi, mID_mon, False, 0)
                Dim idx_cthi As Integer = clsTCThi.Tim_idx(mID_thi)
                Dim objTCThi As GarviLin.Entity.Entity.TochucThi = clsTCThi.ToChucThi(idx_cthi)
                ' Semester 1 prints "I", and any other value prints "II".
                Dim str_lan_thi As String = "HỌC KỲ " & IIf(mHoc_ky = 1, "I", "II") & " NĂM HỌC " & mNam_hoc
                Dim lop As String = "Lớp : ..................."
                Dim hoc_phan As String = "Học phần: " + trvPhongThi.Ten_mon
                Dim ngay_thi As String
                ngay_thi = "Ngày thi: " & objTCThi.Ngay_thi
                Dim giao_vien As String = "Họ và tên giảng viên: ..............."
                Dim lan_thi As String
                lan_thi = "Thi lần thứ: " & trvPhongThi.Lan_thi
                Dim khoa_hoc As String
                khoa_hoc = "Khóa: ..................."
                Dim so_tin_chi As String
                so_tin_chi = "Số tín chỉ: ..............."
                'Goi thu tuc du lieu
                Dim dt As DataTable = clsDiemCore.DanhSachThanhPhanChon()
                Dim dtview As DataView
                'Sua du lieu
                Dim dtD As DataTable = CType(grdViewDiem.DataSource.Table, DataTable).Copy()
                dtD.Columns.Add("So_to_giay_thi")
                dtD.Columns.Add("De_thi_so")
                dtD.Columns.Add("Thi_lan_thu")
                dtD.Columns.Add("Ngay_thi")
                dtD.Columns.Add("Ho_ten_giang_vien")
                dtD.Columns.Add("Khoa_hoc")
                dtD.Columns.Add("So_tin_chi")
                dtD.Columns.Add("Hoc_phan")
                dtD.Columns.Add("cac_bai_kien_tra")
                dtD.Columns.Add("So_sv_du_thi")
                dtD.Columns.Add("So_sv_khong_du_thi")
                dtD.Columns.Add("So_sv_dat")
                dtD.Columns.Add("So_sv_khong_dat")
                If Not dtD.Columns.Contains("TP1") Then
                    dtD.Columns.Add("TP1")
                End If
                For i As Integer = 12 To 16
                    If Not dtD.Columns.Contains("TP" & i) Then
                        dtD.Columns.Add("TP" & i)
                    End If
                Next
                'thi lan thu
                For i As Integer = 0 To dtD.Rows.Count - 1
                    dtD.Rows(i)("Thi_lan_thu") = lan_thi
                    dtD.Rows(i)("Ngay_thi") = ngay_thi
                    dtD.Rows(i)("Ho_ten_giang_vien") = giao_vien
                    dtD.Rows(i)("Khoa_hoc") = khoa_hoc
                    dtD.Rows(i)("Ten_lop") = lop
                    dtD.Rows(i)("So_tin_chi") = so_tin_chi
                    dtD.Rows(i)("Hoc_phan") = hoc_phan
                    For k As Integer = 12 To 15
                        If dtD.Columns.Contains("TP" & k) Then
                            If k = 12 Then
                                dtD.Rows(i)("cac_bai_kien_tra") &= IIf(dtD.Rows(i)("TP" & k).ToString = "", "", dtD.Rows(i)("TP" & k).ToString)
                            Else
                                dtD.Rows(i)("cac_bai_kien_tra") &= IIf(dtD.Rows(i)("TP" & k).ToString = "", "", ", " & dtD.Rows(i)("TP" & k).ToString)
                            End If
                        End If
                    Next
                Next
                ' Counts from the copy. Participants are all rows, and actual takers are rows with
                ' a non-negative score and an empty note. Example: 40 rows with 35 takers gives 5
                ' absent. A pass is TBCMH of at least 4, and a fail is letter grade F.
                dtD.DefaultView.RowFilter = ""
                Dim sv_du_thi As Integer = dtD.DefaultView.Count
                dtD.DefaultView.RowFilter = "Diem_thi>=0 AND ghi_chu =''"
                Dim sv_du_thi_thuc_te As Integer = dtD.DefaultView.Count
                Dim sv_khong_du_thi As Integer = sv_du_thi - sv_du_thi_thuc_te
                dtD.DefaultView.RowFilter = "TBCMH >=4"
                Dim sv_dat As Integer = dtD.DefaultView.Count
                dtD.DefaultView.RowFilter = "diem_chu='F'"
                Dim sv_khong_dat As Integer = dtD.DefaultView.Count
                dtD.DefaultView.RowFilter = ""
                dtD.DefaultView.RowFilter = ""
                For i As Integer = 0 To dtD.Rows.Count - 1
                    dtD.Rows(i)("Thi_lan_thu") = lan_thi
                    dtD.Rows(i)("Ngay_thi") = ngay_thi
                    dtD.Rows(i)("Ho_ten_giang_vien") = giao_vien
                    dtD.Rows(i)("Khoa_hoc") = khoa_hoc
                    dtD.Rows(i)("Ten_lop") = lop
                    dtD.Rows(i)("So_tin_chi") = so_tin_chi
                    dtD.Rows(i)("Hoc_phan") = hoc_phan
                    dtD.Rows(i)("So_sv_du_thi") = sv_du_thi_thuc_te
                    dtD.Rows(i)("So_sv_khong_du_thi") = sv_khong_du_thi
                    dtD.Rows(i)("So_sv_dat") = sv_dat
                    dtD.Rows(i)("So_sv_khong_dat") = sv_khong_dat
                    For k As Integer = 12 To 15
                        If dtD.Columns.Contains("TP" & k) Then
                            If k = 12 Then
                                dtD.Rows(i)("cac_bai_kien_tra") = IIf(dtD.Rows(i)("TP" & k).ToString = "", "", dtD.Rows(i)("TP" & k).ToString)
                            Else
                                dtD.Rows(i)("cac_bai_kien_tra") &= IIf(dtD.Rows(i)("TP" & k).ToString = "", "", ", " & dtD.Rows(i)("TP" & k).ToString)
                            End If
                        End If
                    Next
                Next
                'End sua du lieu
                dtview = dtD.DefaultView()

                dtview.Sort = "So_bao_danh, Ma_sv, OrderBy"

                Dim frm As New frmReportView
                frm.ShowDialog("BANG DIEM CDCN4 LYTHUYET", dtview, str_lan_thi, "", "", "", False)
            Else
                Thongbao("Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Yearly-system result sheet. The date, session and time come from the first scheduled row,
    ''' and the date must parse with CDate, so an empty or unparsable date ends in the catch
    ''' message. Sorting dv sorts the grid's own bound view, so the on-screen order changes too.
    ''' </summary>
    Private Sub cmdPrint_bangdiem_NienChe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_bangdiem_NienChe.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If grdViewDiem.DataSource IsNot Nothing Then
                Dim dt As DataTable = clsTCThi.DanhSachMonToChucThi()
                If dt.Rows.Count > 0 Then
                    mNgay_thi = CStr(dt.Rows(0).Item("Ngay_thi"))
                    mCa_thi = CStr(dt.Rows(0).Item("Ca_thi"))
                    mGio_thi = CStr(dt.Rows(0).Item("Gio_thi"))
                End If
                Dim TenBaoCao As String
                Dim tkb As String = "KẾT QUẢ HỌC TẬP " + mTen_mon.ToUpper
                Dim lan_hoc_hoc_ky_nam_hoc As String = "Lần thi: " & mLan_thi & " Học kỳ:" & mHoc_ky & " Năm học: " & mNam_hoc
                Dim dia_diem As String = mTen_phong + vbTab + "Ngày thi: " + Format(CDate(mNgay_thi), "dd/MM/yyyy")
                Dim dtThanhPhan As DataTable = clsDiemCore.DanhSachThanhPhanChon()
                Dim dv As DataView = grdViewDiem.DataSource
                dv.Sort = "So_bao_danh, Ma_sv, OrderBy"
                TenBaoCao = "BangKetQuaDiemQuaTrinhHocPhanLyThuyetNienChe"
                TaoBaoCaoBangKetQuaDiemHocPhan(C1Report1, 2205, 6034, 360, 360, TenBaoCao, dv, tkb, lan_hoc_hoc_ky_nam_hoc, dia_diem, dtThanhPhan)
                Dim frm As New frmReportView
                frm.mReportName = TenBaoCao
                frm.ShowDialog(C1Report1, False)
            Else
                Thongbao("Bạn phải chọn phòng thi trước !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same sheet without the component average. A copy gets a Ghi_chu_ten column filled from the
    ''' score-symbol catalogue by matching the trimmed Ky_hieu to the row's note. When several
    ''' catalogue rows match, the last one wins. The copy's default view has no filter, so all rows
    ''' are printed.
    ''' </summary>
    Private Sub cmdPrint_BangDiem_NienChe_TBCBP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_BangDiem_NienChe_TBCBP.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If grdViewDiem.DataSource IsNot Nothing Then
                Dim dt As DataTable = clsTCThi.DanhSachMonToChucThi()
                If dt.Rows.Count > 0 Then
                    mNgay_thi = CStr(dt.Rows(0).Item("Ngay_thi"))
                    mCa_thi = CStr(dt.Rows(0).Item("Ca_thi"))
                    mGio_thi = CStr(dt.Rows(0).Item("Gio_thi"))
                End If
                Dim TenBaoCao As String
                Dim tkb As String = "KẾT QUẢ HỌC TẬP " + mTen_mon.ToUpper
                Dim lan_hoc_hoc_ky_nam_hoc As String = "Lần thi: " & mLan_thi & " Học kỳ:" & mHoc_ky & " Năm học: " & mNam_hoc
                Dim dia_diem As String = mTen_phong + vbTab + "Ngày thi: " + Format(CDate(mNgay_thi), "dd/MM/yyyy")
                Dim dtD As DataTable = grdViewDiem.DataSource.Table
                Dim dtCopy As DataTable = dtD.Copy()
                dtCopy.Columns.Add("Ghi_chu_ten", GetType(String))
                Dim clsDM As New GarviLin.BLL.Business.DanhMuc_BLL
                Dim dv As DataView = clsDM.LoadDanhMuc("Select * from svDiemKyHieu").DefaultView
                For i As Integer = 0 To dtCopy.Rows.Count - 1
                    Dim Ky_hieu_diem As String = ""
                    If dtCopy.Rows(i)("Ghi_chu").ToString <> "" Then
                        Ky_hieu_diem = dtCopy.Rows(i)("Ghi_chu").ToString
                        If dv.Count > 0 Then
                            For j As Integer = 0 To dv.Count - 1
                                If dv(j)("Ky_hieu").ToString.Trim = Ky_hieu_diem Then
                                    dtCopy.Rows(i)("Ghi_chu_ten") = dv(j)("Ten_ky_hieu")
                                End If
                            Next
                        End If
                    End If
                Next
                Dim dvIn As DataView = dtCopy.DefaultView
                dvIn.Sort = "So_bao_danh, Ma_sv, OrderBy"
                TenBaoCao = "BangKetQuaDiemQuaTrinhHocPhanLyThuyetNienCheKhongCoTBCBP"
                Dim frm As New frmReportView
                frm.mReportName = TenBaoCao
                frm.ShowDialog(TenBaoCao, dvIn, tkb, lan_hoc_hoc_ky_nam_hoc, dia_diem, "", False)
            Else
                Thongbao("Bạn phải chọn phòng thi trước !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Credit-system sheet. Session code 0 prints morning, 1 afternoon, and any other value
    ''' evening. Unlike the other handlers, it passes the underlying table rather than a sorted
    ''' view.
    ''' </summary>
    Private Sub cmdPrint_BangDiem_TinChi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_BangDiem_TinChi.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If grdViewDiem.DataSource IsNot Nothing Then
                Dim dt As DataTable = clsTCThi.DanhSachMonToChucThi()
                If dt.Rows.Count > 0 Then
                    mNgay_thi = Format(dt.Rows(0).Item("Ngay_thi"), "dd/MM/yyyy")
                    If dt.Rows(0).Item("Ca_thi") = 0 Then
                        mCa_thi = "Sáng"
                    ElseIf dt.Rows(0).Item("Ca_thi") = 1 Then
                        mCa_thi = "Chiều"
                    Else
                        mCa_thi = "Tối"
                    End If
                    mGio_thi = CStr(dt.Rows(0).Item("Gio_thi"))
                End If
                Dim tkb As String = "KẾT QUẢ HỌC TẬP LẦN:" + trvPhongThi.Lan_thi.ToString + " HỌC KỲ:" + trvPhongThi.Hoc_ky.ToString + " NĂM HỌC: " + trvPhongThi.Nam_hoc.ToString
                Dim lan_hoc_hoc_ky_nam_hoc As String = "Môn học: " + trvPhongThi.Ten_mon
                Dim dia_diem As String = mTen_phong + vbTab + "Ngày thi: " + mNgay_thi + vbTab + "Ca thi: " + mCa_thi + vbTab + " Giờ thi: " + mGio_thi
                Dim dtThanhPhan As DataTable = clsDiemCore.DanhSachThanhPhanChon()
                Dim dv As DataTable = grdViewDiem.DataSource.Table
                Dim TenBaoCao As String
                TenBaoCao = "BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiPhongThi"
                TaoBaoCaoBangKetQuaDiemHocPhan(C1Report1, 2205, 4863, 360, 360, TenBaoCao, dv, tkb, lan_hoc_hoc_ky_nam_hoc, dia_diem, dtThanhPhan)
                Dim frm As New frmReportView
                frm.mReportName = TenBaoCao
                frm.ShowDialog(C1Report1, False)
            Else
                Thongbao("Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Marking sheet, built from the table's default view sorted by exam number and student code.
    ''' </summary>
    Private Sub cmdPrint_BangChamThi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_BangChamThi.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If grdViewDiem.DataSource IsNot Nothing Then
                Dim dt As DataTable = clsTCThi.DanhSachMonToChucThi()
                If dt.Rows.Count > 0 Then
                    mNgay_thi = CStr(dt.Rows(0).Item("Ngay_thi"))
                    mCa_thi = CStr(dt.Rows(0).Item("Ca_thi"))
                    mGio_thi = CStr(dt.Rows(0).Item("Gio_thi"))
                End If
                Dim kqht As String = "KẾT QUẢ HỌC TẬP HỌC KỲ:" + trvPhongThi.Hoc_ky.ToString + " NĂM HỌC: " + trvPhongThi.Nam_hoc.ToString
                Dim hoc_phan As String = "Môn học: " + trvPhongThi.Ten_mon
                Dim dia_diem As String = mTen_phong + vbTab + "Ngày thi: " + mNgay_thi + vbTab + "Ca thi: " + mCa_thi + vbTab + " Giờ thi: " + mGio_thi

                Dim dv As DataView = CType(grdViewDiem.DataSource.Table, DataTable).DefaultView
                dv.Sort = "So_bao_danh, Ma_sv, OrderBy"
                Dim frm As New frmReportView
                frm.ShowDialog("BangChamDiemThiHocPhanLyThuyet", dv, kqht, hoc_phan, dia_diem, "", False)
            Else
                Thongbao("Không có dữ liệu, Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdPrint_BangDiem_TinChi_TBCBP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_BangDiem_TinChi_TBCBP.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If grdViewDiem.DataSource IsNot Nothing Then
                Dim dt As DataTable = clsTCThi.DanhSachMonToChucThi()
                If dt.Rows.Count > 0 Then
                    mNgay_thi = CStr(dt.Rows(0).Item("Ngay_thi"))
                    mCa_thi = CStr(dt.Rows(0).Item("Ca_thi"))
                    mGio_thi = CStr(dt.Rows(0).Item("Gio_thi"))
                End If

                Dim tkb As String = "ĐIỂM THI LẦN" + trvPhongThi.Lan_thi.ToString + " HỌC KỲ " + trvPhongThi.Hoc_ky.ToString + " NĂM HỌC " + trvPhongThi.Nam_hoc.ToString
                Dim lan_hoc_hoc_ky_nam_hoc As String = trvPhongThi.Ten_mon
                Dim dia_diem As String = mTen_phong + vbTab + "Ngày thi: " + mNgay_thi + vbTab + "Ca thi: " + mCa_thi + vbTab + " Giờ thi: " + mGio_thi

                Dim dv As DataView = CType(grdViewDiem.DataSource.Table, DataTable).DefaultView
                dv.Sort = "So_bao_danh, Ma_sv, OrderBy"
                Dim reportName As String = "BangKetQuaDiemQuaTrinhHocPhanLyThuyetPhongThiKhongCoTBCBP"
                Dim frm As New frmReportView
                frm.mReportName = reportName
                frm.ShowDialog(reportName, dv, tkb, lan_hoc_hoc_ky_nam_hoc, dia_diem, "", False)

            Else
                Thongbao("Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdBangChamThiVanDap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBangChamThiVanDap.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If grdViewDiem.DataSource IsNot Nothing Then
                Dim dt As DataTable = clsTCThi.DanhSachMonToChucThi()
                If dt.Rows.Count > 0 Then
                    mNgay_thi = CStr(dt.Rows(0).Item("Ngay_thi"))
                    mCa_thi = CStr(dt.Rows(0).Item("Ca_thi"))
                    mGio_thi = CStr(dt.Rows(0).Item("Gio_thi"))
                End If

                Dim kqht As String = "KẾT QUẢ HỌC TẬP LẦN:" + trvPhongThi.Lan_thi.ToString + " HỌC KỲ:" + trvPhongThi.Hoc_ky.ToString + " NĂM HỌC: " + trvPhongThi.Nam_hoc.ToString
                Dim lan_hoc_hoc_ky_nam_hoc As String = "Môn học: " + trvPhongThi.Ten_mon
                Dim dia_diem As String = mTen_phong + vbTab + "Ngày thi: " + mNgay_thi + vbTab + "Ca thi: " + mCa_thi + vbTab + " Giờ thi: " + mGio_thi

                Dim dtview As DataView = CType(grdViewDiem.DataSource.Table, DataTable).DefaultView
                dtview.Sort = "So_bao_danh, Ma_sv, OrderBy"
                Dim frm As New frmReportView
                frm.ShowDialog("BangChamDiemThiVanDapTheoPhongThi", dtview, kqht, lan_hoc_hoc_ky_nam_hoc, dia_diem, "", False)
            Else
                Thongbao("Không có dữ liệu, Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Whole-session sheet, sorted by room name first so each room's students print together.
    ''' </summary>
    Private Sub cmdDiemThiCacPhong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDiemThiCacPhong.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If grdViewDiem.DataSource IsNot Nothing Then
                Dim dt As DataTable = clsTCThi.DanhSachMonToChucThi()
                If dt.Rows.Count > 0 Then
                    mNgay_thi = CStr(dt.Rows(0).Item("Ngay_thi"))
                    mCa_thi = CStr(dt.Rows(0).Item("Ca_thi"))
                    mGio_thi = CStr(dt.Rows(0).Item("Gio_thi"))
                End If

                Dim kqht As String = "KẾT QUẢ HỌC TẬP LẦN:" + trvPhongThi.Lan_thi.ToString + " HỌC KỲ:" + trvPhongThi.Hoc_ky.ToString + " NĂM HỌC: " + trvPhongThi.Nam_hoc.ToString
                Dim lan_hoc_hoc_ky_nam_hoc As String = "Môn học: " + trvPhongThi.Ten_mon
                Dim dia_diem As String = mTen_phong + vbTab + "Ngày thi: " + mNgay_thi + vbTab + "Ca thi: " + mCa_thi + vbTab + " Giờ thi: " + mGio_thi

                Dim dtview As DataView = CType(grdViewDiem.DataSource.Table, DataTable).DefaultView
                dtview.Sort = "Ten_phong, So_bao_danh"
                Dim frm As New frmReportView
                frm.ShowDialog("BangDiemThi_DotThi", dtview, kqht, lan_hoc_hoc_ky_nam_hoc, dia_diem, "", False)
            Else
                Thongbao("Không có dữ liệu, Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Index 0 sorts by exam number, 1 by student code, and 2 by OrderBy. Re-sorting regenerates
    ''' the grid rows, so KhoaDuLieu reapplies the locks and icons.
    ''' </summary>
    Private Sub cmbOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrder.SelectedIndexChanged
        Try
            If Loader And grdViewDiem.DataSource IsNot Nothing Then
                Dim dv As DataView = grdViewDiem.DataSource
                If Not dv Is Nothing Then
                    Select Case cmbOrder.SelectedIndex
                        Case 0 : dv.Sort = "So_bao_danh"
                        Case 1 : dv.Sort = "Ma_sv"
                        Case 2 : dv.Sort = "OrderBy"
                    End Select
                End If
                KhoaDuLieu()
                grdViewDiem.DataSource = dv
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Reloads the same students for another study attempt. mLan_hoc is index + 1, so the first
    ''' item is attempt 1. The save and delete handlers also call it as a refresh. Unlike a node
    ''' select, it does not sort, reapply the display filter or update the score scale.
    ''' </summary>
    Private Sub cmbLan_hoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLan_hoc.SelectedIndexChanged
        Me.Cursor = Cursors.WaitCursor
        Try
            If Loader Then
                Check_DanhSachDiemThi_Thaydoi()

                mLan_hoc = cmbLan_hoc.SelectedIndex + 1
                Dim dt As New DataTable
                If mdtDanhSachSinhVien.Rows.Count > 0 And mID_mon > 0 Then
                    clsDiemCore = New DiemMonHoc(mID_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_thi, mID_phong_thi, 0, mdtDanhSachSinhVien)
                    grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThi(mLan_thi)
                    'Load combbox ky hieu diem
                    dt = clsDiemCore.Load_DiemKyHieu_List()
                    'Format dataview
                    FormatDataView(dt)
                    'Kiem tra xem sinh vien nao can khoa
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


End Class

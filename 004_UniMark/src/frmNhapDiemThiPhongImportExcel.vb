' Loads the students of an exam or exam room into grdViewDiem with their component and exam
' scores. It also reads an Excel sheet, lets the user pick the student-number column and the score
' column, and writes those scores into the theory or practical exam column before saving them
' through DiemMonHoc. Choosing a node in trvPhongThi or an attempt in cmbLan_hoc rebuilds
' clsDiemCore for that context, binds its DataView, rebuilds the columns with FormatDataView and
' reapplies per-row locks with KhoaDuLieu, in that order. cmdOpen_Click and
' cmbChonFile_SelectedIndexChanged fill dtDiemExcel and the two column combos, and cmdSave_Click
' calls ImportDiemFromExcel, pushes every row in the view as a theory and a practical record, then
' saves once. The Loader flag keeps the selection handlers idle until setup finishes, and
' DataChange drives the unsaved-changes prompt shown before the grid is reloaded.
Imports C1.Win.C1Flexgrid

Imports System.Drawing

Imports System.Windows.Forms
Imports System.Linq
Imports GarviLin.MarkCore.Entity
Imports GarviLin.MarkCore.Business

Public Class frmNhapDiemThiPhongImportExcel

    ''' <summary>
    ''' Replaced by a new DiemMonHoc whenever the exam context changes. FormatDataView reads its
    ''' rule settings and component list, and cmdSave_Click pushes and saves through it, so it must
    ''' belong to the data currently bound to the grid.
    ''' </summary>
    Private clsDiemCore As New DiemMonHoc
    ''' <summary>
    ''' Path chosen in cmdOpen_Click; cmbChonFile_SelectedIndexChanged reads sheets from it only
    ''' when it is not blank.
    ''' </summary>
    Private xlsFileName As String = ""
    ''' <summary>
    ''' Rows of the selected sheet. Its column names fill cmbCot_SBD and cmbCot_diem, and
    ''' ImportDiemFromExcel looks cells up by those names. It stays Nothing until a sheet has been
    ''' read.
    ''' </summary>
    Private dtDiemExcel As System.Data.DataTable

    Private So_lan_thi_lai As Integer = 2
    Private Lam_tron_TBCMH As Integer = 0
    Private Lam_tron_diem_thi As Integer = 0
    ''' <summary>
    ''' False until the form's Load finishes, so SelectedIndexChanged events raised while the combos
    ''' are first filled do nothing. cmbChonFile_SelectedIndexChanged also clears it for a moment
    ''' while it refills the column combos.
    ''' </summary>
    Private Loader As Boolean = False
    ''' <summary>
    ''' Context of the current selection, copied from trvPhongThi and cmbLan_hoc, passed to every
    ''' DiemMonHoc built here and written into each saved record.
    ''' </summary>
    Private mHoc_ky, mLan_hoc, mLan_kiem_tra, mID_mon As Integer
    Private mNam_hoc As String = ""
    Private mID_thi As Integer = 0
    Private mLan_thi As Integer = 0
    Private mID_phong_thi As Integer = 0
    Private mID_he As Integer = 0
    Private mTen_mon As String = ""
    Private mID_khoa As Integer = 0
    Private mTen_khoa As String = ""
    Private mNgay_thi As String = ""
    Private mCa_thi As String = ""
    Private mGio_thi As String = ""
    Private mTen_phong As String = ""
    ''' <summary>
    ''' Set when a Diem_thi cell changes. Check_DanhSachDiemThi_Thaydoi uses it to offer a save
    ''' before the grid is reloaded, and a successful save clears it.
    ''' </summary>
    Private DataChange As Boolean = False
    Private mFlag As Boolean = False
    ''' <summary>
    ''' Rebuilt for each selected exam in trvPhongThi_Select to fetch the student list.
    ''' </summary>
    Private clsTCThi As GarviLin.BLL.Business.TochucThi_BLL
    ''' <summary>
    ''' Student list of the selected room or exam, filled by trvPhongThi_Select.
    ''' cmbLan_hoc_SelectedIndexChanged and cmdDelete_Click reuse it to rebuild clsDiemCore without
    ''' fetching it again. It starts as an empty table, so Rows.Count is 0 before any selection.
    ''' </summary>
    Private mdtDanhSachSinhVien As New DataTable
    ''' <summary>
    ''' Last cell the mouse entered, recorded by dataGridView_CellMouseEnter. The context-menu click
    ''' reads it to know which cell the menu was opened on.
    ''' </summary>
    Private mouseLocation As DataGridViewCellEventArgs
    ''' <summary>
    ''' Declared WithEvents so toolStripItem1_Click can handle it. One instance is reused every time
    ''' the columns are rebuilt.
    ''' </summary>
    Private WithEvents toolStripItem1 As New ToolStripMenuItem

    ''' <summary>
    ''' Rebuilds every grid column from scratch. Each DataPropertyName must match a column of the
    ''' view from Load_DanhSachDiemThi, and KhoaDuLieu, the save loop and the context menu look
    ''' cells up by these Names, so renaming one breaks them. dtKyHieuDiem supplies the choices of
    ''' the Ghi_chu combo column. The method reads clsDiemCore, so the new DiemMonHoc must be
    ''' assigned before it is called.
    ''' </summary>
    Private Sub FormatDataView(ByVal dtKyHieuDiem As DataTable)
        Try
            grdViewDiem.AllowUserToOrderColumns = False
            grdViewDiem.Columns.Clear()

            Dim img_Locked As New DataGridViewImageColumn
            With img_Locked
                .Name = "imgLock"
                .HeaderText = "Khóa"
                .Width = 45
                .ReadOnly = True
            End With
            ' The image column is unbound; KhoaDuLieu puts a lock, edit or add image into it for
            ' each row.
            grdViewDiem.Columns.Add(img_Locked)

            Dim colSo_bao_danh As New DataGridViewTextBoxColumn
            With colSo_bao_danh
                .Name = "So_bao_danh"
                .DataPropertyName = "So_bao_danh"
                .HeaderText = "SBD"
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(colSo_bao_danh)

            Dim cols_sv As New DataGridViewTextBoxColumn
            With cols_sv
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã sinh viên"
                .Width = 120
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(cols_sv)

            Dim cols_ten As New DataGridViewTextBoxColumn
            With cols_ten
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 150
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(cols_ten)

            Dim cols_Ngay_sinh As New DataGridViewTextBoxColumn
            With cols_Ngay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(cols_Ngay_sinh)


            Dim cols_KhongDuDKThi As New DataGridViewTextBoxColumn
            With cols_KhongDuDKThi
                .Name = "KhongDuDKThi"
                .DataPropertyName = "KhongDuDKThi"
                .HeaderText = "K.đủ đk thi"
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(cols_KhongDuDKThi)

            ' Sum of the weights of the components counted toward the coursework share. It only
            ' feeds the Thi header when Tinh_theo_ty_le_thanh_phan is 1, where the exam share
            ' shown is 100 minus this sum.
            Dim Thanh_phan_ty_le As Integer = 0
            ' Holds the group of the last counted component, so under group weighting each run of
            ' consecutive components in one group adds its Ty_le_nhom once. Example: groups 1, 1,
            ' 2 with group weights 20, 20, 30 add 20 and then 30, giving 50. A group that
            ' reappears later, not next to its earlier members, is added again.
            Dim Last_ID_nhom As Integer = -1

            Dim cols_thanhphan As DataGridViewTextBoxColumn
            ' Only checked components get a column. Each is named TP plus the component ID, so it
            ' binds to the view column of the same name.
            For i As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                If clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(i).Checked = True Then
                    cols_thanhphan = New DataGridViewTextBoxColumn
                    With clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(i)
                        cols_thanhphan.Name = "TP" & .ID_thanh_phan.ToString
                        cols_thanhphan.DataPropertyName = "TP" & .ID_thanh_phan.ToString
                        ' With Tinh_theo_ty_le_thanh_phan 0 the header shows the group weight;
                        ' otherwise it shows the component's own Ty_le. When a formula string is
                        ' set in Cong_thuc_tinh_diem_TBCHP, the header shows the symbol alone in
                        ' both cases.
                        If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                            If clsDiemCore.Cong_thuc_tinh_diem_TBCHP <> "" Then
                                cols_thanhphan.HeaderText = (.Ky_hieu)
                            Else
                                cols_thanhphan.HeaderText = (.Ky_hieu) & " (" & .Ty_le_nhom.ToString & ")"
                            End If

                            ' Practical components add their group weight only when the subject is
                            ' not a combined theory-practical one. For such a subject they still
                            ' get a column but no weight.
                            If Not .Thuc_hanh Then
                                If Last_ID_nhom <> .Nhom_thanh_phan Then
                                    Thanh_phan_ty_le += .Ty_le_nhom
                                End If
                                Last_ID_nhom = .Nhom_thanh_phan
                                cols_thanhphan.ToolTipText = .Ten_thanh_phan
                            Else
                                If .Thuc_hanh And Not clsDiemCore.Mon_ly_thuyet_thuc_hanh Then
                                    If Last_ID_nhom <> .Nhom_thanh_phan Then
                                        Thanh_phan_ty_le += .Ty_le_nhom
                                    End If
                                    Last_ID_nhom = .Nhom_thanh_phan
                                    cols_thanhphan.ToolTipText = .Ten_thanh_phan
                                Else
                                    cols_thanhphan.ToolTipText = .Ten_thanh_phan
                                End If
                            End If
                        Else
                            If clsDiemCore.Cong_thuc_tinh_diem_TBCHP <> "" Then
                                cols_thanhphan.HeaderText = (.Ky_hieu)
                            Else
                                cols_thanhphan.HeaderText = (.Ky_hieu) & " (" & .Ty_le.ToString & ")"
                            End If
                            ' Under per-component weighting, practical components never add to the
                            ' sum. Example: checked theory components weighted 10 and 30 give 40,
                            ' so the exam header below reads Thi (60).
                            If Not .Thuc_hanh Then Thanh_phan_ty_le += .Ty_le
                        End If
                        cols_thanhphan.ToolTipText = .Ten_thanh_phan
                        cols_thanhphan.DefaultCellStyle.WrapMode = DataGridViewTriState.True

                        cols_thanhphan.Width = 40
                        ' The format is N plus the rounding digits. For example, a rounding
                        ' setting of 1 gives N1, which shows one decimal place.
                        cols_thanhphan.DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.ThanhPhan_lam_tron.ToString
                        cols_thanhphan.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        cols_thanhphan.DefaultCellStyle.NullValue = ""
                        ' Component scores are read-only; the exam columns, the symbol column and
                        ' the note column are left editable.
                        cols_thanhphan.ReadOnly = True
                    End With
                    grdViewDiem.Columns.Add(cols_thanhphan)
                End If
            Next

            Dim cols_diem_TB_CHP As New DataGridViewTextBoxColumn

            With cols_diem_TB_CHP
                .Name = "TBCBP"
                .DataPropertyName = "TBCBP"
                .HeaderText = "TBCBP"
                .Width = 60
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCBP_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                ' The next test overrides this one and is the rule that decides visibility. The
                ' column is hidden for practical subjects, when weighting is not per component,
                ' and for theory-practical subjects whose rules do not average the two exam
                ' scores.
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
            ' One Don_vi_su_dung value hides the column whatever the rules above decided.
            If clsDiemCore.Don_vi_su_dung = "PELVILIO" Then
                cols_diem_TB_CHP.Visible = False
            End If
            grdViewDiem.Columns.Add(cols_diem_TB_CHP)

            ' The practical exam column is editable and is shown only for theory-practical
            ' subjects. ImportDiemFromExcel writes into it when radThiLT is not checked.
            Dim col_diem_thuc_hanh As New DataGridViewTextBoxColumn
            With col_diem_thuc_hanh
                .Name = "Diem_thuc_hanh"
                .DataPropertyName = "Diem_thuc_hanh"
                .HeaderText = "Thi TH"
                .Width = 50
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.Thi_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
                If clsDiemCore.Mon_ly_thuyet_thuc_hanh Then
                    .Visible = True
                Else
                    .Visible = False
                End If

            End With
            grdViewDiem.Columns.Add(col_diem_thuc_hanh)

            Dim col_diem_thi As New DataGridViewTextBoxColumn
            With col_diem_thi
                .Name = "Diem_thi"
                .DataPropertyName = "Diem_thi"
                ' The header depends on the subject kind: Thi LT for theory-practical, hidden for
                ' practical-only, otherwise Thi with the exam share. ReadOnly keeps its default,
                ' so the column stays editable unless KhoaDuLieu locks a cell.
                If clsDiemCore.Mon_ly_thuyet_thuc_hanh Then
                    .HeaderText = "Thi LT"
                ElseIf clsDiemCore.Mon_thuc_hanh Then
                    .Visible = False
                Else
                    If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 1 Then
                        .HeaderText = "Thi (" & (100 - Thanh_phan_ty_le).ToString & ")"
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
            grdViewDiem.Columns.Add(col_diem_thi)

            Dim col_TB_diem_thi As New DataGridViewTextBoxColumn
            With col_TB_diem_thi
                .Name = "TB_diem_thi"
                .DataPropertyName = "TB_diem_thi"
                .HeaderText = "TB điểm thi"
                .Width = 60
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCBP_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                ' The averaged exam score is shown only for theory-practical subjects whose rules
                ' have Tinh_TBC_diem_thi_LT_TH equal to 1.
                If Not clsDiemCore.Mon_ly_thuyet_thuc_hanh Then
                    .Visible = False
                ElseIf clsDiemCore.QuyChe.Tinh_TBC_diem_thi_LT_TH = 1 Then
                    .Visible = True
                Else
                    .Visible = False
                End If

                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(col_TB_diem_thi)

            Dim Col_TBCMH As New DataGridViewTextBoxColumn
            With Col_TBCMH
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
            grdViewDiem.Columns.Add(Col_TBCMH)

            ' Letter and numeric grade columns are added only for the three rule sets tested here.
            If clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81 Then
                Dim cols_Diem_chu As New DataGridViewTextBoxColumn
                With cols_Diem_chu
                    .Name = "Diem_chu"
                    .DataPropertyName = "Diem_chu"
                    .HeaderText = "Điểm chữ"
                    .Width = 50
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                grdViewDiem.Columns.Add(cols_Diem_chu)

                Dim cols_Diem_so As New DataGridViewTextBoxColumn
                With cols_Diem_so
                    .Name = "Diem_so"
                    .DataPropertyName = "Diem_so"
                    .HeaderText = "Điểm số"
                    .Width = 40
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                grdViewDiem.Columns.Add(cols_Diem_so)
            End If

            ' A combo column bound to the score-symbol table, with Ky_hieu as both value and
            ' display. A Ghi_chu value that is absent from the table raises the grid's DataError
            ' event.
            Dim cols_Ky_hieu_thi As New DataGridViewComboBoxColumn
            With cols_Ky_hieu_thi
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
            grdViewDiem.Columns.Add(cols_Ky_hieu_thi)

            Dim cols_Ghi_chu As New DataGridViewTextBoxColumn
            With cols_Ghi_chu
                .Name = "Ghi_chu_khac"
                .DataPropertyName = "Ghi_chu_khac"
                .HeaderText = "Ghi chú"
                .Width = 80
                .DefaultCellStyle.NullValue = ""
            End With
            grdViewDiem.Columns.Add(cols_Ghi_chu)

            ' Hidden carriers of per-row data: Locked and status_edit feed KhoaDuLieu, and the two
            ' formula columns feed the TBCMH context menu.
            Dim col_Locked As New DataGridViewTextBoxColumn
            With col_Locked
                .Name = "Locked"
                .DataPropertyName = "Locked"
                .HeaderText = ""
                .Visible = False
            End With
            grdViewDiem.Columns.Add(col_Locked)

            Dim col_status_edit As New DataGridViewTextBoxColumn
            With col_status_edit
                .Name = "status_edit"
                .DataPropertyName = "status_edit"
                .HeaderText = ""
                .Visible = False
            End With
            grdViewDiem.Columns.Add(col_status_edit)

            Dim cols_Cong_thuc_tinh_diem As New DataGridViewTextBoxColumn
            With cols_Cong_thuc_tinh_diem
                .Name = "Cong_thuc_tinh_diem"
                .DataPropertyName = "Cong_thuc_tinh_diem"
                .HeaderText = ""
                .Visible = False
            End With
            grdViewDiem.Columns.Add(cols_Cong_thuc_tinh_diem)

            Dim col_Du_lieu_tinh_diem As New DataGridViewTextBoxColumn
            With col_Du_lieu_tinh_diem
                .Name = "Du_lieu_tinh_diem"
                .DataPropertyName = "Du_lieu_tinh_diem"
                .HeaderText = ""
                .Visible = False
            End With
            grdViewDiem.Columns.Add(col_Du_lieu_tinh_diem)

            'Thêm context menu cho cột "TBCMH"
            AddContextMenu()

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Marks each grid row's lock state and decides whether saving is possible. A fully locked row
    ''' gets read-only exam and symbol cells and the lock image; a partly locked row freezes only
    ''' its locked exam column. Per-cell ReadOnly settings and images live on the grid rows, so this
    ''' must run again after every rebind, filter or sort. It must also run after FormatDataView,
    ''' because it looks cells up by column name.
    ''' </summary>
    Private Sub KhoaDuLieu()
        Try
            ' Lock flags that have no grid column are read through dv(i), which assumes grid row i
            ' shows view row i.
            Dim dv As DataView = grdViewDiem.DataSource
            Dim rowCount As Integer = 0
            For i As Integer = 0 To grdViewDiem.RowCount - 1
                ' A true Locked flag locks the whole row whatever the subject kind.
                If grdViewDiem.Rows(i).Cells("Locked").Value = True Then
                    rowCount += 1
                    grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True

                    ' The image cell only supplies the image; its Value is copied into the row's
                    ' imgLock cell.
                    Dim imgCell As New DataGridViewImageCell
                    imgCell.Value = My.Resources.Locked
                    imgCell.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(i).Cells("imgLock").Value = imgCell.Value
                Else
                    ' For subjects that are not theory-practical, the exam lock alone locks the
                    ' row.
                    If Not clsDiemCore.Mon_ly_thuyet_thuc_hanh And dv(i)("Locked_diem_thi") = True Then
                        rowCount += 1
                        grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                        grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                        grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True

                        Dim imgCell As New DataGridViewImageCell
                        imgCell.Value = My.Resources.Locked
                        imgCell.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdViewDiem.Rows(i).Cells("imgLock").Value = imgCell.Value
                    Else
                        ' Theory-practical rows need both exam locks to count as fully locked.
                        If clsDiemCore.Mon_ly_thuyet_thuc_hanh And dv(i)("Locked_diem_thi") = True And dv(i)("Locked_diem_thuc_hanh") = True Then
                            rowCount += 1
                            grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                            grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                            grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True

                            Dim imgCell As New DataGridViewImageCell
                            imgCell.Value = My.Resources.Locked
                            imgCell.ImageLayout = DataGridViewImageCellLayout.Normal
                            grdViewDiem.Rows(i).Cells("imgLock").Value = imgCell.Value
                        Else
                            ' For a partly locked row, the image shows edit when status_edit is
                            ' set and add otherwise.
                            If dv(i)("Locked_diem_thi") = True Then
                                grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                            End If

                            If dv(i)("Locked_diem_thuc_hanh") = True Then
                                grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                            End If

                            If grdViewDiem.Rows(i).Cells("status_edit").Value Then
                                Dim imgCell As New DataGridViewImageCell
                                imgCell.Value = My.Resources.Edit
                                imgCell.ImageLayout = DataGridViewImageCellLayout.Normal

                                grdViewDiem.Rows(i).Cells("imgLock").Value = imgCell.Value
                            Else
                                Dim imgCell As New DataGridViewImageCell
                                imgCell.Value = My.Resources.Add
                                imgCell.ImageLayout = DataGridViewImageCellLayout.Normal

                                grdViewDiem.Rows(i).Cells("imgLock").Value = imgCell.Value
                            End If
                        End If

                    End If
                End If
            Next
            ' Saving is disabled only when the view has rows and all of them are fully locked. For
            ' example, 30 rows with 30 locked disables cmdSave, while 29 locked leaves it on. An
            ' empty or unbound view leaves it enabled.
            If Not dv Is Nothing AndAlso dv.Count = rowCount And dv.Count > 0 Then
                cmdSave.Enabled = False
            Else
                cmdSave.Enabled = True
            End If
            SetQuyenTruyCap(Nothing, cmdSave, Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Spells a score in Vietnamese words by replacing each digit with its word and the decimal
    ''' point with a comma, then capitalising the first letter. Example: 7.5 becomes 7.năm after the
    ''' pass for 5, bảy.năm after the pass for 7, bảy, năm after the point, and finally Bảy, năm. An
    ''' empty string is returned as it is.
    ''' </summary>
    Public Function Diem_chu(ByVal str As String) As String
        Dim so_doc(11) As String
        so_doc(0) = "không"
        so_doc(1) = "một"
        so_doc(2) = "hai"
        so_doc(3) = "ba"
        so_doc(4) = "bốn"
        so_doc(5) = "năm"
        so_doc(6) = "sáu"
        so_doc(7) = "bảy"
        so_doc(8) = "tám"
        so_doc(9) = "chín"
        so_doc(10) = "mười"

        If str <> "" Then
            For i As Integer = 0 To 10
                ' The inserted words contain no digits, so later passes never alter earlier
                ' replacements.
                str = Replace(str, i.ToString, so_doc(i))
            Next
            str = Replace(str, ".", ", ")
            If str.Length >= 2 Then
                str = Mid$(str, 1, 1).ToUpper & Mid(str, 2)
            End If
        End If

        Return str
    End Function


    ''' <summary>
    ''' Runs before Loader is set, so the SelectedIndexChanged handlers these assignments raise
    ''' return without loading anything.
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
    ''' Offers to save when a score has changed and cmdSave is enabled, so a view whose rows are all
    ''' locked never prompts. It calls cmdSave_Click with no sender, which skips the column-choice
    ''' message. That save ends by calling cmbLan_hoc_SelectedIndexChanged, which calls this method
    ''' again, but DataChange is already false by then, so no second prompt appears.
    ''' </summary>
    Private Sub Check_DanhSachDiemThi_Thaydoi()
        If DataChange And cmdSave.Enabled Then
            If Thongbao("Bạn vừa nhập mới hoặc thay đổi điểm, bạn có muốn lưu lại không?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then cmdSave_Click(Nothing, Nothing)
        End If
        ' Cleared whatever the answer, so a declined save is dropped by the reload that every
        ' caller performs next.
        DataChange = False
    End Sub

    ''' <summary>
    ''' Attaches the TBCMH context menu, so the TBCMH column must already exist. The single
    ''' toolStripItem1 instance keeps the strip it sits on (a new one the first time).
    ''' </summary>
    Private Sub AddContextMenu()
        toolStripItem1.Text = "Công thức tính TBCHP"
        ' Reusing the strip that already owns the item keeps each column rebuild from creating
        ' another strip. The first call finds no owner and makes one.
        Dim contextMenu As ContextMenuStrip = If(TryCast(toolStripItem1.Owner, ContextMenuStrip), New ContextMenuStrip)

        'Thêm sự kiện hiện form chọn công thức cho cột "TBCMH"
        grdViewDiem.Columns("TBCMH").ContextMenuStrip = contextMenu
        grdViewDiem.Columns("TBCMH").ContextMenuStrip.Items.Add(toolStripItem1)
    End Sub

    ''' <summary>
    ''' Copies scores from dtDiemExcel into the bound view. Each sheet row is matched to a student
    ''' whose So_bao_danh_excel equals the value in the cmbCot_SBD column. Only a non-empty numeric
    ''' cell in the cmbCot_diem column is written: to Diem_thi when radThiLT is checked, otherwise
    ''' to Diem_thuc_hanh. If the sheet has several rows for one number, the last one wins.
    ''' </summary>
    Private Sub ImportDiemFromExcel()

        If dtDiemExcel.Rows.Count > 0 Then
            Dim dv As DataView = grdViewDiem.DataSource

            ' Committing first makes the RejectChanges below undo only what this import wrote, not
            ' edits made before it.
            dv.Table.AcceptChanges()
            Dim SBD_ As Integer
            Try
            For i As Integer = 0 To dtDiemExcel.Rows.Count - 1


                If dtDiemExcel.Rows(i)(cmbCot_SBD.Text).ToString <> "" Then
                    ' The SBD cell is converted to Integer here, so a non-numeric value throws
                    ' into the Catch below.
                    SBD_ = dtDiemExcel.Rows(i)(cmbCot_SBD.Text).ToString
                    ' Filtering on the number leaves the matching student as dv(0). For example, a
                    ' sheet SBD of 15 builds So_bao_danh_excel=15.
                    dv.RowFilter = "So_bao_danh_excel=" & SBD_.ToString
                Else
                    ' A blank SBD cell filters on 0, so it only reaches a student whose
                    ' So_bao_danh_excel is 0.
                    dv.RowFilter = "So_bao_danh_excel=0"
                End If
                ' A sheet row with no matching student is skipped without a message.
                If dv.Count > 0 Then
                    If dtDiemExcel.Rows(i)(cmbCot_diem.Text).ToString <> "" AndAlso IsNumeric(dtDiemExcel.Rows(i)(cmbCot_diem.Text).ToString) Then
                        If radThiLT.Checked Then
                            dv(0)("Diem_thi") = dtDiemExcel.Rows(i)(cmbCot_diem.Text)
                        Else
                            dv(0)("Diem_thuc_hanh") = dtDiemExcel.Rows(i)(cmbCot_diem.Text)
                        End If
                    End If
                End If
            Next
            Catch
                ' Any failure rolls back every value this import wrote and passes the error to
                ' cmdSave_Click, which reports it and skips the save.
                dv.Table.RejectChanges()
                Throw
            Finally
            ' The filter is always cleared, which also drops any display filter set through
            ' cmbHien_thi.
            dv.RowFilter = ""
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Sets up the grid and access rights only; no scores are loaded until a node in trvPhongThi is
    ''' selected.
    ''' </summary>
    Private Sub frmNhapDiemThi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LoadComboBox()
            SetUpDataGridView(grdViewDiem)

            SetQuyenTruyCap(Nothing, cmdSave, Nothing, Nothing)

            Loader = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the form with a gradient at a 90-degree angle between the shared colours gBgColor1 and
    ''' gBgColor2 on every repaint.
    ''' </summary>
    Private Sub frmNhapDiemThiLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim Rec As New Rectangle(0, 0, Me.Width, Me.Height)
        Using br As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(Rec, gBgColor1, gBgColor2, 90S)
            e.Graphics.FillRectangle(br, 0S, 0S, Me.Width, Me.Height)
        End Using
    End Sub

    Private Sub frmNhapDiemThiPhong_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub
    ''' <summary>
    ''' Uses the cell the mouse last entered, since the menu click itself carries no cell. It exits
    ''' when no cell has been entered or the cell is a header, where an index is -1. It paints that
    ''' cell red and passes the row's hidden formula and formula-data values to
    ''' frmCongThucTinhDiemTBCHP, which is disposed when it closes.
    ''' </summary>
    Private Sub toolStripItem1_Click(ByVal sender As Object, _
     ByVal args As System.EventArgs) Handles toolStripItem1.Click
        If Me.mouseLocation Is Nothing OrElse Me.mouseLocation.RowIndex < 0 OrElse Me.mouseLocation.ColumnIndex < 0 Then Exit Sub
        Me.grdViewDiem.Rows(Me.mouseLocation.RowIndex).Cells(Me.mouseLocation.ColumnIndex).Style.BackColor = Color.Red
        Dim congthucTinhDiem As String = Me.grdViewDiem.Rows(Me.mouseLocation.RowIndex).Cells(Me.grdViewDiem.Columns("Cong_thuc_tinh_diem").Index).Value.ToString
        Dim duLieuTinhDiem As String = Me.grdViewDiem.Rows(Me.mouseLocation.RowIndex).Cells(Me.grdViewDiem.Columns("Du_lieu_tinh_diem").Index).Value.ToString
        Using dlgCongThucTinhDiem As New frmCongThucTinhDiemTBCHP
            dlgCongThucTinhDiem.ShowDialog(congthucTinhDiem, duLieuTinhDiem)
        End Using
    End Sub

    ''' <summary>
    ''' Headers report -1 indexes here, which toolStripItem1_Click rejects.
    ''' </summary>
    Private Sub dataGridView_CellMouseEnter(ByVal sender As Object, _
        ByVal location As DataGridViewCellEventArgs) Handles grdViewDiem.CellMouseEnter
        Me.mouseLocation = location
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try

            ' The Lưu button needs both columns chosen, and its save re-applies the sheet first,
            ' so a score typed into the grid is replaced by the sheet value for any student the
            ' sheet matches. The save that Check_DanhSachDiemThi_Thaydoi asks for (no sender)
            ' stores the typed scores without the columns.
            If Not cmbCot_SBD.Text = "" And Not cmbCot_diem.Text = "" Then
                ImportDiemFromExcel()
            ElseIf sender IsNot Nothing Then
                Thongbao("Bạn phải chọn cột SBD và cột điểm !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            ' Loader gates the save, so nothing is stored before the form has finished loading.
            If Loader Then
                Dim SBD As Integer = 0
                Dim idx_diem, idx_diem_thi, idx_diem_thuc_hanh As Integer

                Dim dv As DataView = grdViewDiem.DataSource
                Dim Ma_sv As String = ""
                Dim Ho_ten As String = ""

                'Do Cap_nhat_diem_hoc_phan cũng tác động phần điểm học phần trùng với môn đang nhập nên phải gán nó ở đây và luôn luôn phải tính lại
                clsDiemCore.Cap_nhat_diem_hoc_phan = chkTinhLaiDiem.Checked

                ' Ends any edit in progress so a score still being typed reaches the view before
                ' it is read.
                BindingContext(dv).EndCurrentEdit()
                ' Row order and count follow the view, which has no filter after an import because
                ' the import has just cleared it; without one, the rows shown.
                For i As Integer = 0 To dv.Count - 1
                    ' Fresh records for each student. The push calls receive them together with
                    ' the row's idx_diem, idx_diem_thi and idx_diem_thuc_hanh values from the
                    ' view.
                    Dim clsDiem As New Diem
                    Dim clsDiemThi As New DiemThi
                    Dim clsDiemThucHanh As New DiemThucHanh

                    idx_diem = dv(i)("idx_diem")
                    idx_diem_thi = dv(i)("idx_diem_thi")
                    idx_diem_thuc_hanh = dv(i)("idx_diem_thuc_hanh")

                    clsDiem.Hoc_ky = mHoc_ky
                    clsDiem.Nam_hoc = mNam_hoc
                    clsDiem.ID_mon = mID_mon
                    clsDiem.ID_dv = gobjUser.ID_dv
                    clsDiem.ID_sv = dv(i)("ID_sv")
                    'Code này được để ở đây do phần điểm học phần cũng chịu ảnh hưởng khi sửa đổi phần thi LT và TH
                    If dv(i)("ID_dt2") > 0 Then
                        clsDiem.ID_dt = dv(i)("ID_dt2")
                    Else
                        clsDiem.ID_dt = dv(i)("ID_dt")
                    End If
                    clsDiem.UserName = gobjUser.UserName

                    clsDiemThi.Edited = True
                    clsDiemThi.Lan_hoc_thi = mLan_hoc
                    clsDiemThi.Hoc_ky_thi = mHoc_ky
                    clsDiemThi.Nam_hoc_thi = mNam_hoc
                    clsDiemThi.Lan_thi = mLan_thi

                    ' An empty cell is sent as -1, the value used here for no score. For example,
                    ' a blank practical cell still pushes a practical record with -1.
                    If dv(i)("Diem_thi").ToString = "" Then
                        clsDiemThi.Diem_thi = -1
                    Else
                        clsDiemThi.Diem_thi = dv(i)("Diem_thi")
                    End If
                    clsDiemThi.Ghi_chu = dv(i)("Ghi_chu").ToString
                    clsDiemThi.Ghi_chu_khac = dv(i)("Ghi_chu_khac").ToString
                    clsDiemThi.Hash_code = (mLan_thi.ToString & mLan_hoc.ToString & mHoc_ky.ToString & mHoc_ky.ToString & clsDiemThi.Diem_thi.ToString).GetHashCode
                    clsDiemThi.UserName = gobjUser.UserName

                    ' A theory record and a practical record are pushed for every row, whatever
                    ' the subject kind.
                    clsDiemCore.Push_DiemThiLyThuyet(idx_diem, clsDiem, idx_diem_thi, clsDiemThi)

                    clsDiemThucHanh.Edited = True
                    clsDiemThucHanh.Hoc_ky_thuc_hanh = mHoc_ky
                    clsDiemThucHanh.Nam_hoc_thuc_hanh = mNam_hoc
                    clsDiemThucHanh.Lan_thi_thuc_hanh = mLan_thi
                    If dv(i)("Diem_thuc_hanh").ToString = "" Then
                        clsDiemThucHanh.Diem_thuc_hanh = -1
                    Else
                        clsDiemThucHanh.Diem_thuc_hanh = dv(i)("Diem_thuc_hanh")
                    End If
                    clsDiemThucHanh.UserName = gobjUser.UserName

                    clsDiemCore.Push_DiemThiThucHanh(idx_diem, clsDiem, idx_diem_thuc_hanh, clsDiemThucHanh)
                Next
                ' All pushed records are written in a single call after the loop.
                clsDiemCore.Save_DiemThiLyThuyetVaThucHanh()

                DataChange = False

                Thongbao("Đã lưu điểm thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                ' Reloads the grid from storage through the attempt handler; DataChange is already
                ' false, so its save prompt is skipped.
                cmbLan_hoc_SelectedIndexChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' After a confirmation, deletes the exam and practical scores of every row in the underlying
    ''' table, including rows hidden by a filter. Rows whose score cell is empty are skipped.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If Thongbao("Chắc chắn bạn muốn xoá điểm của tất cả các sinh viên không?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                Dim dt As DataTable = grdViewDiem.DataSource.Table
                Dim ID_diem As Integer
                For i As Integer = 0 To dt.Rows.Count - 1
                    If dt.Rows(i)("Diem_thi").ToString <> "" Then
                        ' Prefixing 0 turns an empty ID into 0 and leaves a number unchanged. For
                        ' example, 125 becomes 0125, which CInt reads as 125.
                        ID_diem = CInt("0" & dt.Rows(i)("ID_diem").ToString)
                        clsDiemCore.Delete_DiemThi(ID_diem, mLan_thi, mLan_hoc, mHoc_ky, mNam_hoc, gobjUser.UserName)
                    End If

                    If dt.Rows(i)("Diem_thuc_hanh").ToString <> "" Then
                        ID_diem = CInt("0" & dt.Rows(i)("ID_diem").ToString)
                        clsDiemCore.Delete_DiemThucHanh(ID_diem, mLan_thi, mLan_hoc, mHoc_ky, mNam_hoc, gobjUser.UserName)
                    End If
                Next

                'Phải tạo đối tượng clsDiemCore với một phòng thi thì Save_DiemThiLyThuyetVaThucHanh mới có thể chạy được để cập nhật dữ liệu
                clsDiemCore = New DiemMonHoc(mID_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_thi, mID_phong_thi, 0, mdtDanhSachSinhVien)
                clsDiemCore.Cap_nhat_diem_hoc_phan = True
                clsDiemCore.Save_DiemThiLyThuyetVaThucHanh()

                ' The grid is rebound and formatted here, then reloaded once more by the attempt
                ' handler, which also reapplies the locks.
                grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThi(mLan_thi)
                FormatDataView(clsDiemCore.Load_DiemKyHieu_List())

                cmbLan_hoc_SelectedIndexChanged(Nothing, Nothing)

                Thongbao("Đã xoá điểm thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Exports the grid as shown through ExportToExcel with the given font and size. The cursor is
    ''' reset whether or not the export fails.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim clsExcel As New GarviLin.UniLibrary.ExportToExcel
            Dim rowLockIndex As String = ""

            clsExcel.ExportFromDataGridViewToExcel(grdViewDiem, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Locks the exam score of every table row that has a TBCMH value, including rows hidden by the
    ''' display filter. It then reloads through trvPhongThi_Select so KhoaDuLieu shows the new
    ''' state; that reload first offers to save unsaved changes.
    ''' </summary>
    Private Sub cmdLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim dt As DataTable = grdViewDiem.DataSource.Table
            For i As Integer = 0 To dt.Rows.Count - 1
                If dt.Rows(i)("TBCMH").ToString <> "" Then
                    clsDiemCore.Locked_DiemThi(dt.Rows(i)("ID_diem"), mLan_thi, mLan_hoc, mHoc_ky, mNam_hoc, True)
                End If
            Next
            trvPhongThi_Select()
            Thongbao("Đã khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Walks the rows the same way as cmdLock_Click but passes False to clear the lock.
    ''' </summary>
    Private Sub cmdUnLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim dt As DataTable = grdViewDiem.DataSource.Table
            For i As Integer = 0 To dt.Rows.Count - 1
                If dt.Rows(i)("TBCMH").ToString <> "" Then
                    clsDiemCore.Locked_DiemThi(dt.Rows(i)("ID_diem"), mLan_thi, mLan_hoc, mHoc_ky, mNam_hoc, False)
                End If
            Next
            trvPhongThi_Select()
            Thongbao("Đã mở khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the score-symbol catalogue as a modal dialog.
    ''' </summary>
    Private Sub cmdKy_hieu_diem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New GarviLin.Catalogue.frmDMDiemKyHieu
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Any real selection reloads the grid; a cleared selection, index -1, does nothing.
    ''' </summary>
    Private Sub cmbID_ngoai_ngu_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_ngoai_ngu.SelectedIndexChanged
        If cmbID_ngoai_ngu.SelectedIndex = -1 Then
        Else
            trvPhongThi_Select()
        End If
    End Sub

    ''' <summary>
    ''' Filters the view. Index 1 keeps rows with Hoc_lai=1. From exam attempt 2 on, index 2 keeps
    ''' rows with Thi_lai=0, and any other choice adds Thi_lai=1. For example, index 0 clears the
    ''' filter on attempt 1 but gives Thi_lai=1 on attempt 2. Locks are then reapplied and txtSo_sv
    ''' shows the filtered count.
    ''' </summary>
    Private Sub cmbHien_thi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHien_thi.SelectedIndexChanged
        Try
            If Loader And Not grdViewDiem.DataSource Is Nothing Then
                Dim dv As DataView = grdViewDiem.DataSource
                Dim Filter As String = ""

                If cmbHien_thi.SelectedIndex = 1 Then
                    Filter = "Hoc_lai=1"
                End If

                If mLan_thi >= 2 Then
                    If cmbHien_thi.SelectedIndex = 2 Then
                        Filter = "Thi_lai=0"
                    Else
                        If Filter <> "" Then
                            Filter &= "AND Thi_lai=1 "
                        Else
                            Filter = "Thi_lai=1 "
                        End If
                    End If
                End If
                dv.RowFilter = Filter

                KhoaDuLieu()

                If Not grdViewDiem.DataSource Is Nothing Then txtSo_sv.Text = grdViewDiem.DataSource.Count
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Runs when a node in trvPhongThi is chosen, once Loader is set. After offering to save, it
    ''' copies the node's context and loads the room's students when ID_phong_thi is positive, or
    ''' the whole exam's students otherwise. If there are students and a subject, it builds
    ''' clsDiemCore and binds its score list; otherwise the grid is unbound.
    ''' </summary>
    Private Sub trvPhongThi_Select() Handles trvPhongThi.TreeNodeSelected_
        Try
            If Loader Then
                Check_DanhSachDiemThi_Thaydoi()
                If (trvPhongThi.ID_thi > 0 Or trvPhongThi.ID_phong_thi > 0) Then

                    DataChange = False

                    mID_he = trvPhongThi.ID_he
                    mID_mon = trvPhongThi.ID_mon
                    mHoc_ky = trvPhongThi.Hoc_ky
                    mNam_hoc = trvPhongThi.Nam_hoc
                    ' The attempt comes from cmbLan_hoc's SelectedValue here, while
                    ' cmbLan_hoc_SelectedIndexChanged uses SelectedIndex + 1.
                    mLan_hoc = cmbLan_hoc.SelectedValue
                    mLan_thi = trvPhongThi.Lan_thi
                    mID_thi = trvPhongThi.ID_thi
                    mID_phong_thi = trvPhongThi.ID_phong_thi

                    Dim dtKyHieuDiem As New DataTable

                    Me.clsTCThi = New GarviLin.BLL.Business.TochucThi_BLL(mID_thi, False, 0)
                    If mID_phong_thi > 0 Then
                        Me.mdtDanhSachSinhVien = Me.clsTCThi.DanhSachSinhVienTheoPhongThi(mID_thi, mID_phong_thi)
                    Else
                        Me.mdtDanhSachSinhVien = Me.clsTCThi.DanhSachSinhVienTheoDotThi(mID_thi)
                    End If
                    If Me.mdtDanhSachSinhVien.Rows.Count > 0 And mID_mon > 0 Then
                        clsDiemCore = New DiemMonHoc(mID_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_thi, mID_phong_thi, 0, mdtDanhSachSinhVien)
                        Dim dv As DataView = clsDiemCore.Load_DanhSachDiemThi(mLan_thi)
                        ' The initial order is by SBD, then student code, then OrderBy; cmbOrder
                        ' later replaces it with a single key.
                        dv.Sort = "So_bao_danh, Ma_sv, OrderBy"
                        grdViewDiem.DataSource = dv
                        dtKyHieuDiem = clsDiemCore.Load_DiemKyHieu_List()

                        ' Columns are rebuilt after binding and before the filter and locks, which
                        ' look cells up by the new column names.
                        FormatDataView(dtKyHieuDiem)

                        ' Reapplies the chosen display filter. That handler runs KhoaDuLieu
                        ' itself, and the call below repeats it.
                        cmbHien_thi_SelectedIndexChanged(Nothing, Nothing)
                        KhoaDuLieu()

                        If Not grdViewDiem.DataSource Is Nothing Then txtSo_sv.Text = grdViewDiem.DataSource.Count
                    Else
                        grdViewDiem.DataSource = Nothing
                    End If

                    Me.Cursor = Cursors.Default
                    SetQuyenTruyCap(Nothing, cmdSave, Nothing, Nothing)
                Else
                    grdViewDiem.DataSource = Nothing
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Checks only Diem_thi after an edit. A non-numeric entry is cleared to DBNull with a message,
    ''' then a number outside 0 to 100 is cleared the same way. For example, 105 passes the numeric
    ''' test and is cleared by the range test, while abc is cleared by the first test and its empty
    ''' value then skips the second.
    ''' </summary>
    Private Sub grdViewDiem_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewDiem.CellEndEdit

        If e.ColumnIndex = grdViewDiem.Columns("Diem_thi").Index Then
            If grdViewDiem.CurrentCell.Value.ToString = "" OrElse IsNumeric(grdViewDiem.CurrentCell.Value) Then

            Else
                Thongbao("Bạn phải nhập điểm là số !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                grdViewDiem.CurrentCell.Value = DBNull.Value
            End If

            If grdViewDiem.CurrentCell.Value.ToString <> "" AndAlso (grdViewDiem.CurrentCell.Value < 0 Or grdViewDiem.CurrentCell.Value > 100) Then
                Thongbao("Bạn phải nhập điểm là số từ 0 đến 100 !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                grdViewDiem.CurrentCell.Value = DBNull.Value
            End If
        End If
    End Sub
    ''' <summary>
    ''' Marks unsaved changes only for Diem_thi, and only when the current cell's State equals
    ''' Selected.
    ''' </summary>
    Private Sub grdViewDiem_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewDiem.CellValueChanged
        If e.ColumnIndex = grdViewDiem.Columns("Diem_thi").Index Then
            If grdViewDiem.CurrentCell.State = DataGridViewElementStates.Selected Then
                DataChange = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Handling this event stops the grid from showing its default error dialog, for example for a
    ''' Ghi_chu value missing from the symbol list.
    ''' </summary>
    Private Sub grdViewDiem_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdViewDiem.DataError
        Try

        Catch ex As Exception
            Thongbao("Thông tin lỗi: " & ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Sorts the view by SBD (index 0), student code (1) or OrderBy (2), then reapplies the locks
    ''' to the new row order.
    ''' </summary>
    Private Sub cmbOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrder.SelectedIndexChanged
        Try
            If Loader And Not grdViewDiem.DataSource Is Nothing Then
                Dim dv As DataView = grdViewDiem.DataSource
                If Not dv Is Nothing Then
                    Select Case cmbOrder.SelectedIndex
                        Case 0
                            dv.Sort = "So_bao_danh"
                        Case 1
                            dv.Sort = "Ma_sv"
                        Case 2
                            dv.Sort = "OrderBy"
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
    ''' Reloads the current room or exam for attempt SelectedIndex + 1, so index 0 means attempt 1,
    ''' reusing the stored student list and the other context fields. It sets no sort and does not
    ''' reapply the cmbHien_thi filter, so the view comes back unfiltered, in the order
    ''' Load_DanhSachDiemThi returns.
    ''' </summary>
    Private Sub cmbLan_hoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLan_hoc.SelectedIndexChanged
        Me.Cursor = Cursors.WaitCursor
        Try
            If Loader Then
                Dim dtKyHieuDiem As DataTable
                Check_DanhSachDiemThi_Thaydoi()
                mLan_hoc = cmbLan_hoc.SelectedIndex + 1

                dtKyHieuDiem = New DataTable
                ' Before any node has been chosen the stored list is empty, so the grid is simply
                ' unbound.
                If Me.mdtDanhSachSinhVien.Rows.Count > 0 And mID_mon > 0 Then
                    clsDiemCore = New DiemMonHoc(mID_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_thi, mID_phong_thi, 0, mdtDanhSachSinhVien)
                    grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThi(mLan_thi)

                    dtKyHieuDiem = clsDiemCore.Load_DiemKyHieu_List()

                    FormatDataView(dtKyHieuDiem)
                    KhoaDuLieu()

                    If Not grdViewDiem.DataSource Is Nothing Then txtSo_sv.Text = grdViewDiem.DataSource.Count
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
    ''' Lets the user pick an .xlsx file, lists its sheets in cmbChonFile and selects the first one,
    ''' which makes cmbChonFile_SelectedIndexChanged read that sheet.
    ''' </summary>
    Private Sub cmdOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        With dlgOpenFile
            .Filter = "Tệp file Excel|*.xlsx"
            .FilterIndex = 1

        End With

        If dlgOpenFile.ShowDialog = DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            xlsFileName = dlgOpenFile.FileName
            Dim dtSheets As DataTable
            Try
                Dim clsExcel As New GarviLin.UniLibrary.ExportToExcel
                dtSheets = clsExcel.GetSheetNameTable(xlsFileName)
                FillCombo(cmbChonFile, dtSheets.DefaultView, "SheetName", "SheetName1")
                cmbChonFile.SelectedIndex = 0
                Loader = True

            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
            Me.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Reads the chosen sheet into dtDiemExcel and offers each of its column names in both
    ''' cmbCot_SBD and cmbCot_diem, so the user can choose which columns hold the SBD and the score.
    ''' Loader is off while the combos are refilled, and it is restored both on success and on
    ''' error.
    ''' </summary>
    Private Sub cmbChonFile_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbChonFile.SelectedIndexChanged
        If Not Loader Then Exit Sub

        If cmbChonFile.SelectedIndex < 0 Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        If xlsFileName.Trim <> "" Then
            Try
                Loader = False
                cmbCot_SBD.Items.Clear()
                cmbCot_diem.Items.Clear()

                Dim clsExcel As New GarviLin.UniLibrary.ExportToExcel
                ' The sheet is read by the name shown in cmbChonFile.
                dtDiemExcel = clsExcel.GetDataTable(xlsFileName, cmbChonFile.Text, 1)
                If dtDiemExcel.Columns.Count > 0 Then
                    For i As Integer = 0 To dtDiemExcel.Columns.Count - 1
                        cmbCot_SBD.Items.Add(dtDiemExcel.Columns(i).ColumnName)
                        cmbCot_diem.Items.Add(dtDiemExcel.Columns(i).ColumnName)
                        dtDiemExcel.Columns(i).ReadOnly = False
                    Next
                End If
                Loader = True
            Catch ex As Exception
                Loader = True

                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        End If
        Me.Cursor = Cursors.Default
    End Sub


End Class

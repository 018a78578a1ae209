' Lets a user pick a credit class from the tree, load its exam scores into grdViewDiem, copy
' theory or practical scores from a chosen Excel sheet into that grid by student code, and save
' them back. Selecting a class, or changing the study or exam attempt, rebuilds or reuses
' clsDiemCore and reloads the score view. A full reload then rebuilds the columns in
' FormatDataView and reapplies the display filter, the sort order and the per-row locks in
' KhoaDuLieu, in that order. The Loader flag gates the change handlers so that combo refills made
' in code do not start reloads. DataChange tracks unsaved edits so Check_DanhSachDiemThi_Thaydoi
' can offer a save before any reload replaces the list. Opening a workbook fills the sheet combo,
' and picking a sheet loads it into dtDiemExcel and lists its columns for the code and score
' choices that ImportDiemFromExcel and cmdSave_Click depend on.
Imports GarviLin.BLL.Business
Imports GarviLin.MarkCore.Entity
Imports GarviLin.MarkCore.Business
Public Class FrmNhapDiemThiLopTinChiImportExcel
    Inherits System.Windows.Forms.Form

#Region "Khai bao bien chung trong form"
    ''' <summary>
    ''' Score engine for the loaded class. It starts as a parameterless instance so LoadComboBox can
    ''' read the retake count, and is replaced by a new DiemMonHoc whenever a class or a study
    ''' attempt is loaded. Its QuyChe settings and subject flags decide which columns FormatDataView
    ''' shows and which locks KhoaDuLieu and the import apply.
    ''' </summary>
    Private clsDiemCore As New DiemMonHoc
    ''' <summary>
    ''' Gate for the change handlers: while False, the combo handlers do nothing, so fills made in
    ''' code do not start reloads. It becomes True at the end of form load and after a workbook is
    ''' opened. It is dropped to False only briefly, while the exam-attempt list or the Excel column
    ''' lists are refilled.
    ''' </summary>
    Private Loader As Boolean = False
    ''' <summary>
    ''' Path of the workbook chosen in cmdOpen_Click; cmbChonFile_SelectedIndexChanged reads no
    ''' sheet while it is blank.
    ''' </summary>
    Private xlsFileName As String = ""
    ''' <summary>
    ''' Rows of the selected sheet. Its column names fill cmbCot_SBD and cmbCot_diem, and
    ''' ImportDiemFromExcel reads each cell by the names chosen there.
    ''' </summary>
    Private dtDiemExcel As DataTable
    ''' <summary>
    ''' Class keys copied from the tree node in trvLopTinChi_Select and passed to every new
    ''' DiemMonHoc, so a reload for another attempt keeps the same class.
    ''' </summary>
    Private mID_he As Integer = 0
    Private mHoc_ky As Integer = 0
    Private mNam_hoc As String = ""
    ''' <summary>
    ''' Exam and study attempt numbers are 1-based: each is the selected combo index plus one, so
    ''' index 0 means attempt 1.
    ''' </summary>
    Private mLan_thi As Integer = 1
    Private mLan_hoc As Integer = 1
    Private mID_mon_tc As Integer = 0
    Private mID_lop_tc As Integer = 0
    Private mID_mon As Integer = 0
    Private mTen_mon As String = ""
    Private mTen_lop_tc As String = ""
    ''' <summary>
    ''' Loads the student list of the selected class; the result is kept in mdtDanhSachSinhVien for
    ''' later reloads.
    ''' </summary>
    Private clsLopTC As DanhSachLopTinChi_BLL
    ''' <summary>
    ''' Set by any committed cell value in the grid and cleared after a save or after the
    ''' unsaved-change prompt. Together with an enabled Lưu button it decides whether that prompt
    ''' appears before a reload.
    ''' </summary>
    Private DataChange As Boolean = False
    Private dtMon As DataTable
    ''' <summary>
    ''' Last cell the pointer entered, recorded by grdViewDiem_CellMouseEnter. The TBCMH context
    ''' menu uses it to find the row that was right-clicked.
    ''' </summary>
    Private mouseLocation As DataGridViewCellEventArgs
    ''' <summary>
    ''' Single menu item shared by every rebuild of the TBCMH column; WithEvents ties its click to
    ''' toolStripItem1_Click once for the life of the form.
    ''' </summary>
    Private WithEvents toolStripItem1 As New ToolStripMenuItem
    ''' <summary>
    ''' Student list of the selected class. An empty list, or a zero subject id, stops
    ''' cmbLan_hoc_SelectedIndexChanged from building a score list.
    ''' </summary>
    Private mdtDanhSachSinhVien As New DataTable
    ''' <summary>
    ''' Upper bound for a typed exam score: grdViewDiem_CellEndEdit accepts values from 0 up to this
    ''' number.
    ''' </summary>
    Private Thang_nhap_diem As Integer = 10
    Private Don_vi_su_dung As String = ""
#End Region
    '-------------------------------------------------------------------
    ' Mục đích: Load dữ liệu cho các comboBox
    '-------------------------------------------------------------------
    Private Sub LoadComboBox()
        ' Fills the attempt combos only when they have no value yet, then resets study attempt,
        ' display filter and sort order to their first entries. The exam-attempt list gets
        ' So_lan_thi_lai + 1 entries, the first sitting plus each retake: with one retake allowed
        ' there are two. Form load runs this while Loader is still False, so these index changes
        ' start no reload. Any exception is swallowed, so a failing rule lookup leaves the combos
        ' as they were.
        Try
            If cmbLan_thi.SelectedValue Is Nothing Then
                Add_LanThi(cmbLan_thi, clsDiemCore.QuyChe.So_lan_thi_lai + 1)
            End If
            If cmbLan_hoc.SelectedValue Is Nothing Then
                Add_Lanhoc(cmbLan_hoc)
            End If
            cmbLan_hoc.SelectedIndex = 0
            cmbHienThi.SelectedIndex = 0
            cmbOrder.SelectedIndex = 0
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Copies one score per Excel row into the grid's DataView. Each row is matched to a student
    ''' through the column named in cmbCot_SBD, and the score is read from the column named in
    ''' cmbCot_diem; radThiLT decides whether Diem_thi or Diem_thuc_hanh is written. Nothing is
    ''' stored here: cmdSave_Click runs this first and then saves the rows of the view.
    ''' </summary>
    Private Sub ImportDiemFromExcel()
        If dtDiemExcel.Rows.Count > 0 Then
            Dim dv As DataView
            Dim intLoop As Integer
            ' The grid's source must be a DataView. Matching and writing both go through it, so
            ' the grid shows the imported values as soon as they are set.
            dv = grdViewDiem.DataSource
            ' AcceptChanges marks every row Unchanged and makes its current values the originals
            ' before the filter is moved from row to row.
            dv.Table.AcceptChanges()
            For intLoop = 0 To dtDiemExcel.Rows.Count - 1
                ' The student code goes into a RowFilter expression, so each single quote is
                ' doubled to keep the literal closed: a code AB'12 becomes Ma_sv='AB''12'. A blank
                ' code filters on an empty Ma_sv instead.
                If dtDiemExcel.Rows(intLoop)(cmbCot_SBD.Text).ToString <> "" Then
                    dv.RowFilter = "Ma_sv='" & dtDiemExcel.Rows(intLoop)(cmbCot_SBD.Text).ToString.Replace("'", "''") & "'"
                Else : dv.RowFilter = "Ma_sv=''"
                End If
                ' Only dv(0), the first match in the view's current sort order, is written. A code
                ' that matches no row leaves the grid unchanged for that Excel row.
                If dv.Count > 0 Then
                    ' Only non-empty numeric cells are taken. The 0 to Thang_nhap_diem range
                    ' checked in grdViewDiem_CellEndEdit does not apply here, because the value
                    ' goes straight into the DataView row. Rows and scores locked as in
                    ' KhoaDuLieu are skipped.
                    If dtDiemExcel.Rows(intLoop)(cmbCot_diem.Text).ToString <> "" AndAlso IsNumeric(dtDiemExcel.Rows(intLoop)(cmbCot_diem.Text).ToString) Then
                        ' A row with a whole-row Locked flag or a locked theory score keeps its
                        ' stored theory score; LaDaKhoa treats blank flags as unlocked.
                        If radThiLT.Checked Then
                            If Not (LaDaKhoa(dv(0)("Locked")) OrElse LaDaKhoa(dv(0)("Locked_diem_thi"))) Then
                                dv(0)("Diem_thi") = dtDiemExcel.Rows(intLoop)(cmbCot_diem.Text)
                            End If
                        Else
                            ' For a practical score, a locked theory score also blocks the write
                            ' unless the subject has both theory and practical parts. This matches
                            ' the whole-row lock that KhoaDuLieu applies to such subjects.
                            If Not (LaDaKhoa(dv(0)("Locked")) OrElse LaDaKhoa(dv(0)("Locked_diem_thuc_hanh")) _
                                OrElse (Not clsDiemCore.Mon_ly_thuyet_thuc_hanh AndAlso LaDaKhoa(dv(0)("Locked_diem_thi")))) Then
                                dv(0)("Diem_thuc_hanh") = dtDiemExcel.Rows(intLoop)(cmbCot_diem.Text)
                            End If
                        End If
                    End If
                End If
            Next
            ' Clearing the filter leaves the view showing every row, so the cmbHienThi filter is
            ' gone until that handler runs again. cmdSave_Click relies on this to save every row
            ' after an import.
            dv.RowFilter = ""
        End If
    End Sub

    ''' <summary>
    ''' Reads a lock flag: Nothing, DBNull and an empty string all count as unlocked. Any other
    ''' value goes through CBool, so True, "True" or a nonzero number lock, while 0 or "False" do
    ''' not. A string that is neither boolean nor numeric makes CBool throw.
    ''' </summary>
    Private Function LaDaKhoa(ByVal value As Object) As Boolean
        Return value IsNot Nothing AndAlso Not IsDBNull(value) AndAlso value.ToString <> "" AndAlso CBool(value)
    End Function

    '-------------------------------------------------------------------
    ' Mục đích: Hiển thị dữ liệu cho lưới và format lưới
    '-------------------------------------------------------------------
    Private Sub FormatDataView(ByVal dtKyHieuDiem As DataTable)

        Dim COL_imgLocked As DataGridViewImageColumn
        Dim COL_MaSinhVien, COL_HoTen, COL_ngay_sinh, COL_KhongDuDKThi As DataGridViewTextBoxColumn
        Dim COL_TBCBP, COL_Diem_Thuc_hanh, COL_Diem_thi, COL_DTB_Diem_thi, COL_TBCMH, COL_Diem_chu, COL_Diem_so As DataGridViewTextBoxColumn
        Dim COL_Ghi_chu As DataGridViewComboBoxColumn
        Dim COL_Ghi_chu_khac, COL_Locked, COL_status_edit, COL_Cong_thuc_tinh_diem, COL_Du_lieu_tinh_diem As DataGridViewTextBoxColumn
        Dim COL_Thanh_Phan As DataGridViewTextBoxColumn
        'Khai bao bien
        Dim Nhom_Thanh_Phan_DTDG As Integer = -1
        ' Rebuilds every grid column from scratch on each load, so the columns follow the current
        ' subject and grading rules. Bound columns take their DataPropertyName from the score
        ' list's field names. KhoaDuLieu, AddContextMenu and toolStripItem1_Click look columns up
        ' by name, so they must run after this method for the current data.
        Try
            'Khai bao cac cot cho Gridview
            grdViewDiem.AllowUserToOrderColumns = True
            grdViewDiem.Columns.Clear()

            ' Unbound image column; KhoaDuLieu fills each of its cells with a lock, edit or add
            ' icon.
            COL_imgLocked = New DataGridViewImageColumn
            With COL_imgLocked
                .Name = "imgLock"
                .HeaderText = "Khóa"
                .Width = 45
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(COL_imgLocked)

            COL_MaSinhVien = New DataGridViewTextBoxColumn
            With COL_MaSinhVien
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã sinh viên"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(COL_MaSinhVien)

            COL_HoTen = New DataGridViewTextBoxColumn
            With COL_HoTen
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 150
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(COL_HoTen)

            COL_ngay_sinh = New DataGridViewTextBoxColumn
            With COL_ngay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(COL_ngay_sinh)

            COL_KhongDuDKThi = New DataGridViewTextBoxColumn
            With COL_KhongDuDKThi
                .Name = "KhongDuDKThi"
                .DataPropertyName = "KhongDuDKThi"
                .HeaderText = "K.đủ đk thi"
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(COL_KhongDuDKThi)

            Dim Ty_le_Nhom_thanh_phan As Integer = 0
            ' Adds one read-only column for each checked grading component, named TP plus the
            ' component id so it binds to the matching field of the score list. Unchecked
            ' components get no column.
            For intLoop As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                If clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(intLoop).Checked Then
                    'khai bao cac cot thanh phan diem
                    COL_Thanh_Phan = New DataGridViewTextBoxColumn
                    With clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(intLoop)
                        COL_Thanh_Phan.Name = "TP" & .ID_thanh_phan.ToString
                        COL_Thanh_Phan.DataPropertyName = "TP" & .ID_thanh_phan.ToString
                        ' With Tinh_theo_ty_le_thanh_phan = 0 the header shows the group weight;
                        ' otherwise it shows the component's own weight. When the subject has a
                        ' TBCHP formula string, the header is the symbol alone. For symbol KT1
                        ' with weight 30 the header reads KT1 (30).
                        If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                            'Nếu quy chế tính điểm theo tỷ lệ nhóm insert vào tiêu đề cột điểm tỷ lệ nhóm
                            If clsDiemCore.Cong_thuc_tinh_diem_TBCHP <> "" Then
                                COL_Thanh_Phan.HeaderText = .Ky_hieu
                            Else
                                COL_Thanh_Phan.HeaderText = .Ky_hieu & " (" & .Ty_le_nhom.ToString & ")"
                            End If

                            If .Thuc_hanh = False Then
                                'cộng dồn số đầu điểm đánh giá theo ty lệ nhóm
                                If Nhom_Thanh_Phan_DTDG <> .Nhom_thanh_phan Then
                                    Ty_le_Nhom_thanh_phan = Ty_le_Nhom_thanh_phan + .Ty_le_nhom
                                End If
                                Nhom_Thanh_Phan_DTDG = .Nhom_thanh_phan
                                COL_Thanh_Phan.ToolTipText = .Ten_thanh_phan
                            Else
                                If .Thuc_hanh And clsDiemCore.Mon_ly_thuyet_thuc_hanh = False Then
                                    'nếu là điểm thi thực hành
                                    If Nhom_Thanh_Phan_DTDG <> .Nhom_thanh_phan Then
                                        Ty_le_Nhom_thanh_phan = Ty_le_Nhom_thanh_phan + .Ty_le_nhom
                                    End If
                                    Nhom_Thanh_Phan_DTDG = .Nhom_thanh_phan
                                    COL_Thanh_Phan.ToolTipText = .Ten_thanh_phan
                                Else
                                    COL_Thanh_Phan.ToolTipText = .Ten_thanh_phan
                                End If
                            End If
                        Else
                            If Me.clsDiemCore.Cong_thuc_tinh_diem_TBCHP <> "" Then
                                COL_Thanh_Phan.HeaderText = .Ky_hieu
                            Else
                                COL_Thanh_Phan.HeaderText = .Ky_hieu & " (" & .Ty_le.ToString & ")"
                            End If

                            If .Thuc_hanh = False Then
                                Ty_le_Nhom_thanh_phan = Ty_le_Nhom_thanh_phan + .Ty_le
                            End If
                        End If
                        COL_Thanh_Phan.ToolTipText = .Ten_thanh_phan
                        COL_Thanh_Phan.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                        COL_Thanh_Phan.Width = 40
                        ' N plus the rounding digits sets the display precision: with
                        ' ThanhPhan_lam_tron = 1 the format is N1, so 7.26 shows as 7.3.
                        COL_Thanh_Phan.DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.ThanhPhan_lam_tron.ToString
                        COL_Thanh_Phan.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        COL_Thanh_Phan.DefaultCellStyle.NullValue = ""
                        COL_Thanh_Phan.ReadOnly = True
                    End With
                    grdViewDiem.Columns.Add(COL_Thanh_Phan)
                End If
            Next

            'khai bao cac cot TBC Chuyen De
            COL_TBCBP = New DataGridViewTextBoxColumn
            With COL_TBCBP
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
                ' This second test sets the final visibility. TBCBP is hidden for a practical-only
                ' subject, when weights are by group (Tinh_theo_ty_le_thanh_phan = 0), or for a
                ' theory-and-practical subject whose rules set Tinh_TBC_diem_thi_LT_TH = 0.
                ' Otherwise it is shown.
                If clsDiemCore.Mon_thuc_hanh = True Or clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 _
                    Or (clsDiemCore.Mon_ly_thuyet_thuc_hanh And clsDiemCore.QuyChe.Tinh_TBC_diem_thi_LT_TH = 0) Then
                    .Visible = False
                Else
                    .Visible = True
                End If
                .ReadOnly = True
            End With
            ' For the one unit value tested here, the column is hidden whatever the rules say.
            If clsDiemCore.Don_vi_su_dung = "PELVILIO" Then
                COL_TBCBP.Visible = False
            End If
            grdViewDiem.Columns.Add(COL_TBCBP)

            'Khai bao cot Diem_thuc_hanh
            COL_Diem_Thuc_hanh = New DataGridViewTextBoxColumn
            ' The practical exam column is editable and is shown only for subjects with both
            ' theory and practical parts.
            With COL_Diem_Thuc_hanh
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
            grdViewDiem.Columns.Add(COL_Diem_Thuc_hanh)

            'Khai bao cot Diem_thi
            COL_Diem_thi = New DataGridViewTextBoxColumn
            ' No ReadOnly is set for Diem_thi, so its cells can be edited unless KhoaDuLieu locks
            ' them. It is labelled Thi LT beside the practical column, hidden for a practical-only
            ' subject, and labelled Thi otherwise.
            With COL_Diem_thi
                .Name = "Diem_thi"
                .DataPropertyName = "Diem_thi"
                If clsDiemCore.Mon_ly_thuyet_thuc_hanh Then
                    .HeaderText = "Thi LT"
                ElseIf clsDiemCore.Mon_thuc_hanh Then
                    .Visible = False
                Else
                    .HeaderText = "Thi"
                    .Visible = True
                End If
                .Width = 50
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.Thi_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
            End With
            grdViewDiem.Columns.Add(COL_Diem_thi)


            'khai bao cot điểm TB diem thi
            COL_DTB_Diem_thi = New DataGridViewTextBoxColumn
            With COL_DTB_Diem_thi
                .Name = "TB_diem_thi"
                .DataPropertyName = "TB_diem_thi"
                .HeaderText = "TB điểm thi"
                .Width = 60
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCBP_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                ' TB_diem_thi is shown only for a theory-and-practical subject whose rules average
                ' the two exam scores (Tinh_TBC_diem_thi_LT_TH = 1).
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
            grdViewDiem.Columns.Add(COL_DTB_Diem_thi)

            'khai bao cot TBCMH
            COL_TBCMH = New DataGridViewTextBoxColumn
            With COL_TBCMH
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
            grdViewDiem.Columns.Add(COL_TBCMH)

            ' The letter and point grade columns are added only under the three rule sets tested
            ' here; under any other rule set the grid has no Diem_chu or Diem_so column.
            If clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81 Then
                'Khai bao cot điểm TBCMH Chữ
                COL_Diem_chu = New DataGridViewTextBoxColumn
                With COL_Diem_chu
                    .Name = "Diem_chu"
                    .DataPropertyName = "Diem_chu"
                    .HeaderText = "Điểm chữ"
                    .Width = 50
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                grdViewDiem.Columns.Add(COL_Diem_chu)

                'Khai bao cot điểm số
                COL_Diem_so = New DataGridViewTextBoxColumn
                With COL_Diem_so
                    .Name = "Diem_so"
                    .DataPropertyName = "Diem_so"
                    .HeaderText = "Điểm số"
                    .Width = 40
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                grdViewDiem.Columns.Add(COL_Diem_so)
            End If
            ' The exam-symbol column is a combo bound to dtKyHieuDiem by Ky_hieu. A stored Ghi_chu
            ' value that is missing from that list raises the grid's DataError event.
            COL_Ghi_chu = New DataGridViewComboBoxColumn
            With COL_Ghi_chu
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
            grdViewDiem.Columns.Add(COL_Ghi_chu)

            'Khai bao cot ghi chu khac
            COL_Ghi_chu_khac = New DataGridViewTextBoxColumn
            With COL_Ghi_chu_khac
                .Name = "Ghi_chu_khac"
                .DataPropertyName = "Ghi_chu_khac"
                .HeaderText = "Ghi chú"
                .Width = 80
                .DefaultCellStyle.NullValue = ""
            End With
            grdViewDiem.Columns.Add(COL_Ghi_chu_khac)

            ' The hidden columns carry each row's lock flag, edit status and formula inputs;
            ' KhoaDuLieu and toolStripItem1_Click read them by column name.
            COL_Locked = New DataGridViewTextBoxColumn
            With COL_Locked
                .Name = "Locked"
                .DataPropertyName = "Locked"
                .HeaderText = ""
                .Visible = False
            End With
            grdViewDiem.Columns.Add(COL_Locked)

            COL_status_edit = New DataGridViewTextBoxColumn
            With COL_status_edit
                .Name = "status_edit"
                .DataPropertyName = "status_edit"
                .HeaderText = ""
                .Visible = False
            End With
            grdViewDiem.Columns.Add(COL_status_edit)

            COL_Cong_thuc_tinh_diem = New DataGridViewTextBoxColumn
            With COL_Cong_thuc_tinh_diem
                .Name = "Cong_thuc_tinh_diem"
                .DataPropertyName = "Cong_thuc_tinh_diem"
                .HeaderText = ""
                .Visible = False
            End With
            grdViewDiem.Columns.Add(COL_Cong_thuc_tinh_diem)


            COL_Du_lieu_tinh_diem = New DataGridViewTextBoxColumn
            With COL_Du_lieu_tinh_diem
                .Name = "Du_lieu_tinh_diem"
                .DataPropertyName = "Du_lieu_tinh_diem"
                .HeaderText = ""
                .Visible = False
            End With
            grdViewDiem.Columns.Add(COL_Du_lieu_tinh_diem)

            ' Called last, once the TBCMH column exists, since AddContextMenu looks that column up
            ' by name.
            AddContextMenu()
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    '------------------------------------------------------------------
    '------------------------------------------------------------------
    'Khoa du lieu tren gridview
    Private Sub KhoaDuLieu()
        Dim dt As DataView
        Dim i, nCount_imgLock As Integer
        Dim Img_Locked As DataGridViewImageCell
        Dim Img_Add As DataGridViewImageCell
        Dim Img_Edit As DataGridViewImageCell
        Try
            ' Walks the grid rows and the bound DataView side by side with the same index i, so
            ' row i of the grid must show row i of the view. Per-cell ReadOnly settings and icons
            ' belong to grid rows, not data rows, which is why this runs again after every filter
            ' or sort change.
            dt = CType(grdViewDiem.DataSource, DataView)
            nCount_imgLock = 0
            For i = 0 To grdViewDiem.RowCount - 1
                ' A whole-row lock makes both score cells and the exam symbol read-only and shows
                ' the lock icon; the row also counts toward the all-locked test for the Save
                ' button.
                If grdViewDiem.Rows(i).Cells("Locked").Value = True Then
                    nCount_imgLock = nCount_imgLock + 1
                    grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True
                    Img_Locked = New DataGridViewImageCell
                    Img_Locked.Value = My.Resources.Locked
                    Img_Locked.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(i).Cells("imgLock").Value = Img_Locked.Value
                ElseIf Not clsDiemCore.Mon_ly_thuyet_thuc_hanh And dt(i)("Locked_diem_thi") = True Then
                    nCount_imgLock = nCount_imgLock + 1
                    grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True
                    Img_Locked = New DataGridViewImageCell
                    Img_Locked.Value = My.Resources.Locked
                    Img_Locked.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(i).Cells("imgLock").Value = Img_Locked.Value
                ElseIf clsDiemCore.Mon_ly_thuyet_thuc_hanh And dt(i)("Locked_diem_thi") = True And dt(i)("Locked_diem_thuc_hanh") = True Then
                    nCount_imgLock = nCount_imgLock + 1
                    grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True
                    Img_Locked = New DataGridViewImageCell
                    Img_Locked.Value = My.Resources.Locked
                    Img_Locked.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(i).Cells("imgLock").Value = Img_Locked.Value
                Else
                    ' An unlocked row can still have one score cell made read-only by its own
                    ' flag.
                    If dt(i)("Locked_diem_thi") = True Then
                        grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    End If
                    If dt(i)("Locked_diem_thuc_hanh") = True Then
                        grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    End If
                    ' Unlocked rows show the edit icon when status_edit is set, and the add icon
                    ' otherwise.
                    If grdViewDiem.Rows(i).Cells("status_edit").Value Then
                        Img_Edit = New DataGridViewImageCell
                        Img_Edit.Value = My.Resources.Edit
                        Img_Edit.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdViewDiem.Rows(i).Cells("imgLock").Value = Img_Edit.Value
                    Else
                        Img_Add = New DataGridViewImageCell
                        Img_Add.Value = My.Resources.Add
                        Img_Add.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdViewDiem.Rows(i).Cells("imgLock").Value = Img_Add.Value
                    End If
                End If
            Next
            ' Save is disabled only when the view has rows and every one of them was counted as
            ' locked: with 25 rows shown and 25 locked it is off, and with 0 rows or 24 locked it
            ' is on. The count covers only the rows the current filter shows. SetQuyenTruyCap
            ' receives the button afterwards.
            If Not dt Is Nothing AndAlso dt.Count = nCount_imgLock And dt.Count > 0 Then
                cmdSave.Enabled = False
            Else
                cmdSave.Enabled = True
            End If
            Call SetQuyenTruyCap(Nothing, cmdSave, Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets only the per-cell ReadOnly for locked theory or practical scores, testing each flag's
    ''' text first so a blank flag counts as unlocked. It does not change icons or the Save button.
    ''' </summary>
    Private Sub KhoaDuLieu_DiemThi_DiemThucHanh()
        Dim dt As DataView
        Dim nLoop As Integer
        Try
            dt = grdViewDiem.DataSource

            For nLoop = 0 To grdViewDiem.RowCount - 1
                If dt(nLoop)("Locked_diem_thi").ToString <> "" AndAlso dt(nLoop)("Locked_diem_thi") = True Then
                    grdViewDiem.Rows(nLoop).Cells("Diem_thi").ReadOnly = True
                End If
                If dt(nLoop)("Locked_diem_thuc_hanh").ToString <> "" AndAlso dt(nLoop)("Locked_diem_thuc_hanh") = True Then
                    grdViewDiem.Rows(nLoop).Cells("Diem_thuc_hanh").ReadOnly = True
                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    'Them menu Cong thuc tinh TBCHP vao Context Menu cot TBCMH
    Private Sub AddContextMenu()
        ' Attaches the shared menu item to the TBCMH column of the freshly rebuilt grid.
        toolStripItem1.Text = "Công thức tính TBCHP"

        ' On the first call the item has no Owner, so TryCast yields Nothing and a new strip is
        ' created.
        Dim contextMenu1 As ContextMenuStrip = If(TryCast(toolStripItem1.Owner, ContextMenuStrip), New ContextMenuStrip()) ' the strip of the last rebuild is reused
        grdViewDiem.Columns("TBCMH").ContextMenuStrip = contextMenu1
        grdViewDiem.Columns("TBCMH").ContextMenuStrip.Items.Add(toolStripItem1)

    End Sub
    Private Sub toolStripItem1_Click(ByVal sender As Object, ByVal args As EventArgs) Handles toolStripItem1.Click
        ' The row comes from mouseLocation, the last cell the pointer entered, and not from the
        ' current cell. A header has a negative index, and with no recorded cell the click is
        ' ignored.
        If mouseLocation Is Nothing OrElse mouseLocation.RowIndex < 0 OrElse mouseLocation.ColumnIndex < 0 Then Exit Sub
        ' Only this cell's own style is changed to red, marking the cell whose formula was opened.
        grdViewDiem.Rows(mouseLocation.RowIndex).Cells(mouseLocation.ColumnIndex).Style.BackColor = Color.Red

        ' The formula and its input data for the row are read from the hidden columns added by
        ' FormatDataView and handed to the formula dialog.
        Dim Cong_thuc_tinh_diem As String = grdViewDiem.Rows(mouseLocation.RowIndex).Cells(grdViewDiem.Columns("Cong_thuc_tinh_diem").Index).Value.ToString
        Dim Du_lieu_tinh_diem As String = grdViewDiem.Rows(mouseLocation.RowIndex).Cells(grdViewDiem.Columns("Du_lieu_tinh_diem").Index).Value.ToString
        Dim insert_cong_thuc As New frmCongThucTinhDiemTBCHP
        insert_cong_thuc.ShowDialog(Cong_thuc_tinh_diem, Du_lieu_tinh_diem)
    End Sub
    ''' <summary>
    ''' Records every cell the pointer enters, so right-clicking a TBCMH cell leaves its position
    ''' here for the menu handler.
    ''' </summary>
    Private Sub grdViewDiem_CellMouseEnter(ByVal sender As Object, ByVal location As DataGridViewCellEventArgs) Handles grdViewDiem.CellMouseEnter
        mouseLocation = location
    End Sub

    'Check dữ liệu đổi
    Private Sub Check_DanhSachDiemThi_Thaydoi()
        ' Asks to save only when there are unsaved edits and the Lưu button is enabled, so a list
        ' whose rows are all locked never prompts.
        If DataChange And cmdSave.Enabled Then
            If Thongbao("Bạn vừa nhập mới hoặc thay đổi điểm, bạn có muốn lưu lại không?", MsgBoxStyle.YesNo, "Thông báo") = MsgBoxResult.Yes Then
                ' cmdSave_Click clears DataChange before it reloads through
                ' cmbLan_hoc_SelectedIndexChanged, which calls back into this method, so the
                ' prompt is not shown twice. With no Excel columns chosen, the typed scores are
                ' saved without an import.
                cmdSave_Click(Nothing, Nothing)
            End If
        End If
        ' Cleared whatever the answer, so declining discards the pending-change mark and the
        ' reload that follows drops those edits.
        DataChange = False
    End Sub
    '------------------------------------------------------------------
    ' Mục đích: Load dữ liệu khi vào form
    '------------------------------------------------------------------
    Private Sub frmNhapDiemThiPhongImportExcel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LoadComboBox()
            SetUpDataGridView(grdViewDiem)
            SetQuyenTruyCap(Nothing, cmdSave, Nothing, Nothing)
            cmbHienThi.SelectedIndex = 0
            ' Loader turns True only after the combos and grid are set up, so the index changes
            ' made above do not run their reload handlers.
            Loader = True
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    '------------------------------------------------------------------
    ' Mục đích: Tô màu nền và viền form
    '------------------------------------------------------------------
    Private Sub frmNhapDiemThiLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Fills the form with a vertical gradient from gBgColor1 to gBgColor2: the 90 degree angle
        ' runs it from top to bottom, and Using disposes the brush after each paint.
        Dim bounds As New Rectangle(0, 0, Me.Width, Me.Height)
        Using Pen1 As New Drawing2D.LinearGradientBrush(bounds, gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(Pen1, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub

    '------------------------------------------------------------------
    ' Mục đích: Thực hiện khi nút save click
    '------------------------------------------------------------------
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim dv As DataView
        Dim intLoop, idx_diem, idx_diem_thi, idx_diem_thuc_hanh As Integer
        Dim KeyDiem, MaSV As String
        Try

            ' The Lưu button needs both column combos set, even when scores were typed by hand,
            ' since its save starts with an import. The save that Check_DanhSachDiemThi_Thaydoi
            ' asks for (no sender) stores the typed scores without them.
            If cmbCot_SBD.Text <> "" And cmbCot_diem.Text <> "" Then
                'Import dữ liệu từ excel vào datatable đề thi
                ImportDiemFromExcel()
            ElseIf sender IsNot Nothing Then
                Thongbao("Bạn phải chọn cột Mã sinh viên và cột điểm !", MsgBoxStyle.Information, "Thông báo")
                Exit Sub
            End If

            ' The import, if any, has already run when this check is made, so with Loader False
            ' the grid holds imported values that are not saved.
            If Loader Then
                intLoop = 0 : dv = grdViewDiem.DataSource : KeyDiem = "" : MaSV = ""
                clsDiemCore.Cap_nhat_diem_hoc_phan = chkTinhLaiDiem.Checked
                ' Commits the edit in progress so that a score typed but not yet left is included
                ' in the loop.
                Me.BindingContext(dv.Table).EndCurrentEdit()
                ' An import has just set RowFilter to "", so this loop covers every row of the
                ' class, not only the rows cmbHienThi was showing; without one, the rows shown.
                For intLoop = 0 To dv.Count - 1
                    ' Each row builds a fresh Diem, DiemThi and DiemThucHanh. Both score objects
                    ' are queued in clsDiemCore under the row's idx values, and nothing reaches
                    ' storage until Save_DiemThiLyThuyetVaThucHanh runs once after the loop.
                    Dim objDiem As New Diem
                    Dim objDiemThi As New DiemThi
                    Dim objDiemThucHanh As New DiemThucHanh
                    ' The idx values come from the loaded list and are handed unchanged to both
                    ' push calls for this row.
                    idx_diem = dv(intLoop)("idx_diem")
                    idx_diem_thi = dv(intLoop)("idx_diem_thi")
                    idx_diem_thuc_hanh = dv(intLoop)("idx_diem_thuc_hanh")
                    objDiem.Hoc_ky = mHoc_ky
                    objDiem.Nam_hoc = mNam_hoc
                    objDiem.ID_mon = mID_mon
                    objDiem.ID_dv = gobjUser.ID_dv
                    objDiem.ID_sv = dv(intLoop)("ID_sv")

                    ' ID_dt2 is taken when it is above 0; otherwise the row's ID_dt is used.
                    If dv(intLoop)("ID_dt2") > 0 Then
                        objDiem.ID_dt = dv(intLoop)("ID_dt2")
                    Else
                        objDiem.ID_dt = dv(intLoop)("ID_dt")
                    End If
                    objDiem.UserName = gobjUser.UserName

                    ' Every row is marked Edited, whether or not its values changed.
                    objDiemThi.Edited = True
                    objDiemThi.Lan_hoc_thi = mLan_hoc
                    objDiemThi.Hoc_ky_thi = mHoc_ky
                    objDiemThi.Nam_hoc_thi = mNam_hoc
                    objDiemThi.Lan_thi = mLan_thi

                    ' A blank score is sent as -1; the practical score below follows the same
                    ' rule.
                    If CStr(dv(intLoop)("Diem_thi").ToString) = "" Then
                        objDiemThi.Diem_thi = -1
                    Else : objDiemThi.Diem_thi = dv(intLoop)("Diem_thi")
                    End If
                    objDiemThi.Ghi_chu = dv(intLoop)("Ghi_chu").ToString
                    objDiemThi.Ghi_chu_khac = dv(intLoop)("Ghi_chu_khac").ToString

                    ' The hash is taken from a plain string concatenation, so the parts run
                    ' together. Exam 1, study 1, term 2 (appended twice) and score 7.5 give the
                    ' text 11227.5, and its GetHashCode is stored. A blank score adds -1 to the
                    ' text.
                    objDiemThi.Hash_code = (mLan_thi.ToString & mLan_hoc.ToString & mHoc_ky.ToString & mHoc_ky.ToString & objDiemThi.Diem_thi.ToString).GetHashCode
                    objDiemThi.UserName = gobjUser.UserName
                    clsDiemCore.Push_DiemThiLyThuyet(idx_diem, objDiem, idx_diem_thi, objDiemThi)

                    objDiemThucHanh.Edited = True
                    objDiemThucHanh.Hoc_ky_thuc_hanh = mHoc_ky
                    objDiemThucHanh.Nam_hoc_thuc_hanh = mNam_hoc
                    objDiemThucHanh.Lan_thi_thuc_hanh = mLan_thi
                    If CStr(dv(intLoop)("Diem_thuc_hanh").ToString) = "" Then
                        objDiemThucHanh.Diem_thuc_hanh = -1
                    Else : objDiemThucHanh.Diem_thuc_hanh = dv(intLoop)("Diem_thuc_hanh")
                    End If
                    objDiemThucHanh.UserName = gobjUser.UserName
                    clsDiemCore.Push_DiemThiThucHanh(idx_diem, objDiem, idx_diem_thuc_hanh, objDiemThucHanh)
                Next
                ' One save call writes every row queued by the loop.
                clsDiemCore.Save_DiemThiLyThuyetVaThucHanh()
                DataChange = False
                Thongbao("Đã lưu điểm thành công", MsgBoxStyle.Information, "Thông báo")
                ' Reloads through the study-attempt handler, which rebuilds clsDiemCore and the
                ' grid from storage and reapplies filter, order and locks. DataChange is already
                ' False, so no save prompt appears.
                cmbLan_hoc_SelectedIndexChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub cmbOrder_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOrder.SelectedIndexChanged
        Try
            Dim dv As DataView
            If Loader And Not grdViewDiem.DataSource Is Nothing Then
                dv = grdViewDiem.DataSource
                If Not dv Is Nothing Then
                    ' Index 0 sorts by Ma_sv and index 1 by Hoten_order; any other index keeps the
                    ' current sort.
                    Select Case cmbOrder.SelectedIndex
                        Case 0
                            dv.Sort = "Ma_sv"
                        Case 1
                            dv.Sort = "Hoten_order"
                    End Select
                End If

                ' Locks and icons are set per grid row, so they are reapplied after the rows move.
                KhoaDuLieu()
                grdViewDiem.DataSource = dv
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub cmbHienThi_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbHienThi.SelectedIndexChanged
        Try
            Dim dv As DataView
            Dim sFind As String
            If Loader And Not grdViewDiem.DataSource Is Nothing Then
                dv = grdViewDiem.DataSource
                sFind = ""
                ' Builds the RowFilter. Index 1 keeps retake students (Hoc_lai=1). From the second
                ' exam attempt on, index 2 shows only Thi_lai=0 rows, and every other choice is
                ' narrowed to rows with Thi_lai=1 or a score above 0. With attempt 2 and index 1
                ' the filter is Hoc_lai=1 AND (Thi_lai=1 OR Diem_thi>0); on attempt 1, index 2
                ' gives no filter at all.
                If cmbHienThi.SelectedIndex = 1 Then
                    sFind = "Hoc_lai=1"
                End If
                If cmbLan_thi.SelectedIndex >= 1 Then
                    If cmbHienThi.SelectedIndex = 2 Then
                        sFind = "Thi_lai=0"
                    ElseIf sFind <> "" Then
                        sFind = sFind & " AND (Thi_lai=1 OR Diem_thi>0)"
                    Else : sFind = "Thi_lai=1 OR Diem_thi>0"
                    End If
                End If
                dv.RowFilter = sFind
                ' The grid rows change with the filter, so locks and icons are reapplied, and
                ' txtSo_sv then shows the filtered count.
                KhoaDuLieu()
                If Not (grdViewDiem.DataSource Is Nothing) = True Then
                    txtSo_sv.Text = CStr(grdViewDiem.DataSource.Count)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    '------------------------------------------------------------------
    ' Mục đích: Thực hiện khi lựa chọn thay đổi lần học 
    '------------------------------------------------------------------
    Private Sub cmbLan_hoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLan_hoc.SelectedIndexChanged
        Cursor = Windows.Forms.Cursors.WaitCursor
        Try
            If Loader Then
                ' Offers to save pending edits before the list they belong to is replaced.
                Check_DanhSachDiemThi_Thaydoi()
                ' Index 0 is study attempt 1.
                mLan_hoc = cmbLan_hoc.SelectedIndex + 1

                Dim tb As New DataTable
                ' Needs a class already loaded by trvLopTinChi_Select. Without its student list,
                ' or with no subject id, the grid is cleared.
                If mdtDanhSachSinhVien.Rows.Count > 0 And mID_mon > 0 Then
                    ' The steps run in a fixed order: new score engine, data source, columns,
                    ' filter, then sort. FormatDataView must come before the two handler calls
                    ' because KhoaDuLieu inside them reads the Locked and imgLock columns by name.
                    clsDiemCore = New DiemMonHoc(mID_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_mon_tc, mID_lop_tc, mdtDanhSachSinhVien, False)
                    grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThi(mLan_thi)
                    tb = clsDiemCore.Load_DiemKyHieu_List
                    FormatDataView(tb)
                    cmbHienThi_SelectedIndexChanged(Nothing, Nothing)
                    cmbOrder_SelectedIndexChanged(Nothing, Nothing)
                    If Not (grdViewDiem.DataSource Is Nothing) = True Then
                        txtSo_sv.Text = CStr(grdViewDiem.DataSource.Count)
                    End If
                Else
                    grdViewDiem.DataSource = Nothing
                End If
                Cursor = Windows.Forms.Cursors.Default
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
        Cursor = Windows.Forms.Cursors.Default
    End Sub
    '------------------------------------------------------------------
    ' Mục đích: Thực hiện khi lựa chọn thay đổi lần thi 
    '------------------------------------------------------------------
    Private Sub cmbLan_thi_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLan_thi.SelectedIndexChanged
        Try
            Dim tb As DataTable
            ' A negative index means no exam attempt is selected, so nothing is loaded.
            If Loader And cmbLan_thi.SelectedIndex >= 0 Then
                Check_DanhSachDiemThi_Thaydoi()
                tb = New DataTable
                mLan_thi = cmbLan_thi.SelectedIndex + 1
                ' Reuses the current clsDiemCore and the existing columns, and swaps only the
                ' score list for the new exam attempt before the filter and sort are reapplied.
                grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThi(mLan_thi)
                cmbHienThi_SelectedIndexChanged(Nothing, Nothing)
                cmbOrder_SelectedIndexChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
            Cursor = Windows.Forms.Cursors.Default
            Thongbao(ex.Message)
        End Try
    End Sub


    '------------------------------------------------------------------
    ' Mục đích: Thực hiện khi chọn lớp tín chỉ trên cây
    '------------------------------------------------------------------
    Private Sub trvLopTinChi_Select() Handles trvLopTinChi.TreeNodeSelected_
        Cursor = Windows.Forms.Cursors.WaitCursor
        Try
            If Loader Then
                Check_DanhSachDiemThi_Thaydoi()
                ' A node with neither a subject-in-term id nor a class id clears the grid.
                If trvLopTinChi.ID_mon_tc > 0 Or trvLopTinChi.ID_lop_tc > 0 Then
                    DataChange = False
                    mID_he = trvLopTinChi.ID_he
                    mID_mon = trvLopTinChi.ID_mon
                    mID_mon_tc = trvLopTinChi.ID_mon_tc
                    mID_lop_tc = trvLopTinChi.ID_lop_tc
                    mHoc_ky = trvLopTinChi.Hoc_ky
                    mNam_hoc = trvLopTinChi.Nam_hoc
                    ' Study attempt is read from the combo's SelectedValue here, while
                    ' cmbLan_hoc_SelectedIndexChanged uses the index plus one; the two agree when
                    ' each entry's value is its position plus one.
                    mLan_hoc = CType(cmbLan_hoc.SelectedValue, Integer)
                    ' mLan_thi is read before the exam-attempt list is refilled below, so it keeps
                    ' the position that was selected for the previous class.
                    mLan_thi = cmbLan_thi.SelectedIndex + 1
                    Dim tb As New DataTable
                    clsLopTC = New DanhSachLopTinChi_BLL(mID_mon_tc, mID_lop_tc, False, 0, 0, "", "")
                    mdtDanhSachSinhVien = clsLopTC.Danh_sach_sinh_vien()

                    If mdtDanhSachSinhVien.Rows.Count > 0 And mID_mon > 0 Then
                        clsDiemCore = New DiemMonHoc(mID_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_mon_tc, mID_lop_tc, mdtDanhSachSinhVien, False)
                        ' Loader is held False while the exam-attempt list is refilled for the new
                        ' rules, so cmbLan_thi_SelectedIndexChanged neither prompts nor reloads
                        ' during setup. The load that follows does this once.
                        Loader = False
                        Add_LanThi(cmbLan_thi, Me.clsDiemCore.QuyChe.So_lan_thi_lai + 1)
                        Loader = True
                        grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThi(mLan_thi)
                        tb = clsDiemCore.Load_DiemKyHieu_List
                        FormatDataView(tb)
                        cmbHienThi_SelectedIndexChanged(Nothing, Nothing)
                        cmbOrder_SelectedIndexChanged(Nothing, Nothing)
                        If Not (grdViewDiem.DataSource Is Nothing) = True Then
                            txtSo_sv.Text = CStr(grdViewDiem.DataSource.Count)
                        End If
                    Else
                        grdViewDiem.DataSource = Nothing
                    End If
                    Cursor = Windows.Forms.Cursors.Default
                    ' Save permissions are applied again once the new list is loaded.
                    SetQuyenTruyCap(Nothing, cmdSave, Nothing, Nothing)
                Else
                    grdViewDiem.DataSource = Nothing
                    Cursor = Windows.Forms.Cursors.Default
                End If
            End If
            Cursor = Windows.Forms.Cursors.Default
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub grdViewDiem_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewDiem.CellEndEdit
        ' Only the exam column is checked here; practical scores typed into Diem_thuc_hanh pass
        ' without this check.
        If e.ColumnIndex = grdViewDiem.Columns("Diem_thi").Index Then
            ' Non-numeric text is replaced with DBNull, which then reads as an empty string, so
            ' the range test that follows skips it.
            If grdViewDiem.CurrentCell.Value.ToString <> "" AndAlso Not IsNumeric(grdViewDiem.CurrentCell.Value) Then
                Thongbao("Bạn phải nhập điểm là số !", MsgBoxStyle.Information, "Thông báo")
                grdViewDiem.CurrentCell.Value = DBNull.Value
            End If
            ' Numbers outside 0 to Thang_nhap_diem are cleared: with the default 10, a 10 is kept
            ' while 10.5 or -1 is cleared.
            If grdViewDiem.CurrentCell.Value.ToString <> "" AndAlso (grdViewDiem.CurrentCell.Value < 0 _
                Or grdViewDiem.CurrentCell.Value > Thang_nhap_diem) = True Then
                Thongbao("Bạn phải nhập điểm là số từ 0 đến " & Thang_nhap_diem.ToString & " !", MsgBoxStyle.Information, "Thông báo")
                grdViewDiem.CurrentCell.Value = DBNull.Value
            End If
        End If
    End Sub
    '------------------------------------------------------------------
    ' Mục đích: Thực hiện khi điểm thay đổi
    '------------------------------------------------------------------
    Private Sub grdViewDiem_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewDiem.CellValueChanged
        ' Fires for any committed cell value, typed or set in code, and marks the list as changed
        ' for Check_DanhSachDiemThi_Thaydoi.
        DataChange = True
    End Sub

    '------------------------------------------------------------------
    ' Mục đích: bắt lỗi khi nhập điểm
    '------------------------------------------------------------------
    Private Sub grdViewDiem_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdViewDiem.DataError
        ' Having a handler stops the grid's default error dialog, so a bad cell value, such as a
        ' Ghi_chu missing from the symbol list, passes without a message.
        Try
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a practical course report from the rows the grid's view shows now, so the current
    ''' filter and sort carry into the report. The selected components go with it. The one-class
    ''' layout is used when the tree has a class name, and the many-class layout otherwise.
    ''' </summary>
    Private Sub cmdPrintBangDiemQuaTrinhHocPhanThucHanh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Cursor = Windows.Forms.Cursors.WaitCursor
        Try
            If Not grdViewDiem.DataSource Is Nothing Then
                Dim dt As DataTable = clsDiemCore.DanhSachThanhPhanChon
                Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)
                Dim reportName, tieu_de, tieu_de_1, tieu_de_2 As String
                reportName = ""
                If trvLopTinChi.Ten_lop_tc <> "" Then
                    tieu_de = "KẾT QUẢ HỌC TẬP HỌC PHẦN LẦN: " & cmbLan_thi.Text
                    tieu_de_1 = "Học kỳ: " & trvLopTinChi.Hoc_ky.ToString & " - Năm học: " & trvLopTinChi.Nam_hoc.ToString
                    tieu_de_2 = "Học phần: " & trvLopTinChi.Ten_mon.ToString & " - " & trvLopTinChi.Ten_lop_tc.ToUpper
                    reportName = "BangKetQuaDiemQuaTrinhHocPhanThucHanhTinChiMotLop"
                    TaoBaoCaoBangKetQuaDiemHocPhan(C1Report1, 2790, 6034, 360, 360, reportName, dv, tieu_de, tieu_de_1, tieu_de_2, dt)
                Else
                    tieu_de = "KẾT QUẢ HỌC TẬP LẦN:" & cmbLan_thi.Text
                    tieu_de_1 = "Học kỳ: " & trvLopTinChi.Hoc_ky.ToString & " Năm học: " & trvLopTinChi.Nam_hoc.ToString
                    tieu_de_2 = "Học phần: " & trvLopTinChi.Ten_mon.ToString
                    reportName = "BangKetQuaDiemQuaTrinhHocPhanThucHanhTinChiNhieuLop"
                    TaoBaoCaoBangKetQuaDiemHocPhan(C1Report1, 2790, 6034, 360, 360, reportName, dv, tieu_de, tieu_de_1, tieu_de_2, dt)
                End If
                Dim oReport As New frmReportView
                oReport.mReportName = reportName
                oReport.ShowDialog(C1Report1, False)
            Else
                Thongbao("Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo")
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
        Cursor = Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows the theory course report straight from the current view through frmReportView. The two
    ''' branches differ only in whether the class name is appended to the title and which layout
    ''' name is used.
    ''' </summary>
    Private Sub cmdPrintBangDiemQuaTrinhHocPhanLyThuyet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Cursor = Windows.Forms.Cursors.WaitCursor
        Try
            If Not grdViewDiem.DataSource Is Nothing Then
                Dim dt As DataTable = clsDiemCore.DanhSachThanhPhanChon
                Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)
                Dim ReportName, tieu_de, tieu_de_1, tieu_de_2 As String
                ReportName = ""
                Dim oReport As New frmReportView
                If trvLopTinChi.Ten_lop_tc <> "" Then
                    tieu_de = "KẾT QUẢ HỌC TẬP HỌC PHẦN LẦN: " & cmbLan_thi.Text
                    tieu_de_1 = "Học kỳ: " & trvLopTinChi.Hoc_ky.ToString & " Năm học: " & trvLopTinChi.Nam_hoc.ToString
                    tieu_de_2 = "Học phần: " & trvLopTinChi.Ten_mon.ToString & " - " & trvLopTinChi.Ten_lop_tc.ToUpper
                    ReportName = "BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiMotLop"
                    oReport.ShowDialog(ReportName, dv, tieu_de, tieu_de_1, tieu_de_2, "", False)
                Else
                    tieu_de = "KẾT QUẢ HỌC TẬP LẦN:" & cmbLan_thi.Text
                    tieu_de_1 = "Học kỳ: " & trvLopTinChi.Hoc_ky.ToString & " Năm học: " & trvLopTinChi.Nam_hoc.ToString
                    tieu_de_2 = "Học phần: " & trvLopTinChi.Ten_mon.ToString
                    ReportName = "BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiNhieuLop"
                    oReport.ShowDialog(ReportName, dv, tieu_de, tieu_de_1, tieu_de_2, "", False)
                End If
                oReport.mReportName = ReportName
            Else
                Thongbao("Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo")
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
        Cursor = Windows.Forms.Cursors.Default
    End Sub

    Private Sub cmdPrintBangChamDiemThiLyThuyet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Cursor = Windows.Forms.Cursors.WaitCursor
        Try
            If Not grdViewDiem.DataSource Is Nothing Then
                Dim dt As DataTable = clsDiemCore.DanhSachThanhPhanChon
                Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)
                Dim ReportName, tieu_de, tieu_de_1, tieu_de_2 As String
                ReportName = ""
                Dim oReport As New frmReportView
                ' For the one unit value tested here, the marking sheet is shown by name straight
                ' from the view. For any other unit, the layout is built in C1Report1 from the
                ' view and the selected components and then shown through that report.
                If gDon_vi_su_dung.ToUpper = "ZENLEREL" Then
                    If trvLopTinChi.Ten_lop_tc <> "" Then
                        tieu_de = "BẢNG CHẤM ĐIỂM HỌC TẬP HỌC PHẦN LẦN: " & cmbLan_thi.Text
                        tieu_de_1 = "Học kỳ: " & trvLopTinChi.Hoc_ky.ToString & " Năm học: " & trvLopTinChi.Nam_hoc.ToString
                        tieu_de_2 = "Học phần: " & trvLopTinChi.Ten_mon.ToString & " - " & trvLopTinChi.Ten_lop_tc.ToUpper
                        ReportName = "BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiMotLop_chamdiem"
                    Else
                        tieu_de = "BẢNG CHẤM ĐIỂM HỌC TẬP HỌC PHẦN LẦN: " & cmbLan_thi.Text
                        tieu_de_1 = "Học kỳ: " & trvLopTinChi.Hoc_ky.ToString & " Năm học: " & trvLopTinChi.Nam_hoc.ToString
                        tieu_de_2 = "Học phần: " & trvLopTinChi.Ten_mon.ToString
                        ReportName = "BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiNhieuLop_chamdiem"
                    End If
                    oReport.ShowDialog(ReportName, dv, tieu_de, tieu_de_1, tieu_de_2, "", False)
                Else
                    If trvLopTinChi.Ten_lop_tc <> "" Then
                        tieu_de = "BẢNG CHẤM ĐIỂM HỌC TẬP HỌC PHẦN LẦN: " & cmbLan_thi.Text
                        tieu_de_1 = "Học kỳ: " & trvLopTinChi.Hoc_ky.ToString & " Năm học: " & trvLopTinChi.Nam_hoc.ToString
                        tieu_de_2 = "Học phần: " & trvLopTinChi.Ten_mon.ToString & " - " & trvLopTinChi.Ten_lop_tc.ToUpper
                        ReportName = "BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiMotLop_chamdiem"
                        TaoBaoCaoBangKetQuaDiemHocPhan(C1Report1, 2205, 6034, 360, 360, ReportName, dv, tieu_de, tieu_de_1, tieu_de_2, dt)
                    Else
                        tieu_de = "BẢNG CHẤM ĐIỂM HỌC TẬP HỌC PHẦN LẦN: " & cmbLan_thi.Text
                        tieu_de_1 = "Học kỳ: " & trvLopTinChi.Hoc_ky.ToString & " Năm học: " & trvLopTinChi.Nam_hoc.ToString
                        tieu_de_2 = "Học phần: " & trvLopTinChi.Ten_mon.ToString
                        ReportName = "BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiNhieuLop_chamdiem"
                        TaoBaoCaoBangKetQuaDiemHocPhan(C1Report1, 2205, 6034, 360, 360, ReportName, dv, tieu_de, tieu_de_1, tieu_de_2, dt)
                    End If
                    oReport.mReportName = ReportName
                    oReport.mdtData = dv
                    oReport.ShowDialog(C1Report1, False)
                End If
            Else
                Thongbao("Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo")
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
        Cursor = Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Prints a fixed report from the current view. Its third title line always appends the class
    ''' name, even when that name is blank.
    ''' </summary>
    Private Sub cmdPrintThisoChu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Cursor = Windows.Forms.Cursors.WaitCursor
        Dim dv As DataView
        Try
            If Not grdViewDiem.DataSource Is Nothing Then
                Dim tieu_de As String = "BẢNG ĐIỂM THI HỌC PHẦN LẦN THI " & Me.cmbLan_thi.Text
                Dim tieu_de_1 As String = "Học kỳ: " & trvLopTinChi.Hoc_ky.ToString & " Năm học: " & trvLopTinChi.Nam_hoc.ToString
                Dim tieu_de_2 As String = "Học phần: " & trvLopTinChi.Ten_mon.ToString & " - " & trvLopTinChi.Ten_lop_tc.ToUpper
                dv = CType(grdViewDiem.DataSource, DataView)
                Dim oReport As New frmReportView
                oReport.ShowDialog("BangDiemThiSoChu", dv, tieu_de, tieu_de_1, tieu_de_2, "", False)
            Else
                Thongbao("Không có dữ liệu, Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo")
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
        Cursor = Windows.Forms.Cursors.Default
    End Sub
    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        With dlgOpenFile
            ' Only .xlsx files are offered.
            .Filter = "Tệp file Excel|*.xlsx"
            .FilterIndex = 1
        End With
        If dlgOpenFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            Cursor = Windows.Forms.Cursors.WaitCursor
            xlsFileName = dlgOpenFile.FileName
            Try
                Dim objExcel As New GarviLin.UniLibrary.ExportToExcel
                ' The sheet names fill cmbChonFile. Selecting the first sheet goes through
                ' cmbChonFile_SelectedIndexChanged, which reads the sheet only while Loader is
                ' True.
                FillCombo(cmbChonFile, objExcel.GetSheetNameTable(xlsFileName).DefaultView, "SheetName", "SheetName1")
                cmbChonFile.SelectedIndex = 0
                Loader = True
            Catch ex As Exception
                Thongbao(ex.Message)
            End Try
            Cursor = Windows.Forms.Cursors.Default
        End If
    End Sub

    Private Sub cmbChonFile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbChonFile.SelectedIndexChanged
        If Not Loader Then Exit Sub
        If cmbChonFile.SelectedIndex >= 0 Then
            Cursor = Windows.Forms.Cursors.WaitCursor
            If xlsFileName.Trim <> "" Then
                Try
                    Dim ioption As Integer
                    ' Loader stays False while the column lists are rebuilt, and is restored both
                    ' on success and on error.
                    Loader = False
                    cmbCot_SBD.Items.Clear()
                    cmbCot_diem.Items.Clear()
                    Dim objExcel As New GarviLin.UniLibrary.ExportToExcel
                    ' Reads the chosen sheet into dtDiemExcel. A new sheet replaces the previous
                    ' table and clears the earlier column choices.
                    dtDiemExcel = objExcel.GetDataTable(xlsFileName, cmbChonFile.Text, 1)
                    If dtDiemExcel.Columns.Count > 0 Then
                        For ioption = 0 To dtDiemExcel.Columns.Count - 1
                            ' Both combos list the same column names: the user picks one for the
                            ' student code and one for the score, and the import looks up cells by
                            ' these names.
                            cmbCot_SBD.Items.Add(dtDiemExcel.Columns(ioption).ColumnName)
                            cmbCot_diem.Items.Add(dtDiemExcel.Columns(ioption).ColumnName)
                            ' Columns are made writable so the table's values can be changed in
                            ' place.
                            dtDiemExcel.Columns(ioption).ReadOnly = False
                        Next
                    End If
                    Loader = True
                Catch ex As Exception
                    Loader = True
                    Thongbao(ex.Message)
                End Try
            End If
            Cursor = Windows.Forms.Cursors.Default
        End If
    End Sub

End Class

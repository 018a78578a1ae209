' Loads, edits, locks and saves the final exam and practical exam marks of a credit class, and
' prints reports from them. A selection in trvLopTinChi fetches the class's student list through
' DanhSachLopTinChi_BLL and builds a DiemMonHoc engine (clsDiemCore), whose Load_DanhSachDiemThi
' result is bound to grdViewDiem. Every reload runs in a fixed order: bind the data, rebuild the
' columns with FormatDataView, then apply the display filter and the sort. Those two handlers call
' KhoaDuLieu, which re-applies per-row locks and icons. Cell edits set DataChange, and
' cmdSave_Click pushes each modified row into the engine and saves it. Save, delete, lock and
' unlock then reload through cmbLan_hoc_SelectedIndexChanged, and the Loader flag keeps combo
' events from reloading while the form or the exam-attempt combo is still being set up.
Imports GarviLin.BLL.Business
Imports GarviLin.MarkCore.Business
Imports GarviLin.MarkCore.Entity
Imports GarviLin.UniLibrary
Imports GarviLin.Entity.Entities
Imports GarviLin.Catalogue

Public Class frmNhapDiemThiLopTinChi
    
    ''' <summary>
    ''' Marks engine for the current course and class. A new instance replaces it on a tree
    ''' selection, on a study-attempt change and after a delete. FormatDataView, save, lock, unlock
    ''' and every report read it. Before any class is chosen it is the parameterless instance, so
    ''' LoadComboBox takes the retake count from that instance's QuyChe.
    ''' </summary>
    Dim clsDiemCore As New DiemMonHoc
    ''' <summary>
    ''' Gate tested by the combo and tree handlers. It stays False until the Load handler finishes,
    ''' so setting SelectedIndex during setup does not start a reload. trvLopTinChi_Select also sets
    ''' it False for a moment while it refills the exam-attempt combo.
    ''' </summary>
    Dim Loader As Boolean = False
    ''' <summary>
    ''' These identifiers are copied from trvLopTinChi in trvLopTinChi_Select. They are reused
    ''' whenever clsDiemCore is rebuilt after a study-attempt change or a delete, and they also go
    ''' into every saved record.
    ''' </summary>
    Dim mID_he As Integer = 0
    Dim mHoc_ky As Integer = 0, mNam_hoc As String = ""
    ''' <summary>
    ''' Study and exam attempt numbers are 1-based. The handlers derive them as the combo
    ''' SelectedIndex plus 1, so index 0 means attempt 1 and index 2 means attempt 3.
    ''' </summary>
    Dim mLan_thi As Integer = 1, mLan_hoc As Integer = 1
    Dim mID_mon_tc As Integer = 0, mID_lop_tc As Integer = 0, mID_mon As Integer = 0
    Dim mTen_mon As String = "", mTen_lop_tc As String = ""
    Dim clsLopTC As DanhSachLopTinChi_BLL
    ''' <summary>
    ''' Set by any grid cell value change. It is cleared after a save and inside
    ''' Check_DanhSachDiemThi_Thaydoi, and it decides whether the user is asked to save before the
    ''' list is reloaded.
    ''' </summary>
    Dim DataChange As Boolean = False
    Dim dtMon As DataTable
    ''' <summary>
    ''' Last cell the mouse entered, captured by CellMouseEnter, so that the TBCMH context-menu item
    ''' knows which row and column the menu was opened over.
    ''' </summary>
    Dim mouseLocation As DataGridViewCellEventArgs
    ''' <summary>
    ''' A single menu item shared by every rebuild of the grid columns. Declaring it WithEvents
    ''' wires its Click to toolStripItem1_Click once, however many times the columns are rebuilt.
    ''' </summary>
    Private WithEvents toolStripItem1 As New System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Student list of the selected class, passed to every new DiemMonHoc. When it is empty, the
    ''' tree and study-attempt handlers clear the grid instead of loading marks.
    ''' </summary>
    Private mdtDanhSachSinhVien As New DataTable
    ''' <summary>
    ''' Upper bound for an entered exam mark, used by CellEndEdit. It starts at 10 and may be raised
    ''' by the system parameter or by the unit code. trvLopTinChi_Select then replaces it with
    ''' clsDiemCore.Thang_nhap_diem once a class is selected.
    ''' </summary>
    Dim Thang_nhap_diem As Integer = 10
    Dim Don_vi_su_dung As String = ""

    ''' <summary>
    ''' Applies settings that depend on the system parameter and the unit code. It runs at the end
    ''' of Load, so its results hold only until a class selection replaces Thang_nhap_diem with the
    ''' engine's value.
    ''' </summary>
    Private Sub TuyBienTheoDonViSuDung()
        Dim objThamSo As GarviLin.BLL.Business.ThamSoHeThong_BLL
        objThamSo = New GarviLin.BLL.Business.ThamSoHeThong_BLL
        Dim s_value As String = objThamSo.Doc_tham_so("Thang_nhap_diem")
        ' The parameter is accepted only if it is non-empty, numeric and above 10. For example, a
        ' stored "8" or "abc" leaves the default 10, while "20" gives 20.
        If s_value <> "" AndAlso IsNumeric(s_value) AndAlso CInt(s_value) > 10 Then
            Thang_nhap_diem = CInt(s_value)
        End If
        ' The unit code is checked after the parameter, so the two codes that set a fixed cap
        ' override any parameter value. With no Case Else, any other unit keeps the parameter
        ' result.
        Select Case gDon_vi_su_dung
            Case "DHSPHN" 'DHSPHN
                cmdUnLock.Visible = True
            Case "DHKTNA" 'DHKTNA
                Thang_nhap_diem = 1000
            Case "HVYDHCTVN" 'HVYDHCTVN
                Thang_nhap_diem = 100
        End Select
    End Sub
    ''' <summary>
    ''' Fills the attempt combos only when they have no selected value yet, so a second call does
    ''' not refill them. The retake count plus one is passed to Add_LanThi. The study-attempt,
    ''' display and order combos are then set to their first entry. Any exception is swallowed so
    ''' the form can still open.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            If cmbLan_thi.SelectedValue Is Nothing Then Call Add_LanThi(cmbLan_thi, clsDiemCore.QuyChe.So_lan_thi_lai + 1)
            If cmbLan_hoc.SelectedValue Is Nothing Then Call Add_Lanhoc(cmbLan_hoc)
            cmbLan_hoc.SelectedIndex = 0
            cmbHienThi.SelectedIndex = 0
            cmbOrder.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds every grid column from scratch for the current clsDiemCore. It must run after
    ''' clsDiemCore is replaced and after DataSource is set, because the component columns and
    ''' visibility follow the engine's settings. dtKyHieuDiem becomes the list behind the note
    ''' dropdown. Column Name values double as keys for KhoaDuLieu, cmdSave_Click and the context
    ''' menu, so renaming one breaks those lookups.
    ''' </summary>
    Private Sub FormatDataView(ByVal dtKyHieuDiem As DataTable)

        Try
            grdViewDiem.AllowUserToOrderColumns = True
            ' Clearing first keeps columns from piling up, because this runs again on every
            ' reload.
            grdViewDiem.Columns.Clear()

            ' Unbound status column: it has no DataPropertyName, and only KhoaDuLieu fills it,
            ' with a lock, edit or add image for each row.
            Dim colImgLock As New DataGridViewImageColumn
            With colImgLock
                .Name = "imgLock"
                .HeaderText = My.Resources.imgLock
                .Width = 45
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colImgLock)

            Dim colMa_sv As New DataGridViewTextBoxColumn
            With colMa_sv
                .Name = "Ma_sv" : .DataPropertyName = "Ma_sv" : .HeaderText = My.Resources.Ma_sv : .Width = 100

                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = "" : .ReadOnly = True : .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colMa_sv)

            Dim colHo_ten As New DataGridViewTextBoxColumn
            With colHo_ten
                .Name = "Ho_ten" : .DataPropertyName = "Ho_ten" : .HeaderText = My.Resources.Ho_ten : .Width = 150
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True : .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colHo_ten)

            Dim colNgay_sinh As New DataGridViewTextBoxColumn
            With colNgay_sinh
                .Name = "Ngay_sinh" : .DataPropertyName = "Ngay_sinh" : .HeaderText = My.Resources.Ngay_sinh : .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True : .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colNgay_sinh)


            ' This class-name column is added only when the engine reports this unit code. For
            ' that unit every later column sits one position further right.
            If clsDiemCore.Don_vi_su_dung = "CDDLHN" Then
                Dim colTen_lop As New DataGridViewTextBoxColumn
                With colTen_lop
                    .Name = "Ten_lop" : .DataPropertyName = "Ten_lop" : .HeaderText = My.Resources.Ten_lop : .Width = 70

                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True : .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                grdViewDiem.Columns.Add(colTen_lop)
            End If

            Dim colKhongDuDKThi As New DataGridViewTextBoxColumn
            With colKhongDuDKThi
                .Name = "KhongDuDKThi" : .DataPropertyName = "KhongDuDKThi" : .HeaderText = My.Resources.KhongDuDKThi : .Width = 40

                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = "" : .ReadOnly = True : .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colKhongDuDKThi)

            ' span adds up the weights of the counted components, and temp holds the group id of
            ' the previous component. Under group weighting, consecutive components of the same
            ' group add their group weight once. For example, components in groups 1, 1, 2 with
            ' group weights 30 and 70 give 30 + 70 = 100. The comparison is only with the previous
            ' component, so a group that reappears after another group is added again.
            Dim span As Integer = 0
            Dim temp As Integer = -1
            ' Thêm các cột điểm trung bình kết thúc cho từng phần
            For i As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                ' Only components ticked for this course get a column. Its name and binding are TP
                ' followed by the component id, so each one binds to the DataView column of that
                ' name.
                If clsDiemCore.ThanhPhanDiem(i).Checked Then
                    Dim colTP As New DataGridViewTextBoxColumn
                    Dim TPDiem As ThanhPhanDiem = clsDiemCore.ThanhPhanDiem(i)
                    colTP.Name = "TP" & TPDiem.ID_thanh_phan.ToString
                    colTP.DataPropertyName = "TP" & TPDiem.ID_thanh_phan.ToString

                    ' When the rule set computes by group weight (value 0), the header shows the
                    ' group weight, as in "KH (30)". Otherwise it shows the component's own
                    ' weight. When the engine has a TBCHP formula string, the header shows the
                    ' symbol alone.
                    If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then

                        If Not (clsDiemCore.Cong_thuc_tinh_diem_TBCHP = "") Then
                            colTP.HeaderText = TPDiem.Ky_hieu
                        Else
                            colTP.HeaderText = TPDiem.Ky_hieu & " (" & TPDiem.Ty_le_nhom.ToString & ")"
                        End If

                        ' A practical component counts toward span only when the course is not a
                        ' combined theory-and-practical course. In a combined course it just gets
                        ' its tooltip.
                        If Not TPDiem.Thuc_hanh Then
                            If Not temp = TPDiem.Nhom_thanh_phan Then
                                span += TPDiem.Ty_le_nhom
                            End If
                            temp = TPDiem.Nhom_thanh_phan
                            colTP.ToolTipText = TPDiem.Ten_thanh_phan
                        ElseIf TPDiem.Thuc_hanh And (Not clsDiemCore.Mon_ly_thuyet_thuc_hanh) Then
                            If Not temp = TPDiem.Nhom_thanh_phan Then
                                span += TPDiem.Ty_le_nhom
                            End If
                            temp = TPDiem.Nhom_thanh_phan
                            colTP.ToolTipText = TPDiem.Ten_thanh_phan

                        Else
                            colTP.ToolTipText = TPDiem.Ten_thanh_phan
                        End If
                    Else

                        If Not (clsDiemCore.Cong_thuc_tinh_diem_TBCHP = "") Then
                            colTP.HeaderText = TPDiem.Ky_hieu
                        Else
                            colTP.HeaderText = TPDiem.Ky_hieu & " (" & TPDiem.Ty_le.ToString & ")"
                        End If

                        ' In component-weight mode each theory component adds its own weight, with
                        ' no grouping. Practical components add nothing.
                        If TPDiem.Thuc_hanh = False Then
                            span += TPDiem.Ty_le
                        End If
                    End If
                    colTP.ToolTipText = TPDiem.Ten_thanh_phan
                    colTP.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                    colTP.Width = 40
                    ' The format is "N" plus the rounding digits of the rule set. For example, 1
                    ' gives "N1", so 7.26 is displayed as 7.3 while the stored value is unchanged.
                    colTP.DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.ThanhPhan_lam_tron.ToString
                    colTP.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    colTP.DefaultCellStyle.NullValue = "" : colTP.ReadOnly = True : colTP.SortMode = DataGridViewColumnSortMode.NotSortable
                    grdViewDiem.Columns.Add(colTP)
                End If
            Next

            Dim colTBCBP As New DataGridViewTextBoxColumn
            With colTBCBP
                .Name = "TBCBP" : .DataPropertyName = "TBCBP" : .HeaderText = My.Resources.TBCBP : .Width = 60
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCBP_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                ' The second If overrides the first, so only its test decides visibility. TBCBP is
                ' hidden for practical-only courses, for group-weight rule sets, and for combined
                ' courses whose rule set does not average the theory and practical exam marks. It
                ' is shown in all other cases.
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
                .ReadOnly = True : .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            If clsDiemCore.Don_vi_su_dung = "DHSPHN" Then                   'TBCBP = TBCMH khi DVSD = DHSPHN
                colTBCBP.Visible = False
            End If
            grdViewDiem.Columns.Add(colTBCBP)

            Dim colDiem_thuc_hanh As New DataGridViewTextBoxColumn
            With colDiem_thuc_hanh
                .Name = "Diem_thuc_hanh" : .DataPropertyName = "Diem_thuc_hanh" : .HeaderText = My.Resources.Diem_thuc_hanh : .Width = 50
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.Thi_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = "" : .ReadOnly = False
                ' The practical mark column is shown only for combined or practical-only courses.
                ' It is created editable, and KhoaDuLieu may then make single cells read-only.
                If clsDiemCore.Mon_ly_thuyet_thuc_hanh Or clsDiemCore.Mon_thuc_hanh Then
                    .Visible = True
                Else
                    .Visible = False
                End If
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colDiem_thuc_hanh)

            Dim colDiem_thi As New DataGridViewTextBoxColumn
            With colDiem_thi
                .Name = "Diem_thi" : .DataPropertyName = "Diem_thi"
                ' The header depends on the course type. Combined courses get the exam-mark label,
                ' practical-only courses hide the column, and all others get the short label and
                ' are shown. ReadOnly is left at its default, so this cell is editable unless
                ' KhoaDuLieu locks it.
                If clsDiemCore.Mon_ly_thuyet_thuc_hanh Then
                    .HeaderText = My.Resources.Diem_thi
                Else
                    If clsDiemCore.Mon_thuc_hanh Then
                        .Visible = False
                    Else
                        .HeaderText = My.Resources.Thi
                        .Visible = True
                    End If
                End If
                .Width = 50
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.Thi_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colDiem_thi)

            Dim colTrungBinhDiemThiLyThuyetThucHanh As New DataGridViewTextBoxColumn
            With colTrungBinhDiemThiLyThuyetThucHanh
                .Name = "TB_diem_thi" : .DataPropertyName = "TB_diem_thi" : .HeaderText = My.Resources.TB_diem_thi : .Width = 60

                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCBP_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""

                ' The average of theory and practical exam marks appears only for combined courses
                ' whose rule set asks for that average (value 1). It uses the same rounding as
                ' TBCBP.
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
            grdViewDiem.Columns.Add(colTrungBinhDiemThiLyThuyetThucHanh)

            'TBC mon hoc
            Dim colTBCMH As New DataGridViewTextBoxColumn
            With colTBCMH
                .Name = "TBCMH" : .DataPropertyName = "TBCMH" : .HeaderText = My.Resources.TBCMH : .ToolTipText = "TBCMH" : .Width = 50
                ' Graduation courses use their own rounding digits for the course average.
                If clsDiemCore.Mon_tot_nghiep Then
                    .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCHP_tot_nghiep_lam_tron.ToString
                Else
                    .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCHP_lam_tron.ToString
                End If
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colTBCMH)

            ' The letter-grade and grade-point columns exist only under these three rule sets.
            ' Code that looks up Diem_chu or Diem_so by name must allow for them being absent.
            If clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe25 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyCheCanBo Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe42 Then
                Dim coldiem_chu As New DataGridViewTextBoxColumn
                With coldiem_chu
                    .Name = "Diem_chu" : .DataPropertyName = "Diem_chu" : .HeaderText = My.Resources.Diem_chu : .Width = 50

                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True : .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                grdViewDiem.Columns.Add(coldiem_chu)

                Dim colDiemSo As New DataGridViewTextBoxColumn
                With colDiemSo
                    .Name = "Diem_so" : .DataPropertyName = "Diem_so" : .HeaderText = My.Resources.Diem_so : .Width = 40

                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True : .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                grdViewDiem.Columns.Add(colDiemSo)

            End If

            ' The note column is a dropdown over the symbol list. ValueMember and DisplayMember
            ' are both Ky_hieu, so the stored value is the symbol text itself. A stored note
            ' missing from the list raises the grid's DataError event, which this form handles and
            ' ignores.
            Dim colGhiChuThi As New DataGridViewComboBoxColumn
            With colGhiChuThi
                .Name = "Ghi_chu" : .DataPropertyName = "Ghi_chu" : .HeaderText = My.Resources.Ghi_chu_thi : .Width = 80

                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = "" : .MaxDropDownItems = 20

                .FlatStyle = FlatStyle.Standard : .DropDownWidth = 80 : .DataSource = dtKyHieuDiem
                .ValueMember = "Ky_hieu" : .DisplayMember = "Ky_hieu"
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colGhiChuThi)

            Dim colGhiChuKhac As New DataGridViewTextBoxColumn
            With colGhiChuKhac
                .Name = "Ghi_chu_khac" : .DataPropertyName = "Ghi_chu_khac" : .HeaderText = My.Resources.Ghi_chu_khac : .Width = 150
                .DefaultCellStyle.NullValue = ""
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colGhiChuKhac)


            ' The hidden columns below carry per-row state from the view. KhoaDuLieu reads Locked
            ' and status_edit, and the TBCMH context-menu handler reads the formula and data
            ' columns.
            Dim colLocked As New DataGridViewTextBoxColumn
            With colLocked
                .Name = "Locked"
                .DataPropertyName = "Locked"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colLocked)

            Dim colStatus_edit As New DataGridViewTextBoxColumn
            With colStatus_edit
                .Name = "status_edit"
                .DataPropertyName = "status_edit"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colStatus_edit)

            Dim colCong_thuc_tinh_diem As New DataGridViewTextBoxColumn
            With colCong_thuc_tinh_diem
                .Name = "Cong_thuc_tinh_diem"
                .DataPropertyName = "Cong_thuc_tinh_diem"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colCong_thuc_tinh_diem)

            Dim colDu_lieu_tinh_diem As New DataGridViewTextBoxColumn
            With colDu_lieu_tinh_diem
                .Name = "Du_lieu_tinh_diem"
                .DataPropertyName = "Du_lieu_tinh_diem"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colDu_lieu_tinh_diem)


            '' THEM CONG THUC TINH TBCHP
            AddContextMenu()

        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Re-applies the lock state row by row after every reload, filter or sort. A DataView reset
    ''' rebuilds the grid rows, which drops any per-cell ReadOnly flag and any image put in a
    ''' cell, so callers must run this after changing the view, not before.
    ''' </summary>
    Private Sub KhoaDuLieu()
        Try
            Dim dtvAllow As DataView = grdViewDiem.DataSource
            Dim countLockTotal As Integer = 0

            For i As Integer = 0 To grdViewDiem.RowCount - 1

                ' The first test catches any row that has the row lock or either exam lock. That
                ' row gets all three editable cells set read-only and the lock icon, and it counts
                ' toward the total compared below.
                If (grdViewDiem.Rows(i).Cells("Locked").Value = True Or dtvAllow(i).Item("Locked_diem_thi") = True Or dtvAllow(i).Item("Locked_diem_thuc_hanh") = True) Then
                    countLockTotal += 1
                    grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True

                    grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True

                    grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True

                    Dim image As New DataGridViewImageCell
                    image.Value = My.Resources.Locked
                    image.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(i).Cells("imgLock").Value = image.Value
                ElseIf (Not clsDiemCore.Mon_ly_thuyet_thuc_hanh) And (dtvAllow(i).Item("Locked_diem_thi") = True) Then
                    countLockTotal += 1
                    grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True

                    Dim image As New DataGridViewImageCell
                    image.Value = My.Resources.Locked
                    image.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(i).Cells("imgLock").Value = image.Value
                ElseIf (clsDiemCore.Mon_ly_thuyet_thuc_hanh) And (dtvAllow(i).Item("Locked_diem_thi") = True Or dtvAllow(i).Item("Locked_diem_thuc_hanh") = True) Then
                    countLockTotal += 1
                    grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True

                    Dim image As New DataGridViewImageCell
                    image.Value = My.Resources.Locked
                    image.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(i).Cells("imgLock").Value = image.Value
                Else
                    ' The row has no whole-row lock, so each exam cell is made read-only only when
                    ' its own lock flag is set.
                    If dtvAllow(i).Item("Locked_diem_thi") = True Then

                        grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    End If
                    If dtvAllow(i).Item("Locked_diem_thuc_hanh") = True Then

                        grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    End If

                    ' The icon is the edit image when status_edit is true and the add image
                    ' otherwise. CBool on the hidden cell's value decides between them.
                    If CBool(grdViewDiem.Rows(i).Cells("status_edit").Value) Then
                        Dim image As New DataGridViewImageCell
                        image.Value = My.Resources.Edit
                        image.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdViewDiem.Rows(i).Cells("imgLock").Value = image.Value
                    Else
                        Dim image As New DataGridViewImageCell
                        image.Value = My.Resources.Add
                        image.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdViewDiem.Rows(i).Cells("imgLock").Value = image.Value
                    End If
                End If
            Next
            ' When every row of a non-empty view is locked, save, delete and lock are disabled.
            ' Otherwise they are enabled and then limited by SetQuyenTruyCap to what the user may
            ' do. For example, 30 rows with 30 locked disables all three, 30 with 29 locked
            ' enables them, and an empty view enables them too.
            If (dtvAllow IsNot Nothing AndAlso dtvAllow.Count = countLockTotal) And dtvAllow.Count > 0 Then
                cmdSave.Enabled = False
                cmdDelete.Enabled = False
                cmdLock.Enabled = False
            Else
                cmdSave.Enabled = True
                cmdDelete.Enabled = True
                cmdLock.Enabled = True
                Call SetQuyenTruyCap(Nothing, cmdSave, Nothing, cmdDelete)
                Call SetQuyenTruyCap(Nothing, cmdLock, Nothing, Nothing)
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Narrower variant that only makes each exam cell read-only from its own lock flag. It first
    ''' skips flags whose text is empty, so a DBNull flag is never compared with True. It sets no
    ''' icons and no buttons.
    ''' </summary>
    Private Sub KhoaDuLieu_DiemThi_DiemThucHanh()
        Try
            Dim dtvAllow As DataView = grdViewDiem.DataSource
            For i As Integer = 0 To grdViewDiem.RowCount - 1
                If dtvAllow(i).Item("Locked_diem_thi").ToString <> "" Then
                    If dtvAllow(i).Item("Locked_diem_thi") = True Then
                        grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    End If
                End If
                If dtvAllow(i).Item("Locked_diem_thuc_hanh").ToString <> "" Then
                    If dtvAllow(i).Item("Locked_diem_thuc_hanh") = True Then
                        grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    End If
                End If

            Next
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Attaches the TBCHP-formula item to the TBCMH column's context menu. FormatDataView calls it
    ''' last because the column must already exist.
    ''' </summary>
    Private Sub AddContextMenu()

        Me.toolStripItem1.Text = "Công thức tính TBCHP"
        Dim contextMenStrip As System.Windows.Forms.ContextMenuStrip = _
        If(TryCast(toolStripItem1.Owner, ContextMenuStrip), New System.Windows.Forms.ContextMenuStrip) ' the strip of the last rebuild is reused

        ' A ToolStripItem belongs to one strip at a time. Reusing its current owner means each
        ' rebuild hands the same strip, still holding the single item, to the new TBCMH column.
        grdViewDiem.Columns("TBCMH").ContextMenuStrip = contextMenStrip
        grdViewDiem.Columns("TBCMH").ContextMenuStrip.Items.Add(toolStripItem1)

    End Sub
    ''' <summary>
    ''' Opens the formula viewer for the row the mouse was last over, passing that row's hidden
    ''' formula and formula-data strings. The chosen TBCMH cell is painted red so it stays visible
    ''' which row was opened.
    ''' </summary>
    Private Sub toolStripItem1_Click(ByVal sender As System.Object, ByVal args As EventArgs) Handles toolStripItem1.Click

        ' Header cells report index -1, and the mouse may not have entered any cell yet, so either
        ' case ends the handler without action.
        If mouseLocation Is Nothing OrElse mouseLocation.RowIndex < 0 OrElse mouseLocation.ColumnIndex < 0 Then Exit Sub
        grdViewDiem.Rows(mouseLocation.RowIndex).Cells(mouseLocation.ColumnIndex).Style.BackColor = Color.Red
        Dim cthuc As String = grdViewDiem.Rows(mouseLocation.RowIndex).Cells(grdViewDiem.Columns("Cong_thuc_tinh_diem").Index).Value.ToString
        Dim dlieu As String = grdViewDiem.Rows(mouseLocation.RowIndex).Cells(grdViewDiem.Columns("Du_lieu_tinh_diem").Index).Value.ToString

        Dim f As New frmCongThucTinhDiemTBCHP
        f.ShowDialog(cthuc, dlieu)

    End Sub
    Private Sub grdViewDiem_CellMouseEnter(ByVal sender As Object, ByVal location As DataGridViewCellEventArgs) Handles grdViewDiem.CellMouseEnter
        mouseLocation = location
    End Sub

    ''' <summary>
    ''' Runs before every reload. It offers to save only when there are edits and the save button is
    ''' enabled, so a fully locked list does not prompt. DataChange is cleared whether or not the
    ''' user saved, and the reload that follows discards any unsaved edits.
    ''' </summary>
    Private Sub Check_DanhSachDiemThi_Thaydoi()
        If DataChange And cmdSave.Enabled Then
            If ThongBao("Bạn vừa nhập mới hoặc thay đổi điểm, bạn có muốn lưu lại không?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                ' The save ends with a reload through cmbLan_hoc_SelectedIndexChanged, which calls
                ' this method again. DataChange is already False by then, so there is no second
                ' prompt.
                Call cmdSave_Click(Nothing, Nothing)
            End If
        End If
        DataChange = False
    End Sub


    ''' <summary>
    ''' Test driver. It points the tree at the given course, runs Load and the selection handler,
    ''' then writes a random mark from 4 to 9 into each row of the current view (Random.Next
    ''' excludes its upper bound). A drawn 5 leaves the mark empty. It then marks the data as
    ''' changed and saves, returning False if an exception reaches it.
    ''' </summary>
    Public Function AutoTest(ByVal ID_he As Integer, ByVal ID_mon_tc As Integer, ByVal ID_lop_tc As Integer, ByVal ID_mon As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As Boolean
        Try
            trvLopTinChi.KhoiTaoDuLieu(ID_he, ID_mon_tc, ID_lop_tc, ID_mon, Hoc_ky, Nam_hoc)
            Call frmNhapDiemThiLopTinChi_Load(Nothing, Nothing)
            Call trvLopTinChi_Select()

            Dim dtvAllow As DataView = grdViewDiem.DataSource
            Dim randomNumber As Random = New Random
            Dim d As Integer = 0
            For i As Integer = 0 To dtvAllow.Count - 1
                d = randomNumber.Next(4, 10)
                If d = 5 Then dtvAllow(i).Item("Diem_thi") = DBNull.Value Else dtvAllow(i).Item("Diem_thi") = d
            Next

            DataChange = True
            Call cmdSave_Click(Nothing, Nothing)
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

#Region "Form events"
    ''' <summary>
    ''' The combos are filled and set up while Loader is still False, so their change events do
    ''' nothing. TuyBienTheoDonViSuDung runs last, and only then is Loader set True, which makes
    ''' later combo and tree events start reloads.
    ''' </summary>
    Private Sub frmNhapDiemThiLopTinChi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Call LoadComboBox()
            Call SetUpDataGridView(grdViewDiem)
            Call SetQuyenTruyCap(Nothing, cmdSave, cmdUnLock, cmdDelete)
            Call SetQuyenTruyCap(Nothing, cmdLock, cmdKy_hieu, Nothing)
            Call ThietLapHienThiBaoCao(cmdPrint, Nothing)
            cmbHienThi.SelectedIndex = 0
            Call TuyBienTheoDonViSuDung()
            Loader = True
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmNhapDiemThiLopTinChi_Paint(ByVal sender As Object, _
             ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Fills the whole form with a vertical gradient (90 degrees) between the two global
        ' colours. The brush is created and disposed on every paint.
        Dim myBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush( _
         New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, _
         gBgColor2, 90.0F)

        e.Graphics.FillRectangle(myBrush, 0, 0, _
             Me.Width, Me.Height)
        myBrush.Dispose()
    End Sub
#End Region

#Region "Command button events"
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Moving focus to the label ends any cell edit in progress, so the typed value reaches
            ' the DataView before RowState is checked.
            lblTongSo.Focus()
            If Loader Then

                Dim i_row As Integer = 0
                Dim dtvAllow As DataView = grdViewDiem.DataSource
                Dim mess As String = "Nhập điểm thi học kỳ " & trvLopTinChi.Hoc_ky.ToString & " năm học " & trvLopTinChi.Nam_hoc & " lần học " & cmbLan_hoc.Text & " lần thi " & cmbLan_thi.Text
                mess = mess & " hoc phần " & trvLopTinChi.Ten_mon & " gồm những sinh viên sau: "

                ' The checkbox decides whether the engine also recalculates course results during
                ' this save.
                clsDiemCore.Cap_nhat_diem_hoc_phan = chkTinhLaiDiem.Checked

                ' Only rows whose DataRow is Modified are sent, so rows untouched since loading
                ' are skipped. Each modified row pushes both a theory and a practical record,
                ' whichever of the two was edited.
                For i_row = 0 To dtvAllow.Count - 1
                    If dtvAllow.Item(i_row).Row.RowState = DataRowState.Modified Then
                        Dim diem As New Diem
                        Dim diemThi As New DiemThi
                        Dim diemThucHanh As New DiemThucHanh
                        ' These index values are read from the view and passed unchanged to
                        ' Push_DiemThiLyThuyet and Push_DiemThiThucHanh together with the built
                        ' records.
                        Dim idx_diem As Integer = CInt(dtvAllow.Item(i_row).Item("idx_diem"))
                        Dim idx_diem_thi As Integer = CInt(dtvAllow.Item(i_row).Item("idx_diem_thi"))
                        Dim idx_diem_thuc_hanh As Integer = CInt(dtvAllow.Item(i_row).Item("idx_diem_thuc_hanh"))

                        diem.Hoc_ky = mHoc_ky
                        diem.Nam_hoc = mNam_hoc
                        diem.ID_mon = mID_mon
                        diem.ID_dv = gobjUser.ID_dv

                        diem.ID_sv = CInt(dtvAllow.Item(i_row).Item("ID_sv"))
                        ' A positive ID_dt2 takes precedence over ID_dt for the record.
                        If dtvAllow.Item(i_row).Item("ID_dt2") > 0 Then diem.ID_dt = CInt(dtvAllow.Item(i_row).Item("ID_dt2")) Else diem.ID_dt = CInt(dtvAllow.Item(i_row).Item("ID_dt"))
                        diem.Hoc_lai = CBool(dtvAllow.Item(i_row).Item("Hoc_lai"))
                        diem.UserName = gobjUser.UserName
                        diemThi.Edited = True
                        diemThi.Lan_hoc_thi = mLan_hoc
                        diemThi.Hoc_ky_thi = mHoc_ky
                        diemThi.Nam_hoc_thi = mNam_hoc
                        diemThi.Lan_thi = mLan_thi
                        ' An empty mark is sent as -1. The next check turns that into 0 when a
                        ' note is present without a mark. For example, a note with an empty mark
                        ' sends 0 and the note, while an empty mark with no note sends -1.
                        If dtvAllow.Item(i_row).Item("Diem_thi").ToString = "" Then
                            diemThi.Diem_thi = -1
                        Else
                            diemThi.Diem_thi = CDbl(dtvAllow.Item(i_row).Item("Diem_thi"))
                        End If

                        If (Not (dtvAllow.Item(i_row).Item("Ghi_chu").ToString = "") And dtvAllow.Item(i_row).Item("Diem_thi").ToString = "") Then
                            diemThi.Diem_thi = 0
                        End If
                        diemThi.Ghi_chu = dtvAllow.Item(i_row).Item("Ghi_chu").ToString
                        diemThi.Ghi_chu_khac = dtvAllow.Item(i_row).Item("Ghi_chu_khac").ToString
                        diemThi.Hash_code = (mLan_thi.ToString & mLan_hoc.ToString & mHoc_ky.ToString & mHoc_ky.ToString & diemThi.Diem_thi.ToString).GetHashCode
                        diemThi.UserName = gobjUser.UserName
                        clsDiemCore.Push_DiemThiLyThuyet(idx_diem, diem, idx_diem_thi, diemThi)

                        diemThucHanh.Edited = True
                        diemThucHanh.Hoc_ky_thuc_hanh = mHoc_ky
                        diemThucHanh.Nam_hoc_thuc_hanh = mNam_hoc
                        diemThucHanh.Lan_hoc_thuc_hanh = mLan_hoc
                        diemThucHanh.Lan_thi_thuc_hanh = mLan_thi
                        ' An empty practical mark is likewise sent as -1. There is no note check
                        ' here, so it stays -1.
                        If dtvAllow.Item(i_row).Item("Diem_thuc_hanh").ToString = "" Then
                            diemThucHanh.Diem_thuc_hanh = -1
                        Else
                            diemThucHanh.Diem_thuc_hanh = CDbl(dtvAllow.Item(i_row).Item("Diem_thuc_hanh"))
                        End If
                        diemThucHanh.UserName = gobjUser.UserName
                        clsDiemCore.Push_DiemThiThucHanh(idx_diem, diem, idx_diem_thuc_hanh, diemThucHanh)
                        mess = mess & dtvAllow.Item(i_row).Item("Ma_sv").ToString & "; "
                    End If
                Next
                ' A single save after the loop writes everything pushed for this list. It runs
                ' even when no row was modified.
                clsDiemCore.Save_DiemThiLyThuyetVaThucHanh()

                DataChange = False
                SaveLog(LoaiSuKien.Them, mess)

                ' Reloading through the study-attempt handler rebuilds the engine, the columns and
                ' the locks, so the saved rows show their stored state.
                cmbLan_hoc_SelectedIndexChanged(Nothing, Nothing)
            End If
            DataChange = False

            ThongBao("Đã lưu điểm thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Works on the whole underlying table, not just the filtered view, and skips rows with the row
    ''' lock. In the remaining rows, theory and practical marks are deleted separately, each only
    ''' when it is not locked on its own and is not empty.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If ThongBao("Chắc chắn bạn muốn xoá điểm của tất cả các sinh viên không?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                Dim dtData As DataTable = grdViewDiem.DataSource.Table()
                Dim idx_diem As Integer
                Dim mess As String = "Xóa điểm thi học kỳ " & trvLopTinChi.Hoc_ky.ToString & " năm học " & trvLopTinChi.Nam_hoc & " lần học " & cmbLan_hoc.Text & " lần thi " & cmbLan_thi.Text
                mess = mess & " hoc phần " & trvLopTinChi.Ten_mon & " gồm những sinh viên sau: "
                For i As Integer = 0 To dtData.Rows.Count - 1
                    If Not CBool(dtData.Rows(i).Item("Locked")) Then
                        If (Not CBool(dtData.Rows(i).Item("Locked_diem_thi"))) And (Not dtData.Rows(i).Item("Diem_thi").ToString = "") Then
                            ' Prefixing "0" turns an empty ID_diem into 0 instead of a conversion
                            ' error. For example, "" becomes "0" and gives 0, while "125" becomes
                            ' "0125" and gives 125.
                            idx_diem = CInt("0" & dtData.Rows(i).Item("ID_diem").ToString)
                            clsDiemCore.Delete_DiemThi(idx_diem, mLan_thi, mLan_hoc, mHoc_ky, mNam_hoc, gobjUser.UserName)
                        End If
                        If (Not CBool(dtData.Rows(i).Item("Locked_diem_thuc_hanh"))) And (Not dtData.Rows(i).Item("Diem_thuc_hanh").ToString = "") Then
                            idx_diem = CInt("0" & dtData.Rows(i).Item("ID_diem").ToString)
                            clsDiemCore.Delete_DiemThucHanh(idx_diem, mLan_thi, mLan_hoc, mHoc_ky, mNam_hoc, gobjUser.UserName)
                        End If

                        ' The student code is logged for every row without the row lock, even when
                        ' neither mark was deleted.
                        mess = mess & dtData.Rows(i).Item("Ma_sv").ToString & "; "
                    End If
                Next
                ' After the deletes the engine is rebuilt from the stored data and saved with
                ' recalculation forced on. The grid is then rebound and its columns rebuilt before
                ' the full reload below.
                clsDiemCore = New DiemMonHoc(mID_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_mon_tc, mID_lop_tc, mdtDanhSachSinhVien, False)

                clsDiemCore.Cap_nhat_diem_hoc_phan = True

                clsDiemCore.Save_DiemThiLyThuyetVaThucHanh()

                grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThi(mLan_thi)

                Call FormatDataView(clsDiemCore.Load_DiemKyHieu_List)


                SaveLog(LoaiSuKien.Xoa, mess)
                cmbLan_hoc_SelectedIndexChanged(Nothing, Nothing)
                ThongBao("Đã xoá điểm thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdKy_hieu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKy_hieu.Click
        Dim f As New frmDMDiemKyHieu
        f.ShowDialog()
    End Sub
    ''' <summary>
    ''' Exports the grid's visible contents to Excel under four title rows placed in cells A1 to A4.
    ''' The cursor is restored after the Try block, so it is reset even when the export fails.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Me.Cursor = Cursors.WaitCursor

        Try

            Dim clsExportExcel As New GarviLin.UniLibrary.ExportToExcel
            Dim arrTitle As New ArrayList
            arrTitle.Add(New Xls_title("A1", "A1", "BẢNG ĐIỂM THI KẾT THÚC HỌC PHẦN", New Font("Times New Roman", 14, FontStyle.Bold), Color.Black))
            arrTitle.Add(New Xls_title("A2", "A2", "Lần thi:" & cmbLan_thi.Text & "Học kỳ : " & mHoc_ky.ToString & " Năm học : " & mNam_hoc, New Font("Times New Roman", 12, FontStyle.Regular), Color.Black))
            arrTitle.Add(New Xls_title("A3", "A3", "Lớp tín chỉ: " & trvLopTinChi.Ten_lop_tc, New Font("Times New Roman", 12, FontStyle.Regular), Color.Black))
            arrTitle.Add(New Xls_title("A4", "A4", "Học phần: " & trvLopTinChi.Ten_mon, New Font("Times New Roman", 12, FontStyle.Regular), Color.Black))

            clsExportExcel.ExportFromDataGridViewToExcel(grdViewDiem, arrTitle, 5, 1, "Times New Roman", 12)
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

        Me.Cursor = Cursors.Default

    End Sub
    Private Sub cmdImportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportExcel.Click
        Dim f As New FrmNhapDiemThiLopTinChiImportExcel
        f.ShowDialog()
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Locks every row of the underlying table that has a course average (non-empty TBCMH), so rows
    ''' without a result stay open. The practical lock is set only for courses with a practical
    ''' part. The two engine calls take the attempt arguments in different orders: study attempt
    ''' first for practical, exam attempt first for theory.
    ''' </summary>
    Private Sub cmdLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLock.Click

        Try

            Dim dtData As DataTable = grdViewDiem.DataSource.Table()

            For i As Integer = 0 To dtData.Rows.Count - 1
                If dtData.Rows(i).Item("TBCMH").ToString <> "" Then
                    If clsDiemCore.Mon_ly_thuyet_thuc_hanh Or clsDiemCore.Mon_thuc_hanh Then
                        clsDiemCore.Locked_DiemThucHanh(CInt(dtData.Rows(i).Item("ID_diem")), cmbLan_hoc.SelectedIndex + 1, mHoc_ky, mNam_hoc, cmbLan_thi.SelectedIndex + 1, True)
                    End If
                    clsDiemCore.Locked_DiemThi(CInt(dtData.Rows(i).Item("ID_diem")), cmbLan_thi.SelectedIndex + 1, cmbLan_hoc.SelectedIndex + 1, mHoc_ky, mNam_hoc, True)
                End If
            Next
            ' The reload runs KhoaDuLieu again, so the new locks appear as read-only cells and
            ' lock icons.
            cmbLan_hoc_SelectedIndexChanged(Nothing, Nothing)
            ThongBao("Đã khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Does the same as cmdLock_Click with False, with the same TBCMH filter, so rows without a
    ''' course average keep whatever lock they had. TuyBienTheoDonViSuDung makes this button visible
    ''' for one unit code.
    ''' </summary>
    Private Sub cmdUnLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnLock.Click
        Try

            Dim dtData As DataTable = grdViewDiem.DataSource.Table()

            For i As Integer = 0 To dtData.Rows.Count - 1
                If dtData.Rows(i).Item("TBCMH").ToString <> "" Then
                    ' The theory exam lock is cleared here, and for courses with a practical part
                    ' the practical lock set by cmdLock_Click is cleared too.
                    If clsDiemCore.Mon_ly_thuyet_thuc_hanh Or clsDiemCore.Mon_thuc_hanh Then
                        clsDiemCore.Locked_DiemThucHanh(CInt(dtData.Rows(i).Item("ID_diem")), cmbLan_hoc.SelectedIndex + 1, mHoc_ky, mNam_hoc, cmbLan_thi.SelectedIndex + 1, False)
                    End If
                    clsDiemCore.Locked_DiemThi(CInt(dtData.Rows(i).Item("ID_diem")), cmbLan_thi.SelectedIndex + 1, cmbLan_hoc.SelectedIndex + 1, mHoc_ky, mNam_hoc, False)
                End If
            Next
            cmbLan_hoc_SelectedIndexChanged(Nothing, Nothing)
            ThongBao("Đã mở khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the exam record report from a copy of the whole underlying table, with five title
    ''' columns added. The ministry and school titles come from the first BaoCaoTieuDe entry, or are
    ''' empty when there is none. All five titles are written only into the first row.
    ''' </summary>
    Private Sub cmdBienBanThi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor

        Try
            If Not grdViewDiem.DataSource Is Nothing Then
                Dim Tieu_de1 As String, Tieu_de2 As String, Tieu_de3 As String

                If trvLopTinChi.ID_lop_tc.ToString <> "" Then
                    Tieu_de1 = "BIÊN BẢN THI LẦN: " & cmbLan_thi.Text & ", LỚP TÍN CHỈ: " & trvLopTinChi.Ten_lop_tc

                    Tieu_de2 = "Học kỳ: " & trvLopTinChi.Hoc_ky.ToString & ", Năm học: " & trvLopTinChi.Nam_hoc

                    Tieu_de3 = "Môn học: " & trvLopTinChi.Ten_mon
                Else
                    ThongBao("Bạn phải chọn đến lớp học", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If

                Dim dtCurrent As DataTable = grdViewDiem.DataSource.Table()
                If dtCurrent.Rows.Count > 0 Then
                    Dim dt As DataTable = dtCurrent.Copy
                    dt.Columns.Add("Tieu_de_ten_bo")
                    dt.Columns.Add("Tieu_de_Ten_truong")
                    dt.Columns.Add("Tieu_de1")
                    dt.Columns.Add("Tieu_de2")
                    dt.Columns.Add("Tieu_de3")

                    Dim objbctd As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
                    If objbctd.Count > 0 Then
                        dt.Rows(0).Item("Tieu_de_ten_bo") = objbctd.BaoCaoTieuDe(0).Tieu_de_ten_bo
                        dt.Rows(0).Item("Tieu_de_Ten_truong") = objbctd.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                    Else
                        dt.Rows(0).Item("Tieu_de_ten_bo") = ""
                        dt.Rows(0).Item("Tieu_de_Ten_truong") = ""
                    End If
                    dt.Rows(0).Item("Tieu_de1") = Tieu_de1 : dt.Rows(0).Item("Tieu_de2") = Tieu_de2 : dt.Rows(0).Item("Tieu_de3") = Tieu_de3

                    Dim frmBaoCao As New frmReportView
                    frmBaoCao.ShowDialog("rpBienBanThi", dt, Tieu_de1, Tieu_de2, Tieu_de3, "", False)
                End If

            Else
                ThongBao("Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
#End Region

    ''' <summary>
    ''' Index 0 sorts by student code and index 1 by the Hoten_order column. The sort rebuilds the
    ''' grid rows, so KhoaDuLieu runs to put back the cell locks and icons.
    ''' </summary>
    Private Sub cmbOrder_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOrder.SelectedIndexChanged
        Try
            If Loader And Not (grdViewDiem.DataSource Is Nothing) Then
                Dim dtCurrentView As DataView = grdViewDiem.DataSource
                If Not dtCurrentView Is Nothing Then
                    Select Case cmbOrder.SelectedIndex
                        Case 0 : dtCurrentView.Sort = "Ma_sv"
                        Case 1 : dtCurrentView.Sort = "Hoten_order"
                    End Select
                End If
                KhoaDuLieu()
                grdViewDiem.DataSource = dtCurrentView
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the row filter. Index 1 keeps course retakers (Hoc_lai=1). From exam attempt 2 on,
    ''' index 2 replaces that with Thi_lai=0, and the other indexes keep rows with Thi_lai=1 or a
    ''' positive Diem_thi. For example, attempt 2 with index 1 gives "Hoc_lai=1 AND (Thi_lai=1 OR
    ''' Diem_thi&gt;0)", and attempt 1 with index 0 gives an empty filter, which shows every row.
    ''' </summary>
    Private Sub cmbHienThi_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbHienThi.SelectedIndexChanged
        Try
            If Loader And Not (grdViewDiem.DataSource Is Nothing) Then
                Dim dtCurrentView As DataView = grdViewDiem.DataSource
                Dim condition As String = ""
                If cmbHienThi.SelectedIndex = 1 Then
                    condition = "Hoc_lai=1"
                End If
                If cmbLan_thi.SelectedIndex >= 1 Then
                    If cmbHienThi.SelectedIndex = 2 Then
                        condition = "Thi_lai=0"
                    Else
                        If condition <> "" Then
                            condition += " AND (Thi_lai=1 OR Diem_thi>0)"
                        Else
                            condition = "Thi_lai=1 OR Diem_thi>0"
                        End If
                    End If

                End If
                dtCurrentView.RowFilter = condition
                KhoaDuLieu()
                If Not grdViewDiem.DataSource Is Nothing Then
                    ' The student count shows the filtered row count, not the size of the table.
                    txtSo_sv.Text = grdViewDiem.DataSource.Count
                End If
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Main reload path, also reached after save, delete, lock and unlock. It offers to save
    ''' pending edits, rebuilds the engine for the chosen study attempt, rebinds, rebuilds the
    ''' columns, then re-applies the filter and sort, each of which calls KhoaDuLieu. With no
    ''' students or no course id, the grid is cleared instead.
    ''' </summary>
    Private Sub cmbLan_hoc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLan_hoc.SelectedIndexChanged
        Me.Cursor = Cursors.WaitCursor
        Try
            If Loader Then
                Call Check_DanhSachDiemThi_Thaydoi()
                mLan_hoc = cmbLan_hoc.SelectedIndex + 1
                Dim dtKyHieuDiem As DataTable = New DataTable
                If mdtDanhSachSinhVien.Rows.Count > 0 And mID_mon > 0 Then
                    clsDiemCore = New DiemMonHoc(mID_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_mon_tc, mID_lop_tc, mdtDanhSachSinhVien, False)
                    grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThi(mLan_thi)
                    dtKyHieuDiem = clsDiemCore.Load_DiemKyHieu_List
                    FormatDataView(dtKyHieuDiem)
                    cmbHienThi_SelectedIndexChanged(Nothing, Nothing)
                    cmbOrder_SelectedIndexChanged(Nothing, Nothing)
                    If Not grdViewDiem.DataSource Is Nothing Then
                        txtSo_sv.Text = (grdViewDiem.DataSource.Count)
                    End If
                Else
                    grdViewDiem.DataSource = Nothing
                End If
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' A change of exam attempt reloads the list from the existing engine only. The columns stay,
    ''' because nothing in FormatDataView depends on the exam attempt. Index -1 occurs while the
    ''' combo is being refilled and is ignored.
    ''' </summary>
    Private Sub cmbLan_thi_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLan_thi.SelectedIndexChanged
        Try
            Dim dtKyHieuDiem As DataTable
            If Loader And (cmbLan_thi.SelectedIndex >= 0) Then
                Check_DanhSachDiemThi_Thaydoi()

                dtKyHieuDiem = New DataTable
                mLan_thi = cmbLan_thi.SelectedIndex + 1


                ' Rebinding resets the rows, so the filter and sort handlers below also re-apply
                ' the locks for the new attempt.
                grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThi(mLan_thi)
                cmbHienThi_SelectedIndexChanged(Nothing, Nothing)
                cmbOrder_SelectedIndexChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Runs on each tree selection. A node with neither a course-offering id nor a class id clears
    ''' the grid. Otherwise the student list is fetched, and if it has rows and a course id exists,
    ''' the engine is built and the marks are loaded and formatted as in the study-attempt path.
    ''' </summary>
    Private Sub trvLopTinChi_Select() Handles trvLopTinChi.TreeNodeSelected_
        Me.Cursor = Cursors.WaitCursor

        Try
            If Loader Then

                Call Check_DanhSachDiemThi_Thaydoi()

                If trvLopTinChi.ID_mon_tc > 0 Or trvLopTinChi.ID_lop_tc > 0 Then

                    DataChange = False
                    mID_he = trvLopTinChi.ID_he
                    mID_mon = trvLopTinChi.ID_mon
                    mID_mon_tc = trvLopTinChi.ID_mon_tc
                    mID_lop_tc = trvLopTinChi.ID_lop_tc

                    mHoc_ky = trvLopTinChi.Hoc_ky
                    mNam_hoc = trvLopTinChi.Nam_hoc
                    mLan_hoc = cmbLan_hoc.SelectedValue
                    mLan_thi = cmbLan_thi.SelectedIndex + 1

                    Dim dtKyHieuDiem As DataTable = New DataTable

                    clsLopTC = New DanhSachLopTinChi_BLL(mID_mon_tc, mID_lop_tc, False, 0, 0, "", "")
                    mdtDanhSachSinhVien = clsLopTC.Danh_sach_sinh_vien()
                    If mdtDanhSachSinhVien.Rows.Count > 0 And mID_mon > 0 Then

                        clsDiemCore = New DiemMonHoc(mID_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_mon_tc, mID_lop_tc, mdtDanhSachSinhVien, False)
                        ' The engine's cap replaces whatever TuyBienTheoDonViSuDung set, so once a
                        ' class is selected, CellEndEdit uses the engine's value.
                        Thang_nhap_diem = clsDiemCore.Thang_nhap_diem

                        ' Loader is dropped while the exam-attempt combo is refilled, so its
                        ' change event does not reload before the new list is bound below.
                        Loader = False
                        Call Add_LanThi(cmbLan_thi, clsDiemCore.QuyChe.So_lan_thi_lai + 1)
                        Loader = True

                        grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThi(mLan_thi)

                        dtKyHieuDiem = clsDiemCore.Load_DiemKyHieu_List
                        FormatDataView(dtKyHieuDiem)

                        cmbHienThi_SelectedIndexChanged(Nothing, Nothing)
                        cmbOrder_SelectedIndexChanged(Nothing, Nothing)
                        If Not grdViewDiem.DataSource Is Nothing Then
                            txtSo_sv.Text = (grdViewDiem.DataSource.Count)
                        End If
                    Else
                        grdViewDiem.DataSource = Nothing
                    End If
                    Me.Cursor = Cursors.Default
                    ' Permissions are re-applied after the buttons may have been re-enabled by
                    ' KhoaDuLieu during the reload.
                    Call SetQuyenTruyCap(Nothing, cmdSave, Nothing, cmdDelete)
                Else
                    grdViewDiem.DataSource = Nothing
                    Me.Cursor = Cursors.Default
                End If
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    Private Sub grdViewDiem_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewDiem.CellEndEdit
        ' Only the theory exam column is checked. A non-numeric entry, or one outside 0 to
        ' Thang_nhap_diem, is cleared to DBNull after a message. With a cap of 10, "11" and "abc"
        ' are cleared and "9.5" stays.
        If e.ColumnIndex = grdViewDiem.Columns("Diem_thi").Index Then
            If grdViewDiem.CurrentCell.Value.ToString <> "" AndAlso Not IsNumeric(grdViewDiem.CurrentCell.Value) Then
                ThongBao("Bạn phải nhập điểm là số !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                grdViewDiem.CurrentCell.Value = DBNull.Value
            End If
            ' When the first check has already cleared the cell, DBNull.ToString is empty, so the
            ' range check is skipped and no second message appears.
            If Not grdViewDiem.CurrentCell.Value.ToString = "" AndAlso (grdViewDiem.CurrentCell.Value < 0 Or grdViewDiem.CurrentCell.Value > Thang_nhap_diem) Then
                ThongBao("Bạn phải nhập điểm là số từ 0 đến " & Thang_nhap_diem.ToString & " !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                grdViewDiem.CurrentCell.Value = DBNull.Value
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the detail form for the current row's ID_diem. Rows with no stored mark (empty
    ''' ID_diem) do nothing. The grid row index is used on the DataView directly, which works
    ''' because the grid is bound to that view.
    ''' </summary>
    Private Sub grdViewDiem_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewDiem.DoubleClick
        Try
            If Not grdViewDiem.CurrentRow Is Nothing Then
                Dim dtvAllow As DataView = grdViewDiem.DataSource
                Dim idx_row As Integer = grdViewDiem.CurrentRow.Index
                If idx_row >= 0 AndAlso dtvAllow(idx_row).Item("ID_diem").ToString <> "" Then
                    Dim idx_diem As Integer = CInt(dtvAllow(idx_row).Item("ID_diem"))
                    Dim frmTTDiem As New frmThongTinDiemChiTietSinhVienMonHoc(idx_diem)
                    frmTTDiem.ShowDialog()
                End If
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Any value change raises this flag, including values set by code rather than typed by the
    ''' user.
    ''' </summary>
    Private Sub grdViewDiem_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grdViewDiem.CellValueChanged
        DataChange = True
    End Sub

    ''' <summary>
    ''' Handling the event, even with an empty body, stops the grid from showing its default error
    ''' dialog, for example for a note value missing from the dropdown list.
    ''' </summary>
    Private Sub grdViewDiem_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdViewDiem.DataError
        Try
            'Do nothing
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    ''' <summary>
    ''' Practical-part report. It picks the one-class layout when a class name is set and the
    ''' many-class layout otherwise. TaoBaoCaoBangKetQuaDiemHocPhan builds it into C1Report1 from
    ''' the current view and the selected components, and the viewer then shows it.
    ''' </summary>
    Private Sub cmdPrintBangDiemQuaTrinhHocPhanThucHanh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintBangDiemQuaTrinhHocPhanThucHanh.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not (grdViewDiem.DataSource Is Nothing) Then
                Dim dtThanhPhanChon As DataTable = clsDiemCore.DanhSachThanhPhanChon
                Dim dtvAllow As DataView = grdViewDiem.DataSource
                Dim ReportName As String = ""
                Dim Tieu_de1 As String, Tieu_de2 As String, Tieu_de3 As String
                If trvLopTinChi.Ten_lop_tc <> "" Then
                    Tieu_de1 = "KẾT QUẢ HỌC TẬP HỌC PHẦN LẦN: " & cmbLan_thi.Text
                    Tieu_de2 = "Học kỳ: " & trvLopTinChi.Hoc_ky.ToString & " - Năm học: " & trvLopTinChi.Nam_hoc.ToString
                    Tieu_de3 = "Học phần: " & trvLopTinChi.Ten_mon.ToString & " - " & trvLopTinChi.Ten_lop_tc.ToUpper

                    ReportName = "BangKetQuaDiemQuaTrinhHocPhanThucHanhTinChiMotLop"
                    Call TaoBaoCaoBangKetQuaDiemHocPhan(C1Report1, 2790, 6034, 360, 360, ReportName, dtvAllow, Tieu_de1, Tieu_de2, Tieu_de3, dtThanhPhanChon)

                Else
                    Tieu_de1 = "KẾT QUẢ HỌC TẬP LẦN:" & cmbLan_thi.Text
                    Tieu_de2 = "Học kỳ: " & trvLopTinChi.Hoc_ky.ToString & " Năm học: " & trvLopTinChi.Nam_hoc.ToString
                    Tieu_de3 = "Học phần: " & trvLopTinChi.Ten_mon.ToString

                    ReportName = "BangKetQuaDiemQuaTrinhHocPhanThucHanhTinChiNhieuLop"
                    Call TaoBaoCaoBangKetQuaDiemHocPhan(C1Report1, 2790, 6034, 360, 360, ReportName, dtvAllow, Tieu_de1, Tieu_de2, Tieu_de3, dtThanhPhanChon)
                End If

                Dim Form_frmReportView As New frmReportView
                Form_frmReportView.mdtData = dtvAllow
                Form_frmReportView.mReportName = ReportName
                Form_frmReportView.ShowDialog(C1Report1, False)
            Else
                ThongBao("Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Theory-part report. It makes the same one-class or many-class choice but builds through
    ''' TaoBaoCaoBangDiemQuaTrinhBienDong. The viewer form is created before the branch and shown
    ''' only after the report is built.
    ''' </summary>
    Private Sub cmdPrintBangDiemQuaTrinhHocPhanLyThuyet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintBangDiemQuaTrinhHocPhanLyThuyet.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not (grdViewDiem.DataSource Is Nothing) Then
                Dim dtThanhPhanChon As DataTable = clsDiemCore.DanhSachThanhPhanChon
                Dim dtvAllow As DataView = grdViewDiem.DataSource
                Dim ReportName As String = ""
                Dim Tieu_de1 As String, Tieu_de2 As String, Tieu_de3 As String

                Dim frmRPViewer As New frmReportView
                If trvLopTinChi.Ten_lop_tc <> "" Then
                    Tieu_de1 = "KẾT QUẢ HỌC TẬP HỌC PHẦN LẦN: " & cmbLan_thi.Text
                    Tieu_de2 = "Học kỳ: " & trvLopTinChi.Hoc_ky.ToString & " Năm học: " & trvLopTinChi.Nam_hoc.ToString
                    Tieu_de3 = "Học phần: " & trvLopTinChi.Ten_mon.ToString & " - " & trvLopTinChi.Ten_lop_tc.ToUpper

                    ReportName = "BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiMotLop"
                    Call TaoBaoCaoBangDiemQuaTrinhBienDong(C1Report1, "BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiMotLop", dtvAllow, Tieu_de1, Tieu_de2, Tieu_de3, dtThanhPhanChon)
                Else
                    Tieu_de1 = "KẾT QUẢ HỌC TẬP LẦN:" & cmbLan_thi.Text
                    Tieu_de2 = "Học kỳ: " & trvLopTinChi.Hoc_ky.ToString & " Năm học: " & trvLopTinChi.Nam_hoc.ToString
                    Tieu_de3 = "Học phần: " & trvLopTinChi.Ten_mon.ToString

                    ReportName = "BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiNhieuLop"
                    Call TaoBaoCaoBangDiemQuaTrinhBienDong(C1Report1, "BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiNhieuLop", dtvAllow, Tieu_de1, Tieu_de2, Tieu_de3, dtThanhPhanChon)
                End If

                frmRPViewer.mdtData = dtvAllow
                frmRPViewer.mReportName = ReportName
                frmRPViewer.ShowDialog(C1Report1, False)
            Else
                ThongBao("Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdPrintBangChamDiemThiLyThuyet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintBangChamDiemThiLyThuyet.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not (grdViewDiem.DataSource Is Nothing) Then
                Dim dtThanhPhanChon As DataTable = clsDiemCore.DanhSachThanhPhanChon
                Dim dtvAllow As DataView = grdViewDiem.DataSource
                Dim ReportName As String = "", Tieu_de1 As String = "", Tieu_de2 As String = "", Tieu_de3 As String = ""

                Dim frmRPViewer As New frmReportView
                ' For this unit code the viewer gets the report name, the view and the titles
                ' directly, without building C1Report1. Every other unit builds C1Report1 first,
                ' as the other print handlers do.
                If gDon_vi_su_dung.ToUpper = "CDXDHCM" Then
                    If trvLopTinChi.Ten_lop_tc <> "" Then
                        Tieu_de1 = "BẢNG CHẤM ĐIỂM HỌC TẬP HỌC PHẦN LẦN: " & cmbLan_thi.Text
                        Tieu_de2 = "Học kỳ: " & trvLopTinChi.Hoc_ky.ToString & " Năm học: " & trvLopTinChi.Nam_hoc.ToString
                        Tieu_de3 = "Học phần: " & trvLopTinChi.Ten_mon.ToString & " - " & trvLopTinChi.Ten_lop_tc.ToUpper

                        ReportName = "BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiMotLop_chamdiem"
                    Else
                        Tieu_de1 = "BẢNG CHẤM ĐIỂM HỌC TẬP HỌC PHẦN LẦN: " & cmbLan_thi.Text
                        Tieu_de2 = "Học kỳ: " & trvLopTinChi.Hoc_ky.ToString & " Năm học: " & trvLopTinChi.Nam_hoc.ToString
                        Tieu_de3 = "Học phần: " & trvLopTinChi.Ten_mon.ToString

                        ReportName = "BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiNhieuLop_chamdiem"
                    End If
                    frmRPViewer.ShowDialog(ReportName, dtvAllow, Tieu_de1, Tieu_de2, Tieu_de3, "", False)
                Else
                    If trvLopTinChi.Ten_lop_tc <> "" Then
                        Tieu_de1 = "BẢNG CHẤM ĐIỂM HỌC TẬP HỌC PHẦN LẦN: " & cmbLan_thi.Text
                        Tieu_de2 = "Học kỳ: " & trvLopTinChi.Hoc_ky.ToString & " Năm học: " & trvLopTinChi.Nam_hoc.ToString
                        Tieu_de3 = "Học phần: " & trvLopTinChi.Ten_mon.ToString & " - " & trvLopTinChi.Ten_lop_tc.ToUpper

                        ReportName = "BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiMotLop_chamdiem"
                        Call TaoBaoCaoBangKetQuaDiemHocPhan(C1Report1, 2205, 6034, 360, 360, ReportName, dtvAllow, Tieu_de1, Tieu_de2, Tieu_de3, dtThanhPhanChon)
                    Else
                        Tieu_de1 = "BẢNG CHẤM ĐIỂM HỌC TẬP HỌC PHẦN LẦN: " & cmbLan_thi.Text
                        Tieu_de2 = "Học kỳ: " & trvLopTinChi.Hoc_ky.ToString & " Năm học: " & trvLopTinChi.Nam_hoc.ToString
                        Tieu_de3 = "Học phần: " & trvLopTinChi.Ten_mon.ToString

                        ReportName = "BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiNhieuLop_chamdiem"

                        Call TaoBaoCaoBangKetQuaDiemHocPhan(C1Report1, 2205, 6034, 360, 360, ReportName, dtvAllow, Tieu_de1, Tieu_de2, Tieu_de3, dtThanhPhanChon)
                    End If

                    frmRPViewer.mReportName = ReportName
                    frmRPViewer.mdtData = dtvAllow
                    frmRPViewer.ShowDialog(C1Report1, False)
                End If
            Else
                ThongBao("Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Prints the current view with the BangDiemThiSoChu report. Unlike the other reports, it
    ''' always adds the class name to the third title, even when that name is empty.
    ''' </summary>
    Private Sub cmdPrintThisoChu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintThisoChu.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not grdViewDiem.DataSource Is Nothing Then

                Dim Tieu_de1 As String = "BẢNG ĐIỂM THI HỌC PHẦN LẦN THI " & cmbLan_thi.Text
                Dim Tieu_de2 As String = "Học kỳ: " & trvLopTinChi.Hoc_ky.ToString & " Năm học: " & trvLopTinChi.Nam_hoc.ToString
                Dim Tieu_de3 As String = "Học phần: " & trvLopTinChi.Ten_mon.ToString & " - " & trvLopTinChi.Ten_lop_tc.ToUpper

                Dim dtData As DataView = grdViewDiem.DataSource
                Dim frmBaoCao As New frmReportView
                frmBaoCao.ShowDialog("BangDiemThiSoChu", dtData, Tieu_de1, Tieu_de2, Tieu_de3, "", False)

            Else
                ThongBao("Không có dữ liệu, Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' The landscape layout is used only for a single class. The many-class case falls back to the
    ''' portrait many-class report and its arguments.
    ''' </summary>
    Private Sub cmdBangKetQuaA4Ngang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBangKetQuaA4Ngang.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not (grdViewDiem.DataSource Is Nothing) Then
                Dim dtThanhPhanChon As DataTable = clsDiemCore.DanhSachThanhPhanChon
                Dim dtvAllow As DataView = grdViewDiem.DataSource
                Dim ReportName As String = ""
                Dim Tieu_de1 As String, Tieu_de2 As String, Tieu_de3 As String
                If trvLopTinChi.Ten_lop_tc <> "" Then
                    Tieu_de1 = "KẾT QUẢ HỌC TẬP HỌC PHẦN LẦN: " & cmbLan_thi.Text
                    Tieu_de2 = "Học kỳ: " & trvLopTinChi.Hoc_ky.ToString & " Năm học: " & trvLopTinChi.Nam_hoc.ToString
                    Tieu_de3 = "Học phần: " & trvLopTinChi.Ten_mon.ToString & " - " & trvLopTinChi.Ten_lop_tc.ToUpper

                    ReportName = "BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiMotLopA4Ngang"
                    Call TaoBaoCaoBangKetQuaDiemHocPhan(C1Report1, 2226, 11062, 360, 360, ReportName, dtvAllow, Tieu_de1, Tieu_de2, Tieu_de3, dtThanhPhanChon)

                Else
                    Tieu_de1 = "KẾT QUẢ HỌC TẬP LẦN:" & cmbLan_thi.Text
                    Tieu_de2 = "Học kỳ: " & trvLopTinChi.Hoc_ky.ToString & " Năm học: " & trvLopTinChi.Nam_hoc.ToString
                    Tieu_de3 = "Học phần: " & trvLopTinChi.Ten_mon.ToString

                    ReportName = "BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiNhieuLop"
                    Call TaoBaoCaoBangKetQuaDiemHocPhan(C1Report1, 2205, 6034, 360, 360, ReportName, dtvAllow, Tieu_de1, Tieu_de2, Tieu_de3, dtThanhPhanChon)
                End If

                Dim Form_frmReportView As New frmReportView
                Form_frmReportView.mdtData = dtvAllow
                Form_frmReportView.mReportName = ReportName
                Form_frmReportView.ShowDialog(C1Report1, False)
            Else
                ThongBao("Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Uses the practical-part layouts, but only for rows whose note is NC.
    ''' </summary>
    Private Sub cmdBangDiemThiCaiThien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBangDiemThiCaiThien.Click
        Try
            If Not (grdViewDiem.DataSource Is Nothing) Then
                Dim dtThanhPhanChon As DataTable = clsDiemCore.DanhSachThanhPhanChon
                Dim dtvAllow As DataView = grdViewDiem.DataSource
                ' dtv is the same DataView object as the grid's source, so the NC filter also
                ' narrows the grid until the display filter is applied again. That is why
                ' KhoaDuLieu is called straight after it.
                Dim dtv = dtvAllow
                dtv.RowFilter = "Ghi_chu = 'NC'"
                KhoaDuLieu()

                Dim ReportName As String = ""
                Dim Tieu_de1 As String, Tieu_de2 As String, Tieu_de3 As String
                If trvLopTinChi.Ten_lop_tc <> "" Then
                    Tieu_de1 = "KẾT QUẢ HỌC TẬP HỌC PHẦN LẦN: " & cmbLan_thi.Text
                    Tieu_de2 = "Học kỳ: " & trvLopTinChi.Hoc_ky.ToString & " - Năm học: " & trvLopTinChi.Nam_hoc.ToString
                    Tieu_de3 = "Học phần: " & trvLopTinChi.Ten_mon.ToString & " - " & trvLopTinChi.Ten_lop_tc.ToUpper

                    ReportName = "BangKetQuaDiemQuaTrinhHocPhanThucHanhTinChiMotLop"
                    Call TaoBaoCaoBangKetQuaDiemHocPhan(C1Report1, 2790, 6034, 360, 360, ReportName, dtv, Tieu_de1, Tieu_de2, Tieu_de3, dtThanhPhanChon)

                Else
                    Tieu_de1 = "KẾT QUẢ HỌC TẬP LẦN:" & cmbLan_thi.Text
                    Tieu_de2 = "Học kỳ: " & trvLopTinChi.Hoc_ky.ToString & " Năm học: " & trvLopTinChi.Nam_hoc.ToString
                    Tieu_de3 = "Học phần: " & trvLopTinChi.Ten_mon.ToString

                    ReportName = "BangKetQuaDiemQuaTrinhHocPhanThucHanhTinChiNhieuLop"
                    Call TaoBaoCaoBangKetQuaDiemHocPhan(C1Report1, 2790, 6034, 360, 360, ReportName, dtv, Tieu_de1, Tieu_de2, Tieu_de3, dtThanhPhanChon)
                End If

                Dim Form_frmReportView As New frmReportView
                Form_frmReportView.mReportName = ReportName
                Form_frmReportView.ShowDialog(C1Report1, False)
            Else
                ThongBao("Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class

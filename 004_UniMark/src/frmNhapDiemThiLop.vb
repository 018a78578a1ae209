' Windows Forms screen for entering, locking, moving between terms and printing the exam and
' practical scores of one subject for the students of the classes picked in TreeViewLop. A tree
' selection, a term or year change, or an exam-term, lan hoc or subject change ends in
' cmbMonHoc_SelectedIndexChanged. That method copies the selection into the m* fields, builds a
' DiemMonHoc in clsDiemCore, binds its score list to grdViewDiem and rebuilds the columns in
' FormatDataView. It then applies the cmbHien_thi filter and the cmbOrder sort, and each of them
' reruns KhoaDuLieu to mark locked rows read-only. The Loader flag stays False while code fills
' combos, so their change handlers do nothing, and DataChange, set by any cell edit, drives the
' save prompt shown before a reload or close. Saving pushes the Modified rows of the bound table
' through clsDiemCore and reloads; delete, lock, unlock and term transfer work row by row through
' clsDiemCore and then reload as well.
Imports System.Data
Imports C1.C1Report
Imports GarviLin.UniLibrary
Imports GarviLin.MarkCore
Imports GarviLin.MarkCore.Entity
Imports GarviLin.MarkCore.Business
Imports GarviLin.BLL.Business
Imports GarviLin.Catalogue
Public Class frmNhapDiemThiLop

#Region "declare"
    ''' <summary>
    ''' Score model for the current subject. cmbMonHoc_SelectedIndexChanged, trvLop_Select and
    ''' cmdDelete_Click each replace it with a new DiemMonHoc, and every save, lock, print and
    ''' column decision reads its flags (Mon_thuc_hanh, QuyChe and the like) from whichever instance
    ''' was built last.
    ''' </summary>
    Private clsDiemCore As New DiemMonHoc
    ''' <summary>
    ''' mHoc_ky, mLan_hoc and mID_mon are copied from cmbHoc_ky_Thi, cmbLan_hoc and cmbID_mon only
    ''' when a subject is loaded. They go on describing the rows in the grid after the combos move,
    ''' and cmdSave_Click and cmdDelete_Click use them in place of the combos.
    ''' </summary>
    Private mHoc_ky, mLan_hoc, mLan_kiem_tra, mID_mon As Integer
    Private mNam_hoc As String = ""
    ''' <summary>
    ''' Class ID list taken from TreeViewLop.ID_lop_list; it stays "0" until a tree node is chosen,
    ''' and it feeds DanhSachSinhVien_BLL and the DiemMonHoc constructor.
    ''' </summary>
    Private dsID_lop As String = "0"
    Private mID_he As Integer = 0
    ''' <summary>
    ''' ID list from TreeViewLop.ID_dt_list; trvLop_Select and chkAll_CheckedChanged call Add_MonHoc
    ''' only when it is non-empty.
    ''' </summary>
    Private dsID_dt As String = "0"
    ''' <summary>
    ''' Taken from TreeViewLop.Nien_khoa and passed to Ky2to10 in Add_MonHoc to work out the term
    ''' number for the subject list.
    ''' </summary>
    Private mNien_khoa As String = ""
    ''' <summary>
    ''' Gate for the combo and checkbox handlers: while it is False they return without doing
    ''' anything. Code that fills or mirrors combos sets it False first and True afterwards, then
    ''' triggers a single reload itself. It first becomes True at the end of the form's Load.
    ''' </summary>
    Private Loader As Boolean = False
    ''' <summary>
    ''' Set True by any grid cell value change and cleared after a save or after the save prompt.
    ''' While cmdSave is enabled it decides whether Check_DanhSachDiemThi_Thaydoi and cmdClose_Click
    ''' ask to save.
    ''' </summary>
    Private DataChange As Boolean = False
    Private clsCTDT As ChuongTrinhDaoTao_BLL
    Private dtMon As DataTable
    ''' <summary>
    ''' Students of the selected classes, reloaded on each tree selection and on chkAll. While it
    ''' has no rows, cmbMonHoc_SelectedIndexChanged clears the grid instead of loading scores.
    ''' </summary>
    Private mdtDanhSachSinhVien As New DataTable
    ''' <summary>
    ''' Exam attempt used for loading and deleting. cmbLan_thi_SelectedIndexChanged sets it to the
    ''' combo index plus one, so index 0 gives attempt 1. cmdSave_Click declares a local of the same
    ''' name from cmbLan_thi.SelectedValue, which hides this field inside that method.
    ''' </summary>
    Private mLan_thi As Integer = 1
    ''' <summary>
    ''' Last cell the mouse entered in grdViewDiem, stored by dataGridView_CellMouseEnter so the
    ''' TBCMH context menu knows which row it was opened on.
    ''' </summary>
    Private mouseLocation As DataGridViewCellEventArgs

#End Region

    ''' <summary>
    ''' Applies the mark ceiling from system settings and the per-unit tweaks keyed on
    ''' gDon_vi_su_dung. It runs on form load and again at the start of every
    ''' cmbMonHoc_SelectedIndexChanged, so any combo it sets is put back on each reload.
    ''' </summary>
    Private Sub TuyBienTheoDonViSuDung()
        Dim clsCauHinh As ThamSoHeThong_BLL = New ThamSoHeThong_BLL()
        Dim mThang_nhap_diem As String = clsCauHinh.Doc_tham_so("Thang_nhap_diem")
        ' The stored setting replaces the current ceiling only if it is numeric and above 10.
        ' "100" gives 100, while "8", "10" or "" leave the value as it is.
        ' cmbMonHoc_SelectedIndexChanged later overwrites Thang_nhap_diem with
        ' clsDiemCore.Thang_nhap_diem once a subject loads.
        If mThang_nhap_diem <> "" AndAlso IsNumeric(mThang_nhap_diem) AndAlso CInt(mThang_nhap_diem) > 10 Then
            Thang_nhap_diem = CInt(mThang_nhap_diem)
        End If
        Select Case gDon_vi_su_dung
            Case "DHVHTDTTTH"
                ' Setting SelectedIndex here raises cmbOrder_SelectedIndexChanged, which re-sorts
                ' the current grid only when Loader is already True.
                cmbOrder.SelectedIndex = 1
            Case "DHSPHN"
                cmdUnLock.Visible = True
            Case "DHKTNA"
                Thang_nhap_diem = 1000
            Case "HVYDHCTVN"
                Thang_nhap_diem = 100
                ' The exam term and year can't be picked here; they follow the values that
                ' cmbHocKy_NamHoc_SelectedIndexChanged mirrors from cmbHoc_ky and cmbNam_hoc.
                cmbHoc_ky_Thi.Enabled = False
                cmbNam_hoc_Thi.Enabled = False
                ' For this unit, the all-subjects lock button is offered only to users whose
                ' ID_phong is 1.
                If gobjUser.ID_phong = 1 Then
                    cmdLocked_HP_All.Visible = True
                End If
            Case "CDKTCNVNHQ"
                ' The zero-default checkbox is shown only for this unit;
                ' chkDefaultDiem0_CheckedChanged does the filling.
                chkDefaultDiem0.BringToFront()
                chkDefaultDiem0.Visible = True
                cmbHoc_ky_Thi.Enabled = False
                cmbNam_hoc_Thi.Enabled = False
                cmbOrder.SelectedIndex = 1
                ' The display filter follows lan hoc. From the second lan hoc on (index 1 or
                ' more), cmbHien_thi moves to index 1, which filters the grid to Hoc_lai=1 rows;
                ' otherwise it is index 0, with no Hoc_lai filter.
                If cmbLan_hoc.SelectedIndex >= 1 Then
                    cmbHien_thi.SelectedIndex = 1
                Else
                    cmbHien_thi.SelectedIndex = 0
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Fills the term, year, lan hoc and attempt combos before Loader becomes True, so the
    ''' selections made here start no reload. The attempt count comes from the QuyChe of the
    ''' DiemMonHoc created with the field, and trvLop_Select refills that combo later from a
    ''' DiemMonHoc built for the chosen ID_he.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            ' Load Combo
            Add_Lanhoc(cmbLan_hoc)
            Add_Hocky(cmbHoc_ky)
            Add_Namhoc(cmbNam_hoc)
            Add_Hocky(cmbHoc_ky_Thi)
            Add_Namhoc(cmbNam_hoc_Thi)
            Add_LanThi(cmbLan_thi, clsDiemCore.QuyChe.So_lan_thi_lai)
            cmbLan_hoc.SelectedIndex = 0
            cmbHien_thi.SelectedIndex = 0
            cmbOrder.SelectedIndex = 0
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the subject list in cmbID_mon for the selected programmes. With chkAll checked it
    ''' asks for every subject; otherwise it asks only for those of the term number that Ky2to10
    ''' derives from cmbHoc_ky, cmbNam_hoc and mNien_khoa. Errors are shown and swallowed, so
    ''' callers carry on with the old list.
    ''' </summary>
    Private Sub Add_MonHoc()
        Try
            Dim Hoc_ky As Integer = cmbHoc_ky.SelectedValue
            Dim Nam_hoc As String = cmbNam_hoc.Text
            Dim Hoc_ky_theo_khoa_hoc As Integer = Ky2to10(Hoc_ky, Nam_hoc, mNien_khoa)
            ' Users tied to a department, faculty or office get the list narrowed by
            ' gobjUser.ID_Bomon. Only ID_Bomon is passed, so a user with ID_khoa 3 and ID_Bomon 0
            ' gets the same call as the Else branch.
            If gobjUser.ID_Bomon > 0 Or gobjUser.ID_khoa > 0 Or gobjUser.ID_phong > 0 Then
                ' lay danh sach mon hoc cua chuyen nganh
                clsCTDT = New ChuongTrinhDaoTao_BLL
                If chkAll.Checked Then
                    dtMon = clsCTDT.Load_MonHocTrongCTDT(TreeViewLop.ID_dt_list, gobjUser.ID_Bomon, 0)
                Else
                    dtMon = clsCTDT.Load_MonHocTrongCTDT_KyThu(TreeViewLop.ID_dt_list, Hoc_ky_theo_khoa_hoc, gobjUser.ID_Bomon)
                End If
                ' The combo is refilled only when the ID_mon sequence differs. Switching to a term
                ' that offers the same subjects therefore makes no FillCombo call, and the current
                ' subject stays selected.
                If Not CompareData(cmbID_mon.DataSource, dtMon.DefaultView) Then
                    FillCombo(cmbID_mon, dtMon.DefaultView, "ID_mon", "Ten_mon")
                End If
            Else
                ' lay danh sach mon hoc cua chuyen nganh
                clsCTDT = New ChuongTrinhDaoTao_BLL
                If chkAll.Checked Then
                    dtMon = clsCTDT.Load_MonHocTrongCTDT(TreeViewLop.ID_dt_list, 0, 0)
                Else
                    dtMon = clsCTDT.Load_MonHocTrongCTDT_KyThu(TreeViewLop.ID_dt_list, Hoc_ky_theo_khoa_hoc, 0)
                End If

                If Not CompareData(cmbID_mon.DataSource, dtMon.DefaultView) Then
                    FillCombo(cmbID_mon, dtMon.DefaultView, "ID_mon", "Ten_mon")
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when both views are non-null, have the same count and hold the same ID_mon
    ''' at each position. Order matters: lists 5, 7 and 7, 5 compare unequal. A combo with no source
    ''' yet gives False, so the first load always fills it.
    ''' </summary>
    Private Function CompareData(ByVal dv As DataView, ByVal dv1 As DataView) As Boolean
        If dv Is Nothing Or dv1 Is Nothing Then Return False
        If dv.Count <> dv1.Count Then Return False
        For i As Int32 = 0 To dv.Count - 1
            If dv(i).Item("ID_mon") <> dv1(i).Item("ID_mon") Then Return False
        Next
        Return True
    End Function
    ''' <summary>
    ''' Rebuilds every grid column for the loaded subject: the fixed student columns, one column per
    ''' checked score component, then the computed, entry, note and hidden helper columns.
    ''' Visibility, headers and number formats come from clsDiemCore and its QuyChe, so this must
    ''' run after clsDiemCore is replaced. dtKyHieuDiem supplies the Ghi_chu drop-down.
    ''' </summary>
    Private Sub FormatDataView(ByVal dtKyHieuDiem As DataTable)
        Try
            grdViewDiem.AllowUserToOrderColumns = True
            ' Columns.Clear drops every earlier column together with its per-cell ReadOnly and
            ' icon state, so KhoaDuLieu has to run again afterwards; callers do that through the
            ' filter and sort handlers.
            grdViewDiem.Columns.Clear()

            ' Add Column image
            Dim colImage As DataGridViewImageColumn
            colImage = New DataGridViewImageColumn
            With colImage
                ' imgLock is unbound; KhoaDuLieu puts a Locked, Edit or Add icon into it for each
                ' row.
                .Name = "imgLock"
                .HeaderText = My.Resources.imgLock
                .Width = 45
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colImage)

            ' Add Ma_sv
            Dim colMaSV As New DataGridViewTextBoxColumn
            With colMaSV
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = My.Resources.Ma_sv
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colMaSV)

            ' Add Ho_ten
            Dim colHoTen As New DataGridViewTextBoxColumn
            With colHoTen
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = My.Resources.Ho_ten
                .Width = 150
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colHoTen)

            Dim colNgay_sinh As New DataGridViewTextBoxColumn
            With colNgay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = My.Resources.Ngay_sinh
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colNgay_sinh)

            ' The class name column appears only when clsDiemCore reports the unit code CDDLHN.
            If clsDiemCore.Don_vi_su_dung = "CDDLHN" Then
                Dim colTen_lop As New DataGridViewTextBoxColumn
                With colTen_lop
                    .Name = "Ten_lop"
                    .DataPropertyName = "Ten_lop"
                    .HeaderText = My.Resources.Ten_lop
                    .Width = 70
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                grdViewDiem.Columns.Add(colTen_lop)
            End If


            Dim colKhongDuDKThi As New DataGridViewTextBoxColumn
            With colKhongDuDKThi
                .Name = "KhongDuDKThi"
                .DataPropertyName = "KhongDuDKThi"
                .HeaderText = My.Resources.KhongDuDKThi
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colKhongDuDKThi)


            ' Running total of component weights. A group weight is added once for each run of
            ' consecutive components that share Nhom_thanh_phan: components in groups 1, 1, 2 with
            ' group weights 30 and 70 add up to 100.
            Dim ty_le_thanh_phan As Integer = 0
            Dim ID_nhom_thanh_phan_old As Integer = -1
            ' Add Thanh_phan
            For i As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                ' Only components marked Checked get a column. Each one is named and bound as "TP"
                ' plus its ID_thanh_phan, so component 12 becomes the column TP12, bound to the
                ' field of that name.
                If clsDiemCore.ThanhPhanDiem(i).Checked Then
                    Dim colThanhPhanDiem As New DataGridViewTextBoxColumn
                    Dim thanhphan As ThanhPhanDiem = clsDiemCore.ThanhPhanDiem(i)
                    With colThanhPhanDiem
                        .Name = "TP" + thanhphan.ID_thanh_phan.ToString
                        .DataPropertyName = "TP" + thanhphan.ID_thanh_phan.ToString
                        ' With Tinh_theo_ty_le_thanh_phan 0 the header shows the group weight;
                        ' otherwise it shows the component's own Ty_le. When
                        ' Cong_thuc_tinh_diem_TBCHP is set, no weight is shown. A Ky_hieu of X
                        ' with group weight 40 reads "X (40)".
                        If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                            If clsDiemCore.Cong_thuc_tinh_diem_TBCHP <> "" Then .HeaderText = thanhphan.Ky_hieu Else .HeaderText = thanhphan.Ky_hieu + " (" + thanhphan.Ty_le_nhom.ToString + ")"
                            If Not thanhphan.Thuc_hanh Then
                                If ID_nhom_thanh_phan_old <> thanhphan.Nhom_thanh_phan Then
                                    ty_le_thanh_phan += thanhphan.Ty_le_nhom
                                End If
                                ID_nhom_thanh_phan_old = thanhphan.Nhom_thanh_phan
                                .ToolTipText = thanhphan.Ten_thanh_phan
                            Else
                                ' A practical component adds its group weight only when the
                                ' subject is not a combined theory and practical one.
                                If thanhphan.Thuc_hanh And Not clsDiemCore.Mon_ly_thuyet_thuc_hanh Then
                                    If ID_nhom_thanh_phan_old <> thanhphan.Nhom_thanh_phan Then
                                        ty_le_thanh_phan += thanhphan.Ty_le_nhom
                                    End If
                                    ID_nhom_thanh_phan_old = thanhphan.Nhom_thanh_phan
                                    .ToolTipText = thanhphan.Ten_thanh_phan
                                Else
                                    .ToolTipText = thanhphan.Ten_thanh_phan
                                End If

                            End If
                        Else
                            If clsDiemCore.Cong_thuc_tinh_diem_TBCHP <> "" Then
                                .HeaderText = thanhphan.Ky_hieu
                            Else
                                .HeaderText = thanhphan.Ky_hieu + " (" + thanhphan.Ty_le.ToString + ")"
                            End If
                            If Not thanhphan.Thuc_hanh Then
                                ty_le_thanh_phan += thanhphan.Ty_le
                            End If
                        End If
                        ' This line sets the tooltip of every component column, whichever branch
                        ' ran above.
                        .ToolTipText = thanhphan.Ten_thanh_phan
                        .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                        .Width = 40
                        ' The number of decimals comes from the rounding setting: a
                        ' ThanhPhan_lam_tron of 1 gives the format N1, so 7.46 shows as 7.5.
                        .DefaultCellStyle.Format = "N" + clsDiemCore.QuyChe.ThanhPhan_lam_tron.ToString
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True
                        .SortMode = DataGridViewColumnSortMode.NotSortable
                    End With
                    thanhphan = Nothing
                    grdViewDiem.Columns.Add(colThanhPhanDiem)
                End If
            Next


            ' Of the two If blocks below, the second one decides visibility. The column is hidden
            ' for practical subjects, when Tinh_theo_ty_le_thanh_phan is 0, and for combined
            ' subjects whose Tinh_TBC_diem_thi_LT_TH is 0.
            Dim colTBCBP As New DataGridViewTextBoxColumn
            With colTBCBP
                .Name = "TBCBP"
                .DataPropertyName = "TBCBP"
                .HeaderText = My.Resources.TBCBP
                .Width = 60
                .DefaultCellStyle.Format = "N" + clsDiemCore.QuyChe.TBCBP_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                    .Visible = False
                Else : .Visible = True
                End If
                If clsDiemCore.Mon_thuc_hanh Or clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Or (clsDiemCore.Mon_ly_thuyet_thuc_hanh And clsDiemCore.QuyChe.Tinh_TBC_diem_thi_LT_TH = 0) Then
                    .Visible = False
                Else : .Visible = True
                End If
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            ' Unit DHSPHN hides this column in every case.
            If clsDiemCore.Don_vi_su_dung = "DHSPHN" Then
                colTBCBP.Visible = False
            End If
            grdViewDiem.Columns.Add(colTBCBP)

            ' Practical score entry, marked editable and shown only for practical and combined
            ' subjects; it uses the same rounding as the exam score.
            Dim colThuc_hanh As New DataGridViewTextBoxColumn
            With colThuc_hanh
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
                Else : .Visible = False
                End If
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colThuc_hanh)

            ' Diem_thi is left editable, and KhoaDuLieu makes single cells read-only for locked
            ' rows. The column is hidden for practical-only subjects, and its header differs
            ' between combined and theory subjects.
            Dim colDiemThi As New DataGridViewTextBoxColumn
            With colDiemThi
                .Name = "Diem_thi"
                .DataPropertyName = "Diem_thi"
                If clsDiemCore.Mon_ly_thuyet_thuc_hanh Then
                    .HeaderText = My.Resources.Diem_thi
                ElseIf clsDiemCore.Mon_thuc_hanh Then
                    .Visible = False
                Else
                    .HeaderText = My.Resources.Thi
                    .Visible = True
                End If
                .Width = 50
                .DefaultCellStyle.Format = "N" + clsDiemCore.QuyChe.Thi_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
            End With
            grdViewDiem.Columns.Add(colDiemThi)

            ' Average of the theory and practical exam scores, shown only for combined subjects
            ' whose regime sets Tinh_TBC_diem_thi_LT_TH to 1.
            Dim colTBDiemThi As New DataGridViewTextBoxColumn
            With colTBDiemThi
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
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colTBDiemThi)

            ' Subject average; graduation subjects use their own rounding setting. AddContextMenu
            ' looks this column up by the name TBCMH, so renaming it breaks the formula menu.
            Dim colTBCMH As New DataGridViewTextBoxColumn
            With colTBCMH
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
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colTBCMH)

            ' Diem_chu and Diem_so columns are added only under the three regimes tested here; any
            ' other regime gets neither column.
            If clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81 Then ' Hệ thống tín chỉ
                Dim colDiem_chu As New DataGridViewTextBoxColumn
                With colDiem_chu
                    .Name = "Diem_chu"
                    .DataPropertyName = "Diem_chu"
                    .HeaderText = My.Resources.Diem_chu
                    .Width = 50
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                grdViewDiem.Columns.Add(colDiem_chu)

                Dim colDiem_so As New DataGridViewTextBoxColumn
                With colDiem_so
                    .Name = "Diem_so"
                    .DataPropertyName = "Diem_so"
                    .HeaderText = My.Resources.Diem_so
                    .Width = 40
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                grdViewDiem.Columns.Add(colDiem_so)
            End If

            ' Drop-down bound to dtKyHieuDiem through Ky_hieu. A stored Ghi_chu that isn't in that
            ' list raises the grid's DataError event, which grdViewDiem_DataError handles without
            ' a message.
            Dim colGhi_chu As New DataGridViewComboBoxColumn
            With colGhi_chu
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
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colGhi_chu)
            Dim colGhi_chu_khac As New DataGridViewTextBoxColumn
            With colGhi_chu_khac
                .Name = "Ghi_chu_khac"
                .DataPropertyName = "Ghi_chu_khac"
                .HeaderText = My.Resources.Ghi_chu_khac
                .Width = 150
                .DefaultCellStyle.NullValue = ""
            End With
            grdViewDiem.Columns.Add(colGhi_chu_khac)


            ' The hidden columns from here on are bound so that KhoaDuLieu and
            ' toolStripItem1_Click can read Locked, status_edit, Cong_thuc_tinh_diem and
            ' Du_lieu_tinh_diem by column name in each grid row.
            Dim colReadLocked As New DataGridViewTextBoxColumn
            With colReadLocked
                .Name = "Locked"
                .DataPropertyName = "Locked"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colReadLocked)

            Dim colstatus_edit As New DataGridViewTextBoxColumn
            With colstatus_edit
                .Name = "status_edit"
                .DataPropertyName = "status_edit"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colstatus_edit)

            Dim colcong_thuc_tinh_diem As New DataGridViewTextBoxColumn
            With colcong_thuc_tinh_diem
                .Name = "Cong_thuc_tinh_diem"
                .DataPropertyName = "Cong_thuc_tinh_diem"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colcong_thuc_tinh_diem)

            Dim colDu_lieu_tinh_diem As New DataGridViewTextBoxColumn
            With colDu_lieu_tinh_diem
                .Name = "Du_lieu_tinh_diem"
                .DataPropertyName = "Du_lieu_tinh_diem"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colDu_lieu_tinh_diem)
            ' Each rebuild gives the new TBCMH column the strip that the one shared toolStripItem1
            ' sits on, so the TBCMH menu holds a single item.
            AddContextMenu()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Walks the grid rows and the bound view side by side: grid row i is view row i, so this must
    ''' run after each rebind, filter or sort. It makes score cells read-only, sets the row icon,
    ''' and then enables or disables Save, Delete and Lock by how many rows are locked.
    ''' </summary>
    Private Sub KhoaDuLieu()
        Try
            Dim dv As DataView = grdViewDiem.DataSource
            Dim i, count As Integer
            count = 0
            For i = 0 To grdViewDiem.RowCount - 1
                ' A row counts as locked when its Locked cell, Locked_diem_thi or
                ' Locked_diem_thuc_hanh is True. The exam score, practical score and note then all
                ' become read-only, and the row shows the Locked icon.
                If grdViewDiem.Rows(i).Cells("Locked").Value = True Or _
                    dv(i).Item("Locked_diem_thi") = True Or dv(i).Item("Locked_diem_thuc_hanh") = True Then
                    count += 1
                    grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True
                    ' The image cell only serves to load the resource; its Value is what gets
                    ' copied into the row's imgLock cell.
                    Dim cellLock As New DataGridViewImageCell()
                    cellLock.Value = My.Resources.Locked
                    cellLock.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(i).Cells("imgLock").Value = cellLock.Value
                ElseIf Not clsDiemCore.Mon_ly_thuyet_thuc_hanh And dv(i).Item("Locked_diem_thi") = True Then
                    count += 1
                    grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True
                    Dim cellLock As New DataGridViewImageCell()
                    cellLock.Value = My.Resources.Locked
                    cellLock.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(i).Cells("imgLock").Value = cellLock.Value
                ElseIf clsDiemCore.Mon_ly_thuyet_thuc_hanh And (dv(i).Item("Locked_diem_thi") = True Or dv(i).Item("Locked_diem_thuc_hanh") = True) Then
                    count += 1
                    grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True
                    Dim cellLock As New DataGridViewImageCell()
                    cellLock.Value = My.Resources.Locked
                    cellLock.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(i).Cells("imgLock").Value = cellLock.Value
                Else
                    ' A row that is not locked still honours the single lock on each score. It
                    ' then shows the Edit icon when status_edit is True and the Add icon
                    ' otherwise.
                    If dv(i).Item("Locked_diem_thi") = True Then grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    If dv(i).Item("Locked_diem_thuc_hanh") = True Then grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    If grdViewDiem.Rows(i).Cells("status_edit").Value Then ' Da nhap
                        Dim cellLock As New DataGridViewImageCell()
                        cellLock.Value = My.Resources.Edit
                        cellLock.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdViewDiem.Rows(i).Cells("imgLock").Value = cellLock.Value
                    Else
                        Dim cellLock As New DataGridViewImageCell()
                        cellLock.Value = My.Resources.Add
                        cellLock.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdViewDiem.Rows(i).Cells("imgLock").Value = cellLock.Value
                    End If
                End If
            Next
            ' When every visible row is locked (for example 30 of 30), the editing buttons are
            ' disabled. An empty view has a count of 0, takes the Else branch and enables them. In
            ' that branch SetQuyenTruyCap runs after the enabling, so the user's rights can still
            ' switch them off.
            If dv IsNot Nothing AndAlso dv.Count = count And dv.Count > 0 Then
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
            ' For this unit, printing is allowed only while Save is disabled, which is when all
            ' visible rows are locked.
            If Don_vi_su_dung = "CDKTCNVNHQ" Then
                cmdPrint.Enabled = Not cmdSave.Enabled
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Marks individual score cells read-only from the row's lock flags, leaving icons and buttons
    ''' alone. The ToString check runs first and AndAlso stops there, so a DBNull flag is skipped
    ''' and never compared with True.
    ''' </summary>
    Private Sub KhoaDuLieu_DiemThi_DiemThucHanh()
        Try
            Dim dv As DataView = grdViewDiem.DataSource
            Dim i As Integer
            For i = 0 To grdViewDiem.RowCount - 1
                If dv(i).Item("Locked_diem_thi").ToString <> "" AndAlso dv(i).Item("Locked_diem_thi") = True Then
                    grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                End If
                If dv(i).Item("Locked_diem_thuc_hanh").ToString <> "" AndAlso dv(i).Item("Locked_diem_thuc_hanh") = True Then
                    grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Asks to save when edits are pending and Save is enabled, then clears DataChange whatever the
    ''' answer, so choosing No drops the pending flag. Callers run it before they replace the grid,
    ''' while the m* fields still describe the rows being saved.
    ''' </summary>
    Private Sub Check_DanhSachDiemThi_Thaydoi()
        If DataChange And cmdSave.Enabled Then
            If Thongbao("Bạn vừa nhập mới hoặc thay đổi điểm, bạn có muốn lưu lại không?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then cmdSave_Click(Nothing, Nothing)
        End If
        DataChange = False
    End Sub
    ''' <summary>
    ''' Drives the form end to end without user input: it loads the tree and the form, selects the
    ''' term, classes and subject, fills random scores and saves. gError is cleared first and set by
    ''' any handler that catches an exception, so the result is True only if no step reported an
    ''' error.
    ''' </summary>
    Public Function AutoTest(ByVal ID_he As Integer, ByVal ID_lop_list As String, ByVal ID_dt_list As String, ByVal ID_chuyen_nganh As Integer, ByVal Nien_khoa As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_mon As Integer) As Boolean
        Dim i, k As Integer
        Dim dv As DataView
        Try
            gError = False
            ' KhoiTaoDuLieu sets up the tree with the given IDs before the Load handler runs. Load
            ' leaves Loader True, so the direct trvLop_Select call below does its full work.
            TreeViewLop.KhoiTaoDuLieu(ID_he, ID_lop_list, ID_dt_list, ID_chuyen_nganh, Nien_khoa)
            frmNhapDiemThi_Load(Nothing, Nothing)
            cmbHoc_ky.SelectedValue = Hoc_ky
            cmbNam_hoc.Text = Nam_hoc
            trvLop_Select()
            cmbID_mon.SelectedValue = ID_mon


            ' The explicit call loads the grid for the chosen subject whether or not setting
            ' SelectedValue raised a change event.
            cmbMonHoc_SelectedIndexChanged(Nothing, Nothing)
            dv = grdViewDiem.DataSource
            Dim rd As New Random
            k = 0
            For i = 0 To dv.Count - 1

                ' Random.Next(4, 10) returns 4 to 9. A draw of 5 blanks both scores, and any other
                ' draw sets both to that value: 8 gives Diem_thi 8 and Diem_thuc_hanh 8. Writing
                ' through the view marks each row Modified, so cmdSave_Click pushes it.
                k = rd.Next(4, 10)
                If k = 5 Then
                    dv(i).Item("Diem_thi") = System.DBNull.Value
                    dv(i).Item("Diem_thuc_hanh") = System.DBNull.Value
                Else
                    dv(i).Item("Diem_thi") = k
                    dv(i).Item("Diem_thuc_hanh") = k
                End If
            Next
            cmdSave_Click(Nothing, Nothing)
            Return Not gError
        Catch ex As Exception
            Return False
        End Try
    End Function

#Region " Main form events "

    ''' <summary>
    ''' Order matters here. Tree and grid setup, combos, permissions, report buttons and unit tweaks
    ''' all run while Loader is False, and only the last step sets it True so that later user
    ''' changes trigger reloads. Any failure sets gError, which AutoTest reports.
    ''' </summary>
    Private Sub frmNhapDiemThi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            TreeViewLop.Load_TreeView()
            SetUpDataGridView(grdViewDiem)

            cmbID_mon.AutoCompleteMode = AutoCompleteMode.Suggest
            cmbID_mon.AutoCompleteSource = AutoCompleteSource.ListItems
            LoadComboBox()


            SetQuyenTruyCap(Nothing, cmdSave, cmdUnLock, cmdDelete)
            SetQuyenTruyCap(Nothing, cmdLock, cmdKy_hieu, cmdChuyenHocKy)
            ThietLapHienThiBaoCao(cmdPrint, Nothing)
            TuyBienTheoDonViSuDung()
            Loader = True
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub frmNhapDiemThiLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Fills the form with a gradient from gBgColor1 to gBgColor2 at a 90 degree angle and
        ' disposes the brush after each paint.
        Dim rec As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim br As Drawing.Brush = New Drawing2D.LinearGradientBrush(rec, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        br.Dispose()
    End Sub

    ''' <summary>
    ''' KeyPreview is on, so these keys reach the form before the grid. Ctrl+S saves only while
    ''' cmdSave is enabled. Escape offers to save unsaved edits before it closes.
    ''' </summary>
    Private Sub frmNhapDiemThiLop_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The Delete key goes to HandleCombo_Delkey with the form itself.
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
        If e.KeyCode = Keys.Escape Then Check_DanhSachDiemThi_Thaydoi() : Me.Close()
        If e.Control And e.KeyCode = Keys.S AndAlso cmdSave.Enabled Then cmdSave_Click(Nothing, Nothing)
    End Sub
#End Region

#Region " Toolstrip events "
    ''' <summary>
    ''' When checked, every row of the whole table (not only the filtered view) with an empty
    ''' Diem_thi gets 0. Those rows become Modified and are saved by the next cmdSave_Click.
    ''' Unchecking puts nothing back. An empty grid returns at once.
    ''' </summary>
    Private Sub chkDefaultDiem0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDefaultDiem0.CheckedChanged
        Try
            If grdViewDiem.CurrentRow Is Nothing Then Return
            Dim dt As DataTable = grdViewDiem.DataSource.Table
            Dim i As Integer = 0
            If chkDefaultDiem0.Checked Then
                For i = 0 To dt.Rows.Count - 1
                    If dt.Rows(i)("Diem_thi").ToString = "" Then
                        dt.Rows(i)("Diem_thi") = 0
                    End If
                Next
            End If
            grdViewDiem.DataSource = dt.DefaultView
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Pushes every Modified row in the table to clsDiemCore as an exam record and a
    ''' practical record, then saves once, reloads the grid and writes the log.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Me.Cursor = Cursors.WaitCursor
        ' Moving focus to the label takes it off the grid, so a value still being typed in a cell
        ' is committed before RowState is read.
        lblTong_so_sv.Focus()
        Try
            Dim mHoc_ky_thuc_hanh, mLan_hoc_thuc_hanh, mHoc_ky_thi, mLan_thi As Integer
            Dim mNam_hoc_thuc_hanh, mNam_hoc_thi As String
            ' The Diem record's term and year come from the study-term combos, not from the
            ' exam-term ones.
            mHoc_ky_thuc_hanh = cmbHoc_ky.SelectedValue
            mNam_hoc_thuc_hanh = cmbNam_hoc.Text
            ' Exam term, year, lan hoc and subject are those the rows were loaded for, so a save
            ' answered from the prompt after one of those combos changed stores them there.
            mHoc_ky_thi = mHoc_ky
            mNam_hoc_thi = mNam_hoc
            mLan_hoc_thuc_hanh = mLan_hoc
            ' The attempt comes from cmbLan_thi.SelectedValue, while loading and deleting use the
            ' field mLan_thi, which is the combo index plus one.
            mLan_thi = cmbLan_thi.SelectedValue
            Dim ID_mon As Integer = mID_mon
            ' Before any subject is loaded mID_mon is 0, so this check also covers an empty combo.
            If ID_mon = 0 Then
                Thongbao("Bạn phải chọn môn học !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim key As Integer = 0
            Dim dv As DataView = New DataView(CType(grdViewDiem.DataSource, DataView).Table)
            Dim diem As GarviLin.MarkCore.Entity.Diem
            Dim diemThi As GarviLin.MarkCore.Entity.DiemThi
            Dim diemThucHanh As GarviLin.MarkCore.Entity.DiemThucHanh
            Dim i, ID_diem, ID_diem_thi, ID_diem_thuc_hanh As Integer
            ' The log line uses the current exam-term, lan hoc and attempt texts, and the Ma_sv of
            ' each pushed student is appended to it.
            Dim sLog As String = "Nhập điểm thi học kỳ " + cmbHoc_ky_Thi.SelectedValue.ToString + " năm học " + cmbNam_hoc_Thi.Text
            sLog += " lần học " + cmbLan_hoc.Text
            sLog += " lần thi " + cmbLan_thi.Text
            sLog += " hoc phần " + cmbID_mon.Text + " gồm những sinh viên sau: "
            ' The chkTinhLaiDiem state is handed to clsDiemCore before any row is pushed, so it
            ' applies to the whole batch saved below.
            clsDiemCore.Cap_nhat_diem_hoc_phan = chkTinhLaiDiem.Checked
            ' dv is an unfiltered view of the table, so a Modified row hidden by cmbHien_thi is
            ' pushed too.
            For i = 0 To dv.Count - 1

                ' Only Modified rows are sent; Unchanged rows are left out even when they hold
                ' scores.
                If dv(i).Row.RowState = DataRowState.Modified Then
                    diem = New GarviLin.MarkCore.Entity.Diem
                    diemThi = New GarviLin.MarkCore.Entity.DiemThi
                    diemThucHanh = New GarviLin.MarkCore.Entity.DiemThucHanh
                    ' The three idx_ values are passed to the Push calls as the IDs of the Diem,
                    ' exam and practical records of this row.
                    ID_diem = dv(i).Item("idx_diem")
                    ID_diem_thi = dv(i).Item("idx_diem_thi")
                    ID_diem_thuc_hanh = dv(i).Item("idx_diem_thuc_hanh")

                    diem.Hoc_ky = mHoc_ky_thuc_hanh
                    diem.Nam_hoc = mNam_hoc_thuc_hanh
                    diem.ID_mon = ID_mon
                    diem.ID_dv = gobjUser.ID_dv
                    ' Student, programme and Hoc_lai come from the row itself, whatever the combos
                    ' show.
                    diem.ID_sv = dv(i).Item("ID_sv")
                    diem.ID_dt = dv(i).Item("ID_dt")
                    diem.Hoc_lai = dv(i).Item("Hoc_lai")
                    diem.UserName = gobjUser.UserName

                    diemThi.Edited = True
                    diemThi.Lan_hoc_thi = mLan_hoc_thuc_hanh
                    diemThi.Hoc_ky_thi = mHoc_ky_thi
                    diemThi.Nam_hoc_thi = mNam_hoc_thi
                    diemThi.Lan_thi = mLan_thi
                    ' An empty score is sent as -1, so a cleared cell becomes Diem_thi -1.
                    If dv(i).Item("Diem_thi").ToString = "" Then
                        diemThi.Diem_thi = -1
                    Else
                        diemThi.Diem_thi = dv(i).Item("Diem_thi")
                    End If

                    ' A note without a score sends 0 instead of -1: a row with Ghi_chu set and
                    ' Diem_thi empty is pushed with Diem_thi 0.
                    If dv(i).Item("Ghi_chu").ToString <> "" And dv(i).Item("Diem_thi").ToString = "" Then
                        diemThi.Diem_thi = 0
                    End If

                    diemThi.Ghi_chu = dv(i).Item("Ghi_chu").ToString
                    diemThi.Ghi_chu_khac = dv(i).Item("Ghi_chu_khac").ToString
                    ' Hash_code is String.GetHashCode of the attempt, lan hoc, term, year and
                    ' score joined with no separator. Attempt 1, lan hoc 1, term 2, year text Y
                    ' and score 7 hash the text "112Y7". The score used is the one after the -1
                    ' and 0 rules above.
                    diemThi.Hash_code = (mLan_thi.ToString + mLan_hoc_thuc_hanh.ToString + mHoc_ky_thi.ToString + mNam_hoc_thi.ToString + diemThi.Diem_thi.ToString).GetHashCode()
                    diemThi.UserName = gobjUser.UserName
                    ' Each row is pushed twice, once as a theory exam record and once as a
                    ' practical record, and both share the same ID_diem and Diem.
                    clsDiemCore.Push_DiemThiLyThuyet(ID_diem, diem, ID_diem_thi, diemThi)

                    diemThucHanh.Edited = True

                    ' The practical record takes the exam term and year the list was loaded for. The
                    ' Diem record takes them from cmbHoc_ky and cmbNam_hoc.
                    diemThucHanh.Hoc_ky_thuc_hanh = mHoc_ky_thi
                    diemThucHanh.Nam_hoc_thuc_hanh = mNam_hoc_thi
                    diemThucHanh.Lan_hoc_thuc_hanh = mLan_hoc_thuc_hanh
                    diemThucHanh.Lan_thi_thuc_hanh = mLan_thi
                    ' The practical score follows the same -1 rule as the exam score, but no note
                    ' turns an empty practical score into 0.
                    If dv(i).Item("Diem_thuc_hanh").ToString = "" Then
                        diemThucHanh.Diem_thuc_hanh = -1
                    Else
                        diemThucHanh.Diem_thuc_hanh = dv(i).Item("Diem_thuc_hanh")
                    End If

                    diemThucHanh.UserName = gobjUser.UserName
                    clsDiemCore.Push_DiemThiThucHanh(ID_diem, diem, ID_diem_thuc_hanh, diemThucHanh)

                    sLog = sLog + dv(i).Item("Ma_sv").ToString + "; "
                End If
            Next
            ' One save call covers every record pushed in the loop. If it throws, the catch sets
            ' gError and the grid is not reloaded, so the Modified rows remain for another try.
            clsDiemCore.Save_DiemThiLyThuyetVaThucHanh()

            ' DataChange is cleared before the reload so the reload's own save prompt doesn't
            ' appear.
            DataChange = False
            ' The reload goes through cmbMonHoc_SelectedIndexChanged, which rebuilds clsDiemCore
            ' from the current combos.
            cmbMonHoc_SelectedIndexChanged(sender, e)
            ' The log entry and success message come only after the save and reload succeed; an
            ' exception skips both.
            SaveLog(LoaiSuKien.Them, sLog)
            Thongbao("Đã lưu điểm thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' After confirmation, deletes the exam and practical scores of every row in the whole table
    ''' whose Locked is False. A score is skipped when its own lock is set or it is empty. Rows with
    ''' Locked True are neither touched nor logged.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If Thongbao("Chắc chắn bạn muốn xoá điểm của tất cả các sinh viên không?", _
                        MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                ' The loop goes over the table rows directly, so rows hidden by the cmbHien_thi
                ' filter are deleted too.
                Dim dt As DataTable = grdViewDiem.DataSource.Table
                Dim i, ID_diem As Integer
                Dim slog As String = "Xóa điểm thi học kỳ " + cmbHoc_ky_Thi.SelectedValue.ToString + " năm học " + cmbNam_hoc_Thi.Text
                slog += " lần học " + cmbLan_hoc.Text
                slog += " lần thi " + cmbLan_thi.Text
                slog += " hoc phần " + cmbID_mon.Text + " gồm những sinh viên sau: "
                For i = 0 To dt.Rows.Count - 1
                    If Not CBool(dt.Rows(i).Item("Locked")) Then
                        'xu ly xoa diem thi
                        If Not CBool(dt.Rows(i).Item("Locked_diem_thi")) And dt.Rows(i).Item("Diem_thi").ToString <> "" Then
                            ' Prefixing "0" turns an empty ID_diem into 0 and leaves other values
                            ' the same: "" gives 0, and "123" becomes "0123", which is 123.
                            ID_diem = CInt("0" + dt.Rows(i)("ID_diem").ToString)
                            ' Attempt, lan hoc, term and year come from the m* fields, the values
                            ' the rows were loaded for.
                            clsDiemCore.Delete_DiemThi(ID_diem, mLan_thi, mLan_hoc, mHoc_ky, mNam_hoc, gobjUser.UserName)
                        End If
                        'xu ly xoa diem thuc hanh
                        If Not CBool(dt.Rows(i).Item("Locked_diem_thuc_hanh")) And dt.Rows(i).Item("Diem_thuc_hanh").ToString <> "" Then
                            ID_diem = CInt("0" + dt.Rows(i)("ID_diem").ToString)
                            clsDiemCore.Delete_DiemThucHanh(ID_diem, mLan_thi, mLan_hoc, mHoc_ky, mNam_hoc, gobjUser.UserName)
                        End If
                        slog = slog + dt.Rows(i).Item("Ma_sv").ToString + "; "
                    End If
                Next
                ' A fresh DiemMonHoc with Cap_nhat_diem_hoc_phan True is saved after the deletes.
                ' The grid is then rebound and reformatted, and cmbMonHoc_SelectedIndexChanged
                ' reloads it once more so that the filter, sort and locks are applied.
                clsDiemCore = New DiemMonHoc(mID_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, dsID_lop, mdtDanhSachSinhVien, False)
                clsDiemCore.Cap_nhat_diem_hoc_phan = True
                clsDiemCore.Save_DiemThiLyThuyetVaThucHanh()
                grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThi(mLan_thi)
                FormatDataView(clsDiemCore.Load_DiemKyHieu_List())
                SaveLog(LoaiSuKien.Xoa, slog)
                cmbMonHoc_SelectedIndexChanged(Nothing, Nothing)
                Thongbao("Đã xoá điểm thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Exports the grid as displayed, with four title cells from A1 to A4. The second title uses
    ''' the attempt text and the study-term combos, not the exam-term ones.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim xls As New ExportToExcel
            Dim al As New ArrayList
            al.Add(New Xls_title("A1", "A1", "BẢNG ĐIỂM THI KẾT THÚC HỌC PHẦN", New Font("Times New Roman", 14, FontStyle.Bold), Color.Black))
            al.Add(New Xls_title("A2", "A2", "Lần thi:" + cmbLan_thi.Text + " Học kỳ : " + cmbHoc_ky.Text + " Năm học : " + cmbNam_hoc.Text, New Font("Times New Roman", 12, FontStyle.Regular), Color.Black))
            al.Add(New Xls_title("A3", "A3", Me.TreeViewLop.Tieu_de.Trim, New Font("Times New Roman", 12, FontStyle.Regular), Color.Black))
            al.Add(New Xls_title("A4", "A4", "Học phần: " + cmbID_mon.Text, New Font("Times New Roman", 12, FontStyle.Regular), Color.Black))
            xls.ExportFromDataGridViewToExcel(grdViewDiem, al, 5, 1, "Times New Roman", 12)
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Answering No closes without saving and leaves DataChange set. Answering Yes saves first,
        ' and the form closes even if the save reported an error.
        If DataChange And cmdSave.Enabled Then
            If Thongbao("Bạn vừa nhập mới hoặc thay đổi điểm thi, bạn có muốn lưu lại không?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                cmdSave_Click(sender, e)
                DataChange = False
            End If
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Locks every row of the whole table that has a subject average (non-empty TBCMH); rows
    ''' without one stay open. Practical scores are locked too for practical and combined subjects.
    ''' The grid is then reloaded so KhoaDuLieu shows the new locks.
    ''' </summary>
    Private Sub cmdLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLock.Click
        Try
            Dim dt As DataTable = grdViewDiem.DataSource.Table
            Dim i As Integer
            For i = 0 To dt.Rows.Count - 1
                If dt.Rows(i).Item("TBCMH").ToString <> "" Then
                    'LOCK điểm thực hành nếu là LTTH
                    If clsDiemCore.Mon_ly_thuyet_thuc_hanh Or clsDiemCore.Mon_thuc_hanh Then
                        ' The two lock calls take their arguments in different orders.
                        ' Locked_DiemThucHanh wants lan hoc, term, year, attempt; Locked_DiemThi
                        ' wants attempt, lan hoc, term, year. Lan hoc and attempt are the combo
                        ' index plus one here, while the term is cmbHoc_ky_Thi.SelectedValue.
                        clsDiemCore.Locked_DiemThucHanh(dt.Rows(i).Item("ID_diem"), cmbLan_hoc.SelectedIndex + 1, cmbHoc_ky_Thi.SelectedValue, cmbNam_hoc_Thi.Text, cmbLan_thi.SelectedIndex + 1, True)
                    End If
                    ' Khóa Lock điểm thi
                    clsDiemCore.Locked_DiemThi(dt.Rows(i).Item("ID_diem"), cmbLan_thi.SelectedIndex + 1, cmbLan_hoc.SelectedIndex + 1, cmbHoc_ky_Thi.SelectedValue, cmbNam_hoc_Thi.Text, True)
                End If
            Next
            cmbMonHoc_SelectedIndexChanged(sender, e)
            Thongbao("Đã khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Unlocks the exam score, and the practical score locked by cmdLock.
    ''' </summary>
    Private Sub cmdUnLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnLock.Click
        ' Uses the same row test and argument order as cmdLock_Click with the flag False; rows
        ' with no TBCMH keep their lock.
        Try
            Dim dt As DataTable = grdViewDiem.DataSource.Table
            Dim i As Integer
            For i = 0 To dt.Rows.Count - 1
                If dt.Rows(i).Item("TBCMH").ToString <> "" Then
                    If clsDiemCore.Mon_ly_thuyet_thuc_hanh Or clsDiemCore.Mon_thuc_hanh Then
                        clsDiemCore.Locked_DiemThucHanh(dt.Rows(i).Item("ID_diem"), cmbLan_hoc.SelectedIndex + 1, cmbHoc_ky_Thi.SelectedValue, cmbNam_hoc_Thi.Text, cmbLan_thi.SelectedIndex + 1, False)
                    End If
                    ' Mở Khóa Lock điểm thi
                    clsDiemCore.Locked_DiemThi(dt.Rows(i).Item("ID_diem"), cmbLan_thi.SelectedIndex + 1, cmbLan_hoc.SelectedIndex + 1, cmbHoc_ky_Thi.SelectedValue, cmbNam_hoc_Thi.Text, False)
                End If
            Next
            cmbMonHoc_SelectedIndexChanged(sender, e)
            Thongbao("Đã mở khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Calls Locked_Diem_TatCaMon with the ID_sv of each row that has a TBCMH, which locks all of
    ''' that student's subjects, not only the one shown. TuyBienTheoDonViSuDung is what makes this
    ''' button visible.
    ''' </summary>
    Private Sub cmdLocked_HP_All_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLocked_HP_All.Click
        Try
            Dim dt As DataTable = grdViewDiem.DataSource.Table
            Dim i As Integer
            For i = 0 To dt.Rows.Count - 1
                If dt.Rows(i).Item("TBCMH").ToString <> "" Then
                    clsDiemCore.Locked_Diem_TatCaMon(dt.Rows(i).Item("ID_sv"), True)
                End If
            Next
            cmbMonHoc_SelectedIndexChanged(sender, e)
            Thongbao("Đã khoá điểm tất cả các môn thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Opens frmDMDiemKyHieu modally. The Ghi_chu drop-down is rebuilt from Load_DiemKyHieu_List
    ''' only on the next FormatDataView.
    ''' </summary>
    Private Sub cmdKy_hieu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKy_hieu.Click
        Dim frmKyHieuDiem As New frmDMDiemKyHieu
        frmKyHieuDiem.ShowDialog()
    End Sub

    ''' <summary>
    ''' Moves the exam scores of the shown rows from the current exam term to a term picked in
    ''' frmHocKyNamHoc. The dialog must return a term above 0 and a non-empty year, and the user
    ''' must confirm. The *_New variables hold the source term, year, lan hoc and attempt, each
    ''' taken as combo index plus one where it is a number.
    ''' </summary>
    Private Sub cmdChuyenHocKy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChuyenHocKy.Click
        Try
            Dim frmHocKy As New frmHocKyNamHoc
            frmHocKy.ShowDialog()
            If frmHocKy.Hoc_ky > 0 And frmHocKy.Nam_hoc <> "" Then
                If Thongbao("Chắc chắn bạn muốn chuyển điểm đến học kỳ " + frmHocKy.Hoc_ky.ToString + " năm học " + frmHocKy.Nam_hoc + " không?", _
                     MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                    Dim dv As DataView = grdViewDiem.DataSource
                    Dim Hoc_ky_thi_New As Integer = cmbHoc_ky_Thi.SelectedIndex + 1
                    Dim Nam_hoc_thi_New As String = cmbNam_hoc_Thi.Text
                    Dim Lan_hoc_New As Integer = cmbLan_hoc.SelectedIndex + 1
                    Dim Lan_thi_New As Integer = cmbLan_thi.SelectedIndex + 1
                    Dim Hoc_ky_thi_chuyen_den As Integer = frmHocKy.Hoc_ky
                    Dim Nam_hoc_thi_chuyen_den As String = frmHocKy.Nam_hoc
                    Dim So_sv As Integer = 0
                    Dim i As Integer = 0
                    Dim j As Integer = -1
                    Dim del As Boolean = False
                    Dim slog As String = "Chuyển học kỳ điểm thi từ học kỳ " + Hoc_ky_thi_New.ToString + " năm học " + Nam_hoc_thi_New + " sang học kỳ " + Hoc_ky_thi_chuyen_den.ToString + " năm học " + Nam_hoc_thi_chuyen_den
                    slog += " hoc phần " + cmbID_mon.Text + " gồm những sinh viên sau: "

                    For i = 0 To dv.Count - 1
                        ' Rows with no ID_diem have no stored scores and are skipped. del reflects
                        ' only the exam-score move; for CDKTCNVNHQ the checked component scores
                        ' are moved as well, but their results don't count toward So_sv.
                        If dv(i).Item("ID_diem").ToString <> "" Then
                            del = clsDiemCore.Chuyen_HocKyNamHocDiemThi(gobjUser.UserName, dv(i).Item("ID_diem"), _
                                                        Lan_hoc_New, Lan_thi_New, Hoc_ky_thi_New, Nam_hoc_thi_New, _
                                                        Hoc_ky_thi_chuyen_den, Nam_hoc_thi_chuyen_den)
                            If gDon_vi_su_dung = "CDKTCNVNHQ" Then
                                For j = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                                    'chuyen diem thanh phan
                                    If clsDiemCore.ThanhPhanDiem(j).Checked Then clsDiemCore.Chuyen_HocKyNamHocDiemThanhPhan(gobjUser.UserName, dv(i).Item("ID_diem"), _
                                                             clsDiemCore.ThanhPhanDiem(j).ID_thanh_phan, _
                                                             1, Lan_hoc_New, Hoc_ky_thi_New, Nam_hoc_thi_New, _
                                                             Hoc_ky_thi_chuyen_den, Nam_hoc_thi_chuyen_den)
                                Next
                            End If
                            If del Then
                                So_sv += 1
                                slog = slog + dv(i).Item("Ma_sv").ToString + "; "
                            End If
                        End If
                    Next
                    ' On success the exam-term combos move to the target, so target term 2 selects
                    ' index 1. Their change handler then reloads the grid for that term.
                    If So_sv > 0 Then
                        SaveLog(LoaiSuKien.Sua, slog)
                        cmbHoc_ky_Thi.SelectedIndex = Hoc_ky_thi_chuyen_den - 1
                        cmbNam_hoc_Thi.Text = Nam_hoc_thi_chuyen_den
                        Thongbao("Đã chuyển học kỳ, năm học cho " + So_sv.ToString + " sinh viên thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Else
                        Thongbao("Không chuyển điểm được sinh viên nào !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                End If
            Else
                Thongbao("Bạn hãy chọn học kỳ, năm học để chuyển !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the grouped component sheet from the bound view, using the combined-subject layout
    ''' when Mon_ly_thuyet_thuc_hanh is set. With a class title from TreeViewLop, the class name
    ''' goes into the subject line; without one, the course title and So_hoc_trinh are used.
    ''' </summary>
    Private Sub cmdThiNhom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThiNhom.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If grdViewDiem.DataSource IsNot Nothing Then
                Dim Tieu_de As String
                Dim Tieu_de_KhoaHoc As String
                Dim Tieu_de_MonHoc As String

                If Me.TreeViewLop.Tieu_de_Lop <> "" Then
                    Tieu_de = "BẢNG TỔNG HỢP ĐIỂM HỌC PHẦN LẦN: " + Me.cmbLan_thi.Text
                    Tieu_de_KhoaHoc = "Lần học:" + Me.cmbLan_hoc.SelectedValue.ToString _
                    + " Học kỳ: " + Me.cmbHoc_ky.Text _
                    + " Năm học: " + Me.cmbNam_hoc.Text
                    Tieu_de_MonHoc = "Học phần: " + cmbID_mon.Text + " - " + Me.TreeViewLop.Tieu_de_Lop.ToUpper
                Else

                    Tieu_de = "KẾT QUẢ HỌC TẬP LẦN:" + Me.cmbLan_thi.Text + " LẦN HỌC:" + Me.cmbLan_hoc.SelectedValue.ToString + " HỌC KỲ:" + Me.cmbHoc_ky.Text + " NĂM HỌC: " + Me.cmbNam_hoc.Text
                    Tieu_de_KhoaHoc = Me.TreeViewLop.Tieu_de_KhoaHoc
                    Tieu_de_MonHoc = "Học phần: " + cmbID_mon.Text + " ĐVHT: " + clsDiemCore.So_hoc_trinh.ToString
                End If
                ' The chosen components from DanhSachThanhPhanChon are passed to the report
                ' builder along with the view.
                Dim dt As DataTable = clsDiemCore.DanhSachThanhPhanChon()
                Dim dv As DataView = grdViewDiem.DataSource
                Dim f As New frmReportView
                If clsDiemCore.Mon_ly_thuyet_thuc_hanh Then
                    TaoBaoCao_BangDiemThiNhomThanhPhan_Mon_LyThuyet_ThucHanh(C1Report1, "BangDiemQuaTrinhNhomThanhPhanThi_MonLT_ThucHanh", dv, Tieu_de, Tieu_de_KhoaHoc, Tieu_de_MonHoc, dt)
                    f.mReportName = "BangDiemQuaTrinhNhomThanhPhanThi_MonLT_ThucHanh"
                Else
                    TaoBaoCao_BangDiemThiNhomThanhPhan(C1Report1, "BangDiemQuaTrinhNhomThanhPhanThi", dv, Tieu_de, Tieu_de_KhoaHoc, Tieu_de_MonHoc, dt)
                    f.mReportName = "BangDiemQuaTrinhNhomThanhPhanThi"
                End If
                f.mdtData = dv
                f.ShowDialog(C1Report1, False)
            Else
                Thongbao("Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region " TreeViewLop events "

    ''' <summary>
    ''' Runs when a tree node is selected, once Loader is True. It asks to save pending edits. For a
    ''' selection with classes and an ID_chuyen_nganh above 0, it stores the tree's IDs, rebuilds
    ''' the subject list, reloads the students, refills the attempt combo and finally loads the
    ''' scores.
    ''' </summary>
    Private Sub trvLop_Select() Handles TreeViewLop.TreeNodeSelected_
        Try
            If Loader = True Then

                Check_DanhSachDiemThi_Thaydoi()
                If Not TreeViewLop.ID_lop_list Is Nothing And TreeViewLop.ID_chuyen_nganh > 0 Then

                    dsID_lop = TreeViewLop.ID_lop_list
                    dsID_dt = TreeViewLop.ID_dt_list
                    mNien_khoa = TreeViewLop.Nien_khoa
                    mID_he = TreeViewLop.ID_he
                    ' Loader stays False while the subject and attempt combos are refilled, so
                    ' their change handlers stay quiet; the single cmbMonHoc_SelectedIndexChanged
                    ' call afterwards does the load.
                    Loader = False
                    If dsID_dt <> "" Then
                        Add_MonHoc()
                    End If
                    Dim clsDanhSachSinhVien As DanhSachSinhVien_BLL
                    clsDanhSachSinhVien = New DanhSachSinhVien_BLL(dsID_lop, False)
                    mdtDanhSachSinhVien = clsDanhSachSinhVien.Danh_sach_sinh_vien()
                    ' A DiemMonHoc built only from mID_he supplies the regime, so Add_LanThi can
                    ' size the attempt combo by So_lan_thi_lai.
                    clsDiemCore = New DiemMonHoc(mID_he)
                    Add_LanThi(cmbLan_thi, clsDiemCore.QuyChe.So_lan_thi_lai)
                    Loader = True
                    cmbMonHoc_SelectedIndexChanged(Nothing, Nothing)
                End If
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region

#Region " Combobox events "
    ''' <summary>
    ''' Rebuilds the subject list under the new chkAll setting and reloads the students and scores.
    ''' Unlike trvLop_Select, it leaves Loader True and doesn't refill the attempt combo.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            If Loader Then
                If Not TreeViewLop.ID_lop_list Is Nothing Then

                    mID_he = TreeViewLop.ID_he
                    dsID_lop = TreeViewLop.ID_lop_list
                    dsID_dt = TreeViewLop.ID_dt_list
                    mNien_khoa = TreeViewLop.Nien_khoa
                    If dsID_dt <> "" Then
                        clsCTDT = New ChuongTrinhDaoTao_BLL
                        Add_MonHoc()
                    End If
                    Dim clsDanhSachSinhVien As DanhSachSinhVien_BLL
                    clsDanhSachSinhVien = New DanhSachSinhVien_BLL(dsID_lop, False)
                    mdtDanhSachSinhVien = clsDanhSachSinhVien.Danh_sach_sinh_vien()
                    cmbMonHoc_SelectedIndexChanged(Nothing, Nothing)
                End If
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' A study-term or year change refills the subject list and mirrors the selection into the
    ''' exam-term combos by index, so study term index 1 sets exam term index 1. Loader is False
    ''' meanwhile, so the mirrored changes don't each trigger a reload; one explicit call follows.
    ''' </summary>
    Private Sub cmbHocKy_NamHoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNam_hoc.SelectedIndexChanged, cmbHoc_ky.SelectedIndexChanged
        Try
            If Loader Then
                Loader = False
                Add_MonHoc()
                cmbHoc_ky_Thi.SelectedIndex = cmbHoc_ky.SelectedIndex
                cmbNam_hoc_Thi.SelectedIndex = cmbNam_hoc.SelectedIndex
                Loader = True
                cmbMonHoc_SelectedIndexChanged(Nothing, Nothing)

            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Main loader for changes of exam term, exam year, lan hoc and subject. After the unit tweaks
    ''' and the save prompt, it copies the selection into the m* fields, builds clsDiemCore, binds
    ''' Load_DanhSachDiemThi for mLan_thi and rebuilds the columns. It then filters and sorts, and
    ''' both steps end with KhoaDuLieu.
    ''' </summary>
    Private Sub cmbMonHoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNam_hoc_Thi.SelectedIndexChanged, cmbLan_hoc.SelectedIndexChanged, cmbID_mon.SelectedIndexChanged, cmbHoc_ky_Thi.SelectedIndexChanged
        Try
            If Loader Then
                TuyBienTheoDonViSuDung()
                Check_DanhSachDiemThi_Thaydoi()
                Dim Tieu_de As String = ""
                ' An empty subject text exits before the cursor changes, leaving the old grid and
                ' the m* fields as they were.
                If cmbID_mon.Text = "" Then Exit Sub
                Me.Cursor = Cursors.WaitCursor
                mHoc_ky = cmbHoc_ky_Thi.SelectedValue
                mNam_hoc = cmbNam_hoc_Thi.Text
                mLan_hoc = cmbLan_hoc.SelectedValue
                mID_mon = cmbID_mon.SelectedValue

                Dim dtKyHieuDiem As New DataTable
                ' With no students, or with subject 0, the grid is cleared and clsDiemCore keeps
                ' its previous instance.
                If mdtDanhSachSinhVien.Rows.Count > 0 And mID_mon > 0 Then
                    clsDiemCore = New DiemMonHoc(mID_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, dsID_lop, mdtDanhSachSinhVien, False)
                    ' The subject's own ceiling replaces the one TuyBienTheoDonViSuDung set, and
                    ' grdViewDiem_CellEndEdit checks Diem_thi against it.
                    Thang_nhap_diem = clsDiemCore.Thang_nhap_diem

                    ' The list is bound before FormatDataView rebuilds the columns, and the filter
                    ' and sort run last so they act on the new view.
                    grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThi(mLan_thi)

                    dtKyHieuDiem = clsDiemCore.Load_DiemKyHieu_List()
                    FormatDataView(dtKyHieuDiem)
                    cmbHien_thi_SelectedIndexChanged(Nothing, Nothing)
                    cmbOrder_SelectedIndexChanged(Nothing, Nothing)
                Else
                    grdViewDiem.DataSource = Nothing
                End If
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the score list for a new attempt from the clsDiemCore already built, keeping the
    ''' current columns. The attempt is the index plus one, so index 1 loads attempt 2.
    ''' </summary>
    Private Sub cmbLan_thi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLan_thi.SelectedIndexChanged
        Try
            If (Loader) And cmbLan_thi.SelectedIndex >= 0 Then
                Dim dtKyHieuDiem As New DataTable
                mLan_thi = cmbLan_thi.SelectedIndex + 1

                grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThi(mLan_thi)

                cmbHien_thi_SelectedIndexChanged(Nothing, Nothing)
                cmbOrder_SelectedIndexChanged(Nothing, Nothing)

            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Filters the bound view. Index 1 keeps Hoc_lai=1 rows. From the second attempt on (cmbLan_thi
    ''' index 1 or more), index 2 keeps Thi_lai=0 rows, and any other index also requires Thi_lai=1,
    ''' so attempt 2 with index 0 shows only Thi_lai=1 rows. On the first attempt, index 2 applies
    ''' no filter.
    ''' </summary>
    Private Sub cmbHien_thi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHien_thi.SelectedIndexChanged
        Try
            If Loader And grdViewDiem.DataSource IsNot Nothing Then
                Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)
                Dim RowFilter As String = ""

                If cmbHien_thi.SelectedIndex = 1 Then
                    RowFilter = "Hoc_lai=1"
                End If
                If cmbLan_thi.SelectedIndex >= 1 Then
                    If cmbHien_thi.SelectedIndex = 2 Then
                        RowFilter = "Thi_lai=0"
                    Else
                        If RowFilter <> "" Then
                            RowFilter = RowFilter + "AND Thi_lai=1 "
                        Else
                            RowFilter = "Thi_lai=1"
                        End If
                    End If
                End If
                dv.RowFilter = RowFilter
                KhoaDuLieu()
                ' The label shows the row count after filtering, not the table size.
                If grdViewDiem.DataSource IsNot Nothing Then lblTong_so_sv.Text = grdViewDiem.DataSource.Count
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#Region " DgridView events "
    ''' <summary>
    ''' Checks the two editable score cells after an edit. Non-numeric text is cleared with a
    ''' message; after that, a number outside 0 to Thang_nhap_diem for Diem_thi, or 0 to 100 for
    ''' Diem_thuc_hanh, is cleared too. With a ceiling of 10, typing 11 in Diem_thi clears it.
    ''' </summary>
    Private Sub grdViewDiem_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewDiem.CellEndEdit
        Try
            If e.ColumnIndex = grdViewDiem.Columns("Diem_thi").Index Then
                If grdViewDiem.CurrentCell.Value.ToString <> "" AndAlso Not IsNumeric(grdViewDiem.CurrentCell.Value) Then
                    Thongbao("Bạn phải nhập điểm là số !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    grdViewDiem.CurrentCell.Value = System.DBNull.Value
                End If
                ' A cell cleared by the previous check holds DBNull, whose text is empty, so the
                ' range test is skipped for it.
                If grdViewDiem.CurrentCell.Value.ToString <> "" AndAlso (grdViewDiem.CurrentCell.Value < 0 Or grdViewDiem.CurrentCell.Value > Thang_nhap_diem) Then
                    Thongbao("Bạn phải nhập điểm là số từ 0 đến " + Thang_nhap_diem.ToString + " !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    grdViewDiem.CurrentCell.Value = System.DBNull.Value
                End If
            End If
            If e.ColumnIndex = grdViewDiem.Columns("Diem_thuc_hanh").Index Then
                If grdViewDiem.CurrentCell.Value.ToString <> "" AndAlso Not IsNumeric(grdViewDiem.CurrentCell.Value) Then
                    Thongbao("Bạn phải nhập điểm là số !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    grdViewDiem.CurrentCell.Value = System.DBNull.Value
                End If
                If grdViewDiem.CurrentCell.Value.ToString <> "" AndAlso (grdViewDiem.CurrentCell.Value < 0 Or grdViewDiem.CurrentCell.Value > 100) Then
                    Thongbao("Bạn phải nhập điểm là số từ 0 đến 100 !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    grdViewDiem.CurrentCell.Value = System.DBNull.Value
                End If
            End If

        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the detail form for the current row's ID_diem; a row with no ID_diem does nothing. The
    ''' grid row index is used on the view, which holds because the grid is bound to that view.
    ''' </summary>
    Private Sub grdViewDiem_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewDiem.DoubleClick
        Try
            If grdViewDiem.CurrentRow IsNot Nothing Then

                Dim dv As DataView = grdViewDiem.DataSource
                Dim ID_diem As Integer
                Dim index As Integer = grdViewDiem.CurrentRow.Index
                If index >= 0 AndAlso dv(index).Item("ID_diem").ToString <> "" Then
                    ID_diem = dv(index).Item("ID_diem")
                    Dim f As New frmThongTinDiemChiTietSinhVienMonHoc(ID_diem)
                    f.ShowDialog()
                End If
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

    '#####################################

    Private Sub AddContextMenu()
        toolStripItem1.Text = "Công thức tính TBCHP"

        ' On the first call toolStripItem1 has no owner, so TryCast gives Nothing and a new strip
        ' is made.
        Dim c As ContextMenuStrip = If(TryCast(toolStripItem1.Owner, ContextMenuStrip), New ContextMenuStrip)

        grdViewDiem.Columns("TBCMH").ContextMenuStrip = c ' Add context menu at cell location
        grdViewDiem.Columns("TBCMH").ContextMenuStrip.Items.Add(toolStripItem1)

    End Sub
    ''' <summary>
    ''' One menu item shared by every column rebuild, declared WithEvents so its Click reaches
    ''' toolStripItem1_Click.
    ''' </summary>
    Dim WithEvents toolStripItem1 As New ToolStripMenuItem
    Private Don_vi_su_dung As String = ""
    ''' <summary>
    ''' Upper bound for Diem_thi in grdViewDiem_CellEndEdit. It starts at 10 and is replaced by the
    ''' settings value, by the unit code and then by clsDiemCore.
    ''' </summary>
    Private Thang_nhap_diem As Integer = 10
    ''' <summary>
    ''' Works on the cell the mouse last entered, not the current cell; it returns when there is
    ''' none yet or it is a header cell (RowIndex -1). The cell is painted red, then the row's
    ''' hidden formula and data texts go to frmCongThucTinhDiemTBCHP.
    ''' </summary>
    Private Sub toolStripItem1_Click(ByVal sender As Object, ByVal args As EventArgs) Handles toolStripItem1.Click
        If Me.mouseLocation Is Nothing OrElse Me.mouseLocation.RowIndex < 0 Then Return
        grdViewDiem.Rows(Me.mouseLocation.RowIndex).Cells(Me.mouseLocation.ColumnIndex).Style.BackColor = Color.Red
        Dim Cong_thuc_tinh_diem As String = grdViewDiem.Rows(Me.mouseLocation.RowIndex).Cells(grdViewDiem.Columns("Cong_thuc_tinh_diem").Index).Value.ToString
        Dim Du_lieu_tinh_diem As String = grdViewDiem.Rows(Me.mouseLocation.RowIndex).Cells(grdViewDiem.Columns("Du_lieu_tinh_diem").Index).Value.ToString
        Dim frmCongThuc As New frmCongThucTinhDiemTBCHP
        frmCongThuc.ShowDialog(Cong_thuc_tinh_diem, Du_lieu_tinh_diem)
    End Sub
    Private Sub dataGridView_CellMouseEnter(ByVal sender As Object, ByVal location As DataGridViewCellEventArgs) Handles grdViewDiem.CellMouseEnter
        Me.mouseLocation = location
    End Sub
    '=======================================

    Private Sub grdViewDiem_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewDiem.CellValueChanged
        ' Any cell value change, including a cell cleared by validation, marks edits as pending.
        DataChange = True
    End Sub
    Private Sub grdViewDiem_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewDiem.DataSourceChanged
        Try
            ' Keeps lblTong_so_sv equal to the number of rows in the new source.
            If grdViewDiem.DataSource IsNot Nothing Then lblTong_so_sv.Text = grdViewDiem.DataSource.Count
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Handling this event stops the grid's default error dialog, for example for a Ghi_chu value
    ''' missing from the drop-down; the empty Try shows nothing either.
    ''' </summary>
    Private Sub grdViewDiem_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdViewDiem.DataError
        Try
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Indexes 0 to 2 sort by Ma_sv, by Hoten_order, or by Ten_lop then Ma_sv. Row positions
    ''' change, so KhoaDuLieu applies the per-row locks and icons again.
    ''' </summary>
    Private Sub cmbOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrder.SelectedIndexChanged
        Dim dv As DataView
        Try
            If Loader And grdViewDiem.DataSource IsNot Nothing Then
                dv = grdViewDiem.DataSource
                If Not dv Is Nothing Then
                    Select Case cmbOrder.SelectedIndex
                        Case 0 ' Sap xep theo ma sinh vien
                            dv.Sort = "Ma_sv"
                        Case 1 ' Sap xep theo ho ten va ten sinh vien
                            dv.Sort = "Hoten_order"
                        Case 2 ' Sap xep theo lop
                            dv.Sort = "Ten_lop, Ma_sv"
                    End Select
                End If
                KhoaDuLieu()
                grdViewDiem.DataSource = dv
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub cmdPrint_TinChi_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        Try
            If grdViewDiem.DataSource IsNot Nothing Then
                Dim Tieu_de As String
                Dim Tieu_de_KhoaHoc As String
                Dim Tieu_de_MonHoc As String


                If Me.TreeViewLop.Tieu_de_Lop <> "" Then
                    Tieu_de = "KẾT QUẢ HỌC TẬP HỌC PHẦN LẦN: " + Me.cmbLan_thi.Text
                    Tieu_de_KhoaHoc = "Học kỳ: " + Me.cmbHoc_ky.Text + " Năm học: " + Me.cmbNam_hoc.Text
                    Tieu_de_MonHoc = "Học phần: " + cmbID_mon.Text + " - " + Me.TreeViewLop.Tieu_de_Lop.ToUpper
                Else
                    Tieu_de = "KẾT QUẢ HỌC TẬP LẦN:" + Me.cmbLan_thi.Text + " HỌC KỲ:" + Me.cmbHoc_ky.Text + " NĂM HỌC: " + Me.cmbNam_hoc.Text
                    Tieu_de_KhoaHoc = Me.TreeViewLop.Tieu_de_KhoaHoc
                    Tieu_de_MonHoc = "Môn học: " + cmbID_mon.Text
                End If
                Dim dt As DataTable = clsDiemCore.DanhSachThanhPhanChon()
                ' Unlike the other print handlers, this one passes the whole table, not the
                ' filtered and sorted view, to the report builder, and it sets no mdtData.
                Dim dv As DataTable = grdViewDiem.DataSource.Table
                TaoBaoCaoBangKetQuaDiemHocPhan(C1Report1, 2790, 6034, 360, 360, "BangChamDiemHocPhanThucHanh", dv, Tieu_de, Tieu_de_KhoaHoc, Tieu_de_MonHoc, dt)
                Dim f As New frmReportView
                f.mReportName = "BangChamDiemHocPhanThucHanh"
                f.ShowDialog(C1Report1, False)
            Else
                Thongbao("Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' For DHCNDMHN (compared in upper case) the named report receives the view directly. Otherwise
    ''' the report is first built into C1Report1, and the view is also handed to the viewer as
    ''' mdtData.
    ''' </summary>
    Private Sub cmdPrint_ChuSo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintBangDiemQuaTrinhHocPhanLyThuyet.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If grdViewDiem.DataSource IsNot Nothing Then
                Dim Tieu_de As String
                Dim Tieu_de_KhoaHoc As String
                Dim Tieu_de_MonHoc As String
                If Me.TreeViewLop.Tieu_de_Lop <> "" Then
                    Tieu_de = "KẾT QUẢ HỌC TẬP HỌC PHẦN LẦN: " + Me.cmbLan_thi.Text
                    Tieu_de_KhoaHoc = "Lần học:" + Me.cmbLan_hoc.SelectedValue.ToString _
                                      + " Học kỳ: " + Me.cmbHoc_ky.Text _
                                      + " Năm học: " + Me.cmbNam_hoc.Text
                    Tieu_de_MonHoc = "Học phần: " + cmbID_mon.Text + " - " + Me.TreeViewLop.Tieu_de_Lop.ToUpper
                Else
                    Tieu_de = "KẾT QUẢ HỌC TẬP LẦN:" + Me.cmbLan_thi.Text _
                              + " HỌC KỲ:" + Me.cmbHoc_ky.Text _
                              + " NĂM HỌC: " + Me.cmbNam_hoc.Text
                    Tieu_de_KhoaHoc = Me.TreeViewLop.Tieu_de_KhoaHoc
                    Tieu_de_MonHoc = "Học phần: " + cmbID_mon.Text
                End If
                Dim dt As DataTable = clsDiemCore.DanhSachThanhPhanChon()
                Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)
                If gDon_vi_su_dung.ToUpper = "DHCNDMHN" Then
                    Dim f As New frmReportView
                    f.ShowDialog("BangKetQuaDiemQuaTrinhHocPhanLyThuyetNienChe", dv, Tieu_de, Tieu_de_KhoaHoc, Tieu_de_MonHoc, "", False)
                Else
                    TaoBaoCaoBangKetQuaDiemHocPhan(C1Report1, 2205, 6034, 360, 360, "BangKetQuaDiemQuaTrinhHocPhanLyThuyetNienChe", dv, Tieu_de, Tieu_de_KhoaHoc, Tieu_de_MonHoc, dt)
                    Dim f As New frmReportView
                    f.mReportName = "BangKetQuaDiemQuaTrinhHocPhanLyThuyetNienChe"
                    f.mdtData = dv
                    f.ShowDialog(C1Report1, False)
                End If


            Else
                Thongbao("Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Practical-score version of the same result report, always built through
    ''' TaoBaoCaoBangKetQuaDiemHocPhan.
    ''' </summary>
    Private Sub cmdPrint_Diem10va4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintBangDiemQuaTrinhHocPhanThucHanh.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If grdViewDiem.DataSource IsNot Nothing Then
                Dim Tieu_de As String
                Dim Tieu_de_KhoaHoc As String
                Dim Tieu_de_MonHoc As String
                If Me.TreeViewLop.Tieu_de_Lop <> "" Then
                    Tieu_de = "KẾT QUẢ HỌC TẬP HỌC PHẦN LẦN: " + Me.cmbLan_thi.Text
                    Tieu_de_KhoaHoc = "Lần học:" + Me.cmbLan_hoc.SelectedValue.ToString _
                    + " Học kỳ: " + Me.cmbHoc_ky.Text _
                    + " Năm học: " + Me.cmbNam_hoc.Text
                    Tieu_de_MonHoc = "Học phần: " + cmbID_mon.Text + " - " + Me.TreeViewLop.Tieu_de_Lop.ToUpper

                Else
                    Tieu_de = "KẾT QUẢ HỌC TẬP LẦN:" + Me.cmbLan_thi.Text + " HỌC KỲ:" + Me.cmbHoc_ky.Text + " NĂM HỌC: " + Me.cmbNam_hoc.Text
                    Tieu_de_KhoaHoc = Me.TreeViewLop.Tieu_de_KhoaHoc
                    Tieu_de_MonHoc = "Học phần: " + cmbID_mon.Text
                End If
                Dim dt As DataTable = clsDiemCore.DanhSachThanhPhanChon()
                Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)
                TaoBaoCaoBangKetQuaDiemHocPhan(C1Report1, 2205, 6034, 360, 360, "BangKetQuaDiemQuaTrinhHocPhanThucHanhNienChe", dv, Tieu_de, Tieu_de_KhoaHoc, Tieu_de_MonHoc, dt)
                Dim f As New frmReportView
                f.mReportName = "BangKetQuaDiemQuaTrinhHocPhanThucHanhNienChe"
                f.mdtData = dv
                f.ShowDialog(C1Report1, False)
            Else
                Thongbao("Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Prints the exam marking sheet from the current view, so only the filtered rows print, in the
    ''' chosen order.
    ''' </summary>
    Private Sub cmdPrintBangChamDiemThiLyThuyet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintBangChamDiemThiLyThuyet.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If grdViewDiem.DataSource IsNot Nothing Then
                Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)
                Dim tieude As String = "BẢNG ĐIỂM CHẤM THI HỌC PHẦN LẦN " + cmbLan_thi.Text
                Dim tieude_khoahoc As String = "Lần học:" + cmbLan_hoc.SelectedValue.ToString _
                                                             + " Học kỳ: " + cmbHoc_ky.Text _
                                                             + " Năm học: " + cmbNam_hoc.Text
                Dim tieude_monhoc As String = "Tên học phần: " + cmbID_mon.Text + " - " + Me.TreeViewLop.Tieu_de_KhoaHoc + " - " + Me.TreeViewLop.Tieu_de

                Dim xls As New frmReportView
                xls.ShowDialog("BangChamDiemThiHocPhanLyThuyet", dv, tieude, tieude_khoahoc, tieude_monhoc, "", False)
            Else
                Thongbao("Không có dữ liệu, Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' The titles here depend on TreeViewLop.Tieu_de rather than on Tieu_de_Lop as in the other
    ''' result reports.
    ''' </summary>
    Private Sub cmdPrint_diem_ly_thuyet_khongco_TBCBP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_diem_ly_thuyet_khongco_TBCBP.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If grdViewDiem.DataSource IsNot Nothing Then
                Dim Tieu_de As String
                Dim Tieu_de_KhoaHoc As String
                Dim Tieu_de_MonHoc As String
                If Me.TreeViewLop.Tieu_de <> "" Then
                    Tieu_de = "KẾT QUẢ HỌC TẬP HỌC PHẦN LẦN: " + Me.cmbLan_thi.Text
                    Tieu_de_KhoaHoc = "Lần học:" + Me.cmbLan_hoc.SelectedValue.ToString _
                    + " Học kỳ: " + Me.cmbHoc_ky.Text _
                    + " Năm học: " + Me.cmbNam_hoc.Text
                    Tieu_de_MonHoc = "Học phần: " + cmbID_mon.Text + " - " + Me.TreeViewLop.Tieu_de.ToUpper
                Else
                    Tieu_de = "KẾT QUẢ HỌC TẬP LẦN:" + Me.cmbLan_thi.Text
                    Tieu_de = Tieu_de + "Lần học:" + Me.cmbLan_hoc.SelectedValue.ToString _
                              + " HỌC KỲ:" + Me.cmbHoc_ky.Text _
                              + " NĂM HỌC: " + Me.cmbNam_hoc.Text
                    Tieu_de_KhoaHoc = Me.TreeViewLop.Tieu_de
                    Tieu_de_MonHoc = "Học phần: " + cmbID_mon.Text
                End If
                Dim dt As DataTable = clsDiemCore.DanhSachThanhPhanChon()
                Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)
                If gDon_vi_su_dung.ToUpper = "DHCNDMHN" Then
                    Dim f As New frmReportView
                    f.ShowDialog("BangKetQuaDiemQuaTrinhHocPhanLyThuyetNienCheKhongCoTBCBP", dv, Tieu_de, Tieu_de_KhoaHoc, Tieu_de_MonHoc, "", False)
                Else
                    TaoBaoCaoBangKetQuaDiemHocPhan(C1Report1, 2220, 6034, 360, 360, "BangKetQuaDiemQuaTrinhHocPhanLyThuyetNienCheKhongCoTBCBP", dv, Tieu_de, Tieu_de_KhoaHoc, Tieu_de_MonHoc, dt)
                    Dim f As New frmReportView
                    f.mReportName = "BangKetQuaDiemQuaTrinhHocPhanLyThuyetNienCheKhongCoTBCBP"
                    f.mdtData = dv
                    f.ShowDialog(C1Report1, False)
                End If

            Else
                Thongbao("Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Prints BangDiemThiSoChu from the current view, with titles built from the attempt, the lan
    ''' hoc and the study term.
    ''' </summary>
    Private Sub cmdPrintThiSoChu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintThiSoChu.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If grdViewDiem.DataSource IsNot Nothing Then
                Dim tieude As String = "BẢNG ĐIỂM THI HỌC PHẦN LẦN THI " + cmbLan_thi.Text
                Dim tieude_khoahoc As String = "Lần học:" + cmbLan_hoc.SelectedValue.ToString _
                                                            + " Học kỳ: " + cmbHoc_ky.Text _
                                                            + " Năm học: " + cmbNam_hoc.Text
                Dim tieude_monhoc As String = "Tên học phần: " + cmbID_mon.Text + " - " + Me.TreeViewLop.Tieu_de
                Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)
                Dim xls As New frmReportView
                xls.ShowDialog("BangDiemThiSoChu", dv, tieude, tieude_khoahoc, tieude_monhoc, "", False)
            Else
                Thongbao("Không có dữ liệu, Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same flow as cmdPrintBangChamDiemThiLyThuyet_Click, using the
    ''' BangChamDiemThiHocPhanLyThuyetTrungCap layout and a main title without the attempt.
    ''' </summary>
    Private Sub cmdBangChamThiTrungCap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBangChamThiTrungCap.Click
        Me.Cursor = Cursors.WaitCursor
        Try

            If grdViewDiem.DataSource IsNot Nothing Then
                Dim tieude As String = "BẢNG ĐIỂM CHẤM THI HỌC PHẦN"

                Dim tieude_khoahoc As String = "Lần học:" + cmbLan_hoc.SelectedValue.ToString _
                                       + "Học kỳ: " + cmbHoc_ky.Text _
                                       + " Năm học: " + cmbNam_hoc.Text
                Dim tieude_monhoc As String = "Tên học phần: " + cmbID_mon.Text + " - " + Me.TreeViewLop.Tieu_de_KhoaHoc + " - " + Me.TreeViewLop.Tieu_de
                Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)
                Dim xls As New frmReportView
                xls.ShowDialog("BangChamDiemThiHocPhanLyThuyetTrungCap", dv, tieude, tieude_khoahoc, tieude_monhoc, "", False)
            Else
                Thongbao("Không có dữ liệu, Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Combined subjects get the theory-and-practical layout and other subjects the TrungCap
    ''' layout; both are built with the same layout numbers.
    ''' </summary>
    Private Sub cmdBangKetQuaTrungCap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBangKetQuaTrungCap.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If grdViewDiem.DataSource IsNot Nothing Then
                Dim Tieu_de As String
                Dim Tieu_de_KhoaHoc As String
                Dim Tieu_de_MonHoc As String
                If Me.TreeViewLop.Tieu_de_Lop <> "" Then
                    Tieu_de = "KẾT QUẢ HỌC TẬP HỌC PHẦN LẦN: " + Me.cmbLan_thi.Text
                    Tieu_de_KhoaHoc = "Lần học:" + Me.cmbLan_hoc.SelectedValue.ToString _
                    + " Học kỳ: " + Me.cmbHoc_ky.Text _
                    + " Năm học: " + Me.cmbNam_hoc.Text
                    Tieu_de_MonHoc = "Học phần: " + cmbID_mon.Text + " - " + Me.TreeViewLop.Tieu_de_Lop.ToUpper

                Else
                    Tieu_de = "KẾT QUẢ HỌC TẬP LẦN:" + Me.cmbLan_thi.Text + " LẦN HỌC: " + Me.cmbLan_hoc.SelectedValue.ToString + " HỌC KỲ:" + Me.cmbHoc_ky.Text + " NĂM HỌC: " + Me.cmbNam_hoc.Text
                    Tieu_de_KhoaHoc = Me.TreeViewLop.Tieu_de_KhoaHoc
                    Tieu_de_MonHoc = "Môn học: " + cmbID_mon.Text
                End If
                Dim dt As DataTable = clsDiemCore.DanhSachThanhPhanChon()
                Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)


                Dim f As New frmReportView
                If clsDiemCore.Mon_ly_thuyet_thuc_hanh Then
                    TaoBaoCaoBangKetQuaDiemHocPhan_Mon_lythuyet_thuchanh(C1Report1, 2010, 6259, 330, 330, "BangKetQuaDiemQuaTrinhHocPhanLyThuyetThucHanh", dv, Tieu_de, Tieu_de_KhoaHoc, Tieu_de_MonHoc, dt)
                    f.mReportName = "BangKetQuaDiemQuaTrinhHocPhanLyThuyetThucHanh"
                Else
                    TaoBaoCaoBangKetQuaDiemHocPhan(C1Report1, 2010, 6259, 330, 330, "BangKetQuaDiemQuaTrinhHocPhanLyThuyetNienCheTrungCap", dv, Tieu_de, Tieu_de_KhoaHoc, Tieu_de_MonHoc, dt)
                    f.mReportName = "BangKetQuaDiemQuaTrinhHocPhanLyThuyetNienCheTrungCap"
                End If
                f.mdtData = dv
                f.ShowDialog(C1Report1, False)
            Else
                Thongbao("Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Prints the class exam list from the current view. From attempt 2 on (cmbLan_thi text read as
    ''' a number, such as "2"), the main title becomes a results title with the attempt and lan hoc.
    ''' The date line is today's date as CStr formats it.
    ''' </summary>
    Private Sub cmdPrint_ds_thi_lop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_ds_thi_lop.Click
        Try
            Dim dt As DataView = grdViewDiem.DataSource
            Dim tieude As String = "DANH SÁCH LỚP " + Me.TreeViewLop.Ten_Lop.ToUpper
            Dim tieude2 As String = "MÔN THI: " + Me.cmbID_mon.Text + "Lần học:" + Me.cmbLan_hoc.SelectedValue.ToString

            Dim tieude3 As String = "NGÀY THI:.................."
            Dim ngay_lap As String = "Ngày lập: " + CStr(Now.Date)
            If CDbl(cmbLan_thi.Text) >= 2 Then
                tieude = "KẾT QUẢ THI LẦN " + Me.cmbLan_thi.Text + " LẦN HỌC: " + Me.cmbLan_hoc.SelectedValue.ToString + " LỚP " + Me.TreeViewLop.Ten_Lop.ToUpper
            End If
            Dim f As New frmReportView
            Dim rptName As String = "DanhSachThiTheoLop"
            f.ShowDialog(rptName, dt, tieude, tieude2, tieude3, ngay_lap, False)
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class

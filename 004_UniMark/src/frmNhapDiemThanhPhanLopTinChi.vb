' Lets a user enter component marks and attendance for one credit-class section and save, delete,
' lock, print or export them. Selecting a node in trvLopTinChi copies the section context into the
' m* fields, fetches the student list, and builds a new clsDiemCore. That object loads the
' DataView bound to grdViewDiem. FormatDataView then builds one column per checked component, and
' KhoaDuLieu marks locked rows and enables the toolbar. Edits set DataChange. Save pushes each
' modified row back into clsDiemCore, persists the batch, and reloads through the retake combo
' handler. Loader, DataChange and clsDiemCore are shared by every handler, and FormatDataView must
' run after binding and before KhoaDuLieu, which looks cells up by column name.
Imports System.Data.SqlClient
Imports System.Math
Imports System.Drawing.Printing
Imports GarviLin.MarkCore.Business
Imports GarviLin.MarkCore.Entity
Imports GarviLin.BLL.Business
Imports GarviLin.Client
Public Class frmNhapDiemThanhPhanLopTinChi
    ''' <summary>
    ''' mLan_kiem_tra is the test round passed to every load, save, delete and lock. Handlers set it
    ''' from SelectedIndex + 1, but Load_DanhSachDiem_ThanhPhan overwrites it with the combo's
    ''' SelectedValue.
    ''' </summary>
    Dim mHoc_ky, mLan_kiem_tra As Integer
    Dim mNam_hoc As String = ""
    ''' <summary>
    ''' These fields hold the section context copied from the tree in trvLop_Select. Save, delete,
    ''' the retake handler and the multi-section print use them to rebuild DiemMonHoc without
    ''' rereading the tree.
    ''' </summary>
    Dim mID_mon_tc As Integer = 0
    Dim mID_lop_tc As Integer = 0
    Dim mID_mon As Integer = 0
    Dim mTen_mon As String = ""
    Dim mTen_lop_tc As String = ""
    Dim mId_he As Integer = 0
    Dim mLan_hoc As Integer = 0
    ''' <summary>
    ''' Stays False until the Load handler finishes. Filling and presetting the combos during load
    ''' raises their SelectedIndexChanged events, and this flag stops those handlers from loading
    ''' data before the form is ready.
    ''' </summary>
    Dim Loader As Boolean = False
    ''' <summary>
    ''' Holds the student list of the last selected section. cmbLan_hoc_SelectedIndexChanged and
    ''' cmdDelete_Click reuse it to rebuild clsDiemCore. It starts as an empty table, so before any
    ''' section is chosen its Rows.Count of 0 sends those paths to the clear-grid branch.
    ''' </summary>
    Dim mdtDanhSachSinhVien As New DataTable
    Dim clsLopTC As DanhSachLopTinChi_BLL
    Dim clsCTDT As ChuongTrinhDaoTao_BLL
    ''' <summary>
    ''' Replaced on every section or retake change and after a delete. It owns the component list
    ''' (ThanhPhanDiem), the regulation (QuyChe), the mark limit and the marks pushed by
    ''' cmdSave_Click until Save_DiemThanhPhanVaDiemDanh runs.
    ''' </summary>
    Private clsDiemCore As New GarviLin.MarkCore.Business.DiemMonHoc
    ''' <summary>
    ''' Set by grid edits, the default-attendance checkbox and AutoTest. Cleared after every load,
    ''' save and save prompt, so the "save changes?" question is asked at most once per batch of
    ''' edits.
    ''' </summary>
    Private DataChange As Boolean = False
    ''' <summary>
    ''' This is the upper bound of a valid component mark in grdViewDiem_CellEndEdit. It defaults to
    ''' 10 and is replaced by clsDiemCore.Thang_nhap_diem on every load.
    ''' </summary>
    Private Thang_nhap_diem As Integer = 10
    ''' <summary>
    ''' Applies per-installation settings, so it has to run after LoadComboBox, whose defaults it
    ''' overrides. The mark limit is taken from the system parameter only when it is numeric and
    ''' above 10. For example, "100" gives 100, while "8" or "abc" keeps 10.
    ''' Load_DanhSachDiem_ThanhPhan later replaces the value, so it only matters until the first
    ''' load.
    ''' </summary>
    Private Sub ThietLapTuyChinhTungTruong()

        Dim p As New ThamSoHeThong_BLL
        Dim Value As String = p.Doc_tham_so("Thang_nhap_diem")
        If Value <> "" AndAlso IsNumeric(Value) AndAlso CType(Value, Integer) > 10 Then
            Thang_nhap_diem = CType(Value, Integer)
        End If
        ' For one installation code, this shows the unlock button and the default-attendance
        ' checkbox. It also appends a third sort entry and selects it. Index 2 has no case in
        ' cmbOrder_SelectedIndexChanged, so the view keeps whatever order the data arrived in.
        If gDon_vi_su_dung = "PELVILIO" Then
            cmdUnLock.Visible = True
            chkDefaultChuyenCan.Visible = True
            cmbOrder.Items.Add("Không sắp xếp")
            cmbOrder.SelectedIndex = 2
        End If
        ' For another installation code, this defaults to sorting by name and to index 3, which
        ' cmbHien_thi_SelectedIndexChanged turns into an empty filter (all rows).
        If gDon_vi_su_dung = "ZENLEREL" Then
            cmbOrder.SelectedIndex = 1
            cmbHien_thi.SelectedIndex = 3
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds all grid columns from scratch on every load, because the set of checked components
    ''' differs per subject and can change through cmdThanh_phan_diem_Click. Columns bind to the
    ''' DataView by DataPropertyName. Their Name is what KhoaDuLieu, the edit validation and the
    ''' other handlers look up, so a column missing here makes those lookups throw. Add order is
    ''' display order.
    ''' </summary>
    Private Sub FormatDataView()
        Try
            '1. Đặt tên các cột
            grdViewDiem.Columns.Clear()
            '1. imgLock
            Dim myImageColumn As New DataGridViewImageColumn
            With myImageColumn
                .Name = "imgLock"
                .HeaderText = My.Resources.imgLock
                .Width = 45
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(myImageColumn)
            '2. Ma_sv
            Dim Ma_sv As New DataGridViewTextBoxColumn
            With Ma_sv
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = My.Resources.Ma_sv
                .Width = 90
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Ma_sv)
            '3. Ho_ten
            Dim Ho_ten As New DataGridViewTextBoxColumn
            With Ho_ten
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = My.Resources.Ho_ten
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Ho_ten)
            '4. Ngay_sinh
            Dim Ngay_sinh As New DataGridViewTextBoxColumn
            With Ngay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = My.Resources.Ngay_sinh
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Ngay_sinh)
            '5. Ten_lop
            If clsDiemCore.Don_vi_su_dung = "GARNENIA" Then
                Dim Ten_lop As New DataGridViewTextBoxColumn
                With Ten_lop
                    .Name = "Ten_lop"
                    .DataPropertyName = "Ten_lop"
                    .HeaderText = My.Resources.Ten_lop
                    .Width = 70
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                grdViewDiem.Columns.Add(Ten_lop)
            End If
            '8. So_tiet_nghi
            Dim So_tiet_nghi As New DataGridViewTextBoxColumn
            With So_tiet_nghi
                .Name = "So_tiet_nghi"
                .DataPropertyName = "So_tiet_nghi"
                .HeaderText = My.Resources.So_tiet_nghi
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(So_tiet_nghi)

            ' Practical-absence column, added for one installation code only. cmdSave_Click reads
            ' So_tiet_nghi_TH from the view for every installation, so the loaded data has to
            ' carry that field even where no column shows it.
            If clsDiemCore.Don_vi_su_dung = "VELLAVO" Then
                Dim So_tiet_nghi_TH As New DataGridViewTextBoxColumn
                With So_tiet_nghi_TH
                    .Name = "So_tiet_nghi_TH"
                    .DataPropertyName = "So_tiet_nghi_TH"
                    .HeaderText = "Số giờ nghỉ TH"
                    .Width = 60
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = False
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                grdViewDiem.Columns.Add(So_tiet_nghi_TH)

            End If
            '7. Khong_thi_lan
            Dim Khong_thi_lan As New DataGridViewCheckBoxColumn
            With Khong_thi_lan
                .Name = "Khong_thi_lan"
                .DataPropertyName = "Khong_thi_lan"
                .HeaderText = My.Resources.Khong_thi_lan
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            ' The columns were cleared at the top, so this check only matters if the same name is
            ' added twice.
            If Not grdViewDiem.Columns.Contains(Khong_thi_lan.Name) Then
                grdViewDiem.Columns.Add(Khong_thi_lan)
            End If
            '7. Thieu_bai_thuc_hanh
            Dim Thieu_bai_thuc_hanh As New DataGridViewCheckBoxColumn
            With Thieu_bai_thuc_hanh
                .Name = "Thieu_bai_thuc_hanh"
                .DataPropertyName = "Thieu_bai_thuc_hanh"
                .HeaderText = My.Resources.Thieu_bai_thuc_hanh
                .Width = 55
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            ' Hidden rather than left out, because KhoaDuLieu sets
            ' Cells("Thieu_bai_thuc_hanh").ReadOnly on every locked row and would throw if the
            ' column did not exist.
            If clsDiemCore.Don_vi_su_dung = "VELLAVO" Then
                Thieu_bai_thuc_hanh.Visible = False
            End If
            grdViewDiem.Columns.Add(Thieu_bai_thuc_hanh)

            '6. Các cột thành phần điểm
            For idx As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                If clsDiemCore.ThanhPhanDiem(idx).Checked Then
                    Dim TP = New DataGridViewTextBoxColumn
                    Dim TPd As ThanhPhanDiem = clsDiemCore.ThanhPhanDiem(idx)

                    ' The header weight depends on the regulation. When Tinh_theo_ty_le_thanh_phan
                    ' is 0 it shows the group weight Ty_le_nhom; otherwise it shows the
                    ' component's own Ty_le. For example, Ky_hieu "KT" with Ty_le 30 gives "KT
                    ' (30)". When a course-mark formula is set, only the symbol is shown.
                    If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then

                        With TP
                            .Name = "TP" & TPd.ID_thanh_phan.ToString
                            .DataPropertyName = "TP" & TPd.ID_thanh_phan.ToString
                            If clsDiemCore.Cong_thuc_tinh_diem_TBCHP <> "" Then
                                .HeaderText = TPd.Ky_hieu
                            Else
                                .HeaderText = TPd.Ky_hieu & " (" & TPd.Ty_le_nhom.ToString & ")"
                            End If
                            .ToolTipText = TPd.Ten_thanh_phan
                            .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                            .Width = 40
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            .DefaultCellStyle.NullValue = ""
                            ' Decimal places come from the regulation's ThanhPhan_lam_tron. For
                            ' example, with 1, a stored 6.666 displays as "6.7", while the stored
                            ' value stays unchanged.
                            .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.ThanhPhan_lam_tron.ToString
                            .SortMode = DataGridViewColumnSortMode.NotSortable
                        End With
                    Else
                        With TP
                            .Name = "TP" & TPd.ID_thanh_phan.ToString
                            .DataPropertyName = "TP" & TPd.ID_thanh_phan.ToString
                            If clsDiemCore.Cong_thuc_tinh_diem_TBCHP <> "" Then
                                .HeaderText = TPd.Ky_hieu
                            Else
                                .HeaderText = TPd.Ky_hieu & " (" & TPd.Ty_le.ToString & ")"
                            End If
                            .ToolTipText = TPd.Ten_thanh_phan
                            .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                            .Width = 40
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            .DefaultCellStyle.NullValue = ""
                            .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.ThanhPhan_lam_tron.ToString
                            .SortMode = DataGridViewColumnSortMode.NotSortable
                        End With

                    End If
                    TPd = Nothing
                    ' Guards against two components with the same ID producing a duplicate column
                    ' name.
                    If Not grdViewDiem.Columns.Contains(TP.Name) Then
                        grdViewDiem.Columns.Add(TP)
                    End If
                End If
            Next
            '9. TBCBP
            Dim TBCBP As New DataGridViewTextBoxColumn
            With TBCBP
                .Name = "TBCBP"
                .DataPropertyName = "TBCBP"
                .HeaderText = My.Resources.TBCBP
                .Width = 50
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCBP_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            If clsDiemCore.Don_vi_su_dung = "PELVILIO" Then
                TBCBP.Visible = False
            End If
            grdViewDiem.Columns.Add(TBCBP)

            'Locked
            Dim Locked As New DataGridViewTextBoxColumn
            With Locked
                .Name = "Locked"
                .DataPropertyName = "Locked"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Locked)
            '12. Khong_du_dieu_kien_thi
            Dim Khong_du_dieu_kien_thi As New DataGridViewTextBoxColumn
            With Khong_du_dieu_kien_thi
                .Name = "Khong_du_dieu_kien_thi"
                .DataPropertyName = "Khong_du_dieu_kien_thi"
                .HeaderText = My.Resources.Khong_du_dieu_kien_thi
                .Width = 140
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Khong_du_dieu_kien_thi)
            '13. Status_edit
            Dim status_edit As New DataGridViewTextBoxColumn
            With status_edit
                .Name = "status_edit"
                .DataPropertyName = "status_edit"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(status_edit)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Walks every grid row. A row whose Locked value is True has its absence, practical-work and
    ''' component cells made read-only and gets the lock icon; other rows get the Edit or Add icon
    ''' from status_edit. The locked rows are counted and compared with the bound view's Count,
    ''' which reflects the current filter. For example, a filter showing 5 rows that are all locked
    ''' disables the toolbar even if other hidden rows are open.
    ''' </summary>
    Private Sub KhoaDuLieu()
        Try
            Dim Source As DataView = grdViewDiem.DataSource
            Dim v_Lock As Integer = 0
            Dim IsThanhPhanLocked As Boolean = False
            For idx_row As Integer = 0 To grdViewDiem.RowCount - 1
                ' The ToString test runs first because a DBNull Locked value prints as "" and
                ' would fail the comparison with True.
                If grdViewDiem.Rows(idx_row).Cells("Locked").Value.ToString <> "" AndAlso grdViewDiem.Rows(idx_row).Cells("Locked").Value = True Then
                    'Kiem tra trang thai khoa truoc
                    v_Lock += 1
                    grdViewDiem.Rows(idx_row).Cells("Thieu_bai_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(idx_row).Cells("Khong_thi_lan").ReadOnly = True
                    grdViewDiem.Rows(idx_row).Cells("So_tiet_nghi").ReadOnly = True
                    For idx As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                        If clsDiemCore.ThanhPhanDiem(idx).Checked Then
                            ' Only checked components have a "TP" column, so the Checked test
                            ' keeps the name lookup from throwing.
                            grdViewDiem.Rows(idx_row).Cells("TP" & clsDiemCore.ThanhPhanDiem(idx).ID_thanh_phan.ToString).ReadOnly = True
                        End If
                    Next
                    Dim icl As New DataGridViewImageCell

                    ' The DataGridViewImageCell is only a carrier; what ends up in the grid is the
                    ' resource image copied into the row's imgLock cell.
                    icl.Value = My.Resources.Locked
                    icl.ImageLayout = DataGridViewImageCellLayout.Normal

                    grdViewDiem.Rows(idx_row).Cells("imgLock").Value = icl.Value

                Else
                    If grdViewDiem.Rows(idx_row).Cells("status_edit").Value Then
                        Dim icl2 As New DataGridViewImageCell

                        icl2.Value = My.Resources.Edit
                        icl2.ImageLayout = DataGridViewImageCellLayout.Normal

                        grdViewDiem.Rows(idx_row).Cells("imgLock").Value = icl2.Value

                    Else
                        Dim icl3 As New DataGridViewImageCell

                        icl3.Value = My.Resources.Add
                        icl3.ImageLayout = DataGridViewImageCellLayout.Normal

                        grdViewDiem.Rows(idx_row).Cells("imgLock").Value = icl3.Value

                    End If

                End If
            Next
            ' Worked example: 30 rows in view with 30 locked disables save, delete, component and
            ' lock buttons. With 29 locked they are enabled. An empty view (Count 0) takes the
            ' enable branch.
            If Not Source Is Nothing AndAlso (Source.Count = v_Lock And Source.Count > 0) Then
                cmdSave.Enabled = False
                cmdDelete.Enabled = False
                cmdThanh_phan_diem.Enabled = False
                cmdLock.Enabled = False
            Else
                cmdSave.Enabled = True
                cmdDelete.Enabled = True
                cmdThanh_phan_diem.Enabled = True
                cmdLock.Enabled = True
                ' The buttons are enabled first and then handed to SetQuyenTruyCap, the same call
                ' the Load handler makes for them, so its decision is applied after every refresh
                ' rather than leaving them simply enabled.
                SetQuyenTruyCap(Nothing, cmdSave, Nothing, cmdDelete)
                SetQuyenTruyCap(Nothing, cmdLock, cmdThanh_phan_diem, Nothing)
            End If
            ' This runs after both branches, so it wins over the enable above.
            If clsDiemCore.Cong_thuc_tinh_diem_TBCHP <> "" Then
                ' nếu công thức tính tbchp thì không cho sửa điểm thành phần
                cmdThanh_phan_diem.Enabled = False
            End If
            If grdViewDiem.DataSource IsNot Nothing Then
                lblTong_so_sv.Text = grdViewDiem.DataSource.Count
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the grid for the current clsDiemCore. The order matters: bind the data, build the
    ''' columns, then lock and mark rows. DataChange is cleared last, so a fresh load counts as
    ''' unchanged. Callers re-apply the filter and sort afterwards, because the returned view starts
    ''' without them.
    ''' </summary>
    Private Sub Load_DanhSachDiem_ThanhPhan()

        ' The mark limit comes from the core object for this subject, replacing the parameter
        ' value read at start-up.
        Thang_nhap_diem = CInt(clsDiemCore.Thang_nhap_diem)
        mLan_kiem_tra = cmbLan_kiem_tra.SelectedValue
        grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThanhPhan(mLan_kiem_tra)
        FormatDataView()
        KhoaDuLieu()
        DataChange = False

    End Sub
    ''' <summary>
    ''' Asks only when there are unsaved edits and saving is enabled; Yes runs the full save.
    ''' DataChange is cleared either way, so the reload that follows (and the reload inside
    ''' cmdSave_Click, which comes back here) does not ask again.
    ''' </summary>
    Private Sub Check_DanhSachDiem_ThanhPhan_Thaydoi()
        If DataChange And cmdSave.Enabled Then
            If Thongbao("Bạn vừa nhập mới hoặc thay đổi điểm, bạn có muốn lưu lại không?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                cmdSave_Click(Nothing, Nothing)
            End If
        End If
        DataChange = False
    End Sub
    ''' <summary>
    ''' Runs before Loader is set, so the index changes below do not trigger loads. Index 0 of
    ''' cmbOrder sorts by student code. Index 3 of cmbHien_thi falls through every filter case, so
    ''' all rows are shown.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Add_KiemTra(cmbLan_kiem_tra)
            Add_Lanhoc(cmbLan_hoc)
            cmbOrder.SelectedIndex = 0
            cmbHien_thi.SelectedIndex = 3
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    'Thong tin lop tin chi
    Public Function AutoTest(ByVal ID_he As Integer, ByVal ID_mon_tc As Integer, ByVal ID_lop_tc As Integer, ByVal ID_mon As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As Boolean
        Try
            mdlCommon.gError = False
            Me.trvLopTinChi.KhoiTaoDuLieu(ID_he, ID_mon_tc, ID_lop_tc, ID_mon, Hoc_ky, Nam_hoc)
            Me.frmNhapDiemThanhPhanLopTinChi_Load(Nothing, Nothing)
            Me.trvLop_Select()
            Dim SourceDiemSinhVien As DataView = CType(Me.grdViewDiem.DataSource, DataView)

            Dim r As New System.Random()
            Dim DiemThuong As Integer = 0
            Dim songaynghi As Integer = 0
            For row_idx As Integer = 0 To SourceDiemSinhVien.Count - 1
                ' r.Next(1, 23) returns 1 to 22. Only 16 and 17 pass the test, so about 2 rows in
                ' 22 get an absence count and the rest are cleared.
                songaynghi = r.Next(1, 23)
                If songaynghi > 15 And songaynghi < 18 Then
                    SourceDiemSinhVien(row_idx)("So_tiet_nghi") = songaynghi
                Else
                    SourceDiemSinhVien(row_idx)("So_tiet_nghi") = DBNull.Value
                End If

                For tp_idx As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                    If clsDiemCore.ThanhPhanDiem(tp_idx).Checked Then
                        Dim TP As ThanhPhanDiem = clsDiemCore.ThanhPhanDiem(tp_idx)

                        ' r.Next(4, 10) returns 4 to 9. A draw of 5 leaves the mark empty (about
                        ' one in six), and any other draw is stored as the mark.
                        DiemThuong = r.Next(4, 10)
                        If DiemThuong = 5 Then
                            SourceDiemSinhVien(row_idx)("TP" & TP.ID_thanh_phan.ToString) = DBNull.Value
                        Else
                            SourceDiemSinhVien(row_idx)("TP" & TP.ID_thanh_phan.ToString) = DiemThuong
                        End If
                        TP = Nothing
                    End If
                Next

            Next
            ' Values written straight into the DataView do not go through grid editing.
            ' cmdSave_Click saves only when DataChange is True or the eligibility checkbox is
            ' ticked, so the flag is set here.
            DataChange = True

            cmdSave_Click(Nothing, Nothing)
            Return Not mdlCommon.gError
        Catch ex As Exception
            Return False
        End Try


    End Function

#Region " Các sự kiện của Form "

    ''' <summary>
    ''' LoadComboBox has to come before ThietLapTuyChinhTungTruong, which overrides its defaults.
    ''' Loader is set last, so combo events raised during setup are ignored. A failure sets gError,
    ''' which AutoTest reports.
    ''' </summary>
    Private Sub frmNhapDiemThanhPhanLopTinChi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            LoadComboBox()
            SetUpDataGridView(grdViewDiem)
            ThietLapTuyChinhTungTruong()
            SetQuyenTruyCap(Nothing, cmdSave, cmdUnLock, cmdDelete)
            SetQuyenTruyCap(Nothing, cmdLock, cmdThanh_phan_diem, Nothing)
            ThietLapHienThiBaoCao(cmdPrint, Nothing)

            DataChange = False
            Loader = True
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Paints a vertical (90 degree) gradient from gBgColor1 to gBgColor2 over the whole form and
    ''' disposes the brush on each paint.
    ''' </summary>
    Private Sub frmNhapDiemThanhPhanLopTinChiLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim br As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        br.Dispose()
    End Sub

    ''' <summary>
    ''' KeyPreview is on, so these keys reach the form before the grid. Escape shows the save
    ''' prompt that cmdClose shows, then closes.
    ''' </summary>
    Private Sub frmNhapDiemThanhPhanLopTinChi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If

        If e.KeyCode = Keys.Escape Then
            Check_DanhSachDiem_ThanhPhan_Thaydoi()
            Me.Close()
        End If

        ' = binds tighter than And, so this is Ctrl together with S, then checked against
        ' cmdSave.Enabled. Whatever disabled the save button (all rows locked, or SetQuyenTruyCap)
        ' also blocks the shortcut.
        If e.Control And e.KeyCode = Keys.S AndAlso cmdSave.Enabled Then
            'Luu du lieu
            cmdSave_Click(Nothing, Nothing)
        End If
    End Sub


#End Region 'Các sự kiện của Form

#Region " Các sự kiện trên cây Tree View "

    ''' <summary>
    ''' Handles a tree selection. Pending edits are offered for saving first, then the section
    ''' context is copied and a new DiemMonHoc is built from the section's students. The filter and
    ''' sort handlers are re-run because the freshly loaded view has neither. With no students the
    ''' grid is cleared. A node without a subject (mID_mon 0) only hides the checkbox and leaves the
    ''' grid as it was.
    ''' </summary>
    Private Sub trvLop_Select() Handles trvLopTinChi.TreeNodeSelected_
        Try
            Check_DanhSachDiem_ThanhPhan_Thaydoi()
            ' And binds tighter than Or, so this reads (Loader And ID_mon_tc > 0) Or ID_lop_tc >
            ' 0. A node with a section ID passes even while Loader is False, which is how AutoTest
            ' can call this from the Load handler.
            If Loader And trvLopTinChi.ID_mon_tc > 0 Or trvLopTinChi.ID_lop_tc > 0 Then
                DataChange = False
                Me.Cursor = Cursors.WaitCursor
                mHoc_ky = trvLopTinChi.Hoc_ky
                mNam_hoc = trvLopTinChi.Nam_hoc
                mID_mon_tc = trvLopTinChi.ID_mon_tc
                mID_lop_tc = trvLopTinChi.ID_lop_tc
                mID_mon = trvLopTinChi.ID_mon
                mTen_mon = trvLopTinChi.Ten_mon
                mTen_lop_tc = trvLopTinChi.Ten_lop_tc
                mId_he = trvLopTinChi.ID_he
                mLan_hoc = cmbLan_hoc.SelectedValue
                ' Load_DanhSachDiem_ThanhPhan replaces this with cmbLan_kiem_tra.SelectedValue
                ' before it is used for loading.
                mLan_kiem_tra = cmbLan_kiem_tra.SelectedIndex + 1
                If mID_mon > 0 Then
                    chkDefaultChuyenCan.Visible = True
                    clsLopTC = New DanhSachLopTinChi_BLL(mID_mon_tc, mID_lop_tc, False, 0, 0, "", "")

                    mdtDanhSachSinhVien = clsLopTC.Danh_sach_sinh_vien()

                    ' Both conditions are evaluated, since And does not short-circuit. An empty
                    ' student list skips building the core object, so clsDiemCore keeps the
                    ' previous section's object.
                    If mdtDanhSachSinhVien.Rows.Count > 0 And mID_mon > 0 Then
                        clsDiemCore = New GarviLin.MarkCore.Business.DiemMonHoc(mId_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_mon_tc, mID_lop_tc, mdtDanhSachSinhVien, False)
                        Load_DanhSachDiem_ThanhPhan()
                        cmbHien_thi_SelectedIndexChanged(Nothing, Nothing)
                        cmbOrder_SelectedIndexChanged(Nothing, Nothing)
                    Else
                        chkDefaultChuyenCan.Visible = False
                        grdViewDiem.DataSource = Nothing
                    End If
                    SetQuyenTruyCap(Nothing, cmdSave, Nothing, cmdDelete)


                Else
                    chkDefaultChuyenCan.Visible = False
                End If

                Me.Cursor = Cursors.Default
            Else
                grdViewDiem.DataSource = Nothing
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' For every checked component flagged Chuyen_can, this sets the mark on every unlocked row to
    ''' 10 when the box is ticked and clears it when unticked. It works on the underlying table, so
    ''' rows hidden by the current filter are changed too. DataChange is raised so the values are
    ''' offered for saving.
    ''' </summary>
    Private Sub chkDefaultChuyenCan_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDefaultChuyenCan.CheckedChanged
        Try

            ' Without a current row there is no bound data to change, so nothing happens.
            If grdViewDiem.CurrentRow Is Nothing Then
                Exit Sub
            End If
            Dim Source As DataTable = grdViewDiem.DataSource.Table
            Dim ID_thanh_phan As Integer = 0

            For idx_tp As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                If clsDiemCore.ThanhPhanDiem(idx_tp).Checked Then
                    If clsDiemCore.ThanhPhanDiem(idx_tp).Chuyen_can = True Then ' Neu thanh phan nay la chuyen can
                        ID_thanh_phan = clsDiemCore.ThanhPhanDiem(idx_tp).ID_thanh_phan
                        For idx_row As Integer = 0 To Source.Rows.Count - 1
                            If Not CBool(Source.Rows(idx_row)("Locked")) Then
                                If chkDefaultChuyenCan.Checked Then
                                    ' The value 10 is written as-is and does not follow
                                    ' Thang_nhap_diem.
                                    Source.Rows(idx_row)("TP" & ID_thanh_phan.ToString) = 10
                                    DataChange = True
                                Else
                                    Source.Rows(idx_row)("TP" & ID_thanh_phan.ToString) = DBNull.Value
                                    DataChange = True
                                End If
                            End If
                        Next
                    End If
                End If
            Next
            grdViewDiem.DataSource = Source.DefaultView
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub


#End Region 'Các sự kiện trên cây Tree View

#Region " Sự kiện thay đổi Combox "


    ''' <summary>
    ''' Handles a retake change. It rebuilds DiemMonHoc for the new retake using the section IDs and
    ''' student list kept from the last tree selection, then reloads the grid and re-applies the
    ''' filter and sort. Save, lock and unlock also call it with their own arguments as a way to
    ''' refresh after writing.
    ''' </summary>
    Private Sub cmbLan_hoc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLan_hoc.SelectedIndexChanged
        Try
            If Loader Then
                mLan_hoc = cmbLan_hoc.SelectedValue
                Me.Cursor = Cursors.WaitCursor
                Check_DanhSachDiem_ThanhPhan_Thaydoi()
                mId_he = Me.trvLopTinChi.ID_he
                mHoc_ky = Me.trvLopTinChi.Hoc_ky
                mNam_hoc = Me.trvLopTinChi.Nam_hoc
                mLan_hoc = cmbLan_hoc.SelectedValue
                mID_mon = Me.trvLopTinChi.ID_mon


                ' mdtDanhSachSinhVien is empty until a section with students has been selected, so
                ' a retake change before that only clears the grid.
                If mdtDanhSachSinhVien.Rows.Count > 0 And mID_mon > 0 Then
                    chkDefaultChuyenCan.Visible = True
                    clsDiemCore = New GarviLin.MarkCore.Business.DiemMonHoc(mId_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_mon_tc, mID_lop_tc, mdtDanhSachSinhVien, False)
                    Load_DanhSachDiem_ThanhPhan()
                    FormatDataView()
                    cmbHien_thi_SelectedIndexChanged(Nothing, Nothing)
                    cmbOrder_SelectedIndexChanged(Nothing, Nothing)
                Else
                    chkDefaultChuyenCan.Visible = False
                    grdViewDiem.DataSource = Nothing
                End If
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Changing the test round keeps the same clsDiemCore and only reloads marks for the new round.
    ''' The filter and sort are then re-applied to the new view.
    ''' </summary>
    Private Sub cmbLan_kiem_tra_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLan_kiem_tra.SelectedIndexChanged
        Try
            If Loader Then
                mLan_kiem_tra = cmbLan_kiem_tra.SelectedIndex + 1
                Me.Cursor = Cursors.WaitCursor

                Check_DanhSachDiem_ThanhPhan_Thaydoi()
                Load_DanhSachDiem_ThanhPhan()
                cmbHien_thi_SelectedIndexChanged(Nothing, Nothing)
                cmbOrder_SelectedIndexChanged(Nothing, Nothing)
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region 'Sự kiện thay đổi Combox

#Region " Bắt sự kiện trên lưới hiển thị thông tin "
    ''' <summary>
    ''' Index 0 shows students with Hoc_lai = 0, index 1 those with Hoc_lai = 1, and index 2 those
    ''' whose Khong_du_dieu_kien_thi text is not empty. Any other index (the default 3) clears the
    ''' filter. KhoaDuLieu runs again because the set of visible rows changed.
    ''' </summary>
    Private Sub cmbHien_thi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHien_thi.SelectedIndexChanged
        Try
            If Loader And Not grdViewDiem.DataSource Is Nothing Then
                Dim Source As DataView = CType(grdViewDiem.DataSource, DataView)
                Dim rowFilter As String = ""
                If cmbHien_thi.SelectedIndex = 0 Then
                    rowFilter = "Hoc_lai=0"
                End If
                If cmbHien_thi.SelectedIndex = 1 Then
                    rowFilter = "Hoc_lai=1"
                End If
                If cmbHien_thi.SelectedIndex = 2 Then
                    rowFilter = "Khong_du_dieu_kien_thi<>''"
                End If
                Source.RowFilter = rowFilter
                KhoaDuLieu()
                If grdViewDiem.DataSource IsNot Nothing Then
                    lblTong_so_sv.Text = grdViewDiem.DataSource.Count
                End If
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Index 0 sorts by Ma_sv and index 1 by the Hoten_order field. Any other index leaves Sort as
    ''' it is. The row icons are held in unbound grid cells rather than in the data, so KhoaDuLieu
    ''' recomputes them after the rows are reordered.
    ''' </summary>
    Private Sub cmbOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrder.SelectedIndexChanged
        Try
            If Loader And Not grdViewDiem.DataSource Is Nothing Then
                Dim Source As DataView = CType(grdViewDiem.DataSource, DataView)
                If Not Source Is Nothing Then

                    Select Case cmbOrder.SelectedIndex
                        Case 0
                            Source.Sort = "Ma_sv"
                        Case 1
                            Source.Sort = "Hoten_order"
                    End Select
                End If

                KhoaDuLieu()
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Any cell change after start-up marks the form dirty. That is what the save prompt and
    ''' cmdSave_Click check.
    ''' </summary>
    Private Sub grdViewDiem_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewDiem.CellValueChanged
        Try
            If Loader Then
                DataChange = True

            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Validates only the column just edited. In a component column, text that is not numeric is
    ''' rejected with a message and cleared. A number outside 0 to Thang_nhap_diem is also cleared;
    ''' for example, with a limit of 10, 10.5 is cleared while 10 is kept. The absence column is
    ''' only checked for being numeric, with no range.
    ''' </summary>
    Private Sub grdViewDiem_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewDiem.CellEndEdit
        Try

            For idx_tp As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                If clsDiemCore.ThanhPhanDiem(idx_tp).Checked Then
                    If e.ColumnIndex = grdViewDiem.Columns("TP" & clsDiemCore.ThanhPhanDiem(idx_tp).ID_thanh_phan.ToString).Index Then
                        If Not grdViewDiem.CurrentCell.Value Is Nothing AndAlso grdViewDiem.CurrentCell.Value.ToString <> "" AndAlso Not IsNumeric(grdViewDiem.CurrentCell.Value) Then
                            Thongbao("Bạn phải nhập điểm là số !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            grdViewDiem.CurrentCell.Value = DBNull.Value
                        End If

                        ' Runs after the numeric check, so a value cleared there prints as "" and
                        ' is skipped here. Only numbers reach the range comparison.
                        If Not grdViewDiem.CurrentCell.Value Is Nothing AndAlso grdViewDiem.CurrentCell.Value.ToString <> "" AndAlso (grdViewDiem.CurrentCell.Value < 0 Or grdViewDiem.CurrentCell.Value > Thang_nhap_diem) Then
                            Thongbao("Bạn phải nhập điểm là số từ 0 đến " & Thang_nhap_diem.ToString & " !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            grdViewDiem.CurrentCell.Value = DBNull.Value
                        End If
                    End If

                    If e.ColumnIndex = grdViewDiem.Columns("So_tiet_nghi").Index Then
                        If Not grdViewDiem.CurrentCell.Value Is Nothing AndAlso grdViewDiem.CurrentCell.Value.ToString <> "" AndAlso Not IsNumeric(grdViewDiem.CurrentCell.Value) Then
                            Thongbao("Bạn phải nhập số tiết nghỉ dạng số !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            grdViewDiem.CurrentCell.Value = DBNull.Value
                        End If
                    End If
                End If
            Next


        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' A handler being attached stops the grid's own error dialog for values that fail to convert
    ''' to the bound column type. The empty body means no message is shown either.
    ''' </summary>
    Private Sub grdViewDiem_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdViewDiem.DataError
        Try

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the student count label in step whenever a new source is bound.
    ''' </summary>
    Private Sub grdViewDiem_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewDiem.DataSourceChanged
        Try
            If Not grdViewDiem.DataSource Is Nothing Then
                lblTong_so_sv.Text = grdViewDiem.DataSource.Count
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#Region " Cac su kien tren thanh cong cu "
    ''' <summary>
    ''' Moving focus to the label takes focus away from the grid before EndEdit, so the value being
    ''' typed reaches the DataView. Only rows in the current view whose RowState is Modified are
    ''' pushed, so rows hidden by the filter are not saved. Each row pushes one attendance record
    ''' and one mark per checked component. The batch is persisted once, then the grid is reloaded
    ''' through the retake handler and a log entry lists the saved student codes.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Me.lblTong_so_sv.Focus()
            If (Not Me.grdViewDiem.DataSource Is Nothing AndAlso DataChange = True) Or (Not Me.grdViewDiem.DataSource Is Nothing AndAlso chkCap_nhat_dieu_kien_thi.Checked) Then
                Me.grdViewDiem.EndEdit()
                Dim mDV As DataView = Me.grdViewDiem.DataSource
                Dim mDiem As New Diem
                Dim mDiemThanhPhan As New DiemThanhPhan
                Dim mDiemDanh As New DiemDanh
                Dim idx_Diem, ID_diem As Integer
                Dim Idx_Diem_danh As Integer
                Dim Log As String = "Nhập điểm thành phần học kỳ " & trvLopTinChi.Hoc_ky.ToString & " năm học " & trvLopTinChi.Nam_hoc & " lần học " & cmbLan_hoc.Text

                Log = Log & " hoc phần " & trvLopTinChi.Ten_mon & " gồm những sinh viên sau: "
                clsDiemCore.Cap_nhat_dieu_kien_du_thi = chkCap_nhat_dieu_kien_thi.Checked
                For i As Integer = 0 To mDV.Count - 1
                    If mDV(i).Row.RowState = DataRowState.Modified Then
                        mDiem = New Diem
                        mDiemDanh = New DiemDanh

                        ' A row with an existing mark supplies its index in clsDiemCore and its
                        ' ID_diem. A row without one is pushed with index -1 and ID_diem 0.
                        If Not mDV(i).Item("idx_diem").ToString = "" AndAlso mDV(i).Item("idx_diem") >= 0 Then
                            idx_Diem = CType(mDV(i).Item("idx_diem").ToString, Integer)
                            ID_diem = CType(mDV(i).Item("ID_diem").ToString, Integer)
                        Else
                            idx_Diem = -1
                            ID_diem = 0

                        End If
                        mDiem.ID_diem = ID_diem
                        mDiem.Hoc_ky = mHoc_ky
                        mDiem.Nam_hoc = mNam_hoc
                        mDiem.ID_mon = mID_mon
                        ' ID_dt2 is used when it is positive; otherwise the row's ID_dt is used.
                        If mDV(i).Item("ID_dt2") > 0 Then
                            mDiem.ID_dt = mDV(i).Item("ID_dt2")
                        Else
                            mDiem.ID_dt = mDV(i).Item("ID_dt")
                        End If
                        mDiem.ID_sv = mDV(i).Item("ID_sv")
                        mDiem.ID_dv = gobjUser.ID_dv
                        mDiem.UserName = gobjUser.UserName
                        If Not mDV(i).Item("idx_diem_danh").ToString = "" Then
                            Idx_Diem_danh = mDV(i).Item("idx_diem_danh").ToString
                        Else
                            Idx_Diem_danh = -1
                        End If

                        ' The attendance retake comes from SelectedIndex + 1, while component
                        ' marks below use mLan_hoc, taken from SelectedValue.
                        mDiemDanh.Lan_hoc_dd = cmbLan_hoc.SelectedIndex + 1
                        mDiemDanh.Hoc_ky_dd = mHoc_ky
                        mDiemDanh.Nam_hoc_dd = mNam_hoc
                        ' An empty cell is sent as -1. For example, "3" becomes 3.0 and a blank
                        ' becomes -1. The practical count follows the same rule.
                        If Not mDV(i).Item("So_tiet_nghi").ToString = "" Then
                            mDiemDanh.So_tiet_nghi = CType(mDV(i).Item("So_tiet_nghi").ToString, Double)
                        Else
                            mDiemDanh.So_tiet_nghi = -1
                        End If
                        If Not mDV(i).Item("So_tiet_nghi_TH").ToString = "" Then
                            mDiemDanh.So_tiet_nghi_TH = CType(mDV(i).Item("So_tiet_nghi_TH").ToString, Double)
                        Else
                            mDiemDanh.So_tiet_nghi_TH = -1
                        End If
                        ' IIf evaluates both branches. An empty checkbox value is sent as 0,
                        ' otherwise the stored value is sent.
                        mDiemDanh.Thieu_bai_thuc_hanh = IIf(mDV(i).Item("Thieu_bai_thuc_hanh").ToString = "", 0, mDV(i).Item("Thieu_bai_thuc_hanh"))
                        mDiemDanh.Khong_thi_lan = IIf(mDV(i).Item("Khong_thi_lan").ToString = "", 0, mDV(i).Item("Khong_thi_lan"))
                        mDiemDanh.Ghi_chu = mDV(i).Item("Ghi_chu").ToString
                        mDiemDanh.UserName = gobjUser.UserName
                        mDiemDanh.Edited = True
                        clsDiemCore.Push_DiemDanh(idx_Diem, mDiem, Idx_Diem_danh, mDiemDanh)

                        For idx_tp As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                            If clsDiemCore.ThanhPhanDiem(idx_tp).Checked Then

                                Dim mTP As ThanhPhanDiem = clsDiemCore.ThanhPhanDiem(idx_tp)
                                mDiemThanhPhan = New DiemThanhPhan
                                mDiemThanhPhan.ID_thanh_phan = mTP.ID_thanh_phan
                                mDiemThanhPhan.Ty_le = mTP.Ty_le
                                mDiemThanhPhan.Lan_kiem_tra = mLan_kiem_tra
                                mDiemThanhPhan.Lan_hoc_TP = mLan_hoc
                                mDiemThanhPhan.Hoc_ky_TP = mHoc_ky
                                mDiemThanhPhan.Nam_hoc_TP = mNam_hoc
                                If Not mDV(i).Item("TP" & mTP.ID_thanh_phan.ToString).ToString = "" Then
                                    mDiemThanhPhan.Diem = mDV(i).Item("TP" & mTP.ID_thanh_phan.ToString)
                                Else
                                    ' An empty mark is sent as -1, the same marker used for empty
                                    ' absence counts.
                                    mDiemThanhPhan.Diem = -1
                                End If
                                ' The hashed string joins ID_diem, component ID and mark with
                                ' dashes. For example, ID_diem 125, component 3 and mark 8 give
                                ' "125-3-8", and an empty mark gives "125-3--1".
                                mDiemThanhPhan.Hash_code = (ID_diem.ToString & "-" & mDiemThanhPhan.ID_thanh_phan.ToString & "-" & mDiemThanhPhan.Diem.ToString).ToString.GetHashCode
                                mDiemThanhPhan.Nhom_thanh_phan = mTP.Nhom_thanh_phan
                                mDiemThanhPhan.Ty_le_nhom = mTP.Ty_le_nhom
                                mDiemThanhPhan.UserName = gobjUser.UserName
                                mDiemThanhPhan.Edited = True
                                clsDiemCore.Push_DiemThanhPhan(idx_Diem, mDiem, mDiemThanhPhan)
                                mTP = Nothing
                            End If
                        Next
                        Log = Log & mDV(i).Item("Ma_sv").ToString & "; "
                    End If

                Next
                ' Everything pushed above is written in this one call. DataChange is cleared
                ' before the reload, so the prompt inside the retake handler does not ask again.
                clsDiemCore.Save_DiemThanhPhanVaDiemDanh()
                DataChange = False
                cmbLan_hoc_SelectedIndexChanged(Nothing, Nothing)
                SaveLog(LoaiSuKien.Them, Log)
                Thongbao("Đã lưu điểm thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Works on the underlying table, so rows hidden by the filter are included. For each unlocked
    ''' row that has a mark, it deletes every non-empty checked component mark, then the attendance
    ''' and not-sitting records, and clears the matching cells. The set of deleted students is
    ''' logged.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If Thongbao("Chắc chắn bạn muốn xoá điểm của tất cả các sinh viên không?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                Dim mDV As DataTable = Me.grdViewDiem.DataSource.Table
                Dim ID_diem As Integer
                Dim IsChange As Boolean = False
                Dim Log As String = "Xóa điểm thành phần học kỳ " & trvLopTinChi.Hoc_ky.ToString & " năm học " & trvLopTinChi.Nam_hoc & " lần học " & cmbLan_hoc.Text
                Dim ID_thanh_phan As Integer
                Log = Log & " hoc phần " & trvLopTinChi.Ten_mon & " gồm những sinh viên sau: "
                For i As Integer = 0 To mDV.Rows.Count - 1
                    ' Prefixing "0" turns an empty ID into 0 and leaves others unchanged. For
                    ' example, "" becomes "0", which gives 0, and "125" becomes "0125", which
                    ' gives 125. Rows without a mark are therefore skipped by the > 0 test.
                    ID_diem = "0" & mDV.Rows(i).Item("ID_diem").ToString
                    If ID_diem > 0 And mDV.Rows(i)("Locked") = 0 Then
                        For idx_tp As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                            If clsDiemCore.ThanhPhanDiem(idx_tp).Checked Then
                                ID_thanh_phan = clsDiemCore.ThanhPhanDiem(idx_tp).ID_thanh_phan
                                If mDV.Rows(i).Item("TP" & ID_thanh_phan.ToString).ToString <> "" Then
                                    clsDiemCore.Delete_DiemThanhPhan(ID_diem, ID_thanh_phan, cmbLan_kiem_tra.SelectedValue, cmbLan_hoc.SelectedValue, mHoc_ky, mNam_hoc, gobjUser.UserName)
                                    mDV.Rows(i).Item("TP" & ID_thanh_phan.ToString) = DBNull.Value
                                    IsChange = True
                                End If
                            End If
                        Next

                        ' NAu xoa diem thi can xoa diem danh
                        clsDiemCore.Delete_DiemDanh(ID_diem, cmbLan_hoc.SelectedValue, mHoc_ky, mNam_hoc)
                        mDV.Rows(i).Item("So_tiet_nghi") = DBNull.Value
                        mDV.Rows(i).Item("Thieu_bai_thuc_hanh") = False
                        mDV.Rows(i).Item("Khong_thi_lan") = False
                        mDV.Rows(i).Item("Ghi_chu") = DBNull.Value
                        clsDiemCore.Delete_DiemKhongThi(ID_diem, cmbLan_hoc.SelectedValue, mHoc_ky, mNam_hoc)
                        mDV.Rows(i).Item("Khong_du_dieu_kien_thi") = DBNull.Value


                        Log = Log & mDV.Rows(i)("Ma_sv").ToString & "; "
                    End If


                Next


                ' IsChange only becomes True when a component mark was deleted. Attendance and
                ' not-sitting records are deleted regardless, but without a component deletion the
                ' recompute below is skipped and the "could not delete" message is shown.
                If IsChange Then
                    'Xoá điểm đồng nghĩa với việc không tính điểm lại được
                    clsDiemCore = New GarviLin.MarkCore.Business.DiemMonHoc(mId_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_mon_tc, mID_lop_tc, mdtDanhSachSinhVien, False)
                    clsDiemCore.Cap_nhat_dieu_kien_du_thi = True
                    clsDiemCore.Cap_nhat_diem_hoc_phan = True
                    clsDiemCore.Save_DiemThanhPhanVaDiemDanh()

                    Load_DanhSachDiem_ThanhPhan()
                    SaveLog(LoaiSuKien.Xoa, Log)
                    Thongbao("Đã xoá điểm thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Bạn không xóa được điểm !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If


            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the component dialog on clsDiemCore.DanhSachThanhPhan. Tag = 1 is read as the user
    ''' accepting. Each returned row replaces the matching ThanhPhanDiem only when its weight,
    ''' group, group weight or Checked state differs; a change to only the symbol or name is not
    ''' applied. Any applied change reloads the grid, so the "TP" columns match the new set.
    ''' </summary>
    Private Sub cmdThanh_phan_diem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdThanh_phan_diem.Click
        Try
            Dim thanhphan As New frmThayDoiThanhPhan
            Dim ischange As Boolean = False
            Dim SourceTP As DataTable = clsDiemCore.DanhSachThanhPhan
            If Not SourceTP Is Nothing AndAlso SourceTP.Rows.Count > 0 Then
                thanhphan.ShowDialog(SourceTP)
                If thanhphan.Tag = 1 Then
                    SourceTP = thanhphan.grdViewTP.DataSource.Table
                    Dim idx As Integer
                    For i As Integer = 0 To SourceTP.Rows.Count - 1
                        Dim tp As New ThanhPhanDiem
                        tp.Checked = SourceTP.Rows(i)("Chon")
                        tp.ID_thanh_phan = SourceTP.Rows(i)("ID_thanh_phan")
                        tp.STT = SourceTP.Rows(i)("STT")
                        tp.Ky_hieu = SourceTP.Rows(i)("Ky_hieu")
                        tp.Ten_thanh_phan = SourceTP.Rows(i)("Ten_thanh_phan")
                        tp.Ty_le = SourceTP.Rows(i)("Ty_le")
                        tp.Chuyen_can = SourceTP.Rows(i)("Chuyen_can")
                        tp.Nhom_thanh_phan = SourceTP.Rows(i)("Nhom_thanh_phan")
                        tp.Ty_le_nhom = SourceTP.Rows(i)("Ty_le_nhom")
                        ' Tim_idx returning below 0 means the dialog row has no matching
                        ' component, and that row is ignored.
                        idx = clsDiemCore.ThanhPhanDiem.Tim_idx(tp.ID_thanh_phan)
                        If idx >= 0 Then
                            Dim tp2 As ThanhPhanDiem = clsDiemCore.ThanhPhanDiem(idx)
                            If tp2.Ty_le <> tp.Ty_le Or tp2.Nhom_thanh_phan <> tp.Nhom_thanh_phan Or tp2.Ty_le_nhom <> tp.Ty_le_nhom Or tp.Checked <> tp2.Checked Then
                                ischange = True
                                tp.Edited = True
                                clsDiemCore.ThanhPhanDiem(idx) = tp
                            End If
                            tp2 = Nothing
                        End If
                    Next
                    If ischange Then
                        Load_DanhSachDiem_ThanhPhan()
                    End If


                End If
            Else
                Thongbao("Bạn phải chọn học phần để xác định các thành phần cho học phần", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try


    End Sub

    ''' <summary>
    ''' Locks every component, checked or not, for each row that has an ID_diem and status_edit
    ''' True. It uses the combo values and tree values directly rather than the m* fields. The
    ''' retake handler is then called to reload, so the lock icons appear.
    ''' </summary>
    Private Sub cmdLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLock.Click
        Try
            Dim IsChange As Boolean = False
            Dim mDS As DataTable = Me.grdViewDiem.DataSource.Table
            For idx_row As Integer = 0 To mDS.Rows.Count - 1
                If mDS.Rows(idx_row)("ID_diem").ToString <> "" And mDS.Rows(idx_row)("status_edit") = True Then
                    For idx_tp As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                        clsDiemCore.Locked_DiemThanhPhan(mDS.Rows(idx_row)("ID_diem"), clsDiemCore.ThanhPhanDiem(idx_tp).ID_thanh_phan, cmbLan_kiem_tra.SelectedValue, cmbLan_hoc.SelectedValue, trvLopTinChi.Hoc_ky, trvLopTinChi.Nam_hoc, True)
                        IsChange = True
                    Next

                End If

            Next
            If IsChange Then
                cmbLan_hoc_SelectedIndexChanged(sender, e)
                Thongbao("Đã khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Không có dữ liệu thay đổi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Reached through cmdUnLock, which ThietLapTuyChinhTungTruong makes visible for one
    ''' installation code. Unlike locking, it does not test status_edit, so every row with an
    ''' ID_diem is unlocked for every component.
    ''' </summary>
    Private Sub cmdUnLock_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUnLock.Click
        Try
            Dim IsChange As Boolean = False
            Dim mDS As DataTable = Me.grdViewDiem.DataSource.Table
            For idx_row As Integer = 0 To mDS.Rows.Count - 1
                If mDS.Rows(idx_row)("ID_diem").ToString <> "" Then
                    For idx_tp As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                        clsDiemCore.Locked_DiemThanhPhan(mDS.Rows(idx_row)("ID_diem"), clsDiemCore.ThanhPhanDiem(idx_tp).ID_thanh_phan, cmbLan_kiem_tra.SelectedValue, cmbLan_hoc.SelectedValue, trvLopTinChi.Hoc_ky, trvLopTinChi.Nam_hoc, False)
                        IsChange = True
                    Next
                End If
            Next
            If IsChange Then
                cmbLan_hoc_SelectedIndexChanged(sender, e)
                Thongbao("Đã mở khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Không có dữ liệu thay đổi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Unlocks the rows that have an ID_diem and status_edit True, using the stored m* context
    ''' instead of the combos. It then reruns trvLop_Select to rebuild the core object and reload.
    ''' </summary>
    Private Sub cmdULock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim IsChange As Boolean = False
            Dim mDS As DataTable = Me.grdViewDiem.DataSource.Table
            For idx_row As Integer = 0 To mDS.Rows.Count - 1
                If mDS.Rows(idx_row)("ID_diem").ToString <> "" And mDS.Rows(idx_row)("status_edit") = True Then
                    For idx_tp As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                        clsDiemCore.Locked_DiemThanhPhan(mDS.Rows(idx_row)("ID_diem"), clsDiemCore.ThanhPhanDiem(idx_tp).ID_thanh_phan, mLan_kiem_tra, mLan_hoc, mHoc_ky, mNam_hoc, False)
                        IsChange = True
                    Next
                End If

            Next
            If IsChange Then

                trvLop_Select()
                Thongbao("Đã khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Không có dữ liệu thay đổi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Prints one report per section listed on the current tree node. The ID list and the name list
    ''' are split on commas and paired by position. For example, "12,15" with "A,B" gives section 12
    ''' named A, then section 15 named B. Each report is shown modally before the next one is built.
    ''' </summary>
    Private Sub cmdPrintBangDiemNhieuLop_lop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintBangDiemNhieuLop.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not grdViewDiem.DataSource Is Nothing Then
                Dim arr_ID_lop_tc() As String = trvLopTinChi.dsID_lop_tc.Split(",")
                Dim arr_Ten_lop_tc() As String = trvLopTinChi.dsTen_lop_tc.Split(",")
                Dim ID_lop_tc As Integer
                Dim Ten_lop_tc As String
                For i As Integer = 0 To arr_ID_lop_tc.Length - 1
                    ID_lop_tc = arr_ID_lop_tc.GetValue(i)
                    Ten_lop_tc = arr_Ten_lop_tc.GetValue(i)
                    If ID_lop_tc > 0 Then
                        ' These objects are local to the loop, so the form's clsLopTC,
                        ' mdtDanhSachSinhVien and clsDiemCore keep the section shown in the grid.
                        Dim clsLopTCIn As New DanhSachLopTinChi_BLL(mID_mon_tc, ID_lop_tc, False, 0, 0, "", "")
                        Dim dtSinhVienIn As DataTable = clsLopTCIn.Danh_sach_sinh_vien()

                        Dim clsDiemIn As New GarviLin.MarkCore.Business.DiemMonHoc(mId_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_mon_tc, ID_lop_tc, dtSinhVienIn, False)
                        Dim Source As DataView = clsDiemIn.Load_DanhSachDiemThanhPhan(mLan_kiem_tra)
                        Dim mSource As DataTable = clsLopTCIn.ThongTnLopTInChi_Select(ID_lop_tc)

                        Dim tieu_de As String = "BẢNG ĐIỂM QUÁ TRÌNH"
                        Dim tieu_de_1 As String = "Học kỳ: " & trvLopTinChi.Hoc_ky.ToString & " - Năm học: " & trvLopTinChi.Nam_hoc
                        Dim tieu_de_2 As String
                        tieu_de_2 = "Học phần: " & trvLopTinChi.Ten_mon.ToUpper & " - Lớp tín chỉ : " & Ten_lop_tc.ToUpper

                        'Tao bao cao
                        Dim dsThanhPhanDiem As DataTable = clsDiemIn.DanhSachThanhPhanChon
                        mdlBaoCaoTongHop.TaoBaoCaoBangDiemQuaTrinhNhieuLopBienDong(Me.C1Report1, "BangDiemQuaTrinhBienDong", Source, tieu_de, tieu_de_1, tieu_de_2, dsThanhPhanDiem)
                        Dim pView As New frmReportView
                        pView.mReportName = "BangDiemQuaTrinhBienDong"
                        pView.ShowDialog(Me.C1Report1, True)
                    End If
                Next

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
    ''' Prints what the grid currently shows, so the active filter and sort carry into the report,
    ''' along with the components clsDiemCore has selected.
    ''' </summary>
    Private Sub cmdPrintBangDiemTungLop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintBangDiemTungLop.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not grdViewDiem.DataSource Is Nothing Then
                Dim Source As DataView = CType(Me.grdViewDiem.DataSource, DataView)
                Dim tieu_de As String = "BẢNG ĐIỂM QUÁ TRÌNH"
                Dim tieu_de_1 As String = "Học kỳ: " & trvLopTinChi.Hoc_ky.ToString & " - Năm học: " & trvLopTinChi.Nam_hoc
                Dim tieu_de_2 As String
                tieu_de_2 = "Học phần: " & trvLopTinChi.Ten_mon.ToUpper & " - Lớp tín chỉ : " & trvLopTinChi.Ten_lop_tc.ToUpper

                Dim dsThanhPhanDiem As DataTable = clsDiemCore.DanhSachThanhPhanChon

                'Tao bao cao
                mdlBaoCaoTongHop.TaoBaoCaoBangDiemQuaTrinhBienDong(Me.C1Report1, "BangDiemQuaTrinhBienDong", Source, tieu_de, tieu_de_1, tieu_de_2, dsThanhPhanDiem)
                Dim pView As New frmReportView
                pView.mReportName = "BangDiemQuaTrinhBienDong"
                pView.ShowDialog(Me.C1Report1, False)
            Else
                Thongbao("Không có dữ liệu để in, Bạn phải chọn học phần", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same data and titles as the print above, passed to the BangDiemQuaTrinhBienDongA4Ngang
    ''' report builder and viewer.
    ''' </summary>
    Private Sub cmdPrintBangDiemTungLopA4Ngang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintBangDiemTungLopA4Ngang.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not grdViewDiem.DataSource Is Nothing Then
                Dim Source As DataView = CType(Me.grdViewDiem.DataSource, DataView)
                Dim tieu_de As String = "BẢNG ĐIỂM QUÁ TRÌNH"
                Dim tieu_de_1 As String = "Học kỳ: " & trvLopTinChi.Hoc_ky.ToString & " - Năm học: " & trvLopTinChi.Nam_hoc
                Dim tieu_de_2 As String
                tieu_de_2 = "Học phần: " & trvLopTinChi.Ten_mon.ToUpper & " - Lớp tín chỉ : " & trvLopTinChi.Ten_lop_tc.ToUpper

                Dim dsThanhPhanDiem As DataTable = clsDiemCore.DanhSachThanhPhanChon

                'Tao bao cao
                mdlBaoCaoTongHop.TaoBaoCaoBangDiemQuaTrinhBienDongA4Ngang(Me.C1Report1, "BangDiemQuaTrinhBienDongA4Ngang", Source, tieu_de, tieu_de_1, tieu_de_2, dsThanhPhanDiem)
                Dim pView As New frmReportView
                pView.mReportName = "BangDiemQuaTrinhBienDongA4Ngang"
                pView.ShowDialog(Me.C1Report1, False)
            Else
                Thongbao("Không có dữ liệu để in, Bạn phải chọn học phần", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Passes the currently bound view straight to the viewer under the report name
    ''' BangDiemDanhTrenLop, with class and subject lines as titles.
    ''' </summary>
    Private Sub cmdPrintDanhSachDiemDanh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrintDanhSachDiemDanh.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim Source As DataView = grdViewDiem.DataSource

            Dim tieu_de As String = "BẢNG ĐIỂM DANH "
            Dim tieu_de_1 As String = "Lớp: " & Me.trvLopTinChi.Ten_lop_tc
            Dim tieu_de_2 As String = "Học phần: " & Me.trvLopTinChi.Ten_mon
            Dim pView As New frmReportView
            pView.ShowDialog("BangDiemDanhTrenLop", Source, tieu_de, tieu_de_1, tieu_de_2, "", False)
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Exports the grid to a spreadsheet with four title cells, A1 to A4 (heading, term and year,
    ''' section, subject). The grid data starts at row 5, column 1.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim clsExport As New GarviLin.UniLibrary.ExportToExcel
            Dim arr As New ArrayList
            arr.Add(New GarviLin.UniLibrary.Xls_title("A1", "A1", "BẢNG ĐIỂM QUÁ TRÌNH", New Font("Times New Roman", 14, FontStyle.Bold), Color.Black))
            arr.Add(New GarviLin.UniLibrary.Xls_title("A2", "A2", "Học kỳ : " & mHoc_ky.ToString & " Năm học : " & mNam_hoc, New Font("Times New Roman", 12, FontStyle.Regular), Color.Black))
            arr.Add(New GarviLin.UniLibrary.Xls_title("A3", "A3", "Lớp tín chỉ: " & Me.trvLopTinChi.Ten_lop_tc, New Font("Times New Roman", 12, FontStyle.Regular), Color.Black))
            arr.Add(New GarviLin.UniLibrary.Xls_title("A4", "A4", "Học phần: " & Me.trvLopTinChi.Ten_mon, New Font("Times New Roman", 12, FontStyle.Regular), Color.Black))

            clsExport.ExportFromDataGridViewToExcel(Me.grdViewDiem, arr, 5, 1, "Times New Roman", 12)
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The save prompt runs only when edits are pending. The helper also checks DataChange and save
    ''' permission itself, so the Escape path in KeyDown behaves the same.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        If DataChange Then
            Check_DanhSachDiem_ThanhPhan_Thaydoi()
        End If
        Me.Close()
    End Sub

#End Region 'Cac su kien tren thanh cong cu

#End Region 'Bắt sự kiện trên lưới hiển thị thông tin
End Class

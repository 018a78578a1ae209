' Locks and unlocks component marks for the students of a credit class shown in a grid. Picking a
' node in the class tree loads the student list through DanhSachLopTinChi_BLL, builds a DiemMonHoc
' for the chosen term, subject, class and study attempt, and fills grdViewDiem through
' Load_DanhSachDiem_ThanhPhan, which then rebuilds the columns and sets the lock icons. The
' study-attempt and test-round combos reload that data. The order and display combos only re-sort
' or re-filter the bound DataView and then refresh the icons. The lock and unlock buttons write
' the lock flag for every mark component of each ticked row, then reload through the study-attempt
' handler, and the reloading handlers stay idle until form load sets Loader.
Imports GarviLin.BLL.Business
Imports C1.C1Report
Imports GarviLin.MarkCore.Entity
Imports GarviLin.MarkCore.Business
Public Class frmKhoaDulieuDiemThanhPhanLopTinChi
    ''' <summary>
    ''' Selection context copied from the class tree and the combos by trvLop_Select;
    ''' cmbLan_hoc_SelectedIndexChanged reuses the credit-class and subject IDs kept here when it
    ''' rebuilds clsDiemCore.
    ''' </summary>
    Private mHoc_ky As Integer = 0
    Private mNam_hoc As String = ""
    Private mID_mon_tc As Integer = 0
    Private mID_lop_tc As Integer = 0
    Private mID_mon As Integer = 0
    Private mId_he As Integer = 0
    Private mLan_hoc As Integer = 0
    Private mLan_kiem_tra As Integer = 0
    Private mTen_mon As String = ""
    Private mTen_lop_tc As String = ""
    Private Lam_tron_TBCMH As Integer = 0
    Private Lam_tron_diem_thi As Integer = 0
    ''' <summary>
    ''' Stays False until form load has filled the combos, so the SelectedIndexChanged events raised
    ''' while they are filled do nothing.
    ''' </summary>
    Private Loader As Boolean = False
    ''' <summary>
    ''' Starts as an empty table, so the Rows.Count tests in the combo handlers give 0 rather than
    ''' failing before any class is chosen.
    ''' </summary>
    Private mdtDanhSachSinhVien As New DataTable
    Private clsLopTC As DanhSachLopTinChi_BLL
    ''' <summary>
    ''' Holds the component list, grading rules and loaded marks for the current selection. It is
    ''' replaced on each class or study-attempt change and read by the column builder, the icon pass
    ''' and both lock buttons.
    ''' </summary>
    Private clsDiemCore As New DiemMonHoc
    Private DataChange As Boolean = False

    ''' <summary>
    ''' Rebuilds all grid columns from scratch: fixed student and flag columns, one text column per
    ''' checked mark component, then the average, the exam-eligibility reason and two hidden state
    ''' columns. Each DataPropertyName must match a column of the table returned by
    ''' Load_DanhSachDiemThanhPhan.
    ''' </summary>
    Private Sub FormatDataView()
        Try
            Me.grdViewDiem.Columns.Clear()

            ' Unbound image column with no DataPropertyName, so its icon is written per row by
            ' KhoaDuLieu and has to be written again whenever the grid rebuilds its rows.
            Dim Col_Checked As DataGridViewImageColumn
            Col_Checked = New DataGridViewImageColumn
            With Col_Checked
                .Name = "imgLock"
                .HeaderText = "Khóa điểm"
                .Width = 45
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            Me.grdViewDiem.Columns.Add(Col_Checked)

            ' Bound tick box; the lock and unlock buttons read it from the underlying table, not
            ' from the grid.
            Dim ColSelect As DataGridViewCheckBoxColumn
            ColSelect = New DataGridViewCheckBoxColumn
            With ColSelect
                .Name = "Chon"
                .DataPropertyName = "Chon"
                .HeaderText = "Chon"
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            Me.grdViewDiem.Columns.Add(ColSelect)

            Dim Col_Ma_Sv As DataGridViewTextBoxColumn
            Col_Ma_Sv = New DataGridViewTextBoxColumn
            With Col_Ma_Sv
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã sinh viên"
                .Width = 90
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            Me.grdViewDiem.Columns.Add(Col_Ma_Sv)

            Dim Col_Ho_ten As DataGridViewTextBoxColumn
            Col_Ho_ten = New DataGridViewTextBoxColumn
            With Col_Ho_ten
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            Me.grdViewDiem.Columns.Add(Col_Ho_ten)

            Dim Col_Ngay_sinh As DataGridViewTextBoxColumn
            Col_Ngay_sinh = New DataGridViewTextBoxColumn
            With Col_Ngay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            Me.grdViewDiem.Columns.Add(Col_Ngay_sinh)

            Dim Col_visible As DataGridViewImageColumn
            Col_visible = New DataGridViewImageColumn
            With Col_visible
                .Name = "Add_dm"
                .HeaderText = ""
                .Width = 10
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            Me.grdViewDiem.Columns.Add(Col_visible)

            Dim Col_Khong_du_so_tiet_nghi As DataGridViewTextBoxColumn
            Col_Khong_du_so_tiet_nghi = New DataGridViewTextBoxColumn
            With Col_Khong_du_so_tiet_nghi
                .Name = "So_tiet_nghi"
                .DataPropertyName = "So_tiet_nghi"
                .HeaderText = "Số tiết nghỉ"
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            Me.grdViewDiem.Columns.Add(Col_Khong_du_so_tiet_nghi)

            Dim Col_Khong_thi_lan_1 As DataGridViewCheckBoxColumn
            Col_Khong_thi_lan_1 = New DataGridViewCheckBoxColumn
            With Col_Khong_thi_lan_1
                .Name = "Khong_thi_lan"
                .DataPropertyName = "Khong_thi_lan"
                .HeaderText = "Không thi lần 1"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            ' The Contains check stops a second column with the same name from being added.
            If Not Me.grdViewDiem.Columns.Contains(Col_Khong_thi_lan_1.Name) Then
                Me.grdViewDiem.Columns.Add(Col_Khong_thi_lan_1)
            End If

            Dim Col_Thieu_bai_thuc_hanh As DataGridViewCheckBoxColumn
            Col_Thieu_bai_thuc_hanh = New DataGridViewCheckBoxColumn
            With Col_Thieu_bai_thuc_hanh
                .Name = "Thieu_bai_thuc_hanh"
                .DataPropertyName = "Thieu_bai_thuc_hanh"
                .HeaderText = "Thiếu bài TH"
                .Width = 55
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            Me.grdViewDiem.Columns.Add(Col_Thieu_bai_thuc_hanh)

            ' Only components whose Checked flag is set get a column. KhoaDuLieu applies the same
            ' test, so the two loops must stay in step or its lookup of a cell by column name
            ' fails.
            For i As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                If clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(i).Checked Then
                    Dim Col_thanh_phan As New DataGridViewTextBoxColumn
                    Dim ThanhPhanDiem As ThanhPhanDiem = clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(i)
                    ' When Tinh_theo_ty_le_thanh_phan is 0 the header shows the group weight
                    ' Ty_le_nhom, otherwise the component's own Ty_le; the two branches differ
                    ' only in that header text.
                    If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                        With Col_thanh_phan
                            ' The column name is "TP" plus the component ID, for example ID 12
                            ' gives "TP12". KhoaDuLieu uses that name to find the cell it makes
                            ' read-only.
                            .Name = "TP" & ThanhPhanDiem.ID_thanh_phan.ToString
                            .DataPropertyName = "TP" & ThanhPhanDiem.ID_thanh_phan.ToString
                            .HeaderText = ThanhPhanDiem.Ky_hieu & " (" & ThanhPhanDiem.Ty_le_nhom.ToString & ")"
                            .ToolTipText = ThanhPhanDiem.Ten_thanh_phan
                            .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                            .Width = 40
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            .DefaultCellStyle.NullValue = ""
                            ' The display format follows the rounding setting: ThanhPhan_lam_tron
                            ' = 2 gives "N2", so 7.5 shows as 7.50. Only the display changes; the
                            ' bound value does not.
                            .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.ThanhPhan_lam_tron.ToString
                            .SortMode = DataGridViewColumnSortMode.NotSortable
                        End With
                    Else
                        With Col_thanh_phan
                            .Name = "TP" & ThanhPhanDiem.ID_thanh_phan.ToString
                            .DataPropertyName = "TP" & ThanhPhanDiem.ID_thanh_phan.ToString
                            .HeaderText = ThanhPhanDiem.Ky_hieu & " (" & ThanhPhanDiem.Ty_le.ToString & ")"
                            .ToolTipText = ThanhPhanDiem.Ten_thanh_phan
                            .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                            .Width = 40
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            .DefaultCellStyle.NullValue = ""
                            .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.ThanhPhan_lam_tron.ToString
                            .SortMode = DataGridViewColumnSortMode.NotSortable
                        End With
                    End If
                    ' Skips a component whose "TP" name is already present, so a repeated
                    ' component ID yields a single column.
                    If Not Me.grdViewDiem.Columns.Contains(Col_thanh_phan.Name) Then
                        Me.grdViewDiem.Columns.Add(Col_thanh_phan)
                    End If
                End If
            Next

            Dim colTBCBP As New DataGridViewTextBoxColumn
            With colTBCBP
                .Name = "TBCBP"
                .DataPropertyName = "TBCBP"
                .HeaderText = "TBCBP"
                .Width = 50
                ' Read-only average column, formatted with the TBCBP_lam_tron digits in the same
                ' "N" pattern.
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCBP_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            Me.grdViewDiem.Columns.Add(colTBCBP)

            ' Hidden bound column; KhoaDuLieu reads it to decide whether a row is locked.
            Dim colLock As New DataGridViewTextBoxColumn
            With colLock
                .Name = "Locked"
                .DataPropertyName = "Locked"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            Me.grdViewDiem.Columns.Add(colLock)

            Dim colKhong_Du_dk_thi As New DataGridViewTextBoxColumn
            With colKhong_Du_dk_thi
                .Name = "Khong_du_dieu_kien_thi"
                .DataPropertyName = "Khong_du_dieu_kien_thi"
                .HeaderText = "Không đủ đk thi"
                .Width = 140
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            Me.grdViewDiem.Columns.Add(colKhong_Du_dk_thi)

            'Cột trạng thái cho phép thay đổi điểm. Nếu khoá điểm thì giá trị = true và ngược lại thi = false
            Dim colStatus_edit As New DataGridViewTextBoxColumn
            ' KhoaDuLieu shows the Edit icon for an unlocked row when this is True and the Add
            ' icon otherwise.
            With colStatus_edit
                .Name = "status_edit"
                .DataPropertyName = "status_edit"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            Me.grdViewDiem.Columns.Add(colStatus_edit)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Walks the grid rows currently shown after the RowFilter. It makes the editable cells of
    ''' locked rows read-only and puts an icon in imgLock: Locked when Locked is True, otherwise
    ''' Edit when status_edit is True, otherwise Add. Per-cell ReadOnly flags and unbound cell
    ''' values are lost when the grid rebuilds its rows, so this runs after every load, sort and
    ''' filter change.
    ''' </summary>
    Private Sub KhoaDuLieu()
        Try
            Dim Dv As DataView = CType(Me.grdViewDiem.DataSource, DataView)
            Dim l_so As Integer = 0
            Dim ket_qua_da_khoa As Boolean = False
            For Row As Integer = 0 To Me.grdViewDiem.RowCount - 1
                ' A DBNull Locked value converts to an empty string, so such a row goes to the
                ' else branch instead of reaching the Boolean conversion.
                If Me.grdViewDiem.Rows(Row).Cells("Locked").Value.ToString <> "" AndAlso CType(Me.grdViewDiem.Rows(Row).Cells("Locked").Value, Boolean) = True Then
                    l_so = l_so + 1
                    Me.grdViewDiem.Rows(Row).Cells("Thieu_bai_thuc_hanh").ReadOnly = True
                    Me.grdViewDiem.Rows(Row).Cells("Khong_thi_lan").ReadOnly = True
                    Me.grdViewDiem.Rows(Row).Cells("So_tiet_nghi").ReadOnly = True
                    ' Every checked component column is made read-only, matching the columns
                    ' FormatDataView created for the same components.
                    For i As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                        If clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(i).Checked Then
                            Me.grdViewDiem.Rows(Row).Cells("TP" & clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(i).ID_thanh_phan.ToString).ReadOnly = True
                        End If
                    Next

                    Dim Img As DataGridViewImageCell = New DataGridViewImageCell
                    Img.Value = My.Resources.Locked
                    Img.ImageLayout = DataGridViewImageCellLayout.Normal
                    ' The image is set as the value of the row's own cell, so each row can show its
                    ' own image.
                    Me.grdViewDiem.Rows(Row).Cells("imgLock").Value = Img.Value
                Else

                    ' Reached only for rows that are not locked; status_edit then chooses between
                    ' the Edit and Add icons.
                    If CType(Me.grdViewDiem.Rows(Row).Cells("status_edit").Value, Boolean) = True Then
                        Dim Img As DataGridViewImageCell = New DataGridViewImageCell
                        Img.Value = My.Resources.Edit
                        Img.ImageLayout = DataGridViewImageCellLayout.Normal
                        Me.grdViewDiem.Rows(Row).Cells("imgLock").Value = Img.Value
                    Else

                        Dim Img As DataGridViewImageCell = New DataGridViewImageCell
                        Img.Value = My.Resources.Add
                        Img.ImageLayout = DataGridViewImageCellLayout.Normal
                        Me.grdViewDiem.Rows(Row).Cells("imgLock").Value = Img.Value
                    End If
                End If
            Next
            ' The DataSource is a DataView, whose Count honours the current RowFilter. The label
            ' therefore shows the number of students visible, not the whole class.
            If Me.grdViewDiem.DataSource IsNot Nothing Then
                Me.lblTong_so_sv.Text = Me.grdViewDiem.DataSource.Count
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the test round from cmbLan_kiem_tra, binds the component marks for it, then builds the
    ''' columns and the icons. KhoaDuLieu looks cells up by column name, so it must run after
    ''' FormatDataView.
    ''' </summary>
    Private Sub Load_DanhSachDiem_ThanhPhan()
        mLan_kiem_tra = cmbLan_kiem_tra.SelectedValue
        Me.grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThanhPhan(mLan_kiem_tra)
        Me.FormatDataView()
        Me.KhoaDuLieu()
        DataChange = False
    End Sub
    ''' <summary>
    ''' Fills the test-round and study-attempt combos and puts the order and display combos on their
    ''' first entries. It runs while Loader is still False, so the change events this raises return
    ''' at once.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Call mdlCommon.Add_KiemTra(Me.cmbLan_kiem_tra)
            Call mdlCommon.Add_Lanhoc(Me.cmbLan_hoc)
            Me.cmbOrder.SelectedIndex = 0
            Me.cmbHien_thi.SelectedIndex = 0
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try


    End Sub
    ''' <summary>
    ''' Loader is set only after the combos and the grid setup succeed; if either throws, the reload
    ''' handlers stay inactive.
    ''' </summary>
    Private Sub frmKhoaDulieuDiemThanhPhanLopTinChi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Call LoadComboBox()
            Call mdlCommon.SetUpDataGridView(Me.grdViewDiem)
            Loader = True
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Fills the whole form with a vertical (90 degree) gradient from gBgColor1 to gBgColor2 and
    ''' disposes the brush after each paint.
    ''' </summary>
    Private Sub frmKhoaDulieuDiemThanhPhanLopTinChi_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim br As Brush
        br = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        br.Dispose()
    End Sub
    ''' <summary>
    ''' Runs when a node is chosen in the class tree. It copies the tree's term, year, subject and
    ''' class IDs into the fields, fetches the class's students, builds a new DiemMonHoc and loads
    ''' the grid. It then applies the current order and display choices by calling their handlers
    ''' directly.
    ''' </summary>
    Private Sub trvLop_Select() Handles trvLopTinChi.TreeNodeSelected_
        Try
            ' And binds tighter than Or, so this reads as (Loader And ID_mon_tc > 0) Or ID_lop_tc
            ' > 0, and a node with a positive class ID passes even while Loader is False.
            If Loader And Me.trvLopTinChi.ID_mon_tc > 0 Or Me.trvLopTinChi.ID_lop_tc > 0 Then
                DataChange = False
                Me.Cursor = Cursors.WaitCursor
                mHoc_ky = Me.trvLopTinChi.Hoc_ky
                mNam_hoc = Me.trvLopTinChi.Nam_hoc
                mID_mon_tc = Me.trvLopTinChi.ID_mon_tc
                mID_lop_tc = Me.trvLopTinChi.ID_lop_tc
                mID_mon = Me.trvLopTinChi.ID_mon
                mTen_mon = Me.trvLopTinChi.Ten_mon
                mTen_lop_tc = Me.trvLopTinChi.Ten_lop_tc
                mId_he = Me.trvLopTinChi.ID_he
                mLan_hoc = Me.cmbLan_hoc.SelectedValue
                ' Load_DanhSachDiem_ThanhPhan sets mLan_kiem_tra again from the combo's
                ' SelectedValue before it loads.
                mLan_kiem_tra = Me.cmbLan_kiem_tra.SelectedIndex + 1
                ' When ID_mon is 0 nothing is loaded, and the grid keeps whatever it showed
                ' before.
                If mID_mon > 0 Then
                    clsLopTC = New GarviLin.BLL.Business.DanhSachLopTinChi_BLL(mID_mon_tc, mID_lop_tc, False, 0, 0, "", "")
                    mdtDanhSachSinhVien = clsLopTC.Danh_sach_sinh_vien()
                    ' An empty student list clears the grid instead of building a DiemMonHoc with
                    ' no rows.
                    If mdtDanhSachSinhVien.Rows.Count > 0 And mID_mon > 0 Then
                        clsDiemCore = New DiemMonHoc(mId_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_mon_tc, mID_lop_tc, mdtDanhSachSinhVien, False)
                        Me.Load_DanhSachDiem_ThanhPhan()
                        ' The handlers ignore sender and e, so Nothing is passed. Order is applied
                        ' before the display filter, and each call refreshes the icons.
                        Call cmbOrder_SelectedIndexChanged(Nothing, Nothing)
                        Call cmbHien_thi_SelectedIndexChanged(Nothing, Nothing)
                    Else
                        Me.grdViewDiem.DataSource = Nothing
                    End If
                End If
                Me.Cursor = Cursors.Default
            Else
                Me.grdViewDiem.DataSource = Nothing
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Handling this event keeps the DataGridView from showing its own error dialog for a bad cell
    ''' value, such as text that cannot be converted for a bound column.
    ''' </summary>
    Private Sub grdViewDiem_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdViewDiem.DataError
        Try
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Locks every mark component of each ticked row that has a mark record (non-empty ID_diem) and
    ''' status_edit True, passing the current test round, study attempt, term and year. It walks the
    ''' DataView's underlying table, not the filtered view, so ticked rows hidden by the display
    ''' filter are locked too.
    ''' </summary>
    Private Sub cmdLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLock.Click
        Try
            Dim DaKhoa As Boolean = False
            Dim Tb As DataTable = Me.grdViewDiem.DataSource.Table
            For Row As Integer = 0 To Tb.Rows.Count - 1
                If Tb.Rows(Row)("ID_diem").ToString <> "" And Tb.Rows(Row)("status_edit") = True Then
                    If CType(Tb.Rows(Row)("Chon"), Boolean) = True Then
                        ' Loops over all components, not only the checked ones shown as columns,
                        ' so components without a grid column are locked as well.
                        For i As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                            clsDiemCore.Locked_DiemThanhPhan(Tb.Rows(Row)("ID_diem"), clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(i).ID_thanh_phan, Me.cmbLan_kiem_tra.SelectedValue, Me.cmbLan_hoc.SelectedValue, Me.trvLopTinChi.Hoc_ky, Me.trvLopTinChi.Nam_hoc, True)
                            DaKhoa = True
                        Next

                    End If
                End If
            Next
            If DaKhoa Then
                ' Reloads through the study-attempt handler, which rebuilds clsDiemCore and the
                ' grid so the new lock state and icons appear.
                Call cmbLan_hoc_SelectedIndexChanged(sender, e)
                mdlMsg.Thongbao("Đã khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                mdlMsg.Thongbao("Không có dữ liệu thay đổi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Works like cmdLock_Click but passes False as the lock flag. The same row tests apply, and it
    ''' also walks the whole underlying table, including rows filtered out of view.
    ''' </summary>
    Private Sub cmdUnLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnLock.Click
        Try
            Dim DaMoKhoa As Boolean = False
            Dim Tb As DataTable = Me.grdViewDiem.DataSource.Table
            For Row As Integer = 0 To Tb.Rows.Count - 1
                If CType(Tb.Rows(Row)("Chon"), Boolean) Then
                    If Tb.Rows(Row)("ID_diem").ToString <> "" And Tb.Rows(Row)("status_edit") = True Then
                        For i As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                            clsDiemCore.Locked_DiemThanhPhan(Tb.Rows(Row)("ID_diem"), clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(i).ID_thanh_phan, Me.cmbLan_kiem_tra.SelectedValue, Me.cmbLan_hoc.SelectedValue, Me.trvLopTinChi.Hoc_ky, Me.trvLopTinChi.Nam_hoc, False)
                        Next
                        DaMoKhoa = True
                    End If
                End If
            Next
            If DaMoKhoa Then
                Call cmbLan_hoc_SelectedIndexChanged(sender, e)
                mdlMsg.Thongbao("Mở khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                mdlMsg.Thongbao("Không có sinh viên nào được mở khóa, bạn hãy chọn sinh viên để mở khóa  !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Sets Chon only on the rows of the view, so rows hidden by the filter keep their earlier tick
    ''' state, and the lock buttons still read those hidden rows.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            Dim Dv As DataView = Me.grdViewDiem.DataSource
            If Dv Is Nothing Then Exit Sub
            For i As Integer = 0 To Dv.Count - 1
                Dv(i)("Chon") = Me.chkAll.Checked
            Next
            Me.grdViewDiem.DataSource = Dv
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds clsDiemCore for the new study attempt, reusing the student list and the
    ''' credit-class IDs from the last tree selection. Before any selection the list is empty and
    ''' the grid is cleared. Afterwards only the display filter is reapplied; the order handler is
    ''' not called here.
    ''' </summary>
    Private Sub cmbLan_hoc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLan_hoc.SelectedIndexChanged
        Try
            If Loader Then
                mLan_hoc = CType(Me.cmbLan_hoc.SelectedValue, Integer)
                Me.Cursor = Cursors.WaitCursor
                mId_he = Me.trvLopTinChi.ID_he
                mHoc_ky = Me.trvLopTinChi.Hoc_ky
                mNam_hoc = Me.trvLopTinChi.Nam_hoc
                mLan_hoc = Me.cmbLan_hoc.SelectedValue
                mID_mon = Me.trvLopTinChi.ID_mon
                If mdtDanhSachSinhVien.Rows.Count > 0 And mID_mon > 0 Then
                    clsDiemCore = New DiemMonHoc(mId_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_mon_tc, mID_lop_tc, mdtDanhSachSinhVien, False)
                    Me.Load_DanhSachDiem_ThanhPhan()
                    Me.FormatDataView()
                    Call cmbHien_thi_SelectedIndexChanged(Nothing, Nothing)
                Else
                    Me.grdViewDiem.DataSource = Nothing
                End If
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Index 0 shows rows with Hoc_lai = 0, index 1 rows with Hoc_lai = 1, and index 2 rows with a
    ''' non-empty Khong_du_dieu_kien_thi. Any other index leaves the condition empty, which removes
    ''' the filter.
    ''' </summary>
    Private Sub cmbHien_thi_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbHien_thi.SelectedIndexChanged
        Try
            If Loader And Not Me.grdViewDiem.DataSource Is Nothing Then
                Dim Dv As DataView = Me.grdViewDiem.DataSource
                Dim Condition As String = ""
                If Me.cmbHien_thi.SelectedIndex = 0 Then
                    Condition = "Hoc_lai=0"
                End If
                If Me.cmbHien_thi.SelectedIndex = 1 Then
                    Condition = "Hoc_lai=1"
                End If
                If Me.cmbHien_thi.SelectedIndex = 2 Then
                    Condition = "Khong_du_dieu_kien_thi<>''"
                End If
                Dv.RowFilter = Condition
                ' Changing the filter rebuilds the visible rows, so the icons and read-only cells
                ' are set again.
                Me.KhoaDuLieu()
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Sorts the bound view by Ma_sv for index 0 or by Hoten_order for index 1; other indices keep
    ''' the previous sort. Hoten_order must exist in the loaded table even though it has no grid
    ''' column.
    ''' </summary>
    Private Sub cmbOrder_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOrder.SelectedIndexChanged
        Try
            If Loader And Not Me.grdViewDiem.DataSource Is Nothing Then
                Dim Dv As DataView = CType(Me.grdViewDiem.DataSource, DataView)
                If Not Dv Is Nothing Then
                    Select Case Me.cmbOrder.SelectedIndex
                        Case 0
                            Dv.Sort = "Ma_sv"
                        Case 1
                            Dv.Sort = "Hoten_order"
                    End Select
                End If
                Me.KhoaDuLieu()
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Reloads marks for another test round with the existing clsDiemCore, so it acts only once a
    ''' class has been loaded into the grid. The display filter is reapplied afterwards.
    ''' </summary>
    Private Sub cmbLan_kiem_tra_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLan_kiem_tra.SelectedIndexChanged
        Try
            If Loader And mdtDanhSachSinhVien.Rows.Count > 0 And mID_mon > 0 And Me.grdViewDiem.DataSource IsNot Nothing Then
                mLan_kiem_tra = Me.cmbLan_kiem_tra.SelectedIndex + 1
                Me.Cursor = Cursors.WaitCursor
                Me.Load_DanhSachDiem_ThanhPhan()
                Call cmbHien_thi_SelectedIndexChanged(Nothing, Nothing)
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class

' Lets the user pick a program from TreeViewNganh2, a term, year, course and attempt, and then
' shows each student's component marks in grdViewDiem with an icon per row. The user can lock or
' unlock the component marks of ticked rows. Form load fills the combos and the tree while Loader
' is still False, so change events raised during setup do nothing. A tree selection loads the
' course list and the student list, then calls cmbMonHoc_SelectedIndexChanged, which is the
' central path. That path rebuilds clsDiemCore, rebuilds the columns from it, binds the data,
' applies the display filter and reapplies the icons through KhoaDuLieu. Loader is cleared around
' any code that repopulates or changes combos, so the handlers those changes fire return without
' loading anything.
#Region "Imports & define"
Imports GarviLin.BLL.Business
#End Region
Public Class frmKhoaDiemThanhPhanNganh2

#Region "Khai bao bien "

    Private mID_he As Integer = 0
    ''' <summary>
    ''' mHoc_ky and mNam_hoc are read from the _TP combos, not from cmbHoc_ky and cmbNam_hoc. The
    ''' main pair only drives the course list, and its indexes are copied into the _TP pair.
    ''' </summary>
    Private mHoc_ky As Integer
    Private mLan_hoc As Integer
    Private mLan_kiem_tra As Integer
    Private mID_mon As Integer
    Private mNam_hoc As String = ""
    ''' <summary>
    ''' Program id taken from the selected tree node. It feeds the course list, the student list and
    ''' the DiemMonHoc constructor.
    ''' </summary>
    Private mID_dt As Integer = 0
    ''' <summary>
    ''' Guard flag checked by every selection handler. It is False until form load finishes, and it
    ''' is set False while code itself changes combos so that the events those changes fire return
    ''' at once.
    ''' </summary>
    Private Loader As Boolean = False
    Private DataChange As Boolean = False
    Private clsCTDT As ChuongTrinhDaoTao_BLL
    ''' <summary>
    ''' Student list for the selected program, reloaded on each tree selection. When it has no rows,
    ''' the course handler unbinds the grid instead of building a grade core.
    ''' </summary>
    Private mdtDanhSachSinhVien As New DataTable
    Private dtMon As DataTable
    Private Don_vi_su_dung As String = ""
    ''' <summary>
    ''' Replaced on each course, term or attempt-round change. The grid columns, the read-only pass
    ''' in KhoaDuLieu and the lock calls all read its ThanhPhanDiem and QuyChe, so it must match the
    ''' data currently bound.
    ''' </summary>
    Private clsDiemCore As New GarviLin.MarkCore.Business.DiemMonHoc

#End Region

#Region "Cac thu tuc"

    ''' <summary>
    ''' The main and _TP combos are filled by the same helpers, so that
    ''' cmbHocKy_NamHoc_SelectedIndexChanged can copy SelectedIndex from one pair to the other and
    ''' land on the same item. The SelectedIndex settings here raise change events, but Loader is
    ''' still False during load.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Add_KiemTra(cmbLan_kiem_tra)
            Add_Lanhoc(cmbLan_hoc)
            Add_Hocky(cmbHoc_ky)
            Add_Namhoc(cmbNam_hoc)
            Add_Hocky(cmbHoc_ky_TP)
            Add_Namhoc(cmbNam_hoc_TP)


            cmbOrder.SelectedIndex = 0
            cmbHien_thi.SelectedIndex = 0
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The combo is refilled only when the ID_mon sequence differs from what is already bound. An
    ''' unchanged list therefore keeps the current selection and raises no selection events.
    ''' </summary>
    Private Sub Add_MonHoc()
        Try
            clsCTDT = New ChuongTrinhDaoTao_BLL
            dtMon = clsCTDT.Load_MonHocTrongCTDT(mID_dt, 0, 0)
            If Not CompareData(cmbID_mon.DataSource, dtMon.DefaultView) Then
                FillCombo(cmbID_mon, dtMon.DefaultView)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when both views exist, have the same count and hold the same ID_mon at
    ''' each position. For example, [5,7] against [5,7] gives True, and [5,7] against [7,5] gives
    ''' False. Before the first fill, cmbID_mon.DataSource is Nothing, so the result is False and
    ''' the combo gets filled.
    ''' </summary>
    Private Function CompareData(ByVal dv As DataView, ByVal dv1 As DataView) As Boolean
        If dv Is Nothing Or dv1 Is Nothing Then Return False
        If dv.Count <> dv1.Count Then Return False
        Dim i As Integer
        For i = 0 To dv.Count - 1
            If dv.Item(i).Item("ID_mon") <> dv1.Item(i).Item("ID_mon") Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Clears and rebuilds every grid column. The order is: the fixed student columns, one text
    ''' column per checked mark component, the TBCBP average, then the Khong_du_dieu_kien_thi column
    ''' and the two hidden Locked and status_edit columns. Bound columns match table columns through
    ''' DataPropertyName, so those names must match what Load_DanhSachDiemThanhPhan returns.
    ''' </summary>
    Private Sub FormatDataView()
        Try
            grdViewDiem.Columns.Clear()

            '' Khoa du lieu
            Dim ColLock As New DataGridViewImageColumn
            With ColLock
                ' This column has no DataPropertyName. Its image is written row by row in
                ' KhoaDuLieu.
                .Name = "imgLock"
                .HeaderText = "Khóa điểm"
                .Width = 45
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(ColLock)

            '' Chon
            Dim ColChon As New DataGridViewCheckBoxColumn
            With ColChon
                .Name = "Chon"
                .DataPropertyName = "Chon"
                .HeaderText = "Chọn"
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' A DBNull in Chon shows as an unticked box.
                .DefaultCellStyle.NullValue = False
                .ReadOnly = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(ColChon)

            Dim ColMaSV As New DataGridViewTextBoxColumn
            With ColMaSV
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã sinh viên"
                .Width = 90
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(ColMaSV)


            Dim ColHo_ten As New DataGridViewTextBoxColumn
            With ColHo_ten
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(ColHo_ten)

            Dim ColNgay_sinh As New DataGridViewTextBoxColumn
            With ColNgay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(ColNgay_sinh)

            '' only view nghi hoc
            Dim ColSo_tiet_nghi As New DataGridViewTextBoxColumn
            With ColSo_tiet_nghi
                .Name = "So_tiet_nghi"
                .DataPropertyName = "So_tiet_nghi"
                .HeaderText = "Số tiết nghỉ"
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(ColSo_tiet_nghi)

            Dim ColKhong_thi_lan As New DataGridViewCheckBoxColumn
            With ColKhong_thi_lan
                .Name = "Khong_thi_lan"
                .DataPropertyName = "Khong_thi_lan"
                .HeaderText = "Không thi lần 1"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            If Not grdViewDiem.Columns.Contains(ColKhong_thi_lan.Name) Then
                grdViewDiem.Columns.Add(ColKhong_thi_lan)
            End If

            Dim ColThieu_bai_thuc_hanh As New DataGridViewCheckBoxColumn
            With ColThieu_bai_thuc_hanh
                .Name = "Thieu_bai_thuc_hanh"
                .DataPropertyName = "Thieu_bai_thuc_hanh"
                .HeaderText = "Thiếu bài TH"
                .Width = 55
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(ColThieu_bai_thuc_hanh)

            '' Diem thanh phan
            Dim i As Integer
            ' Each checked component becomes a column named "TP" plus its ID. The weight shown in
            ' the header is Ty_le_nhom when Tinh_theo_ty_le_thanh_phan is 0, and Ty_le otherwise.
            ' For example, ID 3, Ky_hieu "KT" and Ty_le 30 give the column TP3 with header "KT
            ' (30)". With ThanhPhan_lam_tron 1, the format is "N1", so a stored 7.26 displays as
            ' 7.3 while the value itself stays unchanged.
            For i = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                If clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(i).Checked Then
                    Dim ColDiemThanhPhan As New DataGridViewTextBoxColumn
                    With clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(i)
                        If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                            '' Điểm thành phần
                            ColDiemThanhPhan.Name = "TP" & .ID_thanh_phan.ToString
                            ColDiemThanhPhan.DataPropertyName = "TP" & .ID_thanh_phan.ToString
                            ColDiemThanhPhan.HeaderText = .Ky_hieu & " (" & .Ty_le_nhom.ToString & ")"
                            ColDiemThanhPhan.ToolTipText = .Ten_thanh_phan
                            ColDiemThanhPhan.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                            ColDiemThanhPhan.Width = 40
                            ColDiemThanhPhan.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            ColDiemThanhPhan.DefaultCellStyle.NullValue = ""
                            ColDiemThanhPhan.DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.ThanhPhan_lam_tron.ToString
                            ColDiemThanhPhan.SortMode = DataGridViewColumnSortMode.NotSortable
                        Else
                            '' Điểm thành phần
                            ColDiemThanhPhan.Name = "TP" & .ID_thanh_phan.ToString
                            ColDiemThanhPhan.DataPropertyName = "TP" & .ID_thanh_phan.ToString
                            ColDiemThanhPhan.HeaderText = .Ky_hieu & " (" & .Ty_le.ToString & ")"
                            ColDiemThanhPhan.ToolTipText = .Ten_thanh_phan
                            ColDiemThanhPhan.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                            ColDiemThanhPhan.Width = 40
                            ColDiemThanhPhan.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            ColDiemThanhPhan.DefaultCellStyle.NullValue = ""
                            ColDiemThanhPhan.DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.ThanhPhan_lam_tron.ToString
                            ColDiemThanhPhan.SortMode = DataGridViewColumnSortMode.NotSortable
                        End If
                    End With

                    If Not grdViewDiem.Columns.Contains(ColDiemThanhPhan.Name) Then
                        grdViewDiem.Columns.Add(ColDiemThanhPhan)
                    End If
                    ' Set after the column is added, for every row. Component marks cannot be
                    ' edited in this grid, whether the row is locked or not.
                    ColDiemThanhPhan.ReadOnly = True
                End If

            Next


            '' Tính điểm trung bình
            Dim ColTB As New DataGridViewTextBoxColumn
            With ColTB
                ' Display rounding comes from QuyChe.TBCBP_lam_tron, separate from the component
                ' rounding.
                .Name = "TBCBP"
                .DataPropertyName = "TBCBP"
                .HeaderText = "TBCBP"
                .Width = 50
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCBP_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(ColTB)

            '' Cột biến động
            Dim ColBD As New DataGridViewTextBoxColumn
            With ColBD
                ' Hidden column that KhoaDuLieu reads to decide whether a row shows the lock icon
                ' and has its editable cells made read-only.
                .Name = "Locked"
                .DataPropertyName = "Locked"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(ColBD)


            '' Cột Check bài kiểm tra
            Dim ColKiemTra As New DataGridViewTextBoxColumn
            With ColKiemTra
                ' Display option 2 filters on this text being non-empty.
                .Name = "Khong_du_dieu_kien_thi"
                .DataPropertyName = "Khong_du_dieu_kien_thi"
                .HeaderText = "Không đủ đk thi"
                .Width = 140
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(ColKiemTra)

            '' Cột trạng thái
            Dim ColTrangThai As New DataGridViewTextBoxColumn
            With ColTrangThai
                ' Hidden flag. When it is True on an unlocked row, that row shows the Edit icon.
                ' The lock and unlock buttons act only on rows where it is True.
                .Name = "status_edit"
                .DataPropertyName = "status_edit"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(ColTrangThai)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Walks the displayed grid rows. A locked row gets the lock image and has its editable cells
    ''' set read-only; an unlocked row gets the Edit or Add image depending on status_edit. The
    ''' images and the per-cell ReadOnly settings live on grid rows, not in the table. The grid
    ''' rebuilds its rows when the view is rebound, sorted or filtered, so every such change is
    ''' followed by a call here.
    ''' </summary>
    Private Sub KhoaDuLieu()
        Try
            Dim dv As DataView = grdViewDiem.DataSource
            Dim i As Integer
            Dim Demlock As Integer = 0
            Dim AlertLock As Boolean = False
            For i = 0 To grdViewDiem.RowCount - 1
                ' The ToString test runs first, so an empty Locked value (DBNull gives "") fails
                ' it. AndAlso then skips the Boolean comparison.
                If grdViewDiem.Rows(i).Cells.Item("Locked").Value.ToString <> "" AndAlso grdViewDiem.Rows(i).Cells.Item("Locked").Value = True Then
                    Demlock = Demlock + 1

                    ''Set các cột ko kết dc
                    grdViewDiem.Rows(i).Cells.Item("Thieu_bai_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(i).Cells.Item("Khong_thi_lan").ReadOnly = True
                    grdViewDiem.Rows(i).Cells.Item("So_tiet_nghi").ReadOnly = True

                    Dim k As Integer
                    For k = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                        If clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(k).Checked Then
                            ' Cells are found by the same "TP" plus ID names that FormatDataView
                            ' built, and only for checked components, which are the only ones that
                            ' have columns.
                            grdViewDiem.Rows(i).Cells.Item("TP" & clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(k).ID_thanh_phan.ToString).ReadOnly = True
                        End If
                    Next
                    '' Khóa điểm
                    Dim ColImageLock As New DataGridViewImageCell
                    ColImageLock.Value = My.Resources.Locked
                    ColImageLock.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(i).Cells.Item("imgLock").Value = ColImageLock.Value
                ElseIf grdViewDiem.Rows(i).Cells.Item("status_edit").Value Then
                    '' Lay hinh ảnh sửa
                    Dim ColImageEdit As New DataGridViewImageCell
                    ColImageEdit.Value = My.Resources.Edit
                    ColImageEdit.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(i).Cells.Item("imgLock").Value = ColImageEdit.Value
                Else
                    '' Lay hinh ảnh add
                    Dim ColImageAdd As New DataGridViewImageCell
                    ColImageAdd.Value = My.Resources.Add
                    ColImageAdd.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(i).Cells.Item("imgLock").Value = ColImageAdd.Value

                End If
            Next
            ' Counts the DataView, so the total follows the current RowFilter.
            lblTong_so_sv.Text = grdViewDiem.DataSource.Count
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the grid to the marks for the selected attempt and then applies the row icons. The
    ''' columns must already be built for the current clsDiemCore, because KhoaDuLieu looks up cells
    ''' by column name. Other handlers cast DataSource to DataView, so they rely on this call
    ''' returning a view.
    ''' </summary>
    Private Sub Load_DanhSachDiem_ThanhPhan()
        mLan_kiem_tra = cmbLan_kiem_tra.SelectedValue

        grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThanhPhan(mLan_kiem_tra)

        KhoaDuLieu()
        DataChange = False
    End Sub
#End Region

#Region "Trinh xu ly su kien"

    ''' <summary>
    ''' Combos and tree are set up with Loader still False, and Loader is switched on last so that
    ''' handlers only start reacting after setup.
    ''' </summary>
    Private Sub frmNhapDiemThanhPhanLop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LoadComboBox()
            TreeViewNganh2.Load_TreeView()
            SetUpDataGridView(grdViewDiem)
            cmbID_mon.AutoCompleteMode = AutoCompleteMode.Suggest
            cmbID_mon.AutoCompleteSource = AutoCompleteSource.ListItems
            Loader = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the whole form with a vertical gradient (90 degrees) from gBgColor1 to gBgColor2. A
    ''' new brush is created and disposed on each paint.
    ''' </summary>
    Private Sub frmNhapDiemThanhPhanLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim br As System.Drawing.Brush
        br = New Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        br.Dispose()
    End Sub

    Private Sub frmNhapDiemThanhPhanLop_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' The Delete key is passed to the shared HandleCombo_Delkey helper with the form.
            HandleCombo_Delkey(Me)
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdLocked_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLock.Click
        Try
            ' Moving focus off the grid ends any cell edit in progress, such as a Chọn box just
            ' ticked, before the rows are read.
            lblLan_cap.Focus()
            Dim AlertEdit As Boolean = False
            ' Walks the whole underlying table, not the filtered view. A ticked row hidden by the
            ' display filter is locked as well.
            Dim dt As DataTable = grdViewDiem.DataSource.Table
            Dim i As Integer
            For i = 0 To dt.Rows.Count - 1
                ' A row qualifies only when it has an ID_diem, its status_edit is True and Chọn is
                ' ticked.
                If dt.Rows(i).Item("ID_diem").ToString <> "" And dt.Rows(i).Item("status_edit") = True Then
                    If dt.Rows(i).Item("Chon") Then
                        ' Issues one call per component in ThanhPhanDiem, checked or not, although
                        ' the grid shows columns only for checked ones. For example, 3 qualifying
                        ' rows and 4 components make 12 calls with the lock flag True.
                        For j As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                            clsDiemCore.Locked_DiemThanhPhan(dt.Rows(i).Item("ID_diem"), clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(j).ID_thanh_phan, cmbLan_kiem_tra.SelectedValue, cmbLan_hoc.SelectedValue, cmbHoc_ky_TP.SelectedValue, cmbNam_hoc_TP.Text, True)
                            AlertEdit = True
                        Next
                    End If

                End If
            Next
            If AlertEdit Then
                ' Rebuilds the grade core and reloads the grid so the new lock state shows. The
                ' handler does not use sender or e.
                cmbMonHoc_SelectedIndexChanged(sender, e)
                Thongbao("Đã khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Không có dữ liệu thay đổi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Acts only after load, and only for nodes with a positive ID_chuyen_nganh. Loader is cleared
    ''' around Add_MonHoc so that refilling cmbID_mon does not trigger a grade load before the
    ''' student list is fetched. The explicit call at the end then loads the grades once. The
    ''' student list is fetched even when mID_dt is 0.
    ''' </summary>
    Private Sub trvLop_Select() Handles TreeViewNganh2.TreeNodeSelected_
        Try

            If Loader Then

                If TreeViewNganh2.ID_chuyen_nganh > 0 Then
                    mID_dt = TreeViewNganh2.ID_dt
                    If mID_dt > 0 Then
                        Loader = False
                        Add_MonHoc()
                        Loader = True
                    End If
                    Dim clsDanhSach As New GarviLin.BLL.Business.DanhSachNganh2_BLL
                    mdtDanhSachSinhVien = clsDanhSach.Load_DanhSachSinhVienNganh2_List(mID_dt)
                    cmbMonHoc_SelectedIndexChanged(Nothing, Nothing)
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the course list and copies the chosen term and year indexes into the _TP combos.
    ''' Loader stays False during the copy, so the _TP change events do not each trigger a reload.
    ''' This handler itself does not reload grades.
    ''' </summary>
    Private Sub cmbHocKy_NamHoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        Try
            If Loader Then
                Loader = False
                Add_MonHoc()
                cmbHoc_ky_TP.SelectedIndex = cmbHoc_ky.SelectedIndex
                cmbNam_hoc_TP.SelectedIndex = cmbNam_hoc.SelectedIndex
                Loader = True
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Central reload path. It reads every selection, rebuilds clsDiemCore, then rebuilds the
    ''' columns, data and filter. It also runs after lock or unlock and after a tree selection. It
    ''' does nothing while Loader is False or while no course is shown.
    ''' </summary>
    Private Sub cmbMonHoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_mon.SelectedIndexChanged, _
        cmbLan_hoc.SelectedIndexChanged, cmbHoc_ky_TP.SelectedIndexChanged, cmbNam_hoc_TP.SelectedIndexChanged


        Try
            If Loader Then
                lblLan_cap.Focus()

                If cmbID_mon.Text = "" Then
                    Exit Sub
                End If

                Cursor = Cursors.WaitCursor
                mID_he = TreeViewNganh2.ID_he
                Dim mHocKy As Integer = cmbHoc_ky.SelectedValue
                Dim mNamHoc As String = cmbNam_hoc.Text

                mHoc_ky = cmbHoc_ky_TP.SelectedValue
                mNam_hoc = cmbNam_hoc_TP.Text

                mLan_hoc = cmbLan_hoc.SelectedValue
                mID_mon = cmbID_mon.SelectedValue

                ' Both a non-empty student list and a positive course id are needed. Otherwise the
                ' grid is unbound and chkDefault is hidden.
                If mdtDanhSachSinhVien.Rows.Count > 0 And mID_mon > 0 Then
                    chkDefault.Visible = True
                    ' The core is built from the type taken from the tree, the attempt round, the
                    ' _TP term and year, the course, the program and the student list.
                    clsDiemCore = New GarviLin.MarkCore.Business.DiemMonHoc( _
                                                    mID_he, mLan_hoc, mHoc_ky, mNam_hoc, _
                                                    mID_mon, mID_dt, mdtDanhSachSinhVien)

                    ' Order matters: the grade core must be rebuilt before FormatDataView, because
                    ' the columns come from its ThanhPhanDiem and QuyChe.
                    ' FormatDataView runs before Load_DanhSachDiem_ThanhPhan, so the KhoaDuLieu
                    ' call made while loading finds the new columns. The filter handler below
                    ' runs KhoaDuLieu again after the filter is applied.
                    FormatDataView()
                    Load_DanhSachDiem_ThanhPhan()
                    '' Event style color
                    cmbHien_thi_SelectedIndexChanged(Nothing, Nothing)
                Else
                    chkDefault.Visible = False
                    grdViewDiem.DataSource = Nothing
                End If


                Cursor = Cursors.Default

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Reloads the data with the current core and columns without rebuilding them. The test attempt
    ''' is not a constructor argument; it is passed to the load call.
    ''' </summary>
    Private Sub cmbLan_kiem_tra_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLan_kiem_tra.SelectedIndexChanged
        Try
            If Loader Then
                Cursor = Cursors.WaitCursor
                Load_DanhSachDiem_ThanhPhan()
                '' Event style color
                cmbHien_thi_SelectedIndexChanged(Nothing, Nothing)
                Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Handling this event stops the grid from showing its default error dialog. The body takes no
    ''' action, so bad cell values are dropped quietly.
    ''' </summary>
    Private Sub grdViewDiem_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdViewDiem.DataError
        Try

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' When the grid is unbound (Nothing), the label keeps its previous total.
    ''' </summary>
    Private Sub grdViewDiem_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewDiem.DataSourceChanged
        Try
            If grdViewDiem.DataSource IsNot Nothing Then
                lblTong_so_sv.Text = grdViewDiem.DataSource.Count
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Index 0 sorts by Ma_sv and index 1 by Hoten_order, a column expected in the loaded data.
    ''' Sorting reorders the grid rows, so KhoaDuLieu reapplies the icons.
    ''' </summary>
    Private Sub cmbOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrder.SelectedIndexChanged
        Dim dv As DataView
        Try

            If Loader And grdViewDiem.DataSource IsNot Nothing Then

                dv = grdViewDiem.DataSource
                If dv IsNot Nothing Then
                    Select Case cmbOrder.SelectedIndex
                        Case 0
                            dv.Sort = "Ma_sv"
                        Case 1
                            dv.Sort = "Hoten_order"
                    End Select
                End If
                KhoaDuLieu()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Index 0 shows rows with Hoc_lai=0, index 1 rows with Hoc_lai=1, and index 2 rows with a
    ''' non-empty Khong_du_dieu_kien_thi. Any other index leaves the filter empty, which shows every
    ''' row. KhoaDuLieu runs afterwards because filtering rebuilds the grid rows.
    ''' </summary>
    Private Sub cmbHien_thi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHien_thi.SelectedIndexChanged
        Try
            If Loader And grdViewDiem.DataSource IsNot Nothing Then
                Dim dv As DataView = grdViewDiem.DataSource
                Dim filter As String = ""
                If cmbHien_thi.SelectedIndex = 0 Then
                    filter = "Hoc_lai=0"
                End If
                If cmbHien_thi.SelectedIndex = 1 Then
                    filter = "Hoc_lai=1"
                End If
                If cmbHien_thi.SelectedIndex = 2 Then
                    filter = "Khong_du_dieu_kien_thi<>''"
                End If
                dv.RowFilter = filter
                KhoaDuLieu()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdBangDiemTrungCap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Cursor = Cursors.WaitCursor
        Try

            ' The live view is passed to the report, so it carries the current sort and filter.
            Dim dv As DataView = grdViewDiem.DataSource


            Dim tieu_de_o_1 As String = "BẢNG ĐIỂM QUÁ TRÌNH "

            Dim tieu_de_o_2 As String = "Lần học: ..........Học kỳ: " & cmbHoc_ky_TP.SelectedValue.ToString & " - Năm học: " & cmbNam_hoc_TP.Text

            Dim tieu_de_o_3 As String = "Học phần: " & cmbID_mon.Text.ToUpper & "-" & TreeViewNganh2.Tieu_de.ToUpper

            Dim frm As New frmReportView
            frm.ShowDialog("BangDiemQuaTrinhMacDinhTrungCap", dv, tieu_de_o_1, tieu_de_o_2, tieu_de_o_3, "", False)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub cmdPrint_Diem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Cursor = Cursors.WaitCursor
        Try
            Dim dv As DataView = grdViewDiem.DataSource
            ' Table.Copy takes every row of the underlying table, so this report ignores the
            ' grid's current filter and sort.
            Dim dt As DataTable = dv.Table.Copy

            Dim tieu_de_o_1 As String = "BẢNG ĐIỂM QUÁ TRÌNH "
            Dim tieu_de_o_2 As String = "Lần học: ..........Học kỳ: " & cmbHoc_ky_TP.SelectedValue.ToString & " - Năm học: " & cmbNam_hoc_TP.Text
            Dim tieu_de_o_3 As String = "Học phần: " & cmbID_mon.Text.ToUpper & "-" & TreeViewNganh2.Tieu_de.ToUpper

            Dim frm As New frmReportView
            frm.ShowDialog("BangDiemQuaTrinhMacDinh", dt, tieu_de_o_1, tieu_de_o_2, tieu_de_o_3, "", False)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Counts the rows of a copy that have a non-empty Ghi_chu. It then writes the total row count
    ''' and the count without such a note into every row of the bound table. For example, 40 rows
    ''' with 3 noted give Tong_so_sv 40 and Tong_so_sv_du_dk 37. The counts cover the whole table,
    ''' not the filtered view.
    ''' </summary>
    Private Sub cmdPrintBangDiemQuaTrinhBienDon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Cursor = Cursors.WaitCursor
        Try
            If grdViewDiem.DataSource IsNot Nothing Then
                Dim tieu_de_o_1 As String = "BẢNG ĐIỂM QUÁ TRÌNH"
                Dim tieu_de_o_2 As String = "Lần học: .........Học kỳ: " & cmbHoc_ky_TP.SelectedValue.ToString & " - Năm học: " & cmbNam_hoc_TP.Text
                Dim tieu_de_o_3 As String = "Học phần: " & cmbID_mon.Text.ToUpper & " - Lớp: " & TreeViewNganh2.Tieu_de.ToUpper

                Dim dtThanhPhan As DataTable = clsDiemCore.DanhSachThanhPhanChon()
                Dim dv As DataView = grdViewDiem.DataSource
                Dim dt As DataTable = dv.Table.Copy
                Dim So_sv_phai_cam_thi As Integer = 0
                '' Kiếm thong tin tong so sinh viên
                dt.DefaultView.RowFilter = "Ghi_chu <> ''"

                So_sv_phai_cam_thi = dt.DefaultView.Count


                ' The columns are added to the bound table itself, only once. Later prints
                ' overwrite their values.
                If Not dv.Table.Columns.Contains("Tong_so_sv") Then dv.Table.Columns.Add("Tong_so_sv", GetType(Integer))
                If Not dv.Table.Columns.Contains("Tong_so_sv_du_dk") Then dv.Table.Columns.Add("Tong_so_sv_du_dk", GetType(Integer))
                Dim i As Integer
                For i = 0 To dv.Table.Rows.Count - 1
                    dv.Table.Rows(i).Item("Tong_so_sv") = dv.Table.Rows.Count
                    dv.Table.Rows(i).Item("Tong_so_sv_du_dk") = dv.Table.Rows.Count - So_sv_phai_cam_thi
                Next

                ' Builds the report into C1Report1 from the live view and the selected components,
                ' then shows it.
                TaoBaoCaoBangDiemQuaTrinhBienDong(C1Report1, "BangDiemQuaTrinhBienDong", dv, tieu_de_o_1, tieu_de_o_2, tieu_de_o_3, dtThanhPhan)
                Dim frm As New frmReportView
                frm.mReportName = "BangDiemQuaTrinhBienDong"
                frm.ShowDialog(C1Report1, False)
            Else
                Thongbao("Không có dữ liệu để in, Bạn phải chọn học phần", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub cmdDSDiemDanh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Cursor = Cursors.WaitCursor
        Try
            Dim dv As DataView = grdViewDiem.DataSource
            ' A full-table copy, so the attendance list includes rows hidden by the display
            ' filter.
            Dim dt As DataTable = dv.Table.Copy
            Dim tieu_de_o_1 As String = "DANH SÁCH THEO DÕI CHUYÊN CẦN"
            Dim tieu_de_o_2 As String = TreeViewNganh2.Tieu_de
            Dim tieu_de_o_3 As String = "Học phần: " & cmbID_mon.Text & "Lần học: ....... Học kỳ:" & cmbHoc_ky_TP.Text & " - Năm học:" & cmbNam_hoc_TP.Text
            Dim frm As New frmReportView
            frm.ShowDialog("BangDiemDanhTrenLop", dt, tieu_de_o_1, tieu_de_o_2, tieu_de_o_3, "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same row selection rule and refresh as the lock button, but it passes False as the lock flag
    ''' for every component.
    ''' </summary>
    Private Sub cmdUnLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnLock.Click
        Try
            Dim AlertEdit As Boolean = False
            Dim dt As DataTable = grdViewDiem.DataSource.Table
            Dim i As Integer

            For i = 0 To dt.Rows.Count - 1
                If dt.Rows(i).Item("ID_diem").ToString <> "" And dt.Rows(i).Item("status_edit") = True Then
                    If dt.Rows(i).Item("Chon") Then
                        For j As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                            clsDiemCore.Locked_DiemThanhPhan(dt.Rows(i).Item("ID_diem"), clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(j).ID_thanh_phan, cmbLan_kiem_tra.SelectedValue, cmbLan_hoc.SelectedValue, cmbHoc_ky_TP.SelectedValue, cmbNam_hoc_TP.Text, False)
                            AlertEdit = True
                        Next
                    End If
                End If
            Next
            If AlertEdit Then
                cmbMonHoc_SelectedIndexChanged(sender, e)
                Thongbao("Đã khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Không có dữ liệu thay đổi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Sets Chon only on rows visible through the current filter. Unlike the other handlers, an
    ''' error here is rethrown instead of shown in a message.
    ''' </summary>
    Private Sub chkCheck_All_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCheck_All.CheckedChanged
        Try
            Dim dv As DataView = grdViewDiem.DataSource
            If dv Is Nothing Then Exit Sub
            Dim i As Integer
            For i = 0 To dv.Count - 1
                dv.Item(i).Item("Chon") = chkCheck_All.Checked
            Next
            grdViewDiem.DataSource = dv
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

End Class

''' <summary>
''' Windows form that shows per-student component scores for the classes picked in TreeViewLop and
''' the subject picked in cmbID_mon, and passes selected rows to clsDiemCore.Locked_DiemThanhPhan
''' with True or False. Picking a tree node, changing the term combos or toggling CheckBox1 refills
''' cmbID_mon through Add_MonHoc and reloads the student list, then calls
''' cmbMonHoc_SelectedIndexChanged, which builds a new clsDiemCore and reloads the grid. The Loader
''' flag gates the tree, combo and CheckBox1 handlers. It stays False until the Load event finishes,
''' and callers drop it around combo refills so that index changes made by code do not start extra
''' reloads. After each reload, FormatDataView rebuilds the columns and KhoaDuLieu makes locked rows
''' read-only and sets each row's status image.
''' </summary>
Public Class frmKhoaDuLieuDiemThanhPhanLop

#Region "Variables"
    ''' <summary>
    ''' Class id list copied from TreeViewLop on node selection and passed as-is to
    ''' DanhSachSinhVien_BLL and the DiemMonHoc constructor; it holds "0" until a node is picked.
    ''' </summary>
    Private dsID_lop As String = "0"
    Private dsID_dt As String = "0"
    ''' <summary>
    ''' Filled from cmbHoc_ky_TP, cmbNam_hoc_TP, cmbLan_hoc and cmbID_mon in
    ''' cmbMonHoc_SelectedIndexChanged; Add_MonHoc and that handler also declare locals with some of
    ''' these names, which hide the fields inside those methods.
    ''' </summary>
    Private mHoc_ky As Integer
    Private mLan_hoc As Integer
    Private mLan_kiem_tra As Integer
    Private mID_mon As Integer
    ''' <summary>
    ''' Set only in CheckBox1_CheckedChanged; cmbMonHoc_SelectedIndexChanged reads TreeViewLop.ID_he
    ''' into a local of the same name instead.
    ''' </summary>
    Private mID_he As Integer = 0
    Private mNam_hoc As String = ""
    ''' <summary>
    ''' School-year range of the selected node; Add_MonHoc passes it to Ky2to10 together with the
    ''' chosen term and year.
    ''' </summary>
    Private mNien_khoa As String = ""

    Private Lam_tron_TBCMH As Integer = 0
    Private Lam_tron_diem_thi As Integer = 0

    ''' <summary>
    ''' Guard flag: handlers that reload data do nothing while it is False. It is set True at the
    ''' end of the Load event and briefly cleared around programmatic combo refills.
    ''' </summary>
    Private Loader As Boolean = False
    Private DataChange As Boolean = False

    Private clsCTDT As GarviLin.BLL.Business.ChuongTrinhDaoTao_BLL

    ''' <summary>
    ''' Student table for the selected classes; it stays an empty table until the first node
    ''' selection, so the subject handler clears the grid instead of loading scores.
    ''' </summary>
    Private mdtDanhSachSinhVien As DataTable = New DataTable
    ''' <summary>
    ''' Replaced by a new DiemMonHoc on every subject reload; its ThanhPhanDiem list and QuyChe
    ''' settings decide which score columns exist, how they are formatted and which components the
    ''' lock buttons update.
    ''' </summary>
    Private clsDiemCore As New GarviLin.MarkCore.Business.DiemMonHoc

    Private dtMon As DataTable

#End Region

#Region "Subs & Functions"

    ''' <summary>
    ''' Fills the main term and year combos and the matching _TP combos from the same helpers, so
    ''' their indexes line up for cmbHocKy_NamHoc_SelectedIndexChanged. It runs while Loader is
    ''' still False, so setting cmbHien_thi's index does not filter an empty grid.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Add_Hocky(cmbHoc_ky)

            Add_Namhoc(cmbNam_hoc)

            Add_Lanhoc(cmbLan_hoc)

            Add_Hocky(cmbHoc_ky_TP)

            Add_Namhoc(cmbNam_hoc_TP)

            Add_KiemTra(cmbLan_kiem_tra)

            cmbOrder.SelectedIndex = 0
            cmbHien_thi.SelectedIndex = 0
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the subjects of the selected programs into cmbID_mon. With CheckBox1 checked the term
    ''' is ignored and Load_MonHocTrongCTDT is used; otherwise Ky_thu, derived by Ky2to10 from the
    ''' chosen term, year and mNien_khoa, narrows the list. Callers clear Loader around this call so
    ''' that rebinding the combo does not load scores twice.
    ''' </summary>
    Private Sub Add_MonHoc()
        Try
            ' These locals hide the fields of the same name and read the main combos, not the _TP
            ' ones.
            Dim mHoc_ky As Integer = cmbHoc_ky.SelectedValue
            Dim mNam_hoc As String = cmbNam_hoc.Text

            Dim Ky_thu As Integer = Ky2to10(mHoc_ky, mNam_hoc, mNien_khoa)

            ' When any of the three user ids is positive, gobjUser.ID_Bomon is passed as the
            ' subject filter, even if only ID_khoa or ID_phong is set; otherwise 0 is passed.
            If gobjUser.ID_Bomon > 0 Or gobjUser.ID_khoa > 0 Or gobjUser.ID_phong > 0 Then
                clsCTDT = New GarviLin.BLL.Business.ChuongTrinhDaoTao_BLL

                If CheckBox1.Checked = True Then
                    dtMon = clsCTDT.Load_MonHocTrongCTDT(Me.TreeViewLop.ID_dt_list, gobjUser.ID_Bomon, 0)
                Else
                    dtMon = clsCTDT.Load_MonHocTrongCTDT_KyThu(Me.TreeViewLop.ID_dt_list, Ky_thu, gobjUser.ID_Bomon)
                End If

                ' Rebinding happens only when the ID_mon sequence differs, so reloading an
                ' identical list keeps the current selection and raises no SelectedIndexChanged.
                If CompareData(cmbID_mon.DataSource, dtMon.DefaultView) = False Then
                    FillCombo(cmbID_mon, dtMon.DefaultView, "ID_mon", "Ten_mon")
                End If

            Else
                clsCTDT = New GarviLin.BLL.Business.ChuongTrinhDaoTao_BLL

                If CheckBox1.Checked = True Then
                    dtMon = clsCTDT.Load_MonHocTrongCTDT(Me.TreeViewLop.ID_dt_list, 0, 0)
                Else
                    dtMon = clsCTDT.Load_MonHocTrongCTDT_KyThu(Me.TreeViewLop.ID_dt_list, Ky_thu, 0)
                End If

                If CompareData(cmbID_mon.DataSource, dtMon.DefaultView) = False Then
                    FillCombo(cmbID_mon, dtMon.DefaultView, "ID_mon", "Ten_mon")
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when both views exist, have the same row count and carry equal ID_mon
    ''' values at every position. Order matters: views with ID_mon 5,7 and 7,5 return False, which
    ''' makes the caller rebind the combo.
    ''' </summary>
    Private Function CompareData(ByVal dv As DataView, ByVal dv1 As DataView) As Boolean
        If dv Is Nothing Or dv1 Is Nothing Then
            Return False
        ElseIf dv.Count <> dv1.Count Then
            Return False
        Else
            For i As Integer = 0 To dv.Count - 1
                If dv(i)("ID_mon") <> dv1(i)("ID_mon") Then Return False
            Next
            Return True
        End If
    End Function

    ''' <summary>
    ''' Clears and rebuilds the grid columns in a fixed order: status image, Chon, student details,
    ''' attendance and exam flags, one column per checked score component, TBCBP, then the hidden
    ''' Locked and status_edit columns. Each bound column's Name equals its DataPropertyName, so
    ''' KhoaDuLieu can reach cells by the same names as the data columns. It must run after
    ''' clsDiemCore is rebuilt because the component columns come from it.
    ''' </summary>
    Private Sub FormatDataView()
        Try
            grdViewDiem.Columns.Clear()

            ' Unbound column with no DataPropertyName; its images are written row by row in
            ' KhoaDuLieu.
            Dim imgLock As New DataGridViewImageColumn
            With imgLock
                .Name = "imgLock"
                .HeaderText = "Khóa điểm"
                .Width = 45
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With

            grdViewDiem.Columns.Add(imgLock)

            Dim Chon As New DataGridViewCheckBoxColumn
            With Chon
                .Name = "Chon"
                .DataPropertyName = "Chon"
                .HeaderText = "Chọn"
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With

            grdViewDiem.Columns.Add(Chon)

            Dim Ma_sv As New DataGridViewTextBoxColumn
            With Ma_sv
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã sinh viên"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With

            grdViewDiem.Columns.Add(Ma_sv)

            Dim Ho_ten As New DataGridViewTextBoxColumn
            With Ho_ten
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With

            grdViewDiem.Columns.Add(Ho_ten)

            Dim Ngay_sinh As New DataGridViewTextBoxColumn
            With Ngay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With

            grdViewDiem.Columns.Add(Ngay_sinh)

            Dim So_tiet_nghi As New DataGridViewTextBoxColumn
            With So_tiet_nghi
                .Name = "So_tiet_nghi"
                .DataPropertyName = "So_tiet_nghi"
                .HeaderText = "Số tiết nghỉ"
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With

            grdViewDiem.Columns.Add(So_tiet_nghi)

            Dim Khong_thi_lan As New DataGridViewCheckBoxColumn
            With Khong_thi_lan
                .Name = "Khong_thi_lan"
                .DataPropertyName = "Khong_thi_lan"
                .HeaderText = "Không thi lần 1"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With

            If Not grdViewDiem.Columns.Contains(Khong_thi_lan.Name) Then
                grdViewDiem.Columns.Add(Khong_thi_lan)
            End If

            Dim Thieu_bai_thuc_hanh As New DataGridViewCheckBoxColumn
            With Thieu_bai_thuc_hanh
                .Name = "Thieu_bai_thuc_hanh"
                .DataPropertyName = "Thieu_bai_thuc_hanh"
                .HeaderText = "Thiếu bài TH"
                .Width = 55
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With

            grdViewDiem.Columns.Add(Thieu_bai_thuc_hanh)

            'Add các thành phần điểm
            For i As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                ' Only checked components get a column, named "TP" followed by the component id;
                ' for example, id 12 gives "TP12". KhoaDuLieu builds the same name to lock those
                ' cells, so both places must stay in step.
                If clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(i).Checked = True Then
                    Dim TP As New DataGridViewTextBoxColumn
                    With clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(i)
                        ' The two branches differ only in the header weight: Ty_le_nhom when
                        ' QuyChe.Tinh_theo_ty_le_thanh_phan is 0, Ty_le otherwise.
                        If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                            TP.Name = "TP" & .ID_thanh_phan.ToString
                            TP.DataPropertyName = "TP" & .ID_thanh_phan.ToString
                            TP.HeaderText = .Ky_hieu & " (" & .Ty_le_nhom.ToString & ")"
                            TP.ToolTipText = .Ten_thanh_phan

                            TP.DefaultCellStyle.WrapMode = DataGridViewTriState.[True]
                            TP.Width = 40
                            TP.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            TP.DefaultCellStyle.NullValue = ""
                            ' The number of decimals comes from QuyChe; for example,
                            ' ThanhPhan_lam_tron = 1 gives format "N1", so a stored 7.46 displays
                            ' as 7.5.
                            TP.DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.ThanhPhan_lam_tron.ToString
                            TP.SortMode = DataGridViewColumnSortMode.NotSortable
                        Else
                            TP.Name = "TP" & .ID_thanh_phan.ToString
                            TP.DataPropertyName = "TP" & .ID_thanh_phan.ToString
                            TP.HeaderText = .Ky_hieu & " (" & .Ty_le.ToString & ")"
                            TP.ToolTipText = .Ten_thanh_phan

                            TP.DefaultCellStyle.WrapMode = DataGridViewTriState.[True]
                            TP.Width = 40
                            TP.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            TP.DefaultCellStyle.NullValue = ""
                            TP.DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.ThanhPhan_lam_tron.ToString
                            TP.SortMode = DataGridViewColumnSortMode.NotSortable
                        End If

                    End With

                    ' If two checked components share an id, only the first one gets a column.
                    If Not grdViewDiem.Columns.Contains(TP.Name) Then
                        grdViewDiem.Columns.Add(TP)
                    End If


                End If
            Next

            Dim TBCBP As New DataGridViewTextBoxColumn
            With TBCBP
                .Name = "TBCBP"
                .DataPropertyName = "TBCBP"
                .HeaderText = "TBCBP"
                .Width = 50
                ' TBCBP uses its own rounding setting from QuyChe, separate from the component
                ' columns.
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCBP_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With

            grdViewDiem.Columns.Add(TBCBP)

            ' Hidden flag column read by KhoaDuLieu to decide whether a row is locked.
            Dim Locked As New DataGridViewTextBoxColumn
            With Locked
                .Name = "Locked"
                .DataPropertyName = "Locked"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Locked)

            Dim Khong_du_dieu_kien_thi As New DataGridViewTextBoxColumn
            With Khong_du_dieu_kien_thi
                .Name = "Khong_du_dieu_kien_thi"
                .DataPropertyName = "Khong_du_dieu_kien_thi"
                .HeaderText = "Không đủ đk thi"
                .Width = 140
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With

            grdViewDiem.Columns.Add(Khong_du_dieu_kien_thi)

            ' Hidden column: KhoaDuLieu shows the Edit image when it is True and the Add image
            ' otherwise, and both lock buttons act only on rows where it is True.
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
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Walks the grid rows that pass the current RowFilter. Rows whose Locked cell is True get
    ''' their editable cells set to read-only and the Locked image; other rows get the Edit or Add
    ''' image depending on status_edit. It must run after FormatDataView, because it reaches cells
    ''' by column name, and again after each rebind or filter change, because the image column is
    ''' unbound and per-cell ReadOnly belongs to the current grid rows.
    ''' </summary>
    Private Sub KhoaDuLieu()
        Try
            Dim dv As DataView = grdViewDiem.DataSource
            Dim chked As Boolean = False

            Dim SoSoSV As Integer = 0

            Dim iCell As DataGridViewImageCell

            For i As Integer = 0 To grdViewDiem.RowCount - 1
                ' A DBNull Locked value gives "" from ToString, so the row counts as unlocked;
                ' AndAlso keeps the True comparison from running on that empty value.
                If (grdViewDiem.Rows(i).Cells("Locked").Value.ToString <> "") AndAlso (grdViewDiem.Rows(i).Cells("Locked").Value = True) Then
                    SoSoSV = SoSoSV + 1
                    grdViewDiem.Rows(i).Cells("Thieu_bai_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Khong_thi_lan").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("So_tiet_nghi").ReadOnly = True

                    ' Only checked components have columns, so only those cells are locked; the
                    ' "TP" plus id name must match the one built in FormatDataView.
                    For j As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                        If clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(j).Checked = True Then
                            grdViewDiem.Rows(i).Cells("TP" & clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(j).ID_thanh_phan.ToString).ReadOnly = True
                        End If
                    Next

                    iCell = New DataGridViewImageCell
                    iCell.Value = My.Resources.Locked
                    iCell.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(i).Cells("imgLock").Value = iCell.Value
                Else
                    If grdViewDiem.Rows(i).Cells("status_edit").Value = True Then
                        Dim iCell1 As New DataGridViewImageCell
                        iCell1.Value = My.Resources.Edit
                        iCell1.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdViewDiem.Rows(i).Cells("imgLock").Value = iCell1.Value
                    Else
                        Dim iCell2 As New DataGridViewImageCell
                        iCell2.Value = My.Resources.Add
                        iCell2.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdViewDiem.Rows(i).Cells("imgLock").Value = iCell2.Value
                    End If

                End If

            Next

            ' Shows the DataView's Count, which is the number of rows passing the current
            ' cmbHien_thi filter, not the full table size.
            lblTong_so_sv.Text = grdViewDiem.DataSource.Count

        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Binds the score list for the chosen cmbLan_kiem_tra value, then rebuilds the columns and
    ''' lock markers. It relies on clsDiemCore having been built for the current subject and term.
    ''' </summary>
    Private Sub Load_DanhSachDiem_ThanhPhan()
        mLan_kiem_tra = cmbLan_kiem_tra.SelectedValue

        grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThanhPhan(mLan_kiem_tra)
        FormatDataView()

        KhoaDuLieu()
        DataChange = False
    End Sub

#End Region

#Region "Form Events"

    ''' <summary>
    ''' Combos and the tree are filled while Loader is False, so their selection events do not
    ''' cascade. Loader is set True only afterwards, and SetQuyenTruyCap receives the two lock
    ''' buttons.
    ''' </summary>
    Private Sub frmKhoaDuLieuDiemThanhPhanLop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LoadComboBox()
            TreeViewLop.Load_TreeView()

            SetUpDataGridView(grdViewDiem)

            Loader = True
            SetQuyenTruyCap(Nothing, cmdLocked, cmdUnLock, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Paints a vertical gradient (angle 90) from gBgColor1 to gBgColor2 over the whole form and
    ''' disposes the brush afterwards.
    ''' </summary>
    Private Sub frmKhoaDuLieuDiemThanhPhanLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim p As Brush
        Dim r As Rectangle
        ' Create a rectangle.
        r = New Rectangle(0, 0, Me.Width, Me.Height)

        p = New System.Drawing.Drawing2D.LinearGradientBrush(r, gBgColor1, _
        gBgColor2, 90)

        e.Graphics.FillRectangle(p, 0, 0, Me.Width, Me.Height)
        p.Dispose()
    End Sub

#End Region

#Region "Trv_Lop"

    ''' <summary>
    ''' Runs only after loading finishes, when the selected node has a class list and a positive
    ''' ID_chuyen_nganh. It copies the node's ids, refills the subjects with Loader off, reloads the
    ''' student table, then calls the subject handler directly so the scores load once.
    ''' </summary>
    Private Sub trvLop_Select() Handles TreeViewLop.TreeNodeSelected_
        Try
            ' The inner And evaluates both tests; the outer AndAlso skips them while Loader is
            ' False.
            If Loader = True AndAlso (TreeViewLop.ID_lop_list IsNot Nothing And TreeViewLop.ID_chuyen_nganh > 0) Then
                dsID_lop = TreeViewLop.ID_lop_list
                dsID_dt = TreeViewLop.ID_dt_list
                mNien_khoa = TreeViewLop.Nien_khoa

                If dsID_dt <> "" And TreeViewLop.ID_chuyen_nganh > 0 Then
                    Loader = False
                    Add_MonHoc()
                    Loader = True
                End If

                Dim DanhSachSinhVien As GarviLin.BLL.Business.DanhSachSinhVien_BLL = New GarviLin.BLL.Business.DanhSachSinhVien_BLL(dsID_lop, False)
                mdtDanhSachSinhVien = DanhSachSinhVien.Danh_sach_sinh_vien
                cmbMonHoc_SelectedIndexChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

#End Region

#Region "cmbHoc_ky_Nam_hoc"

    ''' <summary>
    ''' Shared by the main term and year combos. It refills the subject list, then copies both
    ''' indexes into the _TP combos, which hold the same lists, while Loader is False so their own
    ''' change events do nothing. Loader is restored before one explicit reload.
    ''' </summary>
    Private Sub cmbHocKy_NamHoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNam_hoc.SelectedIndexChanged, cmbHoc_ky.SelectedIndexChanged
        Try
            If Loader = True Then
                Loader = False
                Add_MonHoc()
                cmbHoc_ky_TP.SelectedIndex = cmbHoc_ky.SelectedIndex
                cmbNam_hoc_TP.SelectedIndex = cmbNam_hoc.SelectedIndex
                Loader = True
                cmbMonHoc_SelectedIndexChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

#End Region

#Region "Unlock"

    ''' <summary>
    ''' Moving focus off the grid ends any cell edit in progress, so the latest Chon ticks reach the
    ''' DataTable before it is read.
    ''' </summary>
    Private Sub cmdLocked_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLocked.Click
        Try
            Me.lblLan_cap.Focus()
            Dim IsLocked As Boolean = False
            ' Reads the underlying table rather than the view, so ticked rows hidden by the
            ' cmbHien_thi filter are locked too.
            Dim dt As DataTable = grdViewDiem.DataSource.Table

            For i As Integer = 0 To dt.Rows.Count - 1
                ' A row qualifies only if it has an ID_diem, status_edit is True and Chon is
                ' ticked. Locked_DiemThanhPhan is then called once per component in ThanhPhanDiem,
                ' including unchecked ones; for example, 2 rows and 4 components give 8 calls.
                ' Term values come from the _TP combos.
                If dt.Rows(i).Item("ID_diem").ToString <> "" And dt.Rows(i).Item("status_edit") = True Then
                    If dt.Rows(i).Item("Chon") = True Then
                        For iTP As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                            clsDiemCore.Locked_DiemThanhPhan(dt.Rows(i).Item("ID_diem"), clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(iTP).ID_thanh_phan, cmbLan_kiem_tra.SelectedValue, cmbLan_hoc.SelectedValue, cmbHoc_ky_TP.SelectedValue, cmbNam_hoc_TP.Text, True)
                            IsLocked = True
                        Next
                    End If
                End If
            Next

            ' Reloading through the subject handler refreshes the Locked flags and icons from the
            ' stored data.
            If IsLocked = True Then
                cmbMonHoc_SelectedIndexChanged(sender, e)
                Thongbao("Đã khoá điểm thành công !", MsgBoxStyle.Information)
            Else
                Thongbao("Không có dữ liệu thay đổi !", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same row test and per-component loop as cmdLocked_Click, but passes False as the last
    ''' Locked_DiemThanhPhan argument; it also reads the table, so hidden ticked rows are included.
    ''' </summary>
    Private Sub cmdUnLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnLock.Click
        Try
            Me.lblLan_cap.Focus()
            Dim IsLocked As Boolean = False
            Dim dt As DataTable = grdViewDiem.DataSource.Table

            For i As Integer = 0 To dt.Rows.Count - 1
                If dt.Rows(i).Item("Chon") = True Then
                    If dt.Rows(i).Item("ID_diem").ToString <> "" And dt.Rows(i).Item("status_edit") = True Then
                        For iTP As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                            clsDiemCore.Locked_DiemThanhPhan(dt.Rows(i).Item("ID_diem"), clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(iTP).ID_thanh_phan, cmbLan_kiem_tra.SelectedValue, cmbLan_hoc.SelectedValue, cmbHoc_ky_TP.SelectedValue, cmbNam_hoc_TP.Text, False)
                            IsLocked = True
                        Next
                    End If

                End If
            Next

            If IsLocked = True Then
                cmbMonHoc_SelectedIndexChanged(sender, e)
                Thongbao("Mở khoá điểm thành công !", MsgBoxStyle.Information)
            Else
                Thongbao("Không có sinh viên nào được mở khóa, bạn hãy chọn sinh viên để mở khóa  !", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

#End Region

#Region "DataGrid"

    ''' <summary>
    ''' Handling this event keeps the grid from showing its default dialog for cell values it cannot
    ''' convert or parse; the empty Try means nothing is reported.
    ''' </summary>
    Private Sub grdViewDiem_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdViewDiem.DataError
        Try
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

#End Region

#Region "combobox"

    ''' <summary>
    ''' Sets Chon only in rows passing the current RowFilter. This handler ignores Loader and
    ''' rethrows errors instead of showing them.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            Dim dv As DataView = grdViewDiem.DataSource
            If dv IsNot Nothing Then
                For i As Integer = 0 To dv.Count - 1
                    dv(i)("Chon") = chkAll.Checked
                Next
                grdViewDiem.DataSource = dv
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Index 0 shows rows with Hoc_lai=0, index 1 shows rows with Hoc_lai=1, and index 2 shows rows
    ''' with a non-empty Khong_du_dieu_kien_thi; any other index clears the filter. KhoaDuLieu then
    ''' re-marks the newly shown rows.
    ''' </summary>
    Private Sub cmbHien_thi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHien_thi.SelectedIndexChanged
        Try
            If Loader And (grdViewDiem.DataSource IsNot Nothing) Then
                Dim dv As DataView = grdViewDiem.DataSource

                Dim RowFilter As String = ""

                If cmbHien_thi.SelectedIndex = 0 Then
                    RowFilter = "Hoc_lai=0"
                End If

                If cmbHien_thi.SelectedIndex = 1 Then
                    RowFilter = "Hoc_lai=1"
                End If

                If cmbHien_thi.SelectedIndex = 2 Then
                    RowFilter = "Khong_du_dieu_kien_thi<>''"
                End If

                dv.RowFilter = RowFilter

                KhoaDuLieu()
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Central reload, shared by four combos and called directly with Nothing arguments. It builds
    ''' a new DiemMonHoc from the tree's ID_he, cmbLan_hoc, the _TP term and year, the subject,
    ''' dsID_lop and the student table, then loads and formats the grid and reapplies the view
    ''' filter. With no students, the grid is unbound instead.
    ''' </summary>
    Private Sub cmbMonHoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_mon.SelectedIndexChanged, cmbHoc_ky_TP.SelectedIndexChanged, cmbLan_hoc.SelectedIndexChanged, cmbNam_hoc_TP.SelectedIndexChanged
        Try
            ' A SelectedValue of Nothing compares as 0 under late binding, so an empty subject
            ' combo skips the reload.
            If Loader = True And cmbID_mon.SelectedValue > 0 Then
                Me.Cursor = Cursors.WaitCursor

                ' Locals that hide the fields: mID_he comes from the tree, and the local mHoc_ky
                ' and mNam_hoc read the main combos but are not passed on; the constructor
                ' receives the Me. values taken from the _TP combos.
                Dim mID_he As Integer = Me.TreeViewLop.ID_he
                Dim mHoc_ky As Integer = cmbHoc_ky.SelectedValue
                Dim mNam_hoc As String = cmbNam_hoc.Text

                Me.mHoc_ky = cmbHoc_ky_TP.SelectedValue
                Me.mNam_hoc = cmbNam_hoc_TP.Text
                Me.mLan_hoc = cmbLan_hoc.SelectedValue
                Me.mID_mon = cmbID_mon.SelectedValue

                If mdtDanhSachSinhVien.Rows.Count > 0 And Me.mID_mon > 0 Then
                    clsDiemCore = New GarviLin.MarkCore.Business.DiemMonHoc(mID_he, mLan_hoc, Me.mHoc_ky, Me.mNam_hoc, mID_mon, dsID_lop, mdtDanhSachSinhVien, False)
                    Load_DanhSachDiem_ThanhPhan()
                    ' Load_DanhSachDiem_ThanhPhan has already run FormatDataView and KhoaDuLieu;
                    ' they run again here, and the filter handler runs KhoaDuLieu a third time.
                    FormatDataView()
                    cmbHien_thi_SelectedIndexChanged(Nothing, Nothing)

                    KhoaDuLieu()
                Else
                    grdViewDiem.DataSource = Nothing
                End If
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads scores for the new cmbLan_kiem_tra value using the existing clsDiemCore without
    ''' rebuilding it, then reapplies the view filter.
    ''' </summary>
    Private Sub cmbLan_kiem_tra_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLan_kiem_tra.SelectedIndexChanged
        Try
            If Loader = True Then
                Me.Cursor = Cursors.WaitCursor
                Load_DanhSachDiem_ThanhPhan()
                cmbHien_thi_SelectedIndexChanged(Nothing, Nothing)
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

#End Region

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Switches the subject list between all subjects of the programs and those of the chosen term.
    ''' It repeats the node-selection steps without the ID_chuyen_nganh check, also stores mID_he,
    ''' and has no Try block.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If Loader = True Then

            If TreeViewLop.ID_lop_list IsNot Nothing Then
                mID_he = TreeViewLop.ID_he

                dsID_lop = TreeViewLop.ID_lop_list
                dsID_dt = TreeViewLop.ID_dt_list
                mNien_khoa = TreeViewLop.Nien_khoa

                If dsID_dt <> "" Then
                    clsCTDT = New GarviLin.BLL.Business.ChuongTrinhDaoTao_BLL

                    Loader = False
                    Add_MonHoc()
                    Loader = True
                End If

                Dim DanhSachSinhVien As GarviLin.BLL.Business.DanhSachSinhVien_BLL = New GarviLin.BLL.Business.DanhSachSinhVien_BLL(dsID_lop, False)
                mdtDanhSachSinhVien = DanhSachSinhVien.Danh_sach_sinh_vien
                cmbMonHoc_SelectedIndexChanged(Nothing, Nothing)
            End If
        End If
    End Sub
End Class
